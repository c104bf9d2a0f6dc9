Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Protocol
Imports WinSSHTerm.Tools

''' <summary>
''' Opening connections: the terminal client's command line, tabs in the connection
''' windows, the connection-lost sign and reconnect, moving tabs, the file-transfer client, quick
''' connect's stored data, search and the checks before opening. The terminal and file-transfer
''' clients are small scripts here that record their arguments.
''' </summary>
Public Class OpenConnectionTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary directory, named with a fresh GUID, so the argument and
    ''' password files the scripts record do not mix between runs; Dispose deletes the directory
    ''' with everything in it.
    ''' </summary>
    Private ReadOnly fakeDir As String = Path.Combine(Path.GetTempPath(), "h5tests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly fakePutty As String = Path.Combine(fakeDir, "putty")
    Private ReadOnly fakeWinscp As String = Path.Combine(fakeDir, "winscp")
    ''' <summary>
    ''' These four fields are read when the instance is constructed, before the constructor body
    ''' overwrites the settings, so Dispose can put the user's values back for later tests.
    ''' </summary>
    Private ReadOnly oldPuttyEnabled As Boolean = WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocationEnabled
    Private ReadOnly oldPutty As String = WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocation
    Private ReadOnly oldWinscpEnabled As Boolean = WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocationEnabled
    Private ReadOnly oldWinscp As String = WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocation

    ''' <summary>
    ''' Creates the scripts, points the custom client locations at them, then shows the main window
    ''' and pumps messages once, so later OpenConnection calls have a live main form to work with.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(fakeDir)
        ' The terminal stand-in stays running like the client; the file-transfer one records
        ' its arguments and the password file's content, then ends.
        writeScript(fakePutty, "exec sleep 60")
        writeScript(fakeWinscp, "printf '%s\n' ""$@"" > """ & fakeWinscp & ".args""; for a in ""$@""; do case ""$a"" in sftp://*|scp://*) f=$(printf '%s' ""$a"" | sed -e 's|^[a-z]*://[^:]*:||' -e 's|@.*||' -e 's|%2F|/|g'); cat ""$f"" > """ & fakeWinscp & ".pw"";; esac; done")
        ' With the custom locations enabled, the launched executable is the script path, as the
        ' later check on StartInfo.FileName shows.
        WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocationEnabled = True
        WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocation = fakePutty
        WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocationEnabled = True
        WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocation = fakeWinscp
        Dim mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        mainWindow.Show()
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' ToList takes a copy before closing, because Close removes each control from IntFaceConList,
    ''' and removing during a For Each over the live list would throw.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each ifc As ConnectionInterfaceControl In Runtime.IntFaceConList.ToList()
            ifc.Protocol.Close(False, False, True)
        Next
        WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocationEnabled = oldPuttyEnabled
        WinSSHTerm.My.MySettings.Default.TerminalCustomPuttyLocation = oldPutty
        WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocationEnabled = oldWinscpEnabled
        WinSSHTerm.My.MySettings.Default.CopyFilesCustomWinscpLocation = oldWinscp
        Directory.Delete(fakeDir, True)
    End Sub

    ''' <summary>
    ''' Uses LF line ends only, since a trailing CR would become part of the last shell command.
    ''' Waiting for chmod makes the file executable before any test launches it.
    ''' </summary>
    Private Shared Sub writeScript(path As String, body As String)
        File.WriteAllText(path, "#!/bin/sh" & vbLf & body & vbLf)
        Process.Start("chmod", "+x " & path).WaitForExit()
    End Sub

    Private Shared Function newConnection(name As String) As ConnectionInfo
        Return New ConnectionInfo With {.Name = name, .Hostname = "127.0.0.1", .Port = "2222", .Username = "tester"}
    End Function

    ''' <summary>
    ''' The interface control is hosted directly in a tab page. TryCast gives Nothing if its parent
    ''' is anything else, and the Title and Tag asserts would then fail.
    ''' </summary>
    Private Shared Function tabOf(ifc As ConnectionInterfaceControl) As Crownwood.Magic.Controls.TabPage
        Return TryCast(ifc.Parent, Crownwood.Magic.Controls.TabPage)
    End Function

    <Fact>
    Public Sub TerminalCommandLineCarriesHostPortUserKeyAndJumpServer()
        Dim ci As ConnectionInfo = newConnection("web")
        ci.PrivateKey = "/keys/id key.ppk"
        ci.Password = "secret"
        ci.CmdLine = "-C"
        ' Expected order: session load, protocol, port, user, password, then the key in quotes
        ' because its path holds a space, then the extra command line, with the host last.
        Assert.Equal("-load " & Info.General.PuttySessionName & " -ssh -P 2222 -l tester -pw secret -i ""/keys/id key.ppk"" -C 127.0.0.1",
                     ConnectionPutty.BuildArguments(ci))

        ' With the proxy flag set to the resource's true string and a hop host, port and user, a
        ' -proxycmd option is added. It runs the path from Misc.getConfiguredPlinkPath with the
        ' hop's values, and %host:%port is passed on verbatim.
        ci.PSshProxy = WinSSHTerm.My.Resources.stringTrue
        ci.PHost = "jump.example"
        ci.PPort = "2200"
        ci.PUser = "hop"
        Dim args As String = ConnectionPutty.BuildArguments(ci)
        Assert.Contains("-proxycmd """ & Misc.getConfiguredPlinkPath() & " -ssh -P 2200 -l hop -nc %host:%port jump.example""", args)
        ' The proxy option goes before the connection's own extra options, so the line still ends
        ' with them and the host.
        Assert.EndsWith(" -C 127.0.0.1", args)

        ' The connection's own proxy command wins over plink; without "True" there is no hop.
        ci.PTelnetCmd = "nc jump 22"
        Assert.Contains("-proxycmd ""nc jump 22""", ConnectionPutty.BuildArguments(ci))
        ci.PSshProxy = WinSSHTerm.My.Resources.stringFalse
        Assert.DoesNotContain("-proxycmd", ConnectionPutty.BuildArguments(ci))
    End Sub

    <Fact>
    Public Sub OpenConnectionOpensATabInTheGroupsWindowAndStartsTheClient()
        Dim ci As ConnectionInfo = newConnection("db")
        ' Panel "a" selects the window named strconnectionWindowNameSFTP, matching the mapping
        ' checked in PanelNamesSelectTheirWindows. True forces a new tab.
        Runtime.OpenConnection(ci, "a", True, "", Nothing)

        Dim window As UI.Window.Connection = Runtime.WindowList.FromString(WinSSHTerm.My.Language.strconnectionWindowNameSFTP)
        Assert.NotNull(window)
        Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        Assert.Same(ci, ifc.Info)
        Assert.Same(window, ifc.Protocol.ConnectionWindow)
        ' The new tab is selected, takes the connection's name as its title, and holds the control
        ' in Tag. That lets code go from a tab back to its connection.
        Assert.Same(window.TabController.SelectedTab, tabOf(ifc))
        Assert.Equal("db", tabOf(ifc).Title)
        Assert.Same(ifc, tabOf(ifc).Tag)
        Assert.Equal(fakePutty, ifc.Protocol.PuttyProcess.StartInfo.FileName)
        Assert.Equal(ConnectionPutty.BuildArguments(ci), ifc.Protocol.PuttyProcess.StartInfo.Arguments)
        Assert.True(ifc.ConnectedState)

        ' Closing the last tab ends the client and closes the window.
        Dim proc As Process = ifc.Protocol.PuttyProcess
        ifc.Protocol.Close(False, False, False)
        ' WaitForExit with a 5000 ms limit returns False on timeout, so the assert fails instead
        ' of hanging if the process is not ended.
        Assert.True(proc.WaitForExit(5000))
        Assert.DoesNotContain(ifc, Runtime.IntFaceConList)
        ' Once its last tab is closed, the window is gone from WindowList.
        Assert.Null(Runtime.WindowList.FromString(WinSSHTerm.My.Language.strconnectionWindowNameSFTP))
    End Sub

    <Fact>
    Public Sub PanelNamesSelectTheirWindows()
        ' Clears the focus so the Nothing case below falls back to the terminal window rather than
        ' to a focused connection's window.
        Runtime.setFocusedIntFaceCon(Nothing)
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameTerminal, Runtime.GetConnectionWindowName("g"))
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameSFTP, Runtime.GetConnectionWindowName("a"))
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameRDP, Runtime.GetConnectionWindowName("as"))
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameEditor, Runtime.GetConnectionWindowName("gs"))
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameEditor, Runtime.GetConnectionWindowName(WinSSHTerm.My.Language.strconnectionWindowNameEditor))
        ' No panel: the terminal window, or the focused connection's window.
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameTerminal, Runtime.GetConnectionWindowName(Nothing))
        ' "as" opens in the RDP-named window and makes that connection focused. The next call
        ' passes no panel, so it follows the focus, and both tabs end up in the same window,
        ' giving a count of 2.
        Runtime.OpenConnection(newConnection("a1"), "as", True, "", Nothing)
        Runtime.OpenConnection(newConnection("a2"), Nothing, True, "", Nothing)
        Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameRDP, Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text)
        Assert.Equal(2, Runtime.WindowList.FromString(WinSSHTerm.My.Language.strconnectionWindowNameRDP).TabController.TabPages.Count)
    End Sub

    <Fact>
    Public Sub LostSessionIsMarkedAndReconnectClearsTheMark()
        Runtime.OpenConnection(newConnection("lost"), "g", True, "", Nothing)
        Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        Dim first As Process = ifc.Protocol.PuttyProcess
        ' The kill happens outside the code under test, which notices it on its own. The loop
        ' pumps messages and sleeps 20 ms between checks, giving up after 5 seconds so that a
        ' missed notice fails the assert.
        first.Kill()
        Dim until As Date = Now.AddSeconds(5)
        While ifc.ConnectedState AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.False(ifc.ConnectedState)
        ' A lost session's tab title gets "(!)" put in front of it: "lost" becomes "(!)lost".
        Assert.Equal("(!)lost", tabOf(ifc).Title)

        ' Reconnect keeps the same control and tab but starts a new, running process, and the
        ' title drops the prefix.
        Runtime.Reconnect(ifc, tabOf(ifc))
        Assert.True(ifc.ConnectedState)
        Assert.Equal("lost", tabOf(ifc).Title)
        Assert.NotSame(first, ifc.Protocol.PuttyProcess)
        Assert.False(ifc.Protocol.PuttyProcess.HasExited)
    End Sub

    <Fact>
    Public Sub MoveToWindowCarriesTheTabAndClosesTheEmptyWindow()
        Runtime.OpenConnection(newConnection("mover"), "g", True, "", Nothing)
        Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        ' Only one tab was open in the terminal window, so moving it leaves that window empty, and
        ' the window is removed from WindowList.
        Runtime.MoveToWindow(ifc, WinSSHTerm.My.Language.strconnectionWindowNameEditor)

        Dim target As UI.Window.Connection = Runtime.WindowList.FromString(WinSSHTerm.My.Language.strconnectionWindowNameEditor)
        Assert.Same(target, ifc.Protocol.ConnectionWindow)
        Assert.Contains(tabOf(ifc), target.TabController.TabPages)
        Assert.Null(Runtime.WindowList.FromString(WinSSHTerm.My.Language.strconnectionWindowNameTerminal))
    End Sub

    <Fact>
    Public Sub DetachAllAndReattachAllMoveEveryTerminalWindow()
        Runtime.OpenConnection(newConnection("detached"), "g", True, "", Nothing)
        Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        ' Mono gives no window handles: the terminal window gets a made-up one.
        ifc.Protocol.PuttyHandle = New IntPtr(4242)
        Dim mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        ' Calls the protected OnMouseUp through reflection with a left-button event, acting as a
        ' mouse release on the given menu item.
        Dim release = Sub(item As Windows.Forms.ToolStripMenuItem) GetType(Windows.Forms.ToolStripItem).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(item, {New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)})
        ' After mnuMenu4Item8 is released twice, the control holds the handle as detached and the
        ' handle appears in DetachedPuttyHandleList. Releasing mnuMenu4Item9 then resets
        ' DetachedPuttyHandle to 0 and removes the handle from the list.
        release(mainWindow.mnuMenu4Item8)
        release(mainWindow.mnuMenu4Item8)
        Assert.Equal(4242, ifc.DetachedPuttyHandle)
        Assert.Contains(ifc.Protocol.PuttyHandle, Runtime.DetachedPuttyHandleList)
        release(mainWindow.mnuMenu4Item9)
        Assert.Equal(0, ifc.DetachedPuttyHandle)
        Assert.DoesNotContain(ifc.Protocol.PuttyHandle, Runtime.DetachedPuttyHandleList)
    End Sub

    <Fact>
    Public Sub WithoutForceAnOpenConnectionGetsItsTabSelected()
        Dim ci As ConnectionInfo = newConnection("once")
        Runtime.OpenConnection(ci, "g", True, "", Nothing)
        Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        Runtime.OpenConnection(newConnection("other"), "g", True, "", Nothing)
        ' Without force, a connection that is already open gets its existing control focused, even
        ' though "other" was focused, and no control is added: the count stays at 2.
        Runtime.OpenConnection(ci, "g", False, "", Nothing)
        Assert.Same(ifc, Runtime.FocusedIntFaceCon)
        Assert.Equal(2, Runtime.IntFaceConList.Count)
        ' With force, the same ConnectionInfo gets a second control, so the count becomes 3.
        Runtime.OpenConnection(ci, "g", True, "", Nothing)
        Assert.Equal(3, Runtime.IntFaceConList.Count)
    End Sub

    <Fact>
    Public Sub CopyFilesStartsTheClientWithTheSessionAndRemovesThePasswordFile()
        Dim ci As ConnectionInfo = newConnection("files")
        ci.Password = "pw 1"
        ' The returned task completes once the password file and its directory are removed, which
        ' the checks at the end rely on.
        Dim removal As Task = Runtime.CopyFiles(ci)
        Dim until As Date = Now.AddSeconds(5)
        ' The shell redirect creates the .pw file before cat writes into it, so after the file
        ' appears the extra 100 ms gives the content time to be written.
        While Not File.Exists(fakeWinscp & ".pw") AndAlso Now < until
            Threading.Thread.Sleep(20)
        End While
        Threading.Thread.Sleep(100)
        Dim args As String() = File.ReadAllLines(fakeWinscp & ".args")
        ' The password is not in the URL. Its slot between "tester:" and "@" holds the
        ' percent-escaped path of a file that contains it.
        Assert.StartsWith("sftp://tester:", args(0))
        Assert.EndsWith("@127.0.0.1:2222/", args(0))
        Assert.Contains("/sessionname={{CON.NAME}} ({{CON.USER}}@{{CON.RHOST}})", args)
        Assert.Contains("/passwordsfromfiles", args)
        ' The space in "pw 1" comes through unchanged, because the password travels in a file
        ' rather than on the command line.
        Assert.Equal("pw 1", File.ReadAllText(fakeWinscp & ".pw"))

        ' Recovers the file path from the URL in the same way the script does: cut off the prefix,
        ' keep the part before "@", and unescape it.
        Dim pwFile As String = Uri.UnescapeDataString(args(0).Substring("sftp://tester:".Length).Split("@"c)(0))
        Assert.True(removal.Wait(5000))
        Assert.False(File.Exists(pwFile))
        Assert.False(Directory.Exists(Path.GetDirectoryName(pwFile)))
    End Sub

    <Fact>
    Public Sub CopyFilesUrlFollowsProtocolAndCopyFilesPort()
        Dim ci As ConnectionInfo = newConnection("scp")
        ci.CFProtocol = WinSSHTerm.My.Resources.CopyFilesProtocolStringArray_SCP
        ci.CfSftpPort = "2022"
        ' The SCP protocol and the separate file-copy port replace the scheme and port. With no
        ' password there is no password slot, only "user@".
        Assert.StartsWith("scp://tester@127.0.0.1:2022/ " & Info.General.WinSCPDefaultParameters, Runtime.BuildCopyFilesArguments(ci, Nothing))
        ci.Username = ""
        ci.CFProtocol = ""
        ci.CfSftpPort = ""
        ' With empty user, protocol and file-copy port, the URL falls back to sftp and the
        ' connection's own port 2222, with no user part. Without a password, /passwordsfromfiles
        ' is left out.
        Assert.StartsWith("sftp://127.0.0.1:2222/ ", Runtime.BuildCopyFilesArguments(ci, Nothing))
        Assert.DoesNotContain("/passwordsfromfiles", Runtime.BuildCopyFilesArguments(ci, Nothing))
    End Sub

    <Fact>
    Public Sub QuickConnectOpensTheTypedHostAndKeepsTheFields()
        ' The stored password is encrypted with the local key.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        ' Clears the focus, so the window choice does not depend on a connection left focused by
        ' another test; the opened tab is expected in the terminal window.
        Runtime.setFocusedIntFaceCon(Nothing)
        ' The form takes its fields from this shared data: the port and user show up later as "-P
        ' 2200 -l me".
        Runtime.QuickConnectDataSerialize = New QuickConnectData With {.Hostname = "qc.local", .Port = "2200", .Username = "me"}
        Try
            Using form As New QuickConnectForm(Nothing, New ConnectionInfo(), False)
                form.Show()
                Windows.Forms.Application.DoEvents()
                form.btnOpen.PerformClick()
            End Using
            Dim ifc As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
            Assert.Equal("qc.local", tabOf(ifc).Title)
            Assert.Equal(WinSSHTerm.My.Language.strconnectionWindowNameTerminal, ifc.Protocol.ConnectionWindow.Text)
            Assert.Equal(ConnectionPutty.BuildArguments(ifc.Info), ifc.Protocol.PuttyProcess.StartInfo.Arguments)
            Assert.Contains("-P 2200 -l me", ifc.Protocol.PuttyProcess.StartInfo.Arguments)
            ' Opening leaves the typed data in QuickConnectDataSerialize, so the form can show it
            ' again next time.
            Assert.Equal("qc.local", Runtime.QuickConnectDataSerialize.Hostname)
            ' Enter in a field opens as the button does: a port that fails the check leaves the
            ' form open for a fix, with nothing opened.
            Runtime.QuickConnectDataSerialize = New QuickConnectData With {.Hostname = "qc.local", .Port = "70000"}
            Using form As New QuickConnectForm(Nothing, New ConnectionInfo(), False)
                form.Show()
                Windows.Forms.Application.DoEvents()
                Dim shown As String = AnsweringMessageBoxes(
                    Sub()
                        ' Invoking the protected OnKeyDown on the port box with Enter acts as a
                        ' key press without needing input focus.
                        GetType(Windows.Forms.Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.tbxPort, {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Enter)})
                        Windows.Forms.Application.DoEvents()
                    End Sub)
                Assert.Contains("70000", shown)
                Assert.True(form.Visible)
                ' The focused control is still the one from the first open, which shows that no
                ' new connection was opened.
                Assert.Same(ifc, Runtime.FocusedIntFaceCon)
            End Using
        Finally
            ' QuickConnectDataSerialize is shared static data, so it is reset here for the tests
            ' that follow.
            Runtime.QuickConnectDataSerialize = New QuickConnectData()
        End Try
    End Sub

    <Fact>
    Public Sub QuickConnectDataIsKeptInTheSettings()
        ' SaveQuickConnectData writes into the real settings object, so the stored value is kept
        ' here and put back in Finally.
        Dim oldData As String = WinSSHTerm.My.MySettings.Default.QuickConnectData
        Try
            Runtime.QuickConnectDataSerialize = New QuickConnectData With {.Hostname = "qc.example", .Username = "me", .Port = "2200", .PSshProxyEnabled = True}
            ' Round trip: save, blank the in-memory data, then load it back from the settings.
            Runtime.SaveQuickConnectData()
            Runtime.QuickConnectDataSerialize = New QuickConnectData()
            Runtime.LoadQuickConnectData()
            Assert.Equal("qc.example", Runtime.QuickConnectDataSerialize.Hostname)
            Assert.Equal("me", Runtime.QuickConnectDataSerialize.Username)
            Assert.Equal("2200", Runtime.QuickConnectDataSerialize.Port)
            Assert.True(Runtime.QuickConnectDataSerialize.PSshProxyEnabled)

            ' Unreadable stored data gives empty quick connect data.
            WinSSHTerm.My.MySettings.Default.QuickConnectData = "not base64!"
            ' Loading data that cannot be read does not throw. It leaves a new empty object, whose
            ' Hostname is Nothing.
            Runtime.LoadQuickConnectData()
            Assert.Null(Runtime.QuickConnectDataSerialize.Hostname)
        Finally
            WinSSHTerm.My.MySettings.Default.QuickConnectData = oldData
            Runtime.QuickConnectDataSerialize = New QuickConnectData()
        End Try
    End Sub

    <Fact>
    Public Sub HistoryListsSessionsNewestFirstAndHandsOverThePick()
        For Each name As String In {"old", "recent", "now"}
            Runtime.OpenConnection(newConnection(name), "g", True, "", Nothing)
        Next
        Dim byName As Func(Of String, ConnectionInterfaceControl) = Function(n) Runtime.IntFaceConList.Find(Function(i) i.Info.Name = n)
        ' The ages are 150 minutes, 100 seconds and zero. They are shown as "2 h ago" (whole
        ' hours, rounded down), "1 min ago" and "current"; "now" was also the last opened, and so
        ' the focused connection.
        byName("old").LastAccessTime = Now.AddMinutes(-150)
        byName("recent").LastAccessTime = Now.AddSeconds(-100)
        byName("now").LastAccessTime = Now
        ' Cleared so the final assert proves the history form set it.
        Runtime.HistorySwitchToIfc = Nothing

        Using history As New HistoryForm(Nothing)
            history.Show()
            ' Without a window manager the window may never become active: raise Activated twice,
            ' as a return to the window does.
            Dim onActivated As Reflection.MethodInfo = GetType(Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            onActivated.Invoke(history, {EventArgs.Empty})
            onActivated.Invoke(history, {EventArgs.Empty})
            Windows.Forms.Application.DoEvents()
            ' The list holds KeyValuePair(Of Integer, String) entries, and only the display texts
            ' are compared.
            Dim items As List(Of String) = history.listBoxHistory.Items.Cast(Of KeyValuePair(Of Integer, String)).Select(Function(kv) kv.Value).ToList()
            Assert.Equal({"current - now (PuTTY)", "1 min ago - recent (PuTTY)", "2 h ago - old (PuTTY)"}, items)
            ' The selection starts on the second entry, the newest session other than the current
            ' one.
            Assert.Equal(1, history.listBoxHistory.SelectedIndex)
            history.btnOpen.PerformClick()
        End Using
        Assert.Equal("recent", Runtime.HistorySwitchToIfc.Info.Name)
    End Sub

    <Fact>
    Public Sub ConnectionsAreCheckedForHostAndPortBeforeOpening()
        ' A result of Nothing means every connection passed the checks.
        Assert.Null(Misc.validateConnectionList(New List(Of ConnectionInfo) From {newConnection("ok")}))
        Dim noHost As ConnectionInfo = newConnection("nohost")
        ' A host made only of spaces fails like an empty one. Port 70000 is above the largest TCP
        ' port, 65535.
        noHost.Hostname = " "
        Dim badPort As ConnectionInfo = newConnection("badport")
        badPort.Port = "70000"
        For Each ci As ConnectionInfo In {noHost, badPort}
            Dim result As Dictionary(Of String, String) = Misc.validateConnectionList(New List(Of ConnectionInfo) From {newConnection("ok"), ci})
            ' One bad connection among good ones is enough for a failed status, and the failure
            ' text names the bad connection.
            Assert.Equal(WinSSHTerm.My.Resources.StatusValidationFailed, result(WinSSHTerm.My.Resources.UniqueIdentifier))
            Assert.Contains(ci.Name, result(WinSSHTerm.My.Resources.ValidationFailedProperty))
        Next
    End Sub

    <Fact>
    Public Sub SearchListsMatchingOpenSessionsFirstThenTreeConnections()
        ' The global connection tree is swapped for a fresh one and restored in Finally.
        Dim oldList As ConnectionList = Runtime.ConnectionList
        Try
            Runtime.ConnectionList = New ConnectionList()
            Dim inTree As ConnectionInfo = newConnection("Backup server")
            inTree.Hostname = "backup.local"
            Runtime.ConnectionList.Add(inTree)
            ' This container's name matches "backup", yet the result count of 2 shows containers
            ' are left out of search results.
            Runtime.ConnectionList.Add(New ConnectionInfo With {.Name = "backup folder", .IsContainer = True})
            Runtime.ConnectionList.Add(newConnection("mail"))
            Runtime.OpenConnection(newConnection("backup open"), "g", True, "", Nothing)

            ' Matching ignores case: "BACKUP" finds the open session "backup open" first and the
            ' tree's "Backup server" second.
            Dim results As List(Of SearchForm.SearchResult) = SearchForm.Search("BACKUP")
            Assert.Equal(2, results.Count)
            Assert.Same(Runtime.FocusedIntFaceCon, results(0).Ifc)
            Assert.Same(inTree, results(1).ConInfo)
            ' Hostnames are searched as well as names.
            Assert.Single(SearchForm.Search("backup.local"))
            ' An empty query returns everything searchable: the open session plus the two tree
            ' connections that are not containers.
            Assert.Equal(3, SearchForm.Search("").Count)

            ' Picking an open session hands it over; picking a tree connection opens it.
            Runtime.SearchSwitchToIfc = Nothing
            ' Typing an exact name and pressing Open: the open session is handed over through
            ' SearchSwitchToIfc, and "mail", which is only in the tree, is opened in a new focused
            ' tab.
            For Each text As String In {"backup open", "mail"}
                Using search As New SearchForm(Nothing)
                    search.Show()
                    search.tbxSearch.Text = text
                    search.btnOpen.PerformClick()
                End Using
            Next
            Assert.Equal("backup open", Runtime.SearchSwitchToIfc.Info.Name)
            Assert.Equal("mail", tabOf(Runtime.FocusedIntFaceCon).Title)
        Finally
            Runtime.ConnectionList = oldList
        End Try
    End Sub

End Class
