' Helpers for the main form that move keyboard focus between connection tabs and connection
' windows, close, reconnect or move the selected tab, and start or stop external helper processes.
' Most methods begin at Runtime.FocusedIntFaceCon and read the selected tab of its
' ConnectionWindow, whose Tag holds the ConnectionInterfaceControl. Focus changes follow a fixed
' order: AttachThread on the control being left, change the selection, DetachThread,
' deactivateConnection, Runtime.setFocusedIntFaceCon, then ActivateConnection. The process helpers
' look in the current session for a process named after the default tool file and start a new one
' only when none is found. Errors go to the message collector.
Imports WinSSHTerm.Core

Partial Class _MainForm
    Inherits BaseForm

    ''' <summary>
    ''' Acts only when ChildWindowIsVisible is 0. The multi-input combo box takes the focus first
    ''' when it is enabled; otherwise, with at least one connection, the other windows are repainted
    ''' before the focused connection is activated again.
    ''' </summary>
    Private Sub focusConnection()
        'Jetzt Focusiert immer das Connectionfenster das letzte was fokussiert wurde
        If Runtime.ChildWindowIsVisible = 0 Then
            If MultiInputComboBox.Enabled Then
                MultiInputComboBox.Focus()
            Else
                If ((Not Runtime.IntFaceConList Is Nothing) AndAlso (Runtime.IntFaceConList.Count > 0)) Then
                    Dim connName As String = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text

                    ' Every docked pane whose caption differs from the focused connection's window
                    ' text and that shows a Connection window gets its selected tab's border
                    ' repainted. The Tag of that tab must be a ConnectionInterfaceControl, or the
                    ' call on it throws.
                    For i = 0 To DockPanel.DockWindows.Count - 1
                        Dim dw = DockPanel.DockWindows.Item(i)
                        If dw.NestedPanes.Count > 0 Then
                            For j = 0 To dw.NestedPanes.Count - 1
                                If dw.NestedPanes(j).CaptionText <> connName Then
                                    If TypeOf dw.NestedPanes(j).ActiveContent Is UI.Window.Connection Then
                                        TryCast(DirectCast(dw.NestedPanes(j).ActiveContent, UI.Window.Connection).TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl).Protocol.RepaintBorderArea()
                                    End If
                                End If
                            Next
                        End If
                    Next

                    ' Runs after the repaint loop, so the other panes are redrawn before the
                    ' focused connection is activated.
                    ActivateConnection_WithDoubleClickDelay(149, False, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cycles the focus to the next connection window in the order Terminal, SFTP, Editor, RDP, and
    ''' wraps from RDP back to Terminal.
    ''' </summary>
    Private Sub SwitchConnectionwindow()
        Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow
        Dim state As String = conn.Text
        Dim startWith As Integer = 0
        ' startWith is the index in stateArray of the window after the current one. If the current
        ' window text matches none of the four names, the search starts at Terminal.
        Select Case state
            Case My.Language.strconnectionWindowNameTerminal
                startWith = 1
            Case My.Language.strconnectionWindowNameSFTP
                startWith = 2
            Case My.Language.strconnectionWindowNameEditor
                startWith = 3
            Case My.Language.strconnectionWindowNameRDP
                startWith = 0
        End Select
        Dim stateArray() As String = New String() {My.Language.strconnectionWindowNameTerminal, My.Language.strconnectionWindowNameSFTP, My.Language.strconnectionWindowNameEditor, My.Language.strconnectionWindowNameRDP}
        ' Windows that are absent from WindowList are skipped by raising startWith. Example: when
        ' the current window is Terminal and only Terminal and Editor exist, index 1 is missing,
        ' index 2 is found and Editor gets the focus. When the search reaches the current window
        ' itself, the loop stops with no change.
        For i = 0 To 3
            ' The wrap is checked before the array is read, so index 4 becomes 0.
            If startWith >= 4 Then
                startWith = 0
            End If

            Dim win = DirectCast(Runtime.WindowList.FromString(stateArray(startWith)), UI.Window.Connection)
            If win IsNot Nothing Then
                Dim ifc = TryCast(win.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
                If conn.TabController.SelectedTab IsNot Nothing Then
                    Dim fromictr = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
                    If state = stateArray(startWith) Then
                        Exit For
                    Else
                        ' The focus change is wrapped in AttachThread and DetachThread on the
                        ' control being left. Both selectTab overloads use the same pairing.
                        fromictr.Protocol.AttachThread()
                        ifc.Protocol.ConnectionWindow.TabController.Focus()
                        fromictr.Protocol.DetachThread()

                        ' Must run before setFocusedIntFaceCon, because deactivateConnection
                        ' repaints whatever is still FocusedIntFaceCon, which here is the
                        ' connection being left.
                        deactivateConnection()
                        Runtime.setFocusedIntFaceCon(ifc)

                        ' The timestamp makes this connection the most recent one for the sort in
                        ' selectTab(number).
                        Runtime.FocusedIntFaceCon.LastAccessTime = Now
                        ActivateConnection()
                        Exit For
                    End If
                End If
            Else
                startWith += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs for any negative number, or when number equals a nonzero ShortcutLastUsedTab. With the
    ''' setting at 0, only negative numbers pass.
    ''' </summary>
    Private Sub selectTab(ByVal number As Integer)
        If number <= -1 OrElse Not (My.Settings.ShortcutLastUsedTab = 0 Or Not (My.Settings.ShortcutLastUsedTab = number)) Then

            ' At least two connections are needed, because the target is read from index 1 of the
            ' sorted list.
            If (Not Runtime.IntFaceConList Is Nothing) AndAlso (Runtime.IntFaceConList.Count > 1) Then
                Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow

                If conn.TabController.SelectedTab IsNot Nothing Then
                    Dim fromictr = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)

                    fromictr.Protocol.AttachThread()
                    ' Find the next active connection.
                    Runtime.IntFaceConList.Sort(Function(x, y) x.LastAccessTime.CompareTo(y.LastAccessTime))
                    ' The sort is ascending and the Reverse makes it descending, so index 0 is the
                    ' latest access and index 1 the one before it. The shared IntFaceConList
                    ' itself is reordered. Example: A stamped at 10:05 and B at 10:01 gives A, B,
                    ' so B is chosen; B is then stamped Now, so the next call picks A and the
                    ' shortcut toggles between the two.
                    Runtime.IntFaceConList.Reverse()
                    Dim tic As Core.ConnectionInterfaceControl = Nothing
                    Dim ic As Core.ConnectionInterfaceControl = Runtime.IntFaceConList(1)
                    ' Finds the window whose title matches the target's window, then scans its tab
                    ' pages for the one whose Tag is the target control.
                    For i = 0 To Runtime.WindowList.Count - 1
                        If ic.Protocol.ConnectionWindow.Text = Runtime.WindowList.Item(i).Text.ToString Then
                            For Each tp As Crownwood.Magic.Controls.TabPage In ic.Protocol.ConnectionWindow.TabController.TabPages
                                tic = TryCast(tp.Tag, Core.ConnectionInterfaceControl)

                                If tic.Equals(ic) Then
                                    ' When the target lives in a different window, that window's
                                    ' tab controller takes the focus first.
                                    If fromictr.Protocol.ConnectionWindow.Text <> ic.Protocol.ConnectionWindow.Text Then
                                        ic.Protocol.ConnectionWindow.TabController.Focus()
                                        conn.TabController.SelectedTab = tp
                                    Else
                                        conn.TabController.SelectedTab = tp
                                    End If
                                    Exit For
                                End If
                            Next

                            Exit For
                        End If
                    Next

                    fromictr.Protocol.DetachThread()

                    deactivateConnection()
                    ' tic holds the Tag of the last tab page examined, which is the target when
                    ' the scan found it.
                    Runtime.setFocusedIntFaceCon(tic)

                    Runtime.FocusedIntFaceCon.LastAccessTime = Now
                    ActivateConnection()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A ShortcutMoveToWindow of 0 turns the move off. Runtime.MoveToWindow is called only when the
    ''' selected tab is not already in the window named wnd.
    ''' </summary>
    Private Sub LoadPanelByShortcut(ByVal wnd As String)
        If My.Settings.ShortcutMoveToWindow = 0 Then Exit Sub
        Try
            Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow
            If conn.TabController.SelectedTab IsNot Nothing Then
                Dim ifc = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)

                If ifc.Protocol.ConnectionWindow.Text <> wnd Then
                    Runtime.MoveToWindow(ifc, wnd)
                End If
            End If
            ' The flag set by ActivateMoveToWindowForm is cleared on success and on error. The
            ' early exit above leaves it as it is.
            moveToWindowIsActive = False
        Catch ex As Exception
            moveToWindowIsActive = False
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' With checkReconnectOption set, only a tab whose ConnectedState is False is reconnected.
    ''' Without it, the selected tab is always reconnected. Tabs whose Tag is not a
    ''' ConnectionInterfaceControl are skipped.
    ''' </summary>
    Private Sub ReconnectTab(Optional ByVal checkReconnectOption As Boolean = False)
        Try
            Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow

            If conn.TabController.SelectedTab IsNot Nothing Then
                If TypeOf conn.TabController.SelectedTab.Tag Is Core.ConnectionInterfaceControl Then
                    Dim ifc = DirectCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)

                    If checkReconnectOption Then
                        If Not ifc.ConnectedState Then
                            Runtime.Reconnect(ifc, conn.TabController.SelectedTab)
                        End If
                    Else
                        Runtime.Reconnect(ifc, conn.TabController.SelectedTab)
                    End If
                End If
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Close the connection of the selected tab.
    ''' </summary>
    Private Sub CloseTab()
        Try
            If Runtime.FocusedIntFaceCon Is Nothing Then
                Exit Sub
            End If

            ' The selected tab is read again after Close, because closing can change it. An empty
            ' controller, or a tab without a ConnectionInterfaceControl, leaves SelectedConnection
            ' as Nothing; otherwise it takes the Info of the newly selected connection.
            Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow

            If conn.TabController.SelectedTab.Tag IsNot Nothing Then
                DirectCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl).Protocol.Close(False, False, False)
            End If

            ' check for an empty tab page
            If conn.TabController.SelectedTab Is Nothing Then
                SelectedConnection = Nothing
                Exit Sub
            Else
                Dim ifc = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
                If ifc Is Nothing Then
                    SelectedConnection = Nothing
                    Exit Sub
                End If
                SelectedConnection = ifc.Info
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when from is not the nonzero shortcut set for the direction, so nothing
    ''' changes. Directions other than 1 and -1 pass the shortcut check.
    ''' </summary>
    Private Function selectTab(ByVal direction As Integer, ByVal from As Integer) As Boolean
        'Next tab == tab on the right -> direction = +1
        'Previous tab == tab on the left -> direction = -1
        If direction = -1 Then
            If My.Settings.ShortcutPrevTab = 0 Or Not (My.Settings.ShortcutPrevTab = from) Then Return False
        ElseIf direction = 1 AndAlso (My.Settings.ShortcutNextTab = 0 Or Not (My.Settings.ShortcutNextTab = from)) Then
            Return False
        End If

        If (Runtime.IntFaceConList Is Nothing) OrElse (Runtime.IntFaceConList.Count <= 0) Then Return False

        Dim conn As UI.Window.Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow
        Dim TabCtrl As Crownwood.Magic.Controls.TabControl = conn.TabController
        Dim ifc = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
        ifc.Protocol.AttachThread()

        ' Wraps around the ends. Example: with 3 tabs, index 0 and direction -1 gives -1, which
        ' becomes 2; index 2 and direction +1 gives 3, which becomes 0.
        Dim newID = TabCtrl.SelectedIndex + direction
        While newID < 0 Or newID >= TabCtrl.TabPages.Count
            If newID < 0 Then newID = TabCtrl.TabPages.Count - 1
            If newID >= TabCtrl.TabPages.Count Then newID = 0
        End While

        TabCtrl.SelectedIndex = newID

        ' ifc still refers to the control that was left, so DetachThread pairs with the
        ' AttachThread above.
        ifc.Protocol.DetachThread()

        deactivateConnection()
        ' Read again after the index change to get the newly selected connection before it is made
        ' the focused one.
        ifc = TryCast(conn.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)
        Runtime.setFocusedIntFaceCon(ifc)

        ActivateConnection()
        Return True
    End Function

    ''' <summary>
    ''' Resizes the terminal windows to their tabs.
    ''' </summary>
    Private Sub ResizeConnectionWindows()
        ' Resizes every connection in IntFaceConList, not only the focused one.
        For Each ifc As Core.ConnectionInterfaceControl In Runtime.IntFaceConList
            ifc.Protocol.ResizeToTab()
        Next
    End Sub

    ''' <summary>
    ''' Offers the other connection windows for the selected tab (a negative sel always, else only
    ''' when sel is the configured shortcut); the one picked gets the tab (LoadPanelByShortcut).
    ''' </summary>
    Private Sub ActivateMoveToWindowForm(ByVal sel As Integer)
        If sel > -1 AndAlso (My.Settings.ShortcutMoveToWindow = 0 Or My.Settings.ShortcutMoveToWindow <> sel) Then Exit Sub
        If Runtime.FocusedIntFaceCon Is Nothing Then Exit Sub
        Try
            Dim menu As New ContextMenuStrip()
            ' Adds one item for each window name except the window of the focused connection. Each
            ' lambda captures its own target, so each item passes its own name to
            ' LoadPanelByShortcut.
            For Each windowName As String In Runtime.ConnectionWindowNames
                If windowName <> Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text Then
                    Dim target As String = windowName
                    menu.Items.Add(target, Nothing, Sub() LoadPanelByShortcut(target))
                End If
            Next
            ' Closing the menu clears the flag, whether or not an item was picked.
            AddHandler menu.Closed, Sub() moveToWindowIsActive = False
            moveToWindowIsActive = True
            ' Shown at the horizontal centre, a third of the way down, using integer division.
            ' Example: a client area of 900 by 600 gives the point 450, 200.
            menu.Show(Me, New Point(ClientSize.Width \ 2, ClientSize.Height \ 3))
        Catch ex As Exception
            moveToWindowIsActive = False
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The connection that loses the focus on a tab switch: its frame is drawn again as inactive.
    ''' </summary>
    Private Sub deactivateConnection()
        ' With no focused connection, nothing is repainted.
        If Runtime.FocusedIntFaceCon IsNot Nothing Then
            Runtime.FocusedIntFaceCon.Protocol.RepaintBorderArea()
        End If
    End Sub

    ''' <summary>
    ''' Whether tabPage is the selected tab of its window; without the second argument it is
    ''' selected again after its title changed.
    ''' </summary>
    Private Function A(tabPage As Crownwood.Magic.Controls.TabPage, Optional ByVal isCheck As Boolean = False) As Boolean
        Dim tabControl As Crownwood.Magic.Controls.TabControl = TryCast(tabPage.Parent, Crownwood.Magic.Controls.TabControl)
        ' A page that is not parented to a TabControl gives False in both modes.
        If tabControl Is Nothing Then Return False
        If isCheck Then Return tabPage.Selected
        ' Assigning the selection again also happens when the page is already selected, and the
        ' result is then always True.
        tabControl.SelectedTab = tabPage
        Return True
    End Function

    ''' <summary>
    ''' Uses XServerToolsPath unless a custom location is enabled. A missing file is reported only
    ''' for a manual start, so an automatic start ends silently.
    ''' </summary>
    Public Sub startXServer(ByVal isManualStart As Boolean)
        Try
            Dim filestartup As String = String.Empty
            If Not My.Settings.XServerCustomVcxsrvLocationEnabled Then
                If System.IO.File.Exists(Info.General.XServerToolsPath) Then
                    filestartup = Info.General.XServerToolsPath
                Else
                    If isManualStart Then
                        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strFileError & System.IO.Path.GetFullPath(Info.General.XServerToolsPath) + " " + My.Language.strRunScriptNotFound, False)
                    End If
                    Exit Sub
                End If
            Else
                If System.IO.File.Exists(System.IO.Path.GetFullPath(My.Settings.XServerCustomVcxsrvLocation)) Then
                    filestartup = My.Settings.XServerCustomVcxsrvLocation
                Else
                    If isManualStart Then
                        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strFileError & System.IO.Path.GetFullPath(My.Settings.XServerCustomVcxsrvLocation) + " " + My.Language.strRunScriptNotFound, False)
                    End If
                    Exit Sub
                End If
            End If

            ' The running check always uses the file name of XServerToolsPath, even when a custom
            ' location is set. The process is started only when none is found in the current
            ' session.
            Dim procs = Tools.Misc.getProcsOfCurrentSessionByName(System.IO.Path.GetFileNameWithoutExtension(Info.General.XServerToolsPath))
            If procs.Count = 0 Then
                xserverProcess = New Process()
                With xserverProcess.StartInfo
                    .UseShellExecute = False
                    .FileName = filestartup
                    ' XServerArguments is stored as Base64 and decoded here. When the terminal
                    ' display location is used and is not blank, it is placed in front with a
                    ' space. Example: a display of :1 and decoded arguments -a give ":1 -a".
                    If My.Settings.XServerUseDisplayLocationFromTerminal Then
                        If Not String.IsNullOrWhiteSpace(My.Settings.TerminalXDisplayLocation) Then
                            .Arguments = My.Settings.TerminalXDisplayLocation & " " & Tools.Misc.FromBase64(My.Settings.XServerArguments)
                        Else
                            .Arguments = Tools.Misc.FromBase64(My.Settings.XServerArguments)
                        End If
                    Else
                        .Arguments = Tools.Misc.FromBase64(My.Settings.XServerArguments)
                    End If
                End With
                xserverProcess.Start()
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the executable the same way startXServer does. A missing file is reported only for a
    ''' manual start.
    ''' </summary>
    Public Sub startPageant(ByVal isManualStart As Boolean)
        Try
            Dim filestartup As String = String.Empty
            If Not My.Settings.PageantCustomLocationEnabled Then
                If System.IO.File.Exists(Info.General.PageantToolsPath) Then
                    filestartup = Info.General.PageantToolsPath
                Else
                    If isManualStart Then
                        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strFileError & System.IO.Path.GetFullPath(Info.General.PageantToolsPath) + " " + My.Language.strRunScriptNotFound, False)
                    End If
                    Exit Sub
                End If
            Else
                If System.IO.File.Exists(System.IO.Path.GetFullPath(My.Settings.PageantCustomLocation)) Then
                    filestartup = My.Settings.PageantCustomLocation
                Else
                    If isManualStart Then
                        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strFileError & System.IO.Path.GetFullPath(My.Settings.PageantCustomLocation) + " " + My.Language.strRunScriptNotFound, False)
                    End If
                    Exit Sub
                End If
            End If

            Dim procs = Tools.Misc.getProcsOfCurrentSessionByName(System.IO.Path.GetFileNameWithoutExtension(Info.General.PageantToolsPath))
            If procs.Count = 0 Then
                pageantProcess = New Process()
                With pageantProcess.StartInfo
                    .UseShellExecute = False
                    .FileName = filestartup
                    'initializing with last used keys...
                    Dim private_keys As Dictionary(Of String, String) = Tools.Misc.getDictionaryFromBase64String(My.Settings.PageantPrivKeys)
                    Dim cmd_line = New Tools.CLIArguments()
                    cmd_line.EscapeForShell = False

                    For Each privatekey As KeyValuePair(Of String, String) In private_keys
                        If Not String.IsNullOrEmpty(privatekey.Key.Trim()) AndAlso System.IO.File.Exists(privatekey.Key.Trim()) Then
                            cmd_line.Add(privatekey.Key.Trim(), False) ' no automatic escaping or quoting here
                        End If
                    Next
                    .Arguments = cmd_line.ToString()
                    ' Custom parameters are appended after the key paths only when they are
                    ' enabled and not empty.
                    If Not String.IsNullOrEmpty(My.Settings.PageantCustomParams) And My.Settings.PageantCustomParamsEnabled Then
                        .Arguments += " " & My.Settings.PageantCustomParams
                    End If
                End With
                pageantProcess.Start()
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on a click of mnuMenu4Item5. No message is shown in either missing-file branch,
    ''' and a running instance found by the default file name prevents a second start.
    ''' </summary>
    Public Sub startPuttygen() Handles mnuMenu4Item5.Click
        Try
            Dim filestartup As String = String.Empty
            If Not My.Settings.PuttygenCustomLocationEnabled Then
                If System.IO.File.Exists(Info.General.PuttygenToolsPath) Then
                    filestartup = Info.General.PuttygenToolsPath
                Else
                    'Never throw an error message here..., puttygen is not necessary to run pageant
                    Exit Sub
                End If
            Else
                If System.IO.File.Exists(System.IO.Path.GetFullPath(My.Settings.PuttygenCustomLocation)) Then
                    filestartup = My.Settings.PuttygenCustomLocation
                Else
                    Exit Sub
                End If
            End If

            Dim procs = Tools.Misc.getProcsOfCurrentSessionByName(System.IO.Path.GetFileNameWithoutExtension(Info.General.PuttygenToolsPath))
            If procs.Count = 0 Then
                puttygenProcess = New Process()
                With puttygenProcess.StartInfo
                    .UseShellExecute = False
                    .FileName = filestartup
                End With
                puttygenProcess.Start()
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    Public Sub stopXServer()
        Try
            ' Every process in the current session named after the default tool is killed, not
            ' only the one this form started. An exception from one process ends the loop, and it
            ' is reported.
            Dim xserver_procinfo As List(Of Process) = Tools.Misc.getProcsOfCurrentSessionByName(System.IO.Path.GetFileNameWithoutExtension(Info.General.XServerToolsPath))
            For Each p As Process In xserver_procinfo
                If Not p.HasExited Then
                    p.Kill()
                    ' Its end is waited for, so a look for the process right after finds it gone.
                    p.WaitForExit(5000)
                End If
            Next
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    Public Sub stopPageant()
        Try
            ' Finds the processes by the file name of PageantToolsPath, so a custom executable
            ' with another name is not found here. Processes that have already exited are skipped.
            Dim pageant_procinfo As List(Of Process) = Tools.Misc.getProcsOfCurrentSessionByName(System.IO.Path.GetFileNameWithoutExtension(Info.General.PageantToolsPath))
            For Each p As Process In pageant_procinfo
                If Not p.HasExited Then
                    p.Kill()
                    ' Its end is waited for, so a look for the process right after finds it gone.
                    p.WaitForExit(5000)
                End If
            Next
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

End Class
