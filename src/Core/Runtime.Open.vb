Imports System.IO
Imports ProtoBuf
Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.Tools

Namespace Core
''' <summary>
''' Opening connections: the connection windows and their tabs, reconnecting and moving tabs, the
''' file-transfer client, the access check, quick connect and the modal windows of Windows.Show.
''' </summary>
Partial Public Class Runtime

    ''' <summary>
    ''' The connection windows, in the order the window switch walks them.
    ''' </summary>
    Public Shared ReadOnly ConnectionWindowNames As String() = {
        My.Language.strconnectionWindowNameTerminal,
        My.Language.strconnectionWindowNameSFTP,
        My.Language.strconnectionWindowNameEditor,
        My.Language.strconnectionWindowNameRDP}

    Private Shared fullScreenIfc As ConnectionInterfaceControl
    Private Shared quickConnectDataLoaded As Boolean

    ''' <summary>
    ''' The window name for a panel as the callers pass it: "g", "a", "as" and "gs" (the
    ''' connection groups' windows), a window name, or Nothing / empty for the window of the
    ''' focused connection (the terminal window when none is open).
    ''' </summary>
    Public Shared Function GetConnectionWindowName(panel As String) As String
        Select Case panel
            Case "g"
                Return My.Resources.ProtocolSSH
            Case "a"
                Return My.Resources.ProtocolMFTP
            Case "as"
                Return My.Resources.ProtocolRDP
            Case "gs"
                Return My.Resources.ProtocolKVM
        End Select
        If String.IsNullOrEmpty(panel) Then
            If FocusedIntFaceCon IsNot Nothing AndAlso FocusedIntFaceCon.Protocol IsNot Nothing AndAlso FocusedIntFaceCon.Protocol.ConnectionWindow IsNot Nothing Then
                Return FocusedIntFaceCon.Protocol.ConnectionWindow.Text
            End If
            Return My.Language.strconnectionWindowNameTerminal
        End If
        Return panel
    End Function

    ''' <summary>
    ''' The open connection window of that name, or a new one docked as a document of the main
    ''' window.
    ''' </summary>
    Public Shared Function GetConnectionWindow(windowName As String) As UI.Window.Connection
        Dim window As UI.Window.Connection = WindowList.FromString(windowName)
        If window Is Nothing Then
            window = New UI.Window.Connection(windowName)
            WindowList.Add(window)
            Try
                window.Show(My.Forms._MainForm.DockPanel, DockState.Document)
            Catch ex As Exception
                MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
            End Try
        End If
        Return window
    End Function

    ''' <summary>
    ''' Opens a session for conInfo in a new tab of the panel's connection window (see
    ''' GetConnectionWindowName) and starts the terminal client. Without force, a connection that
    ''' is already open gets its tab selected instead. The tab is titled title, or the
    ''' connection's name when title is empty. reserved is Nothing at every caller.
    ''' </summary>
    Public Shared Sub OpenConnection(conInfo As ConnectionInfo, panel As String, force As Boolean, title As String, reserved As Object)
        Try
            If conInfo Is Nothing Then Exit Sub
            If Not force Then
                Dim openIfc As ConnectionInterfaceControl = IntFaceConList.Find(Function(i) i.Info Is conInfo)
                If openIfc IsNot Nothing Then
                    openIfc.Protocol.ConnectionWindow.TabController.SelectedTab = TryCast(openIfc.Parent, Crownwood.Magic.Controls.TabPage)
                    setFocusedIntFaceCon(openIfc)
                    openIfc.LastAccessTime = Now
                    My.Forms._MainForm.ActivateConnection()
                    Exit Sub
                End If
            End If

            Dim window As UI.Window.Connection = GetConnectionWindow(GetConnectionWindowName(panel))
            Dim ifc As New ConnectionInterfaceControl With {.Info = conInfo, .LastAccessTime = Now}
            ifc.Protocol = New Protocol.ConnectionPutty(ifc, window)
            IntFaceConList.Add(ifc)
            setFocusedIntFaceCon(ifc)
            window.AddTab(ifc, If(String.IsNullOrEmpty(title), conInfo.Name, title))

            If ifc.Protocol.Connect() Then
                My.Forms._MainForm.ActivateConnection()
            Else
                ifc.Protocol.Close(False, True, True)
            End If
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the tab's session and starts it again in the same tab, which loses its
    ''' connection-lost sign.
    ''' </summary>
    Public Shared Sub Reconnect(ifc As ConnectionInterfaceControl, tabPage As Crownwood.Magic.Controls.TabPage)
        Try
            ifc.Protocol.Close(True, False, True)
            If tabPage IsNot Nothing Then
                My.Forms._MainForm.removeConnectionLostSignFromTabTitle(tabPage, True)
            End If
            ifc.Protocol.Connect()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the connection's tab to the connection window windowName (opened when needed); the
    ''' window it leaves closes when it has no tabs left.
    ''' </summary>
    Public Shared Sub MoveToWindow(ifc As ConnectionInterfaceControl, windowName As String)
        Try
            Dim targetName As String = GetConnectionWindowName(windowName)
            Dim source As UI.Window.Connection = ifc.Protocol.ConnectionWindow
            If source.Text = targetName Then Exit Sub
            Dim page As Crownwood.Magic.Controls.TabPage = TryCast(ifc.Parent, Crownwood.Magic.Controls.TabPage)
            Dim target As UI.Window.Connection = GetConnectionWindow(targetName)

            source.TabController.TabPages.Remove(page)
            target.TabController.TabPages.Add(page)
            target.TabController.SelectedTab = page
            ifc.Protocol.ConnectionWindow = target

            If source.TabController.TabPages.Count = 0 AndAlso WindowList.Contains(source) Then
                WindowList.Remove(source)
                source.Close()
            End If
            setFocusedIntFaceCon(ifc)
            ifc.LastAccessTime = Now
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The file-transfer client's command line for a connection: the session URL (sftp, or scp
    ''' when chosen; the copy-files port when set, else the connection's), then the default and
    ''' custom parameters. With pwFile, the URL's password is the path of the file holding it
    ''' (/passwordsfromfiles). A private key goes as /privatekey.
    ''' </summary>
    Public Shared Function BuildCopyFilesArguments(conInfo As ConnectionInfo, pwFile As String) As String
        Dim scheme As String = If(conInfo.CFProtocol = My.Resources.CopyFilesProtocolStringArray_SCP, "scp", "sftp")
        Dim port As String = If(String.IsNullOrWhiteSpace(conInfo.CfSftpPort), conInfo.Port, conInfo.CfSftpPort)
        Dim url As String = scheme & "://"
        If Not String.IsNullOrEmpty(conInfo.Username) Then
            url &= Uri.EscapeDataString(conInfo.Username)
            If Not String.IsNullOrEmpty(pwFile) Then url &= ":" & Uri.EscapeDataString(pwFile)
            url &= "@"
        End If
        url &= conInfo.Hostname
        If Not String.IsNullOrWhiteSpace(port) Then url &= ":" & port.Trim()
        url &= "/"

        Dim customParams As String = If(My.Settings.CopyFilesCustomParamsEnabled, My.Settings.CopyFilesCustomParams, String.Empty)
        Dim args As String = url & " " & Misc.getFullWinSCPParams(customParams)
        If Not String.IsNullOrEmpty(pwFile) Then args &= " /passwordsfromfiles"
        If Not String.IsNullOrWhiteSpace(conInfo.PrivateKey) Then
            args &= " /privatekey=""" & Path.GetFullPath(Path.Combine(Info.General.HomePath, conInfo.PrivateKey)) & """"
        End If
        Return args
    End Function

    ''' <summary>
    ''' Starts the file-transfer client for a connection. A password goes into a file of its own
    ''' in a temporary folder, removed TimerInSecsAfterDeletingPwFile seconds after the start.
    ''' Returns the task that removes it (Nothing without a password).
    ''' </summary>
    Public Shared Function CopyFiles(conInfo As ConnectionInfo) As Task
        Dim pwDir As String = Nothing
        Try
            If conInfo Is Nothing Then Return Nothing
            Dim winscpPath As String = Misc.getConfiguredWinscpPath()
            If Not File.Exists(winscpPath) Then
                MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strFileError & Path.GetFullPath(winscpPath) & " " & My.Language.strRunScriptNotFound, False)
                Return Nothing
            End If

            Dim pwFile As String = Nothing
            If Not String.IsNullOrEmpty(conInfo.Password) Then
                pwDir = Path.Combine(Path.GetTempPath(), Info.General.RootDirectoryNameForTempFilesPrefix & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(pwDir)
                pwFile = Path.Combine(pwDir, "pw")
                File.WriteAllText(pwFile, conInfo.Password)
            End If

            Dim startInfo As New ProcessStartInfo(winscpPath, BuildCopyFilesArguments(conInfo, pwFile)) With {.UseShellExecute = False}
            Process.Start(startInfo)

            If pwDir IsNot Nothing Then
                Dim dirToRemove As String = pwDir
                pwDir = Nothing
                Return Task.Delay(Info.General.TimerInSecsAfterDeletingPwFile * 1000).ContinueWith(Sub(t) removePasswordFolder(dirToRemove))
            End If
        Catch ex As Exception
            If pwDir IsNot Nothing Then removePasswordFolder(pwDir)
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
        End Try
        Return Nothing
    End Function

    Private Shared Sub removePasswordFolder(pwDir As String)
        Try
            If Directory.Exists(pwDir) Then Directory.Delete(pwDir, True)
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Tries to log in with the connection's data (plink, no prompts, running "exit") and
    ''' reports the result. True when the login succeeded.
    ''' </summary>
    Public Shared Function CheckAccess(conInfo As ConnectionInfo) As Boolean
        Try
            If conInfo Is Nothing Then Return False
            Dim plinkPath As String = Misc.getConfiguredPlinkPath()
            If Not File.Exists(plinkPath) Then
                MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strFileError & Path.GetFullPath(plinkPath) & " " & My.Language.strRunScriptNotFound, False)
                Return False
            End If
            Dim startInfo As New ProcessStartInfo(plinkPath, "-batch " & Protocol.ConnectionPutty.BuildArguments(conInfo) & " exit") With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .RedirectStandardInput = True, .CreateNoWindow = True}
            Using proc As Process = Process.Start(startInfo)
                proc.StandardInput.Close()
                Dim errorText As Task(Of String) = proc.StandardError.ReadToEndAsync()
                proc.StandardOutput.ReadToEndAsync()
                If Not proc.WaitForExit(20000) Then
                    proc.Kill()
                    MessageCollector.AddMessage(MsgClass.WarningMsg, "Access check: no answer from " & conInfo.Hostname, False)
                    Return False
                End If
                If proc.ExitCode = 0 Then
                    MessageCollector.AddMessage(MsgClass.InfoMsg, "Access check: login to " & conInfo.Hostname & " succeeded.", False)
                    Return True
                End If
                MessageCollector.AddMessage(MsgClass.ErrorMsg, "Access check: login to " & conInfo.Hostname & " failed. " & errorText.Result, False)
            End Using
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Shows the quick connect window, modal. With sendTo it starts from the focused tab's
    ''' connection (and needs one); otherwise from the stored quick connect data, which is
    ''' loaded from the settings first and stored back when the window closes.
    ''' </summary>
    Public Shared Sub OpenQuickConnectForm(sendTo As Boolean)
        Try
            If sendTo AndAlso FocusedIntFaceCon Is Nothing Then Exit Sub
            If Not quickConnectDataLoaded Then LoadQuickConnectData()
            If FocusedIntFaceCon IsNot Nothing Then FocusedIntFaceCon.Protocol.AttachThread()
            ChildWindowIsVisible += 1
            Try
                Using form As New QuickConnectForm(FocusedIntFaceCon, New ConnectionInfo(), sendTo)
                    form.ShowDialog(My.Forms._MainForm)
                End Using
            Finally
                ChildWindowIsVisible -= 1
            End Try
            If Not sendTo Then SaveQuickConnectData()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' QuickConnectDataSerialize from My.Settings.QuickConnectData (Base64 of its protobuf form);
    ''' empty data when none is stored.
    ''' </summary>
    Public Shared Sub LoadQuickConnectData()
        quickConnectDataLoaded = True
        Try
            If String.IsNullOrEmpty(My.Settings.QuickConnectData) Then Exit Sub
            Using ms As New MemoryStream(Convert.FromBase64String(My.Settings.QuickConnectData))
                QuickConnectDataSerialize = Serializer.Deserialize(Of QuickConnectData)(ms)
            End Using
        Catch ex As Exception
            QuickConnectDataSerialize = New QuickConnectData()
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    Public Shared Sub SaveQuickConnectData()
        Try
            Using ms As New MemoryStream()
                Serializer.Serialize(ms, QuickConnectDataSerialize)
                My.Settings.QuickConnectData = Convert.ToBase64String(ms.ToArray())
            End Using
            My.Settings.Save()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' The focused terminal over its whole screen, or back into its tab.
    ''' </summary>
    Public Shared Sub togglePuTTYFullScreen()
        Try
            If fullScreenIfc IsNot Nothing Then
                fullScreenIfc.Protocol.ToggleFullScreen(False)
                fullScreenIfc = Nothing
            ElseIf FocusedIntFaceCon IsNot Nothing Then
                fullScreenIfc = FocusedIntFaceCon
                fullScreenIfc.Protocol.ToggleFullScreen(True)
            End If
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, True)
        End Try
    End Sub

    Partial Public Class Windows
        ''' <summary>
        ''' Shows one of the program's windows by type, modal (the callers read SearchSwitchToIfc
        ''' and HistorySwitchToIfc when it returns): the search window and the history window
        ''' (both for the session ifc, which may be Nothing) and the multi-input scripts window.
        ''' </summary>
        Public Shared Sub Show(type As Integer, modeless As Boolean, owner As Object, ifc As ConnectionInterfaceControl,
                               flag1 As Boolean, flag2 As Boolean, mode As Integer, flag3 As Boolean, index As Integer, key As String)
            Dim form As Form
            Select Case type
                Case Global.WinSSHTerm.WindowType.Connection_Search
                    form = New SearchForm(ifc)
                Case Global.WinSSHTerm.WindowType.ConnectionHistory
                    form = New HistoryForm(ifc)
                Case Global.WinSSHTerm.WindowType.MultiInputScripts
                    form = New MultiInputScriptsForm()
                Case Global.WinSSHTerm.WindowType.WslStarter
                    form = New WslStarterFormRunner(mode)
                Case Else
                    Throw New ArgumentOutOfRangeException(NameOf(type))
            End Select
            ChildWindowIsVisible += 1
            Try
                form.ShowDialog(My.Forms._MainForm)
            Catch ex As Exception
                MessageCollector.AddMessage(MsgClass.ErrorMsg, My.Language.strTheError & ex.Message, False)
            Finally
                ChildWindowIsVisible -= 1
                form.Dispose()
            End Try
        End Sub
    End Class

End Class
End Namespace
