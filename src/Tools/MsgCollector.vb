' Records each message with its time, writes it to the trace log, and for info, warning and error
' classes also shows a message box with the matching icon.
Namespace Tools
Public Class MsgCollector
    ''' <summary>
    ''' Every message goes to the trace log, under its class. With OnlyLog True, no box is shown
    ''' for any class.
    ''' </summary>
    Public Sub AddMessage(MsgClass As MsgClass, MsgText As String, Optional OnlyLog As Boolean = False)

        Dim MyMessage As New Message With {.MsgClass = MsgClass,
                                           .MsgText = MsgText,
                                           .MsgDate = Now}
        ' The "s" format gives a sortable timestamp ahead of the text.
        Trace.WriteLine(MyMessage.MsgDate.ToString("s") & " " & MyMessage.MsgText, MyMessage.MsgClass.ToString())

        ' Classes other than these three are only logged, whatever OnlyLog says.
        If MyMessage.MsgClass = MsgClass.InfoMsg And OnlyLog = False Then
            MessageBox.Show(MyMessage.MsgText, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If MyMessage.MsgClass = MsgClass.WarningMsg And OnlyLog = False Then
            MessageBox.Show(MyMessage.MsgText, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If MyMessage.MsgClass = MsgClass.ErrorMsg And OnlyLog = False Then
            MessageBox.Show(MyMessage.MsgText, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
End Class

End Namespace
