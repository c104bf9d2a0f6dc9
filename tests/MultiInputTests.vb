Imports System.ComponentModel
Imports System.Windows.Forms
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Protocol
Imports WinSSHTerm.Tools
Imports TabPage = Crownwood.Magic.Controls.TabPage
Imports ConInfoPair = WinSSHTerm.ClusterModeForm.ConInfoPair

''' <summary>
''' Multi-input, scripts, cluster mode and connection groups. Key messages can't reach a
''' terminal here (PostMessage is Windows'), so the tests read what was about to be posted: the
''' program traces each message (category "MultiInput") right before the PostMessage call.
''' </summary>
Public Class MultiInputTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so these fields are set up per test
    ''' while mainWindow stays the one shared default window.
    ''' </summary>
    Private ReadOnly mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
    Private ReadOnly settings As WinSSHTerm.My.MySettings = WinSSHTerm.My.MySettings.Default
    ''' <summary>
    ''' A TabControl that is never shown: it only parents the tab pages of sessions made by
    ''' newSession, so their titles can be read.
    ''' </summary>
    Private ReadOnly tabs As New Crownwood.Magic.Controls.TabControl()
    ''' <summary>
    ''' Sessions made by newSession; Dispose takes them out of the runtime list without closing
    ''' their protocol.
    ''' </summary>
    Private ReadOnly sessions As New List(Of ConnectionInterfaceControl)
    Private ReadOnly posted As New PostedMessages()
    ''' <summary>
    ''' A GUID in the name gives each test its own directory, which Dispose deletes recursively.
    ''' </summary>
    Private ReadOnly fakeDir As String = Path.Combine(Path.GetTempPath(), "h6tests" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Captured when the field initialisers run, before the constructor overwrites the settings, so
    ''' Dispose can put the old values back.
    ''' </summary>
    Private ReadOnly oldPuttyEnabled As Boolean = settings.TerminalCustomPuttyLocationEnabled
    Private ReadOnly oldPutty As String = settings.TerminalCustomPuttyLocation
    Private ReadOnly treeNodes As New List(Of TreeNode)
    ''' <summary>
    ''' A copy of the sessions open before the test; Dispose leaves these open and closes only the
    ''' ones the test opened.
    ''' </summary>
    Private ReadOnly openBefore As New List(Of ConnectionInterfaceControl)(Runtime.IntFaceConList)

    Public Sub New()
        mainWindow.Show()
        Windows.Forms.Application.DoEvents()
        ' The listener is added before any test step so every traced MultiInput line is collected;
        ' Dispose removes it first.
        Trace.Listeners.Add(posted)
        settings.EnableVariablesGlobally = False
        settings.ConGroupsCloseConnectionsOnOpen = False
        settings.ClusterModeHideWindowAfterOpen = False
        settings.ClusterModeDontCloseTabsAutomatically = False
        ' The terminal client is a script that stays running, like the client does.
        Directory.CreateDirectory(fakeDir)
        Dim fakePutty As String = Path.Combine(fakeDir, "putty")
        ' The script execs sleep so the started process keeps running; it needs sh and chmod on
        ' the machine running the tests.
        File.WriteAllText(fakePutty, "#!/bin/sh" & vbLf & "exec sleep 60" & vbLf)
        Process.Start("chmod", "+x " & fakePutty).WaitForExit()
        settings.TerminalCustomPuttyLocationEnabled = True
        settings.TerminalCustomPuttyLocation = fakePutty
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Trace.Listeners.Remove(posted)
        If Runtime.ClusterModefrm IsNot Nothing Then Runtime.ClusterModefrm.Close()
        ' ToList copies the list because entries are removed inside the loop; sessions from
        ' newSession are only taken out, while other new ones are closed through their protocol.
        For Each ifc As ConnectionInterfaceControl In Runtime.IntFaceConList.ToList()
            If sessions.Contains(ifc) Then
                Runtime.IntFaceConList.Remove(ifc)
            ElseIf Not openBefore.Contains(ifc) Then
                ifc.Protocol.Close(False, False, True)
            End If
        Next
        ' Focus is cleared when it still points at a session that was just taken out of the list.
        If sessions.Contains(Runtime.FocusedIntFaceCon) Then Runtime.setFocusedIntFaceCon(Nothing)
        ' multiInputOn only toggles when off, so switching off here gives every test the same
        ' starting state.
        If mainWindow.multiInputIsActive Then mainWindow.mnuMenu4Item1.PerformClick()
        ' Removing a folder node also removes the connection under it, so only top-level nodes are
        ' recorded.
        For Each tn As TreeNode In treeNodes
            tn.Remove()
        Next
        settings.TerminalCustomPuttyLocationEnabled = oldPuttyEnabled
        settings.TerminalCustomPuttyLocation = oldPutty
        Directory.Delete(fakeDir, True)
    End Sub

    ''' <summary>
    ''' Collects the traced messages, e.g. "MultiInput: 0x3E9 0x102 99 0".
    ''' </summary>
    Private Class PostedMessages
        Inherits TraceListener
        Public ReadOnly Lines As New List(Of String)
        ''' <summary>
        ''' Write is ignored; each trace call ends in WriteLine, which receives the whole
        ''' category-prefixed line.
        ''' </summary>
        Public Overrides Sub Write(message As String)
        End Sub
        Public Overrides Sub WriteLine(message As String)
            Lines.Add(message)
        End Sub

        ''' <summary>
        ''' The characters posted as WM_CHAR to one terminal window.
        ''' </summary>
        Public Function TextTo(ifc As ConnectionInterfaceControl) As String
            ' The prefix joins the upper-case hex handle with message 0x102; for handle &H1000 it
            ' is "MultiInput: 0x1000 0x102 ", and a line ending "113 0" adds ChrW(113), "q".
            Dim prefix As String = "MultiInput: 0x" & ifc.Protocol.PuttyHandle.ToInt64().ToString("X") & " 0x102 "
            ' Lines for other handles or other messages are skipped, and the characters are joined
            ' in the order they were traced.
            Return String.Concat(Lines.Where(Function(l) l.StartsWith(prefix)).Select(Function(l) ChrW(CInt(l.Substring(prefix.Length).Split(" "c)(0)))))
        End Function
    End Class

    ''' <summary>
    ''' An open session in its own tab, as the connection windows hold them, with a terminal window
    ''' handle of its own.
    ''' </summary>
    Private Function newSession(name As String, connected As Boolean) As ConnectionInterfaceControl
        Dim page As New TabPage With {.Title = name}
        tabs.TabPages.Add(page)
        Dim ifc As New ConnectionInterfaceControl With {.Info = New ConnectionInfo With {.Name = name}, .ConnectedState = connected}
        ' The handle is &H1000 plus the count before this session is added, so the sessions get
        ' 0x1000, 0x1001 and so on, each distinct.
        ifc.Protocol = New ConnectionPutty(ifc, Nothing) With {.PuttyHandle = New IntPtr(&H1000 + sessions.Count)}
        page.Controls.Add(ifc)
        page.Tag = ifc
        ' Each new session joins the runtime list and takes focus, so the last one made is the
        ' focused one.
        Runtime.IntFaceConList.Add(ifc)
        Runtime.setFocusedIntFaceCon(ifc)
        sessions.Add(ifc)
        Return ifc
    End Function

    Private Shared Function tabOf(ifc As ConnectionInterfaceControl) As TabPage
        ' TryCast gives Nothing when the control is not inside a TabPage.
        Return TryCast(ifc.Parent, TabPage)
    End Function

    Private Sub multiInputOn()
        ' The menu item flips the state, so it is clicked only when multi-input is off.
        If Not mainWindow.multiInputIsActive Then mainWindow.mnuMenu4Item1.PerformClick()
    End Sub

    ''' <summary>
    ''' The node's Tag carries the ConnectionInfo; a folder's Tag is a ContainerInfo, and only the
    ''' top-level node is recorded for removal.
    ''' </summary>
    Private Function addTreeConnection(name As String, Optional folder As String = Nothing) As ConnectionInfo
        Dim ci As New ConnectionInfo With {.Name = name, .Hostname = "127.0.0.1", .Port = "2222", .Username = "tester"}
        Dim nodes As TreeNodeCollection = Runtime.Windows.treeForm.tvConnections.Nodes
        If folder IsNot Nothing Then
            Dim folderNode As New TreeNode(folder) With {.Tag = New ContainerInfo With {.Name = folder}}
            nodes.Add(folderNode)
            treeNodes.Add(folderNode)
            folderNode.Nodes.Add(New TreeNode(name) With {.Tag = ci})
        Else
            Dim node As New TreeNode(name) With {.Tag = ci}
            nodes.Add(node)
            treeNodes.Add(node)
        End If
        Return ci
    End Function

    Private Shared Function pairOf(ci As ConnectionInfo) As ConInfoPair
        ' First throws when no pair holds this exact object, so the connection must already be in
        ' the tree.
        Return ConInfoPair.getTreeConInfoPairs().First(Function(p) p.getConInfo() Is ci)
    End Function

    <Fact>
    Public Sub MarkerIsAddedOnceAndRemovedOnce()
        Dim web As ConnectionInterfaceControl = newSession("web", True)
        Dim db As ConnectionInterfaceControl = newSession("db", False)
        ' The "(!)" prefix checks that the marker goes in front of the whole title and that
        ' unmarking leaves the rest intact.
        tabOf(db).Title = "(!)db"
        Dim bullet As String = ChrW(&H2022) & " "

        ' The call without arguments marks each session, connected or not; marking web again must
        ' not add a second bullet.
        mainWindow.multiInputSelectTabs()
        mainWindow.multiInputSelectTabs(tabOf(web))
        Assert.Equal(bullet & "web", tabOf(web).Title)
        Assert.Equal(bullet & "(!)db", tabOf(db).Title)
        Assert.True(web.MultiInputSelectedState)
        ' The combo box is enabled while any session is marked and disabled once all marks are
        ' gone.
        Assert.True(mainWindow.MultiInputComboBox.Enabled)

        mainWindow.multiInputUnselectTabs()
        Assert.Equal("web", tabOf(web).Title)
        Assert.Equal("(!)db", tabOf(db).Title)
        Assert.False(web.MultiInputSelectedState)
        Assert.False(mainWindow.MultiInputComboBox.Enabled)
    End Sub

    ''' <summary>
    ''' Without EnableVariablesGlobally: with it, AesCrypt.replaceTemplVar matches the built-in
    ''' variables' names, which are hidden strings and so empty here (see the README).
    ''' </summary>
    <Fact>
    Public Sub ScriptButtonSendsTheScriptLineByLineToTheMarkedConnectedSessions()
        Dim web As ConnectionInterfaceControl = newSession("web", True)
        Dim db As ConnectionInterfaceControl = newSession("db", True)
        Dim other As ConnectionInterfaceControl = newSession("other", True)
        ' The script lines are split on CRLF and each break is sent as a single LF, so "cd
        ' /srv/www" CRLF "ls" reaches a terminal as "cd /srv/www" LF "ls".
        Dim script As New MultiInputScript With {.Name = "deploy", .ScriptContent = "cd /srv/www" & vbCrLf & "ls"}
        Runtime.MultiInputScriptList.Add(script)
        ' Slot index 2 belongs to btnTool3; ScriptId ties the slot to this script.
        Runtime.MultiInputScriptButtonList(2) = New MultiInputScriptButton With {.Script = "deploy", .Button = "Deploy", .ScriptId = script.getId()}
        Try
            web.MultiInputSelectedState = True
            db.MultiInputSelectedState = True
            ' The marks were set directly on the sessions, so the form is refreshed to take them
            ' into account before the button is pressed.
            mainWindow.multiInputRefreshForm()
            multiInputOn()

            mainWindow.btnTool3.PerformClick()

            Assert.Equal("cd /srv/www" & vbLf & "ls", posted.TextTo(web))
            Assert.Equal("cd /srv/www" & vbLf & "ls", posted.TextTo(db))
            Assert.Equal("", posted.TextTo(other))
        Finally
            ' The slot is reset to an empty button, not removed, because the slot list keeps a
            ' fixed size.
            Runtime.MultiInputScriptList.Remove(script)
            Runtime.MultiInputScriptButtonList(2) = New MultiInputScriptButton()
        End Try
    End Sub

    <Fact>
    Public Sub ScriptsButtonWithATabSelectedFocusesItAndOpensTheScriptsWindow()
        ' Each OpenConnection starts the script as the client and focuses the new session, which
        ' is read right after it.
        Runtime.OpenConnection(New ConnectionInfo With {.Name = "first", .Hostname = "127.0.0.1"}, "g", True, "", Nothing)
        Dim first As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        Runtime.OpenConnection(New ConnectionInfo With {.Name = "second", .Hostname = "127.0.0.1"}, "g", True, "", Nothing)
        Dim second As ConnectionInterfaceControl = Runtime.FocusedIntFaceCon
        Runtime.setFocusedIntFaceCon(first)
        multiInputOn()
        Dim opened As Boolean = False
        ' The test relies on the button not returning while the scripts window is open; the timer
        ' ticks in that window's message loop, records that it appeared and closes it.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each scriptsWindow As MultiInputScriptsForm In Windows.Forms.Application.OpenForms.OfType(Of MultiInputScriptsForm)().ToList()
                                            opened = True
                                            scriptsWindow.Close()
                                        Next
                                    End Sub
            closer.Start()
            mainWindow.btnTool26.PerformClick()
        End Using
        Assert.True(opened)
        ' Focus has moved from first to second as part of the button's handling.
        Assert.Same(second, Runtime.FocusedIntFaceCon)
    End Sub

    <Fact>
    Public Sub ConnectionsMenuListsTheSavedTreeAndGroupsAndOpensAConnection()
        Dim tree As UI.Window.Tree = Runtime.Windows.treeForm
        tree.tvConnections.SelectedNode = tree.tvConnections.Nodes(0)
        ' AddFolder adds under the selected root and selects the new folder, so the next
        ' AddNewConnection lands inside it; recording the folder also clears menu1 in Dispose.
        tree.AddFolder()
        treeNodes.Add(tree.tvConnections.SelectedNode)
        tree.tvConnections.SelectedNode.Text = "menu folder"
        Dim ci As New ConnectionInfo With {.Name = "menu1", .Hostname = "127.0.0.1"}
        tree.AddNewConnection(ci)
        tree.tvConnections.SelectedNode.Text = "menu1"
        ' Reselecting the root puts menu2 at the top level rather than in the folder.
        tree.tvConnections.SelectedNode = tree.tvConnections.Nodes(0)
        tree.AddNewConnection(New ConnectionInfo With {.Name = "menu2"})
        treeNodes.Add(tree.tvConnections.SelectedNode)
        tree.tvConnections.SelectedNode.Text = "menu2"
        Dim group As New ConGroup With {.GroupName = "menu group"}
        Runtime.ConGroupsList.Add(group)
        ' What the program's start readies before a save: the key.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        Try
            ' The menu lists groups and top-level connections as items and folders as submenus;
            ' the folder's first entry opens menu1.
            mainWindow.mnuFileItem1.PerformClick()
            Dim items As List(Of ToolStripItem) = mainWindow.XShellPopupMenuItem.DropDownItems.Cast(Of ToolStripItem)().ToList()
            Assert.Contains(items, Function(i) i.Text = "menu group")
            Assert.Contains(items, Function(i) i.Text = "menu2")
            Dim folder As ToolStripMenuItem = items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "menu folder")
            folder.DropDownItems(0).PerformClick()
            Assert.Contains(Runtime.IntFaceConList, Function(i) i.Info Is ci)
        Finally
            Runtime.ConGroupsList.Remove(group)
            ' The click saved the connections file, so it is removed whether or not an assert
            ' failed.
            File.Delete(Runtime.LocalConnectionsFileName())
        End Try
    End Sub

    <Fact>
    Public Sub ScriptsButtonsAndGroupsAreKeptAcrossSaveAndLoad()
        Dim script As New MultiInputScript With {.Name = "uptime", .ScriptContent = "uptime"}
        Runtime.MultiInputScriptList.Add(script)
        Runtime.MultiInputScriptButtonList(4) = New MultiInputScriptButton With {.Script = "uptime", .Button = "Up", .ScriptId = script.getId()}
        Dim pair As New ConInfoPair With {.id = 1}
        ' Path "Servers", "Web" plus name "www1" gives CIPName "Servers/Web/www1"; the pair goes
        ' only into gsCIL, so gCIL must stay empty after load.
        pair.saveList(New List(Of String) From {"Servers", "Web"}, False)
        pair.addConnectionName("www1", False)
        Dim group As New ConGroup With {.GroupName = "web farm"}
        group.gsCIL.Add(pair)
        Runtime.ConGroupsList.Add(group)
        Try
            Runtime.SaveMultiInputScripts()
            Runtime.SaveConGroups()
            ' Reload drops the in-memory settings and re-reads stored ones, so the lists below
            ' come from storage and not from memory.
            settings.Reload()
            Runtime.MultiInputScriptList = Runtime.LoadMultiInputScripts()
            Runtime.MultiInputScriptButtonList = Runtime.LoadMultiInputScriptButtons()
            Runtime.ConGroupsList = Runtime.LoadConGroups()

            Dim readScript As MultiInputScript = Runtime.MultiInputScriptList.Last()
            Assert.Equal({"uptime", "uptime", script.getId()}, {readScript.Name, readScript.ScriptContent, readScript.getId()})
            Assert.Equal(25, Runtime.MultiInputScriptButtonList.Count)
            Assert.Equal({"uptime", "Up", script.getId()}, {Runtime.MultiInputScriptButtonList(4).Script, Runtime.MultiInputScriptButtonList(4).Button, Runtime.MultiInputScriptButtonList(4).ScriptId})
            Dim readGroup As ConGroup = Runtime.ConGroupsList.Last()
            Assert.Equal("web farm", readGroup.GroupName)
            Assert.Empty(readGroup.gCIL)
            Assert.Equal("Servers/Web/www1", readGroup.gsCIL.Single().CIPName)
        Finally
            ' The last entries are taken to be the ones this test added; saving again removes them
            ' from storage as well.
            Runtime.MultiInputScriptList.Remove(Runtime.MultiInputScriptList.Last())
            Runtime.MultiInputScriptButtonList(4) = New MultiInputScriptButton()
            Runtime.ConGroupsList.Remove(Runtime.ConGroupsList.Last())
            Runtime.SaveMultiInputScripts()
            Runtime.SaveConGroups()
        End Try
    End Sub

    <Fact>
    Public Sub ScriptsWindowAssignsAScriptToAButtonAndKeepsItWhenClosed()
        Dim script As New MultiInputScript With {.Name = "tail", .ScriptContent = "tail -f log"}
        Runtime.MultiInputScriptList.Add(script)
        Try
            Using scriptsWindow As New MultiInputScriptsForm()
                scriptsWindow.Show()
                Windows.Forms.Application.DoEvents()
                scriptsWindow.lbxScripts.SelectedItem = script
                ' Row 6 is the seventh slot; setting it gives the caption "7", which shows as
                ' btnTool7.
                scriptsWindow.dgvButtons.Rows(6).Selected = True
                scriptsWindow.btnButtonSet.PerformClick()
                scriptsWindow.Close()
            End Using

            ' The slot is read back from storage, so closing the window must have saved it.
            Dim slot As MultiInputScriptButton = Runtime.LoadMultiInputScriptButtons()(6)
            Assert.Equal({"tail", "7", script.getId()}, {slot.Script, slot.Button, slot.ScriptId})
            ' The button's visibility follows whether multi-input is on.
            Assert.True(mainWindow.btnTool7.Visible = mainWindow.multiInputIsActive)
        Finally
            Runtime.MultiInputScriptList.Remove(script)
            Runtime.MultiInputScriptButtonList(6) = New MultiInputScriptButton()
            Runtime.SaveMultiInputScripts()
        End Try
    End Sub

    <Fact>
    Public Sub ClusterModeOpensItsConnectionsMarkedAndClosingClearsTheMenuCheck()
        ' With sessions open, cluster mode asks first: none may be open here.
        Runtime.IntFaceConList.Clear()
        Dim ci As ConnectionInfo = addTreeConnection("node1", "cluster")
        Try
            ' Cluster mode opens its connection marked with the bullet and turns multi-input on.
            mainWindow.showClusterModeWindow(New List(Of ConInfoPair) From {pairOf(ci)})
            Windows.Forms.Application.DoEvents()

            Assert.True(Runtime.IsClusterMode)
            Assert.True(mainWindow.mnuMenu4Item2.Checked)
            Dim ifc As ConnectionInterfaceControl = Runtime.IntFaceConList.Single()
            Assert.Same(ci, ifc.Info)
            Assert.True(ifc.MultiInputSelectedState)
            Assert.Equal(ChrW(&H2022) & " node1", tabOf(ifc).Title)
            Assert.True(mainWindow.multiInputIsActive)

            ' Closing the cluster window clears the form reference, the flag and the menu check,
            ' and closes the sessions it opened.
            Runtime.ClusterModefrm.Close()
            Assert.Null(Runtime.ClusterModefrm)
            Assert.False(Runtime.IsClusterMode)
            Assert.False(mainWindow.mnuMenu4Item2.Checked)
            Assert.Empty(Runtime.IntFaceConList)
        Finally
            ' The sessions cleared at the start are put back whether or not an assert failed.
            Runtime.IntFaceConList.AddRange(openBefore)
        End Try
    End Sub

    <Fact>
    Public Sub GroupEditorPutsTheChosenConnectionsIntoTheGroupsWindowListAndKeepsThem()
        Dim ci As ConnectionInfo = addTreeConnection("mail", "office")
        Dim group As New ConGroup With {.GroupName = "office"}
        Runtime.ConGroupsList.Add(group)
        Try
            Using editor As New GroupConnectorForm()
                editor.Show()
                Windows.Forms.Application.DoEvents()
                editor.lbxGroups.SelectedItem = group
                ' Clearing first leaves only the connection found by its "folder/name" text
                ' selected.
                editor.lbxConnections.ClearSelected()
                editor.lbxConnections.SelectedIndex = editor.lbxConnections.FindStringExact("office/mail")
                editor.btnAdmiralSelect.PerformClick()
                editor.btnGroupsSave.PerformClick()
                editor.Close()
            End Using

            ' The second window's list is the group's aCIL, opened with "a".
            Assert.Empty(group.gCIL)
            Assert.Same(ci, group.aCIL.Single().getConInfo())
            ' Reading the groups back from storage shows the save button persisted the aCIL entry.
            Assert.Equal("office/mail", Runtime.LoadConGroups().Single(Function(g) g.GroupName = "office").aCIL.Single().CIPName)
        Finally
            Runtime.ConGroupsList.Remove(group)
            ' Saving after removal takes the test group out of storage too.
            Runtime.SaveConGroups()
        End Try
    End Sub

    <Fact>
    Public Sub GroupOpensFromTheFileMenuWithEachConnectionInItsWindow()
        Dim ci1 As ConnectionInfo = addTreeConnection("app1", "apps")
        Dim ci2 As ConnectionInfo = addTreeConnection("db1")
        Dim group As New ConGroup With {.GroupName = "shop"}
        ' ci1 in gCIL and ci2 in gsCIL must each open in the window named for its list, "g" or
        ' "gs".
        group.gCIL.Add(pairOf(ci1))
        group.gsCIL.Add(pairOf(ci2))
        Runtime.ConGroupsList.Add(group)
        Try
            ' The group item is looked up while the drop-down is open, then the drop-down is
            ' closed before the click.
            mainWindow.mnuFileItem4.ShowDropDown()
            Dim item As ToolStripItem = mainWindow.mnuFileItem4.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "shop")
            mainWindow.mnuFileItem4.HideDropDown()
            item.PerformClick()

            Dim ifc1 As ConnectionInterfaceControl = Runtime.IntFaceConList.Single(Function(i) i.Info Is ci1)
            Dim ifc2 As ConnectionInterfaceControl = Runtime.IntFaceConList.Single(Function(i) i.Info Is ci2)
            Assert.Equal(Runtime.GetConnectionWindowName("g"), ifc1.Protocol.ConnectionWindow.Text)
            Assert.Equal(Runtime.GetConnectionWindowName("gs"), ifc2.Protocol.ConnectionWindow.Text)
        Finally
            Runtime.ConGroupsList.Remove(group)
        End Try
    End Sub

    <Fact>
    Public Sub SelectButtonsMarkConnectedVisibleOrNoneEvenWhenNothingIsMarked()
        Dim shown As ConnectionInterfaceControl = newSession("shown", True)
        Dim lost As ConnectionInterfaceControl = newSession("lost", False)
        Dim hidden As ConnectionInterfaceControl = newSession("hidden", True)
        ' Only the selected tab counts as visible; the other sessions sit in tabs that are not
        ' shown.
        tabs.SelectedTab = tabOf(shown)
        multiInputOn()

        mainWindow.btnTool31.PerformClick()          ' select connected
        Assert.Equal({True, False, True}, {shown.MultiInputSelectedState, lost.MultiInputSelectedState, hidden.MultiInputSelectedState})
        mainWindow.btnTool30.PerformClick()          ' select visible: the others are unmarked first
        Assert.Equal({True, False, False}, {shown.MultiInputSelectedState, lost.MultiInputSelectedState, hidden.MultiInputSelectedState})
        Assert.Equal("lost", tabOf(lost).Title)

        ' Ctrl+click inverts: the disconnected, the hidden tabs.
        mainWindow.multiInputUnselectTabs()
        ' With the last argument True the other flags invert: (False, True) marks only the
        ' disconnected session, (True, False) marks the ones not visible.
        mainWindow.multiInputSelectTabs(Nothing, False, True, True)
        Assert.Equal({False, True, False}, {shown.MultiInputSelectedState, lost.MultiInputSelectedState, hidden.MultiInputSelectedState})
        mainWindow.multiInputUnselectTabs()
        mainWindow.multiInputSelectTabs(Nothing, True, False, True)
        Assert.Equal({False, True, True}, {shown.MultiInputSelectedState, lost.MultiInputSelectedState, hidden.MultiInputSelectedState})

        mainWindow.btnTool32.PerformClick()          ' select none
        ' Select none leaves no mark and no title starting with the bullet.
        Assert.DoesNotContain(sessions, Function(s) s.MultiInputSelectedState Or tabOf(s).Title.StartsWith(ChrW(&H2022)))
    End Sub

    <Fact>
    Public Sub TypingGoesToMarkedConnectedSessionsAndWithoutMarksOnlyButtonsReachTheFocusedOne()
        Dim web As ConnectionInterfaceControl = newSession("web", True)
        Dim lost As ConnectionInterfaceControl = newSession("lost", False)
        Dim other As ConnectionInterfaceControl = newSession("other", True)
        Dim detached As ConnectionInterfaceControl = newSession("detached", True)
        ' A marked session with a detached handle receives at that handle: 'q' appears as
        ' character code 113 on 0x2000.
        detached.DetachedPuttyHandle = &H2000
        For Each s As ConnectionInterfaceControl In {web, lost, detached}
            s.MultiInputSelectedState = True
        Next
        mainWindow.multiInputRefreshForm()

        ' lost is marked but disconnected, so it receives nothing; other is connected but
        ' unmarked.
        mainWindow.multiSendChar("q"c)
        Assert.Equal("q", posted.TextTo(web))
        Assert.Equal("", posted.TextTo(lost))
        Assert.Equal("", posted.TextTo(other))
        Assert.Contains("MultiInput: 0x2000 0x102 113 0", posted.Lines)

        mainWindow.multiInputUnselectTabs()
        Runtime.setFocusedIntFaceCon(other)
        ' With nothing marked, plain typing reaches no session, while a send with the second
        ' argument True goes to the focused one only.
        mainWindow.multiSendChar("a"c)
        mainWindow.multiSendChar("b"c, True)
        Assert.Equal("b", posted.TextTo(other))
        Assert.Equal("q", posted.TextTo(web))
    End Sub

    <Fact>
    Public Sub MultiInputOffClearsTheMarksExceptInClusterMode()
        Dim web As ConnectionInterfaceControl = newSession("web", True)
        multiInputOn()
        mainWindow.multiInputSelectTabs()
        Assert.True(mainWindow.mnuMenu4Item1.Checked)
        Assert.True(mainWindow.MyToolStrip1.Visible)

        ' In cluster mode switching multi-input off keeps the marks; the second click turns it
        ' back on before the flag is reset.
        Runtime.IsClusterMode = True
        Try
            mainWindow.mnuMenu4Item1.PerformClick()
            Assert.True(web.MultiInputSelectedState)
            mainWindow.mnuMenu4Item1.PerformClick()
        Finally
            Runtime.IsClusterMode = False
        End Try

        ' Outside cluster mode switching off clears the marks and bullets and hides the bar.
        mainWindow.mnuMenu4Item1.PerformClick()
        Assert.False(mainWindow.mnuMenu4Item1.Checked)
        Assert.False(mainWindow.MyToolStrip1.Visible)
        Assert.False(web.MultiInputSelectedState)
        Assert.Equal("web", tabOf(web).Title)
    End Sub

    <Fact>
    Public Sub ButtonSlotsAreAlways25AndOnlySlotsWithACaptionShow()
        Dim kept As String = settings.MultiInputButtons
        Try
            ' Stored text that is not base64 still loads as 25 empty slots.
            settings.MultiInputButtons = "not base64"
            Dim slots As BindingList(Of MultiInputScriptButton) = Runtime.LoadMultiInputScriptButtons()
            Assert.Equal(25, slots.Count)
            Assert.All(slots, Sub(b) Assert.Equal("", b.Button))

            slots(4).Button = "Five"
            slots(4).Script = "missing script"
            ' Slot 4 has a caption and shows as btnTool5; slot 5 has none, so btnTool6 stays
            ' hidden after setMultiInputLocation lays out the bar.
            Runtime.MultiInputScriptButtonList = slots
            multiInputOn()
            mainWindow.setMultiInputLocation()
            Assert.True(mainWindow.btnTool5.Visible)
            Assert.Equal("Five", mainWindow.btnTool5.Text)
            Assert.False(mainWindow.btnTool6.Visible)

            ' A button whose script is gone sends nothing.
            Dim web As ConnectionInterfaceControl = newSession("web", True)
            mainWindow.multiInputSelectTabs()
            mainWindow.btnTool5.PerformClick()
            Assert.Equal("", posted.TextTo(web))
        Finally
            settings.MultiInputButtons = kept
            ' The slot list is rebuilt from the restored setting so later tests see the stored
            ' buttons.
            Runtime.MultiInputScriptButtonList = Runtime.LoadMultiInputScriptButtons()
        End Try
    End Sub

    <Fact>
    Public Sub GroupEntriesFindTheirConnectionByPathAndNameOrNothing()
        Dim inFolder As ConnectionInfo = addTreeConnection("same", "left")
        ' Two connections share a name, one in a folder and one at the top level, so a pair
        ' resolves by path plus name and not by name alone.
        Dim topLevel As ConnectionInfo = addTreeConnection("same")

        Dim pair As ConInfoPair = pairOf(inFolder)
        Assert.Equal("left/same", pair.CIPName)
        Assert.Same(inFolder, pair.getConInfo())
        Assert.Same(topLevel, pairOf(topLevel).getConInfo())

        ' Changing the path to "right" matches no node; restoring "left" but renaming to "renamed"
        ' fails again, so both parts must match.
        pair.saveList(New List(Of String) From {"right"}, False)
        Assert.Null(pair.getConInfo())
        pair.saveList(New List(Of String) From {"left"}, False)
        pair.addConnectionName("renamed", False)
        Assert.Null(pair.getConInfo())
    End Sub

End Class
