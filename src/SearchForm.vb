''' <summary>
''' The connection search dialog, shown modally by Core.Runtime.Windows.Show for
''' WindowType.Connection_Search (see _MainForm.ActivateSearchForm). It lists the open sessions
''' and the connections of the tree whose name or host holds the typed text. An open session
''' picked here is handed over in Core.Runtime.SearchSwitchToIfc, which the caller reads when
''' Show returns; a connection of the tree is opened.
''' </summary>
Public Class SearchForm

    Private lastConIFC As Core.ConnectionInterfaceControl

    ''' <summary>
    ''' One line of the result list: an open session or a connection of the tree.
    ''' </summary>
    Public Class SearchResult
        Public Property Ifc As Core.ConnectionInterfaceControl
        Public Property ConInfo As Core.ConnectionInfo

        Public Overrides Function ToString() As String
            If Ifc IsNot Nothing Then
                Return Ifc.Info.Name & " (" & Ifc.Protocol.ConnectionWindow.Text & ")"
            End If
            Return ConInfo.Name & " - " & ConInfo.Hostname
        End Function
    End Class

    ''' <summary>
    ''' currentIfc, the session focused when the search was opened, may be Nothing.
    ''' </summary>
    Public Sub New(currentIfc As Core.ConnectionInterfaceControl)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lastConIFC = currentIfc
    End Sub

    ''' <summary>
    ''' The open sessions first, then the connections of the tree, whose name or host holds text
    ''' (ignoring case; all of them for an empty text).
    ''' </summary>
    Public Shared Function Search(text As String) As List(Of SearchResult)
        Dim results As New List(Of SearchResult)
        Dim matches As Func(Of Core.ConnectionInfo, Boolean) =
            Function(ci) String.IsNullOrEmpty(text) OrElse
                ci.Name.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                ci.Hostname.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0
        For Each ifc As Core.ConnectionInterfaceControl In Core.Runtime.IntFaceConList
            If matches(ifc.Info) Then results.Add(New SearchResult With {.Ifc = ifc})
        Next
        For Each ci As Core.ConnectionInfo In Core.Runtime.ConnectionList
            If Not ci.IsContainer AndAlso matches(ci) Then results.Add(New SearchResult With {.ConInfo = ci})
        Next
        Return results
    End Function

    Private Sub SearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            fillResults()
            tbxSearch.Select()
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    Private Sub tbxSearch_TextChanged(sender As Object, e As EventArgs) Handles tbxSearch.TextChanged
        fillResults()
    End Sub

    Private Sub fillResults()
        lbxResults.BeginUpdate()
        lbxResults.Items.Clear()
        For Each result As SearchResult In Search(tbxSearch.Text.Trim())
            lbxResults.Items.Add(result)
        Next
        If lbxResults.Items.Count > 0 Then lbxResults.SelectedIndex = 0
        lbxResults.EndUpdate()
    End Sub

    ''' <summary>
    ''' Down and Up in the search box move through the results.
    ''' </summary>
    Private Sub tbxSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxSearch.KeyDown
        If e.KeyCode = Keys.Down AndAlso lbxResults.SelectedIndex < lbxResults.Items.Count - 1 Then
            lbxResults.SelectedIndex += 1
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up AndAlso lbxResults.SelectedIndex > 0 Then
            lbxResults.SelectedIndex -= 1
            e.Handled = True
        End If
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click, lbxResults.DoubleClick
        Dim result As SearchResult = TryCast(lbxResults.SelectedItem, SearchResult)
        If result Is Nothing Then Exit Sub
        OnCancel()
        If result.Ifc IsNot Nothing Then
            Core.Runtime.SearchSwitchToIfc = result.Ifc
        Else
            Core.Runtime.OpenConnection(result.ConInfo, Nothing, True, String.Empty, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The thread of the session focused at the start is detached again.
    ''' </summary>
    Private Sub OnCancel() Handles btnClose.Click
        If lastConIFC IsNot Nothing Then
            lastConIFC.Protocol.DetachThread()
        End If
        Me.Close()
    End Sub

End Class
