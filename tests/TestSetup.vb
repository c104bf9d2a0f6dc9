Imports System.Reflection
Imports System.Windows.Forms

' The program keeps shared state in Core.Runtime and My.Settings: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Helpers the test classes share.</summary>
Friend Module TestSetup

    ''' <summary>
    ''' Answers the message boxes a call shows (modal loops still run WinForms timers): presses
    ''' the button named answer, or closes the box; returns the texts the boxes held.
    ''' </summary>
    Friend Function AnsweringMessageBoxes(action As Action, Optional answer As String = "OK") As String
        Dim seen As New Text.StringBuilder()
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                                               If fi.FieldType Is GetType(String) Then seen.Append(CStr(fi.GetValue(f))).Append("|")
                                           Next
                                           Dim button As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = answer)
                                           If button IsNot Nothing Then button.PerformClick() Else f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return seen.ToString()
    End Function

End Module
