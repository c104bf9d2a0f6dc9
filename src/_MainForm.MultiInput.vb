' Manages multi-input mode, where connection tabs are marked as selected and receive the same
' typed input or script. A control's selection is held in its MultiInputSelectedState flag and
' shown as a two-character prefix on its tab title (the sign ChrW(&H2022) plus a space). Every
' selection change ends in multiInputRefreshForm, which recounts the flags across
' Runtime.IntFaceConList to enable or disable the input combo box and its two buttons.
' setMultiInputLocation lays out the toolstrip from the configured script buttons; a script
' button's click looks up the matching script and sends it through
' multiSendStringWithVariableReplace or multiSendChar. The file also rebuilds the connections
' popup menu from the group list and the tree, and the File > Groups submenu.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Tree
Imports WinSSHTerm.Tools
Imports WinSSHTerm.UI.Window
Imports TabPage = Crownwood.Magic.Controls.TabPage

Partial Public Class _MainForm
    Inherits BaseForm

#Region "Multi Input"

    ''' <summary>
    ''' With no tabPage, each control not yet selected is tested in turn. The visible filter reads
    ''' the tab's Selected state, the connected filter reads ConnectedState, and invert flips either
    ''' test. For example, selectOnlyConnectedTabs True with invert True selects only disconnected
    ''' controls. With a tabPage, only its title gets the sign; no control's flag is changed here.
    ''' </summary>
    Public Sub multiInputSelectTabs(Optional tabPage As TabPage = Nothing, Optional selectOnlyVisibleTabs As Boolean = False, Optional selectOnlyConnectedTabs As Boolean = False, Optional invert As Boolean = False)
        Dim needRefresh As Boolean = False

        If tabPage Is Nothing Then
            For Each connectionInterfaceControl As ConnectionInterfaceControl In Runtime.IntFaceConList
                If Not connectionInterfaceControl.MultiInputSelectedState Then
                    ' The selection sign goes on the title of the tab page that hosts the control.
                    Dim conTabPage As TabPage = TryCast(connectionInterfaceControl.Parent, TabPage)
                    ' The branches are checked in order, so when both filters are set only the
                    ' visible filter applies. When neither is set, every control that is not yet
                    ' selected gets selected.
                    If selectOnlyVisibleTabs And Not invert Then
                        If conTabPage.Selected Then
                            connectionInterfaceControl.MultiInputSelectedState = True
                            tabAddSelectionSign(conTabPage)
                            needRefresh = True
                        End If
                    ElseIf selectOnlyVisibleTabs And invert Then
                        If Not conTabPage.Selected Then
                            connectionInterfaceControl.MultiInputSelectedState = True
                            tabAddSelectionSign(conTabPage)
                            needRefresh = True
                        End If
                    ElseIf selectOnlyConnectedTabs And Not invert Then
                        If connectionInterfaceControl.ConnectedState Then
                            connectionInterfaceControl.MultiInputSelectedState = True
                            tabAddSelectionSign(conTabPage)
                            needRefresh = True
                        Else
                            ' Under the connected filter, a control that fails the test has its
                            ' flag set to False and any selection sign removed from its title.
                            connectionInterfaceControl.MultiInputSelectedState = False
                            tabRemoveSelectionSign(conTabPage)
                            needRefresh = True
                        End If
                    ElseIf selectOnlyConnectedTabs And invert Then
                        If Not connectionInterfaceControl.ConnectedState Then
                            connectionInterfaceControl.MultiInputSelectedState = True
                            tabAddSelectionSign(conTabPage)
                            needRefresh = True
                        Else
                            connectionInterfaceControl.MultiInputSelectedState = False
                            tabRemoveSelectionSign(conTabPage)
                            needRefresh = True
                        End If
                    Else
                        connectionInterfaceControl.MultiInputSelectedState = True
                        tabAddSelectionSign(conTabPage)
                        needRefresh = True
                    End If
                End If
            Next
        Else
            tabAddSelectionSign(tabPage)
            needRefresh = True
            ' Marking a single tab also switches multi-input on if it was off: the menu check
            ' mark, the toolstrip layout and the control states are updated. The refresh then runs
            ' a second time below, because needRefresh is already True.
            If Not multiInputIsActive Then
                multiInputIsActive = True
                mnuMenu4Item1.Checked = multiInputIsActive
                setMultiInputLocation()
                multiInputRefreshForm()
            End If
        End If

        ' The refresh runs only if at least one title or flag was touched. It recounts all flags,
        ' so the order of the changes above does not matter.
        If needRefresh Then
            multiInputRefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' With the ShortcutMouseSelectAllTabs setting on, a Ctrl-click selects all tabs and a plain
    ''' click clears them. With the setting off, every click clears them. In every case
    ''' ActivateConnection is called afterwards.
    ''' </summary>
    Private Sub MultiInputSelectAllMenuItem_Click(sender As Object, e As EventArgs) Handles btnTool32.Click
        If My.Settings.ShortcutMouseSelectAllTabs Then
            ' ModifierKeys is compared with equality, so only Ctrl on its own counts. Ctrl+Shift
            ' falls through to unselecting.
            If Control.ModifierKeys = Keys.Control Then
                multiInputSelectTabs()
            Else
                multiInputUnselectTabs()
            End If
        Else
            multiInputUnselectTabs()
        End If

        ActivateConnection()
    End Sub


    ''' <summary>
    ''' With no tabPage, every selected control loses its flag and its title sign. With a tabPage,
    ''' only that title's sign is stripped and the flag stays as it is.
    ''' </summary>
    Public Sub multiInputUnselectTabs(Optional tabPage As TabPage = Nothing)
        Dim needRefresh As Boolean = False

        If tabPage Is Nothing Then
            For Each connectionInterfaceControl As ConnectionInterfaceControl In Runtime.IntFaceConList
                If connectionInterfaceControl.MultiInputSelectedState Then
                    connectionInterfaceControl.MultiInputSelectedState = False
                    Dim conTabPage As TabPage = TryCast(connectionInterfaceControl.Parent, TabPage)
                    tabRemoveSelectionSign(conTabPage)
                    needRefresh = True
                End If
            Next
        Else
            tabRemoveSelectionSign(tabPage)
            needRefresh = True
        End If

        If needRefresh Then
            multiInputRefreshForm()
        End If
    End Sub


    ''' <summary>
    ''' Returns True only if the selection prefix was found and removed. Unless silent is set, the
    ''' connection-lost sign is taken off first and put back afterwards, so the prefix test runs on
    ''' the title without that sign. With silent True, removeSignRes stays False, and both steps are
    ''' skipped.
    ''' </summary>
    Private Function tabRemoveSelectionSign(conTabPage As TabPage, Optional silent As Boolean = False) As Boolean
        Dim removeSignRes As Boolean

        If Not silent Then
            removeSignRes = removeConnectionLostSignFromTabTitle(conTabPage, True)
        End If

        Dim foundSelectionSign As Boolean = False
        ' The prefix is exactly two characters, so Substring(2) removes the sign and the space and
        ' nothing else. For example, ChrW(&H2022) & " web01" becomes "web01". The Ordinal
        ' comparison keeps culture rules out of the match.
        If conTabPage.Title.StartsWith(ChrW(&H2022) & " ", StringComparison.Ordinal) Then
            conTabPage.Title = conTabPage.Title.Substring(2)
            foundSelectionSign = True
        End If

        If Not silent And removeSignRes Then
            addConnectionLostSignToTabTitle(conTabPage, False)
        End If

        Return foundSelectionSign
    End Function


    ''' <summary>
    ''' The StartsWith check makes this idempotent: calling it twice still leaves a single prefix.
    ''' </summary>
    Private Sub tabAddSelectionSign(conTabPage As TabPage)
        If Not conTabPage.Title.StartsWith(ChrW(&H2022) & " ", StringComparison.Ordinal) Then
            conTabPage.Title = ChrW(&H2022) & " " & conTabPage.Title
        End If
    End Sub


    ''' <summary>
    ''' Counts the selected controls. Zero disables the combo box and btnTool28/btnTool29, and one
    ''' or more enables them. The combo text is reset in every case. In light mode a disabled box
    ''' gets Color.Empty and an enabled one gets white. ForeColor is set only in dark mode.
    ''' </summary>
    Public Sub multiInputRefreshForm()
        Dim counter As Integer = 0
        For Each connectionInterfaceControl As ConnectionInterfaceControl In Runtime.IntFaceConList
            If connectionInterfaceControl.MultiInputSelectedState Then
                counter += 1
            End If
        Next

        If counter = 0 Then
            MultiInputComboBox.Enabled = False
            btnTool28.Enabled = False
            btnTool29.Enabled = False

            MultiInputComboBox.Text = TranslationStrings.Empty
            If Not Runtime.DarkModeDisabled Then
                MultiInputComboBox.BackColor = Runtime.DarkBackColor
                MultiInputComboBox.ForeColor = Runtime.DarkForeColor
            Else
                MultiInputComboBox.BackColor = Color.Empty
            End If
        ElseIf counter = 1 Then
            MultiInputComboBox.Enabled = True
            btnTool28.Enabled = True
            btnTool29.Enabled = True

            MultiInputComboBox.Text = TranslationStrings.Empty
            If Not Runtime.DarkModeDisabled Then
                MultiInputComboBox.BackColor = Runtime.DarkBackColor
                MultiInputComboBox.ForeColor = Runtime.DarkForeColor
            Else
                MultiInputComboBox.BackColor = Color.White
            End If
        Else
            MultiInputComboBox.Enabled = True
            btnTool28.Enabled = True
            btnTool29.Enabled = True

            MultiInputComboBox.Text = TranslationStrings.Empty
            If Not Runtime.DarkModeDisabled Then
                MultiInputComboBox.BackColor = Runtime.DarkBackColor
                MultiInputComboBox.ForeColor = Runtime.DarkForeColor
            Else
                MultiInputComboBox.BackColor = Color.White
            End If
        End If
    End Sub


    ''' <summary>
    ''' Right-aligns the toolstrip. startX collects the widths of the visible script buttons, then
    ''' the fixed items and 5 pixels are added. For example, a container 1000 wide, three visible
    ''' buttons of 60 and fixed items totalling 400 give totalWidth 585 and X 415. When multi-input
    ''' is off, the strip is just hidden.
    ''' </summary>
    Public Sub setMultiInputLocation()
        If multiInputIsActive Then
            Dim totalWidth As Integer = 0
            Dim startX As Integer = 0

            ' multi input buttons
            setMultiInputScriptButton(startX, 0, btnTool1)
            ' Indexes 0 to 24 map to btnTool1 to btnTool25. MultiInputScriptButtonList must
            ' therefore have an entry at each of those positions.
            setMultiInputScriptButton(startX, 1, btnTool2)
            setMultiInputScriptButton(startX, 2, btnTool3)
            setMultiInputScriptButton(startX, 3, btnTool4)
            setMultiInputScriptButton(startX, 4, btnTool5)
            setMultiInputScriptButton(startX, 5, btnTool6)
            setMultiInputScriptButton(startX, 6, btnTool7)
            setMultiInputScriptButton(startX, 7, btnTool8)
            setMultiInputScriptButton(startX, 8, btnTool9)
            setMultiInputScriptButton(startX, 9, btnTool10)
            setMultiInputScriptButton(startX, 10, btnTool11)
            setMultiInputScriptButton(startX, 11, btnTool12)
            setMultiInputScriptButton(startX, 12, btnTool13)
            setMultiInputScriptButton(startX, 13, btnTool14)
            setMultiInputScriptButton(startX, 14, btnTool15)
            setMultiInputScriptButton(startX, 15, btnTool16)
            setMultiInputScriptButton(startX, 16, btnTool17)
            setMultiInputScriptButton(startX, 17, btnTool18)
            setMultiInputScriptButton(startX, 18, btnTool19)
            setMultiInputScriptButton(startX, 19, btnTool20)
            setMultiInputScriptButton(startX, 20, btnTool21)
            setMultiInputScriptButton(startX, 21, btnTool22)
            setMultiInputScriptButton(startX, 22, btnTool23)
            setMultiInputScriptButton(startX, 23, btnTool24)
            setMultiInputScriptButton(startX, 24, btnTool25)


            totalWidth = startX + btnTool26.Size.Width +
                         MultiInputComboBox.Size.Width +
                         btnTool31.Size.Width +
                         sepTool1.Width +
                         btnTool29.Size.Width +
                         btnTool30.Size.Width +
                         btnTool32.Size.Width +
                         btnTool27.Size.Width +
                         btnTool28.Size.Width

            ' The extra 5 pixels move the strip that far left of the container's right edge.
            totalWidth = totalWidth + 5

            MyToolStrip1.Visible = True
            ' If the container is narrower than totalWidth, X comes out negative and the left part
            ' of the strip lies outside the container.
            MyToolStrip1.Location = New Point(ToolStripContainer1.Size.Width - totalWidth, 0)
            MenuStrip1.Location = New Point(0, 0)
        Else
            MyToolStrip1.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' startX is passed ByRef and grows only for buttons that are shown, so hidden buttons take up
    ''' no width in the layout. A label that is empty or only whitespace after trimming hides the
    ''' button.
    ''' </summary>
    Private Sub setMultiInputScriptButton(ByRef startX As Integer, buttonLocation As Integer, ByRef toolStripButton As ToolStripButton)
        Dim multiInputScriptButton As MultiInputScriptButton = Runtime.MultiInputScriptButtonList(buttonLocation)

        If Not (String.IsNullOrEmpty(multiInputScriptButton.Button.Trim) Or String.IsNullOrEmpty(multiInputScriptButton.Button.Trim)) Then
            ' The label is shown untrimmed; trimming is used only for the visibility test.
            toolStripButton.Text = multiInputScriptButton.Button.ToString
            toolStripButton.Visible = True

            startX += toolStripButton.Size.Width
        Else
            toolStripButton.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Switching off clears every selection, except in cluster mode, where the selections are kept
    ''' for when the mode is switched back on. The toolstrip is laid out before the refresh, so the
    ''' shown or hidden strip matches the new state.
    ''' </summary>
    Private Sub toggleMultiInput()
        If multiInputIsActive Then
            multiInputIsActive = False
            If Not Runtime.IsClusterMode Then
                multiInputUnselectTabs()
            End If
        Else
            multiInputIsActive = True
        End If

        mnuMenu4Item1.Checked = multiInputIsActive
        setMultiInputLocation()
        multiInputRefreshForm()
    End Sub


#Region "Multi Input Scripts"

    ''' <summary>
    ''' When any connection exists and the focused connection's window has a selected tab, that
    ''' tab's protocol is attached and focused, and the focused state is refreshed before the window
    ''' opens. Every other case opens the same window directly.
    ''' </summary>
    Private Sub MultiInputScriptsEditButton_Click(sender As Object, e As EventArgs) Handles btnTool26.Click
        If Runtime.IntFaceConList IsNot Nothing AndAlso Runtime.IntFaceConList.Count > 0 Then
            Dim connectionWindow As Connection = Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow
            If connectionWindow.TabController.SelectedTab IsNot Nothing Then
                Dim interfaceControl As ConnectionInterfaceControl = TryCast(connectionWindow.TabController.SelectedTab.Tag, ConnectionInterfaceControl)
                interfaceControl.Protocol.AttachThread()
                interfaceControl.Protocol.Focus()
                refreshFocusedConnectionState()
                Runtime.Windows.Show(34, False, Nothing, Nothing, False, False, 0, False, -1, TranslationStrings.Empty)
                Return
            End If
        End If

        Runtime.Windows.Show(34, False, Nothing, Nothing, False, False, 0, False, -1, TranslationStrings.Empty)
    End Sub


    ''' <summary>
    ''' Each of the 25 buttons maps to its own id, converted with CInt, which then indexes
    ''' MultiInputScriptButtonList.
    ''' </summary>
    Private Sub MultiInputScriptButton_Click(sender As Object, e As EventArgs) Handles btnTool1.Click, btnTool2.Click, btnTool3.Click, btnTool4.Click, btnTool5.Click, btnTool6.Click, btnTool7.Click, btnTool8.Click, btnTool9.Click, btnTool10.Click, btnTool11.Click, btnTool12.Click, btnTool13.Click, btnTool14.Click, btnTool15.Click, btnTool16.Click, btnTool17.Click, btnTool18.Click, btnTool19.Click, btnTool20.Click, btnTool21.Click, btnTool22.Click, btnTool23.Click, btnTool24.Click, btnTool25.Click
        If sender.Equals(btnTool1) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton1Id))
        ElseIf sender.Equals(btnTool2) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton2Id))
        ElseIf sender.Equals(btnTool3) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton3Id))
        ElseIf sender.Equals(btnTool4) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton4Id))
        ElseIf sender.Equals(btnTool5) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton5Id))
        ElseIf sender.Equals(btnTool6) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton6Id))
        ElseIf sender.Equals(btnTool7) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton7Id))
        ElseIf sender.Equals(btnTool8) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton8Id))
        ElseIf sender.Equals(btnTool9) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton9Id))
        ElseIf sender.Equals(btnTool10) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton10Id))
        ElseIf sender.Equals(btnTool11) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton11Id))
        ElseIf sender.Equals(btnTool12) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton12Id))
        ElseIf sender.Equals(btnTool13) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton13Id))
        ElseIf sender.Equals(btnTool14) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton14Id))
        ElseIf sender.Equals(btnTool15) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton15Id))
        ElseIf sender.Equals(btnTool16) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton16Id))
        ElseIf sender.Equals(btnTool17) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton17Id))
        ElseIf sender.Equals(btnTool18) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton18Id))
        ElseIf sender.Equals(btnTool19) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton19Id))
        ElseIf sender.Equals(btnTool20) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton20Id))
        ElseIf sender.Equals(btnTool21) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton21Id))
        ElseIf sender.Equals(btnTool22) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton22Id))
        ElseIf sender.Equals(btnTool23) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton23Id))
        ElseIf sender.Equals(btnTool24) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton24Id))
        ElseIf sender.Equals(btnTool25) Then
            processButtonClick(CInt(TranslationStrings.MultiInputScriptButton25Id))
        End If

        ' The combo box is enabled only while at least one control is selected, so after sending,
        ' focus returns to the multi-input box. Otherwise it goes back to the connection.
        If MultiInputComboBox.Enabled Then
            MultiInputComboBox.Focus()
        Else
            ActivateConnection()
        End If
    End Sub


    ''' <summary>
    ''' Returns False if there is no button at btnId, no script name matches, or the matched content
    ''' is empty. The first script whose Name equals the button's Script is used, and the comparison
    ''' is case-sensitive. Each piece is sent either with variable replacement or one character at a
    ''' time, depending on EnableVariablesGlobally.
    ''' </summary>
    Private Function processButtonClick(btnId As Integer) As Boolean
        If Runtime.MultiInputScriptButtonList(btnId) Is Nothing Then Return False

        Dim scriptName As String = TranslationStrings.Empty
        Dim btnScriptName As String = Runtime.MultiInputScriptButtonList(btnId).Script
        For Each multiInputScript As MultiInputScript In Runtime.MultiInputScriptList
            If btnScriptName.Equals(multiInputScript.Name) Then
                ' Despite its name, scriptName holds the script's content, not its name.
                scriptName = multiInputScript.ScriptContent
                Exit For
            End If
        Next

        If Not String.IsNullOrEmpty(scriptName) Then
            ' CChar keeps only the first character of vbCrLf, so the content is split at carriage
            ' returns, which are not sent. For example, "ls" & vbCrLf & "pwd" yields "ls" and vbLf
            ' & "pwd", and the line feed is sent with the second piece.
            Dim strs() As String = scriptName.Split(CChar(vbCrLf))

            For Each tmpStr In strs
                If My.Settings.EnableVariablesGlobally Then
                    multiSendStringWithVariableReplace(tmpStr, True)
                Else
                    For Each tmpChar As Char In tmpStr
                        multiSendChar(tmpChar, True, Nothing)
                    Next
                End If

            Next
            Return True
        End If
        Return False
    End Function

#End Region

#Region "XShellPopup Menu Item"

    ''' <summary>
    ''' The menu is built the first time it opens. After that, only the admin item's click rebuilds
    ''' it.
    ''' </summary>
    Private Sub XShellPopupMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles XShellPopupMenuItem.DropDownOpened
        If Not XShellPopupMenuItem.HasDropDownItems Then
            updateXShellPopupMenuItem()
        End If
    End Sub

    Private Sub QuickConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuQuick1.Click, mnuMenu3Item3.Click
        Runtime.OpenQuickConnectForm(False)
    End Sub

    Private Sub QuickSearchMenuListItem_Click(sender As Object, e As EventArgs) Handles mnuQuick2.Click, mnuMenu3Item1.Click
        ActivateSearchForm(-1)
    End Sub

    Private Sub RemoteUpdateCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuMenu5Item7.Click
        checkForUpdates(-1)
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the menu in a fixed order. First comes the admin item, whose click
    ''' rebuilds the menu. Then come a separator and one item per group. Then come a separator and
    ''' the top-level tree nodes: root nodes are skipped, containers become submenus filled
    ''' recursively, and connections become clickable items.
    ''' </summary>
    Friend Sub updateXShellPopupMenuItem()
        XShellPopupMenuItem.DropDownItems.Clear()

        Dim adminToolStripMenuItem As New MyToolStripMenuItem(Nothing) With {
            .Name = TranslationStrings.ProgramAdmin,
            .Text = TranslationStrings.ProgramAdmin
        }

        If Not Runtime.DarkModeDisabled Then
            adminToolStripMenuItem.ForeColor = Runtime.DarkForeColor
        End If

        XShellPopupMenuItem.DropDownItems.Add(adminToolStripMenuItem)

        AddHandler adminToolStripMenuItem.Click, AddressOf XShellPopupMenuItem_DropDownClicked

        ' group
        If Runtime.ConGroupsList.Count > 0 Then
            Dim separatorToolstripMenuItem1 As New ToolStripSeparator

            XShellPopupMenuItem.DropDownItems.Add(separatorToolstripMenuItem1)

            Dim toolStripItem As ToolStripMenuItem = Nothing

            For Each conGroup As ConGroup In Runtime.ConGroupsList
                toolStripItem = New ToolStripMenuItem With {
                    .Text = conGroup.GroupName,
                    .Name = CStr(Runtime.ConGroupsList.IndexOf(conGroup))
                }
                AddHandler toolStripItem.Click, AddressOf groupClick

                If Not Runtime.DarkModeDisabled Then
                    toolStripItem.ForeColor = Runtime.DarkForeColor
                End If

                XShellPopupMenuItem.DropDownItems.Add(toolStripItem)
            Next
        End If

        ' The tree section is added only when there is more than one top-level node.
        If Node.TreeView.Nodes.Count > 1 Then
            Dim separatorToolstripMenuItem1 As New ToolStripSeparator

            XShellPopupMenuItem.DropDownItems.Add(separatorToolstripMenuItem1)

            ' The 500 limit counts every item in this dropdown, including the admin item,
            ' separators and group items. Once it is reached, the menu is enabled and the loop
            ' stops. Each submenu is limited separately inside addChildNodeToMenuList.
            Dim toolstripLength As Integer = 500
            For Each tvTreeNode As TreeNode In Node.TreeView.Nodes
                If TypeOf tvTreeNode.Tag Is RootInfo Then
                    ' nothing
                ElseIf TypeOf tvTreeNode.Tag Is ContainerInfo Then
                    Dim toolStripItem As New MyToolStripMenuItem(Nothing) With {
                        .Name = tvTreeNode.Name,
                        .Text = tvTreeNode.Text
                    }
                    If Not Runtime.DarkModeDisabled Then
                        toolStripItem.ForeColor = Runtime.DarkForeColor
                    End If

                    XShellPopupMenuItem.DropDownItems.Add(toolStripItem)

                    ' Container items get no Click handler; only connection items open anything.
                    addChildNodeToMenuList(tvTreeNode, toolStripItem, toolstripLength)

                ElseIf TypeOf tvTreeNode.Tag Is ConnectionInfo Then
                    Dim toolStripItem As New MyToolStripMenuItem(DirectCast(tvTreeNode.Tag, ConnectionInfo)) With {
                        .Name = tvTreeNode.Name,
                        .Text = tvTreeNode.Text
                    }
                    If Not Runtime.DarkModeDisabled Then
                        toolStripItem.ForeColor = Runtime.DarkForeColor
                    End If

                    XShellPopupMenuItem.DropDownItems.Add(toolStripItem)

                    AddHandler toolStripItem.Click, AddressOf XShellPopupMenuItem_Click
                End If
                If XShellPopupMenuItem.DropDownItems.Count >= toolstripLength Then
                    XShellPopupMenuItem.Enabled = True
                    Exit For
                End If
            Next
        End If
    End Sub


    Private Sub XShellPopupMenuItem_DropDownClicked(sender As Object, e As EventArgs)
        updateXShellPopupMenuItem()
    End Sub


    ''' <summary>
    ''' When validation is on, the single connection is checked first. If the result has the
    ''' invalid-handling key set to WARNING together with a Message entry, that message is logged as
    ''' an error and no connection is opened. Any other result, including Nothing, goes on to open
    ''' the connection.
    ''' </summary>
    Private Sub XShellPopupMenuItem_Click(sender As Object, e As EventArgs)
        Dim myToolStripMenuItem As MyToolStripMenuItem = TryCast(sender, MyToolStripMenuItem)
        If myToolStripMenuItem IsNot Nothing Then
            If My.Settings.GeneralValidateConfigurationBeforeConnecting Then
                Dim warningMessages As Dictionary(Of String, String) = Misc.validateConnectionList(New List(Of ConnectionInfo) From {myToolStripMenuItem.conInfo})
                If warningMessages IsNot Nothing AndAlso warningMessages.ContainsKey(TranslationStrings.MultiConnectionHandlingInvalidWarning) AndAlso
                        (warningMessages(TranslationStrings.MultiConnectionHandlingInvalidWarning) = TranslationStrings.WARNING And warningMessages.ContainsKey(TranslationStrings.Message)) Then

                    Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, warningMessages(TranslationStrings.Message), False)
                    Return
                End If
            End If

            Runtime.OpenConnection(myToolStripMenuItem.conInfo, Nothing, True, TranslationStrings.Empty, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds the children of a node to its menu item depth-first, recursing into containers. The
    ''' limit is checked before each child against that item's own dropdown count, so each level can
    ''' hold up to toolStripLength items. Children tagged with any other type are skipped.
    ''' </summary>
    Private Sub addChildNodeToMenuList(tvTreeNode As TreeNode, toolStripItem As MyToolStripMenuItem, toolStripLength As Integer)
        For Each treeNode As TreeNode In tvTreeNode.Nodes
            If toolStripItem.DropDownItems.Count >= toolStripLength Then
                Return
            End If

            If TypeOf treeNode.Tag Is ConnectionInfo Then
                Dim toolStripItem2 As New MyToolStripMenuItem(DirectCast(treeNode.Tag, ConnectionInfo)) With {
                    .Name = treeNode.Name,
                    .Text = treeNode.Text
                }
                If Not Runtime.DarkModeDisabled Then
                    toolStripItem2.ForeColor = Runtime.DarkForeColor
                End If
                toolStripItem.DropDownItems.Add(toolStripItem2)

                AddHandler toolStripItem2.Click, AddressOf XShellPopupMenuItem_Click

            ElseIf TypeOf treeNode.Tag Is ContainerInfo Then
                Dim toolStripItem2 As New MyToolStripMenuItem(Nothing) With {
                    .Name = treeNode.Name,
                    .Text = treeNode.Text
                }
                If Not Runtime.DarkModeDisabled Then
                    toolStripItem2.ForeColor = Runtime.DarkForeColor
                End If
                toolStripItem.DropDownItems.Add(toolStripItem2)

                addChildNodeToMenuList(treeNode, toolStripItem2, toolStripLength)
            End If
        Next
    End Sub


#End Region

#End Region

#Region "Groups"

    ''' <summary>
    ''' File > Groups lists the groups below the edit item, rebuilt on every opening. Like the
    ''' group items of the connections menu, each item's Name is the group's index and a click
    ''' opens the group (groupClick).
    ''' </summary>
    Private Sub mMenFileGroups_DropDownOpening(sender As Object, e As EventArgs) Handles mnuFileItem4.DropDownOpening
        ' Item 0 is kept and everything after it is removed, so reopening the menu never
        ' duplicates group entries.
        While mnuFileItem4.DropDownItems.Count > 1
            mnuFileItem4.DropDownItems.RemoveAt(1)
        End While

        ' The separator is added only when at least one group exists, so an empty list leaves the
        ' edit item alone.
        If Runtime.ConGroupsList.Count > 0 Then
            mnuFileItem4.DropDownItems.Add(New ToolStripSeparator)
            For Each conGroup As ConGroup In Runtime.ConGroupsList
                Dim toolStripItem As New ToolStripMenuItem With {
                    .Text = conGroup.GroupName,
                    .Name = CStr(Runtime.ConGroupsList.IndexOf(conGroup))
                }
                AddHandler toolStripItem.Click, AddressOf groupClick

                If Not Runtime.DarkModeDisabled Then
                    toolStripItem.ForeColor = Runtime.DarkForeColor
                End If

                mnuFileItem4.DropDownItems.Add(toolStripItem)
            Next
        End If
    End Sub

#End Region

End Class
