' Loads application settings into the preferences dialog's controls. When the dialog is closed
' with OK, it writes every page back to My.Settings and passes the terminal settings on to
' SessionConfig. The fill methods copy settings into checkboxes, text boxes, radio buttons and
' grids. The save methods do the reverse, turning radio buttons and list indices into small
' integer codes. ButtonOK_Click sets DialogResult to OK, and FormClosing then calls saveForm,
' refreshes binary detection and asks follow-up questions about favorites, layout and tab colors.
' Closing the dialog any other way leaves every setting as it was.
Imports System.Xml.Serialization
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Runtime.InteropServices
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools
Imports WinSSHTerm.Tools.FileIOCoordinator

Partial Public Class PreferencesForm
    Inherits BaseForm

    ''' <summary>
    ''' Start mode codes 0, 1 and 2 select start-only, start-and-stop and no-start. Any other stored
    ''' value leaves the radio group as the designer set it.
    ''' </summary>
    Private Sub fillFormPageant()
        Me.cbxPageantCheckIfPresent.Checked = My.Settings.CheckForPageant
        Me.cbxPageantCustomLocationEnabled.Checked = My.Settings.PageantCustomLocationEnabled
        Me.tbxPageantCustomLocation.Text = My.Settings.PageantCustomLocation
        Me.txtboxPageantCustomParams.Text = My.Settings.PageantCustomParams
        Me.cboPageantAppendCustomParamsEnabled.Checked = My.Settings.PageantCustomParamsEnabled
        Select Case My.Settings.PageantAutomaticStartMode
            Case 0
                Me.rbPageantStartOnly.Select()
            Case 1
                Me.rbPageantStartStop.Select()
            Case 2
                Me.rbPageantNoStart.Select()
        End Select
        ' PageantPrivKeys holds a Base64-encoded dictionary. Only its keys, the key file paths, go
        ' into the grid, one single-cell row each. The dictionary values are not shown anywhere on
        ' the form.
        Dim dic As Dictionary(Of String, String) = Misc.getDictionaryFromBase64String(My.Settings.PageantPrivKeys)
        For Each pair As KeyValuePair(Of String, String) In dic
            Dim rw As New DataGridViewRow
            Dim cellPath As New DataGridViewTextBoxCell
            cellPath.Value = pair.Key
            rw.Cells.Add(cellPath)
            Me.dgvPageantPrivKeys.Rows.Add(rw)
        Next
    End Sub

    ''' <summary>
    ''' Copies the two Puttygen location settings into their controls; saveFormPuttygen writes the
    ''' same pair back.
    ''' </summary>
    Private Sub fillFormPuttygen()
        Me.cbxPuttygenCustomLocationEnabled.Checked = My.Settings.PuttygenCustomLocationEnabled
        Me.tbxPuttygenCustomLocation.Text = My.Settings.PuttygenCustomLocation
    End Sub

    ''' <summary>
    ''' Fills the jump server Plink location controls; SaveFormJumpServer writes the same two
    ''' settings back.
    ''' </summary>
    Private Sub FillFormPlink()
        Me.cbxJumpServerPlinkCustomLocationEnabled.Checked = My.Settings.JumpServerCustomPlinkLocationEnabled
        Me.tbxJumpServerPlinkCustomLocation.Text = My.Settings.JumpServerCustomPlinkLocation
    End Sub

    ''' <summary>
    ''' Loads the cluster mode, search, script runner and launch tool flags; saveFormClusterViewer
    ''' writes the same seven settings back.
    ''' </summary>
    Private Sub fillFormcnViewer()
        Me.cbxClusterModeHideAfterOpen.Checked = My.Settings.ClusterModeHideWindowAfterOpen
        Me.cbxClusterModeDontCloseTabsAutomatically.Checked = My.Settings.ClusterModeDontCloseTabsAutomatically
        Me.cbxSearchRememberLastTriggeredConnection.Checked = My.Settings.SearchRememberLastTriggeredConnection
        Me.cbxScriptRunnerEnablePTYAllocation.Checked = My.Settings.ScriptRunnerEnablePtyAllocation
        Me.cbxLaunchToolsPassSmallScriptsAsParam.Checked = My.Settings.LaunchToolPassSmallScriptsAsParam
        Me.cbxLaunchToolsDontResetReturnVars.Checked = My.Settings.LaunchToolsDontResetReturnVars
        Me.cbxLaunchToolsUsePwshIfAvailable.Checked = My.Settings.LaunchToolsUsePwshIfAvailable
    End Sub

    ''' <summary>
    ''' Runs each page's save method in turn. saveFormTerminal overwrites TerminalColorScheme, and
    ''' saveFormGeneralSettings overwrites GeneralUseDarkTabLayout from its checkbox. FormClosing
    ''' compares both against earlier values once this returns.
    ''' </summary>
    Private Sub saveForm()
        saveFormTerminal()
        saveFormCopyFiles()
        saveFormXServer()
        saveFormConnections()
        saveFormGeneralSettings()
        saveFormPageant()
        saveFormPuttygen()
        saveFormClusterViewer()
        SaveFormJumpServer()
    End Sub

    ''' <summary>
    ''' Everything happens inside the OK branch. Any close where ButtonOK_Click did not set OK skips
    ''' saving, so My.Settings keeps its old values.
    ''' </summary>
    Private Sub PreferencesForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            MessageCollector.AddMessage(Tools.MsgClass.InformationMsg, My.Resources.MsgCfgSaved, True)

            ' Must be read before saveForm overwrites the scheme, so the tab color prompts below
            ' can tell whether the scheme changed in this dialog.
            Dim lastTerminalColorSchemeSetting As Integer = My.Settings.TerminalColorScheme

            saveForm()

            ' Runs after saveForm, so whatever settings these calls read already hold the values
            ' just entered in the dialog.
            Misc.collectBinaryInfo()
            Misc.handleChocolateyShims()
            Core.Runtime.checkBinaries()

            ' A row counts when its first cell is non-empty after trimming. The first such row
            ' ends the scan.
            Dim userHasFavorites As Boolean = False
            For Each row As DataGridViewRow In Me.dgvConnectionsHiddenTemplVars.Rows()
                If Not String.IsNullOrEmpty(row.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(row.Cells.Item(0).Value.ToString.Trim) Then
                    userHasFavorites = True
                    Exit For
                End If
            Next
            ' Only a warning: saving has already happened and the dialog closes whatever the user
            ' answers.
            If Not AesCrypt.MasterPasswordIsSet() And userHasFavorites Then
                MsgBox(My.Resources.NoteFavoritesLostWithoutPassword, MsgBoxStyle.Exclamation, My.Resources.CapNoteFavoritesLostWithoutPassword)

            End If
            ' Runs after saveForm, so it overrides the jump server radio choice. When
            ' PuttyVersionIsGreaterOrEqual_0_77 is false, mode 1, the Plink option, is stored
            ' whatever the user picked.
            If Not Core.Runtime.PuttyVersionIsGreaterOrEqual_0_77 Then
                My.Settings.TerminalJumpServerMode = 1
            End If

            ' saveFormGeneralSettings does not write these two layout settings, so the stored
            ' values still show the old layout. Combo index 0 is the classic layout and index 1
            ' SimpleV2. Index 0 while SimpleV2 is stored, or index 1 while Classic is stored,
            ' counts as a change, as does a changed right-side checkbox.
            If Me.cbxGeneralConnectionConfigWindowOnRightSide.Checked <> My.Settings.GeneralConnectionConfigWindowOnRightSide Or (Me.cbGeneralConnectionConfigWindowLayout.SelectedIndex = 0 And My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameSimpleV2) Or (Me.cbGeneralConnectionConfigWindowLayout.SelectedIndex = 1 And My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameClassic) Then
                ' Yes stores the new layout and applies the default layout. No puts both controls
                ' back to the stored values, so the dialog matches what is in effect.
                If MsgBox(My.Resources.NoteResetLayoutToDefault, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'reset layout to default for new layout
                    My.Settings.GeneralConnectionConfigWindowOnRightSide = Me.cbxGeneralConnectionConfigWindowOnRightSide.Checked

                    If Me.cbGeneralConnectionConfigWindowLayout.SelectedIndex = 0 Then
                        My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameClassic
                    Else
                        My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameSimpleV2
                    End If

                    Core.Runtime.Startup.SetDefaultLayout()
                Else
                    Me.cbxGeneralConnectionConfigWindowOnRightSide.Checked = My.Settings.GeneralConnectionConfigWindowOnRightSide

                    If My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameClassic Then
                        Me.cbGeneralConnectionConfigWindowLayout.SelectedIndex = 0
                    Else
                        Me.cbGeneralConnectionConfigWindowLayout.SelectedIndex = 1
                    End If
                End If
            End If

            ' Offers the tab layout change only when scheme 0 or 1 was newly picked in this
            ' dialog. It is also skipped if GeneralUseDarkTabLayout already matches the scheme;
            ' saveFormGeneralSettings has just written that from the checkbox.
            If My.Settings.TerminalColorScheme = 1 Then
                ' Example: the scheme was 2, the user picks 1 and leaves the dark tab checkbox
                ' unchecked. GeneralUseDarkTabLayout is False and the last scheme was 2, so the
                ' user is asked, and Yes turns dark tabs on.
                If Not My.Settings.GeneralUseDarkTabLayout And Not lastTerminalColorSchemeSetting = 1 Then
                    If MsgBox(My.Resources.NoteDarkLayout, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        My.Settings.GeneralUseDarkTabLayout = True
                    End If
                End If
            ElseIf My.Settings.TerminalColorScheme = 0 Then
                ' Mirror case for scheme 0: asks only when dark tabs are on and the previous
                ' scheme was not 0. Schemes 2 to 6 never prompt.
                If My.Settings.GeneralUseDarkTabLayout And Not lastTerminalColorSchemeSetting = 0 Then
                    If MsgBox(My.Resources.NoteLightLayout, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        My.Settings.GeneralUseDarkTabLayout = False
                    End If
                End If
            End If

            ' Applies the saved menu bar option to the main window's menu item right away.
            If My.Settings.ConnectionsShowInMenuBar Then
                My.Forms.MainForm.XShellPopupMenuItem.Visible = True
            Else
                My.Forms.MainForm.XShellPopupMenuItem.Visible = False
            End If

            ' Called last, after every setting above has been stored and adjusted.
            My.Forms.MainForm.setMultiInputLocation()

        End If
    End Sub

    ''' <summary>
    ''' Stores the terminal page in My.Settings first, then turns those codes into SessionConfig
    ''' parameters. The second half reads from My.Settings, not from the controls, so the order
    ''' matters.
    ''' </summary>
    Private Sub saveFormTerminal()
        ' Blank text is skipped. Non-numeric text such as "abc" makes CInt throw, the empty Catch
        ' drops the error, and the previous TerminalFontSize stays.
        Try
            If Not String.IsNullOrWhiteSpace(Me.tbTerminalFontsize.Text) Then
                My.Settings.TerminalFontSize = CInt(Me.tbTerminalFontsize.Text.Trim())
            End If
        Catch ex As Exception
        End Try

        ' Each radio group is written as separate Ifs, so if no button is checked the stored code
        ' stays unchanged. Copy/paste codes: context menu 0, right button 1, middle button 2.
        If Me.rbTerminalCopyPasteRightMouseButton.Checked Then My.Settings.TerminalCopyPaste = 1
        If Me.rbTerminalCopyPasteContextMenu.Checked Then My.Settings.TerminalCopyPaste = 0
        If Me.rbTerminalCopyPasteMiddleMouseButton.Checked Then My.Settings.TerminalCopyPaste = 2


        ' Cursor codes: block 0 and underline 1; not blinking 0 and blinking 1.
        If Me.rbTerminalCurTypeBlockButton.Checked Then My.Settings.TerminalCursorType = 0
        If Me.rbTerminalCurTypeUnderlineButton.Checked Then My.Settings.TerminalCursorType = 1

        If Me.rbTerminalCurBehavNoBlinkButton.Checked Then My.Settings.TerminalCursorBehaviour = 0
        If Me.rbTerminalCurBehavBlinkingButton.Checked Then My.Settings.TerminalCursorBehaviour = 1

        ' The list index equals the scheme number. No selection (-1) or an index above 6 keeps the
        ' previous scheme.
        Select Case Me.lbxTerminalColorSchemes.SelectedIndex
            Case 0
                My.Settings.TerminalColorScheme = 0
            Case 1
                My.Settings.TerminalColorScheme = 1
            Case 2
                My.Settings.TerminalColorScheme = 2
            Case 3
                My.Settings.TerminalColorScheme = 3
            Case 4
                My.Settings.TerminalColorScheme = 4
            Case 5
                My.Settings.TerminalColorScheme = 5
            Case 6
                My.Settings.TerminalColorScheme = 6
        End Select

        ' The built-in font is code 0. This branch also stores the custom list's current selection
        ' as TerminalFontCustom.
        If Me.rbTerminalFontConsolas.Checked Then
            My.Settings.TerminalFont = 0
            My.Settings.TerminalFontCustom = Me.lbTerminalFontCustom.SelectedValue.ToString()
        End If

        ' The one-line font string selects code 9 and any other entry code 1. The empty-list
        ' placeholder text is never stored as a font name, so TerminalFontCustom keeps its earlier
        ' value then.
        If Me.rbTerminalFontCustom.Checked AndAlso Not Me.lbTerminalFontCustom.SelectedValue Is Nothing Then
            If Me.lbTerminalFontCustom.SelectedValue.ToString() = My.Resources.TerminalOneLineFontString Then
                My.Settings.TerminalFont = 9
            Else
                My.Settings.TerminalFont = 1
                If Me.lbTerminalFontCustom.SelectedValue.ToString() <> General.preferencesTerminalEmptyFontsListDefaultText Then
                    My.Settings.TerminalFontCustom = Me.lbTerminalFontCustom.SelectedValue.ToString()
                End If
            End If
        End If

        ' Close-on-exit codes: never 0, on clean exit 1. The title flag is inverted: allowing the
        ' remote title stores 0.
        If Me.rbTerminalCloseWindowNever.Checked Then My.Settings.TerminalCloseOnExit = 0
        If Me.rbTerminalCloseWindowOnCleanExit.Checked Then My.Settings.TerminalCloseOnExit = 1

        If Me.rbTerminalNoRemoteWinTitle.Checked Then My.Settings.TerminalNoRemoteWinTitle = 1
        If Me.rbTerminalRemoteWinTitle.Checked Then My.Settings.TerminalNoRemoteWinTitle = 0

        ' Terminal type codes 0 to 4 follow the button order; further down they map to a session
        ' type and a config path.
        If Me.rbTerminalTerminalTypeXterm.Checked Then My.Settings.TerminalTerminalType = 0
        If Me.rbTerminalTerminalTypeXterm256.Checked Then My.Settings.TerminalTerminalType = 1
        If Me.rbTerminalTerminalTypeLinux.Checked Then My.Settings.TerminalTerminalType = 2
        If Me.rbTerminalTerminalTypePutty.Checked Then My.Settings.TerminalTerminalType = 3
        If Me.rbTerminalTerminalTypePutty256color.Checked Then My.Settings.TerminalTerminalType = 4

        ' Code 9 means ignore: no keepalive parameter is sent to SessionConfig for it further
        ' down.
        If Me.rbTerminalSendTCPKeepaliveFalse.Checked Then My.Settings.TerminalSendTCPKeepalives = 0
        If Me.rbTerminalSendTCPKeepaliveTrue.Checked Then My.Settings.TerminalSendTCPKeepalives = 1
        If Me.rbTerminalTCPKeepalivesIgnore.Checked Then My.Settings.TerminalSendTCPKeepalives = 9

        ' Scrollbar code 9 also means ignore, and no scrollbar parameter is sent for it.
        If Me.rbTerminalScrollbarKeepPos.Checked Then My.Settings.TerminalScrollbarBehaviour = 0
        If Me.rbTerminalScrollbarAlwaysDown.Checked Then My.Settings.TerminalScrollbarBehaviour = 1
        If Me.rbTerminalScrollbarIgnore.Checked Then My.Settings.TerminalScrollbarBehaviour = 9

        ' An enabled flag with an empty path is forced off, so a custom location counts only when
        ' one was entered. The other save methods repeat this rule for their own locations.
        My.Settings.TerminalCustomPuttyLocationEnabled = Me.cbxTerminalPuttyCustomLocationEnabled.Checked
        My.Settings.TerminalCustomPuttyLocation = Me.tbxTerminalPuttyCustomLocation.Text.Trim
        If String.IsNullOrEmpty(My.Settings.TerminalCustomPuttyLocation) Then My.Settings.TerminalCustomPuttyLocationEnabled = False

        My.Settings.TerminalXDisplayLocation = Me.tbTerminalXDisplayLocation.Text.Trim

        If Me.rbTerminalEnvColorMode1.Checked Then My.Settings.TerminalEnvironmentColorMode = 0
        If Me.rbTerminalEnvColorMode2.Checked Then My.Settings.TerminalEnvironmentColorMode = 1
        If Me.rbTerminalEnvColorMode3.Checked Then My.Settings.TerminalEnvironmentColorMode = 2

        ' From here on values come back from My.Settings, so a font size that failed to parse
        ' sends the previous size.
        SessionConfig.SetParameter(My.Resources.SessionCfgTerminalFontSize, My.Settings.TerminalFontSize)
        SessionConfig.SetParameter(My.Resources.SessionCfgTerminalCloseOnExit, My.Settings.TerminalCloseOnExit)

        ' Only the two known codes are forwarded. Any other stored value sends no title parameter.
        If My.Settings.TerminalNoRemoteWinTitle = 0 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalNoRemoteWinTitle, 0)
        ElseIf My.Settings.TerminalNoRemoteWinTitle = 1 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalNoRemoteWinTitle, 1)

        End If

        ' Middle-button paste (2) pairs with clipboard mode 0 and config path 0. Codes 0 and 1
        ' pass through unchanged and pair with mode 1 and path 1.
        If My.Settings.TerminalCopyPaste = 2 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalCopyPaste, 2)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSelectClipboardMode, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath, My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath0)
        Else
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalCopyPaste, My.Settings.TerminalCopyPaste)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSelectClipboardMode, 1)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath, My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath1)
        End If

        SessionConfig.SetParameter(My.Resources.SessionCfgTerminalCursorType, My.Settings.TerminalCursorType)
        SessionConfig.SetParameter(My.Resources.SessionCfgTerminalCursorBehaviour, My.Settings.TerminalCursorBehaviour)

        ' Five codes map to a two-valued session type plus a config path per code. Codes 0, 2 and
        ' 3 give type 0, and codes 1 and 4 give type 1. Example: code 4 sends type 1 with
        ' CfgPathTerm4.
        If My.Settings.TerminalTerminalType = 0 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalType, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalTypeConfigPath, My.Resources.CfgPathTerm0)
        ElseIf My.Settings.TerminalTerminalType = 1 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalType, 1)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalTypeConfigPath, My.Resources.CfgPathTerm1)
        ElseIf My.Settings.TerminalTerminalType = 2 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalType, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalTypeConfigPath, My.Resources.CfgPathTerm2)
        ElseIf My.Settings.TerminalTerminalType = 3 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalType, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalTypeConfigPath, My.Resources.CfgPathTerm3)
        ElseIf My.Settings.TerminalTerminalType = 4 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalType, 1)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalTypeConfigPath, My.Resources.CfgPathTerm4)
        End If

        ' Code 9, the one-line font, sends no font parameter, so the session keeps whatever font
        ' it already had.
        If My.Settings.TerminalFont = 0 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalFont, My.Resources.TerminalFirstFontString)
        ElseIf My.Settings.TerminalFont = 1 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalFont, My.Settings.TerminalFontCustom)
        End If

        ' Pushes the chosen scheme's colors into the session through the main form. It also
        ' switches the shared TabColorCurrentList to the matching tab color list.
        Select Case My.Settings.TerminalColorScheme
            Case 0
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme0List)
                TabColorCurrentList = TabColor0List
            Case 1
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme1List)
                TabColorCurrentList = TabColor1List
            Case 2
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme2List)
                TabColorCurrentList = TabColor2List
            Case 3
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme3List)
                TabColorCurrentList = TabColor3List
            Case 4
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme4List)
                TabColorCurrentList = TabColor4List
            Case 5
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme5List)
                TabColorCurrentList = TabColor5List
            Case 6
                My.Forms.MainForm.saveColorSchemeToSession(ColorScheme6List)
                TabColorCurrentList = TabColor6List
        End Select

        ' Enabled keepalives use a fixed interval of 30 seconds; disabled sets both parameters to
        ' 0.
        If My.Settings.TerminalSendTCPKeepalives = 0 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSendTCPKeepalives, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSendTCPKeepaliveSeconds, 0)
        ElseIf My.Settings.TerminalSendTCPKeepalives = 1 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSendTCPKeepalives, 1)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalSendTCPKeepaliveSeconds, 30)
        End If

        ' Keep-position (0) sets the disable-scrollbar parameter to 1 and the scroll-to-bottom
        ' parameter to 0. Always-down (1) sets them the other way round.
        If My.Settings.TerminalScrollbarBehaviour = 0 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalDisableScrollBar, 1)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour, 0)
        ElseIf My.Settings.TerminalScrollbarBehaviour = 1 Then
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalDisableScrollBar, 0)
            SessionConfig.SetParameter(My.Resources.SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour, 1)
        End If
        SessionConfig.SetParameter(My.Resources.SessionCfgTerminalXDisplayLocation, My.Settings.TerminalXDisplayLocation)

        ' The jump server mode is stored only in My.Settings, and FormClosing may still override
        ' it.
        If Me.rbTerminalJumpServerModeUseSSHProxy.Checked Then My.Settings.TerminalJumpServerMode = 0
        If Me.rbTerminalJumpServerModeUsePlink.Checked Then My.Settings.TerminalJumpServerMode = 1

        ' Writes only when SessionConfig reports that it needs no initialization. Otherwise the
        ' parameters set above are not written by this method.
        If Not SessionConfig.needsInitialization() Then
            SessionConfig.Write()
        End If
    End Sub

    ''' <summary>
    ''' Custom parameters are stored untrimmed, while the custom location is trimmed before the
    ''' empty check.
    ''' </summary>
    Private Sub saveFormCopyFiles()
        My.Settings.CopyFilesRemotePathFromClipboard = Me.cboCopyFilesRemotePathFromClipboard.Checked

        My.Settings.CheckForWinSCP = Me.cbxCopyFilesCheckIfPresent.Checked
        My.Settings.CopyFilesCustomParams = Me.txtboxCopyFilesCustomParams.Text
        My.Settings.CopyFilesCustomParamsEnabled = Me.cboCopyFilesAppendCustomParams.Checked
        My.Settings.CopyFilesUseCustomPathAsRemotePath = Me.cboCopyFilesUseCustomPathAsRemotePath.Checked
        My.Settings.CopyFilesUsePasswordAsPassphraseForPrivateKey = Me.cboCopyFilesUsePasswordAsPassphrase.Checked
        My.Settings.CopyFilesJumpSeverUseNativeTunnelFeature = Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.Checked
        My.Settings.CopyFilesCustomWinscpLocationEnabled = Me.cbxCopyFilesCustomLocationEnabled.Checked
        My.Settings.CopyFilesCustomWinscpLocation = Me.tbxCopyFilesWinscpCustomLocation.Text.Trim
        My.Settings.CopyFilesUseTrustedHostCAsFromPuTTY = Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.Checked
        My.Settings.CopyFilesIgnoreUseTrustedHostCAsFromPuTTY = Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Checked
        If String.IsNullOrEmpty(My.Settings.CopyFilesCustomWinscpLocation) Then My.Settings.CopyFilesCustomWinscpLocationEnabled = False
    End Sub

    Private Sub saveFormXServer()
        My.Settings.XServerAutomaticStart = Me.cbxXServerAutomaticStart.Checked
        My.Settings.CheckForXServer = Me.cbxXServerCheckIfPresent.Checked
        My.Settings.XServerCustomVcxsrvLocationEnabled = Me.cbxXServerVcxsrvCustomLocationEnabled.Checked
        My.Settings.XServerCustomVcxsrvLocation = Me.tbxXServerVcxsrvCustomLocation.Text.Trim
        If String.IsNullOrEmpty(My.Settings.XServerCustomVcxsrvLocation) Then My.Settings.XServerCustomVcxsrvLocationEnabled = False
        ' The arguments are stored Base64-encoded through Misc.ToBase64, unlike the other text
        ' fields on this page.
        My.Settings.XServerArguments = Misc.ToBase64(Me.tbxXServerArguments.Text)
        My.Settings.XServerUseDisplayLocationFromTerminal = Me.cbxXServerUseXDisplayLocationFromTerminal.Checked
    End Sub

    ''' <summary>
    ''' Saves the shared connections page. The password and both variable tables are stored
    ''' encrypted through AesCrypt.EncryptCached.
    ''' </summary>
    Private Sub saveFormConnections()
        My.Settings.ConnectionsSharedFileEnabled = Me.cbxConnectionsLoadSharedConnections.Checked
        My.Settings.ConnectionsShowInMenuBar = Me.cbxConnectionsShowInMenuBar.Checked
        ' Load type codes: file system 0, URL 1. The path and the URL are both stored whichever is
        ' selected.
        If Me.rbConnectionsLoadFromFileSystem.Checked Then My.Settings.ConnectionsSharedFileLoadType = 0
        If Me.rbConnectionsLoadFromURL.Checked Then My.Settings.ConnectionsSharedFileLoadType = 1
        My.Settings.ConnectionsSharedFilePath = Me.txtboxConnectionsLoadFromFileSystem.Text
        My.Settings.ConnectionsSharedFileURL = Me.txtboxConnectionsLoadFromURL.Text
        ' The password is trimmed before encryption, so leading or trailing spaces are lost.
        My.Settings.ConnectionsSharedFileMP = AesCrypt.EncryptCached(Me.txtboxConnectionsMP.Text.Trim)

        Dim templVars As New Dictionary(Of String, String)
        Dim hiddenTemplVars As Dictionary(Of String, String)
        Dim row As DataGridViewRow
        ' Skips rows whose name is Nothing, empty or only whitespace. Names are not trimmed, so "
        ' a" and "a" are separate keys, and among duplicates the first row wins. An empty value is
        ' replaced by TemplateVariableDefaultValue, so a row "env" with no value stores that
        ' default.
        For Each row In Me.dgvConnectionsTemplVars.Rows
            If Not String.IsNullOrEmpty(CStr(row.Cells(0).Value)) AndAlso Not String.IsNullOrEmpty(row.Cells(0).Value.ToString.Trim) Then
                If Not String.IsNullOrEmpty(CStr(row.Cells(1).Value)) Then
                    If Not templVars.ContainsKey(CStr(row.Cells(0).Value)) Then
                        templVars.Add(CStr(row.Cells(0).Value), CStr(row.Cells(1).Value))
                    End If
                ElseIf Not templVars.ContainsKey(CStr(row.Cells(0).Value)) Then
                    templVars.Add(CStr(row.Cells(0).Value), My.Resources.TemplateVariableDefaultValue)
                End If
            End If
        Next

        hiddenTemplVars = New Dictionary(Of String, String)
        ' Hidden variables come from dgvConnectionsHiddenTemplVars, the same grid the favorites warning
        ' checks. The rules are the same as for the visible variables.
        For Each hiddenRow As DataGridViewRow In Me.dgvConnectionsHiddenTemplVars.Rows
            If Not String.IsNullOrEmpty(CStr(hiddenRow.Cells(0).Value)) AndAlso Not String.IsNullOrEmpty(hiddenRow.Cells(0).Value.ToString.Trim) Then
                If Not String.IsNullOrEmpty(CStr(hiddenRow.Cells(1).Value)) Then
                    If Not hiddenTemplVars.ContainsKey(CStr(hiddenRow.Cells(0).Value)) Then
                        hiddenTemplVars.Add(CStr(hiddenRow.Cells(0).Value), CStr(hiddenRow.Cells(1).Value))
                    End If
                ElseIf Not hiddenTemplVars.ContainsKey(CStr(hiddenRow.Cells(0).Value)) Then
                    hiddenTemplVars.Add(CStr(hiddenRow.Cells(0).Value), My.Resources.TemplateVariableDefaultValue)
                End If
            End If
        Next

        ' Each dictionary becomes a Base64 string through Misc.getBase64StringFromDictionary, and
        ' that string is then encrypted.
        My.Settings.ConnectionsSharedFileTemplVars = AesCrypt.EncryptCached(Misc.getBase64StringFromDictionary(templVars))
        My.Settings.ConnectionsSharedFileHiddenTemplVars = AesCrypt.EncryptCached(Misc.getBase64StringFromDictionary(hiddenTemplVars))
    End Sub

    ''' <summary>
    ''' Writes back the seven flags that fillFormcnViewer loads, in the same order.
    ''' </summary>
    Private Sub saveFormClusterViewer()
        My.Settings.ClusterModeHideWindowAfterOpen = Me.cbxClusterModeHideAfterOpen.Checked

        My.Settings.ClusterModeDontCloseTabsAutomatically = Me.cbxClusterModeDontCloseTabsAutomatically.Checked

        My.Settings.SearchRememberLastTriggeredConnection = Me.cbxSearchRememberLastTriggeredConnection.Checked

        My.Settings.ScriptRunnerEnablePtyAllocation = Me.cbxScriptRunnerEnablePTYAllocation.Checked

        My.Settings.LaunchToolPassSmallScriptsAsParam = Me.cbxLaunchToolsPassSmallScriptsAsParam.Checked

        My.Settings.LaunchToolsDontResetReturnVars = Me.cbxLaunchToolsDontResetReturnVars.Checked

        My.Settings.LaunchToolsUsePwshIfAvailable = Me.cbxLaunchToolsUsePwshIfAvailable.Checked
    End Sub

    ''' <summary>
    ''' Mostly direct copies from checkbox or text box to setting. The GeneralUseDarkTabLayout value
    ''' written here is what the tab color prompts in FormClosing test.
    ''' </summary>
    Private Sub saveFormGeneralSettings()
        My.Settings.ConfirmCloseConnection = Me.cbxCloseWarnMultiple.Checked

        My.Settings.CheckForConfigChangesOnExit = Me.cbxGeneralCheckConfigOnExit.Checked

        My.Settings.GeneralUseDarkTabLayout = Me.cbxGeneralUseDarkTabLayout.Checked

        My.Settings.GeneralTileWindowsCounterclockwise = Me.cbxGeneralTileWindowsConuterClockwise.Checked

        My.Settings.GeneralHideTaskbarInFullscreenMode = Me.cbxGeneralHideTaskbarInFullscreenMode.Checked

        My.Settings.GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles = Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Checked

        My.Settings.GeneralEnableGracefulReconnectTab = Me.cbxGeneralEnableGracefulReconnectTab.Checked

        My.Settings.GeneralActivateMultiInputOnStartup = Me.cbxGeneralActivateMultiInputOnStartup.Checked

        My.Settings.EnableVariablesGlobally = Me.cbxGeneralAllowVariablesGlobally.Checked

        My.Settings.GeneralReplaceChocolateyShims = Me.cbxGeneralReplaceChocolateyShims.Checked

        My.Settings.GeneralFollowTabsInConnectionsWindow = Me.cbxGeneralFollowTabsInConnectionsWindow.Checked

        My.Settings.EnableReattachingTerminalWindows = Me.cbxGeneralEnableReattachingTerminalWindows.Checked

        My.Settings.GeneralValidateConfigurationBeforeConnecting = Me.cbxGeneralEnableValidateConfiguration.Checked

        My.Settings.GeneralShowSecurityWarnings = Me.cbxGeneralShowSecurityWarnings.Checked

        My.Settings.GeneralCustomPuTTYWindowTitle = Me.tbxGeneralCustomPuTTYWinTitle.Text

        My.Settings.GeneralSetCustomPuTTYWindowTitle = Me.cbxGeneralSetCustomPuttyWinTitle.Checked

        My.Settings.GeneralDisableFixForAltTab = Me.cbxGeneralDisableFixForAltTab.Checked

        My.Settings.GeneralDisableFixForWinKey = Me.cbxGeneralDisableFixForWinKey.Checked

        ' Checkbox off stores 0, and checkbox on stores the combo index plus one (index 0 gives 1,
        ' index 1 gives 2). Checked with no selection leaves the previous value.
        If Me.cbxGeneralConRemotePathFromClipboard.Checked Then
            If Me.cbGeneralConRemotePathFromClipboard.SelectedIndex = 0 Then
                My.Settings.GeneralConRemotePathFromClipboard = 1
            End If
            If Me.cbGeneralConRemotePathFromClipboard.SelectedIndex = 1 Then
                My.Settings.GeneralConRemotePathFromClipboard = 2
            End If
        Else
            My.Settings.GeneralConRemotePathFromClipboard = 0
        End If

        ' Same pattern for the tab middle button: unchecked stores 0, and combo indices 0 to 2 are
        ' stored as 1 to 3.
        If Me.cbxGeneralTabMiddleMouseButton.Checked Then
            If Me.cbGeneralTabMiddleMouse.SelectedIndex = 0 Then
                My.Settings.GeneralTabMiddleMouseButton = 1
            End If
            If Me.cbGeneralTabMiddleMouse.SelectedIndex = 1 Then
                My.Settings.GeneralTabMiddleMouseButton = 2
            End If
            If Me.cbGeneralTabMiddleMouse.SelectedIndex = 2 Then
                My.Settings.GeneralTabMiddleMouseButton = 3
            End If
        Else
            My.Settings.GeneralTabMiddleMouseButton = 0
        End If

        ' Stores the raw combo index, so having no selection stores -1.
        My.Settings.GeneralCloseDetachedTerminalWindows = Me.cbGeneralCloseDetachedTerminalWindows.SelectedIndex

    End Sub

    ''' <summary>
    ''' Start mode codes mirror fillFormPageant: start only 0, start and stop 1, no start 2.
    ''' </summary>
    Private Sub saveFormPageant()
        My.Settings.CheckForPageant = Me.cbxPageantCheckIfPresent.Checked
        My.Settings.PageantCustomLocationEnabled = Me.cbxPageantCustomLocationEnabled.Checked
        My.Settings.PageantCustomLocation = Me.tbxPageantCustomLocation.Text.Trim()
        My.Settings.PageantCustomParams = Me.txtboxPageantCustomParams.Text
        My.Settings.PageantCustomParamsEnabled = Me.cboPageantAppendCustomParamsEnabled.Checked
        If String.IsNullOrEmpty(My.Settings.PageantCustomLocation) Then My.Settings.PageantCustomLocationEnabled = False
        If Me.rbPageantStartOnly.Checked Then My.Settings.PageantAutomaticStartMode = 0
        If Me.rbPageantStartStop.Checked Then My.Settings.PageantAutomaticStartMode = 1
        If Me.rbPageantNoStart.Checked Then My.Settings.PageantAutomaticStartMode = 2
        ' Runs last, after the Pageant location, parameters and start mode have been stored.
        PageantListOfKeysFixLoss()
    End Sub

    ''' <summary>
    ''' The trimmed path is stored, and an empty path forces the enabled flag off.
    ''' </summary>
    Private Sub saveFormPuttygen()
        My.Settings.PuttygenCustomLocationEnabled = Me.cbxPuttygenCustomLocationEnabled.Checked
        My.Settings.PuttygenCustomLocation = Me.tbxPuttygenCustomLocation.Text.Trim
        If String.IsNullOrEmpty(My.Settings.PuttygenCustomLocation) Then My.Settings.PuttygenCustomLocationEnabled = False
    End Sub

    ''' <summary>
    ''' Same rule for the Plink location: an empty trimmed path turns the enabled flag off.
    ''' </summary>
    Private Sub SaveFormJumpServer()
        My.Settings.JumpServerCustomPlinkLocationEnabled = Me.cbxJumpServerPlinkCustomLocationEnabled.Checked
        My.Settings.JumpServerCustomPlinkLocation = Me.tbxJumpServerPlinkCustomLocation.Text.Trim
        If String.IsNullOrEmpty(My.Settings.JumpServerCustomPlinkLocation) Then My.Settings.JumpServerCustomPlinkLocationEnabled = False

    End Sub

    'a click on the ok button leads to the form ist beeing closed
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' FormClosing saves only when it sees OK, so DialogResult has to be set before Close
        ' raises that event.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

End Class
