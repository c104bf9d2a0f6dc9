Partial Class PreferencesForm
    Inherits BaseForm

    ''' <summary>
    ''' Windows Forms reads CreateParams when it creates the window handle, so the extra
    ''' extended-style bit is in place from the moment the window exists. ORing it onto the base
    ''' value keeps every style the base form already sets.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Prepares the control state that PreferencesForm_Load depends on: dialogs configured, font
    ''' and color lists bound, and combo boxes filled with a fixed number of items. Saved settings
    ''' are applied to these controls only later, in the Load handler, which runs after this
    ''' constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Under an MSIX package, the update group and both download buttons are hidden. Only
        ' Visible changes, so other code can still reach these controls.
        If Core.Runtime.AppInstalledAsMsixPackage Then
            gbGeneralUpdates.Visible = False
            cbxGeneralCheckForUpdates.Visible = False
            btnGeneralCheckForUpdatesNow.Visible = False
            lblGeneralUpdateInfo.Visible = False
            btnCopyFilesWinscpDownload.Visible = False
            btnXServerDownload.Visible = False
        End If
        ' Paints the form through an off-screen buffer, which reduces flicker on redraw.
        Me.DoubleBuffered = True
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        Tools.Misc.downloadPathHelper()
        ' A read-only box can be changed only by code such as ShowGeneralSettingsPath, not by
        ' typing.
        tbxGeneralSettingsPath.ReadOnly = True
        ShowGeneralSettingsPath()
        ' Each file dialog allows a single existing file and restores the working directory when
        ' it closes. The dialogs are form fields, so these settings hold for every later
        ' ShowDialog call, whichever handler makes it.
        ofdGeneralExecutable.Multiselect = False
        ofdGeneralExecutable.CheckFileExists = True
        ofdGeneralExecutable.FileName = ""
        ofdGeneralExecutable.Filter = ""
        ofdGeneralExecutable.RestoreDirectory = True
        ofdTerminalPuttyCustomLocation.Filter = ""
        ofdTerminalPuttyCustomLocation.CheckFileExists = True
        ofdTerminalPuttyCustomLocation.FileName = ""
        ofdTerminalPuttyCustomLocation.Multiselect = False
        ofdTerminalPuttyCustomLocation.RestoreDirectory = True
        ofdCopyFilesCustomLocation.Filter = ""
        ofdCopyFilesCustomLocation.CheckFileExists = True
        ofdCopyFilesCustomLocation.FileName = ""
        ofdCopyFilesCustomLocation.Multiselect = False
        ofdCopyFilesCustomLocation.RestoreDirectory = True
        ofdXServerCustomLocation.Filter = ""
        ofdXServerCustomLocation.CheckFileExists = True
        ofdXServerCustomLocation.FileName = ""
        ofdXServerCustomLocation.Multiselect = False
        ofdXServerCustomLocation.RestoreDirectory = True
        ofdLaunchToolsScript.Filter = ""
        ofdLaunchToolsScript.CheckFileExists = True
        ofdLaunchToolsScript.FileName = ""
        ofdLaunchToolsScript.Multiselect = False
        ofdLaunchToolsScript.RestoreDirectory = True
        ofdTerminalPuttyWst.Filter = ""
        ofdTerminalPuttyWst.CheckFileExists = True
        ofdTerminalPuttyWst.FileName = ""
        ofdTerminalPuttyWst.Multiselect = False
        ofdTerminalPuttyWst.RestoreDirectory = True
        ofdKeyFile.Filter = ""
        ofdKeyFile.CheckFileExists = True
        ofdKeyFile.FileName = ""
        ofdKeyFile.Multiselect = False
        ofdKeyFile.RestoreDirectory = True
        ' When collecting fonts leaves the list empty, the placeholder text is added.
        ' DTerminalCustomFontCustomChosenRadioButtonChanged tests for exactly this
        ' single-placeholder state, so the first switch to the custom-font button then runs the
        ' full monospace scan.
        CollectMonospacedSystemFonts()
        If Core.Runtime.MonospacedSystemFontsList.Count < 1 Then
            Core.Runtime.MonospacedSystemFontsList.Add(Core.Info.General.preferencesTerminalEmptyFontsListDefaultText)
        End If
        ' The shared list instance is bound once here. After a rescan, the radio handler unbinds
        ' and rebinds it.
        lbTerminalFontCustom.DataSource = Core.Runtime.MonospacedSystemFontsList
        ' Sets the font list's enabled state from the radio button's designer state. Later changes
        ' of that button re-run the method through its Handles clause.
        DCheckUseTerminalCustomFont()
        ' This must run before PreferencesForm_Load. LoadTerminalSettings sets SelectedIndex 0 to
        ' 6, which needs the seven entries added here: two custom entries, then
        ' ColorSchemeNamesList 0 to 4.
        UpdateTerminalColorCombo()
        txtboxTerminalPuttyExec.ReadOnly = True
        ShowTerminalPuttyPath()
        ofdTerminalPuttyConfig.Multiselect = False
        ofdTerminalPuttyConfig.CheckFileExists = True
        ofdTerminalPuttyConfig.FileName = ""
        ofdTerminalPuttyConfig.Filter = ""
        ofdTerminalPuttyConfig.RestoreDirectory = True
        ' Both calls run before any setting is loaded, so they see designer values.
        ' LoadTerminalSettings calls UpdateTerminalCustomPuttyLocationControls again once the
        ' saved location is in place.
        PuttyLocateTextBoxTextChanged()
        UpdateTerminalCustomPuttyLocationControls()
        txtboxCopyFilesWinSCPExec.ReadOnly = True
        ShowCopyFilesWinscpPath()
        ofdCopyFilesWinscpConfig.Multiselect = False
        ofdCopyFilesWinscpConfig.CheckFileExists = True
        ofdCopyFilesWinscpConfig.FileName = ""
        ofdCopyFilesWinscpConfig.Filter = ""
        ofdCopyFilesWinscpConfig.RestoreDirectory = True
        WinSCPTextBoxTextChanged()
        UpdateCopyFilesWinscpControls()
        txtboxXServerExec.ReadOnly = True
        ShowXServerVcxsrvPath()
        ofdXServerConfig.Multiselect = False
        ofdXServerConfig.CheckFileExists = True
        ofdXServerConfig.FileName = ""
        ofdXServerConfig.Filter = ""
        ofdXServerConfig.RestoreDirectory = True
        ofdXServerProfile.Multiselect = False
        ofdXServerProfile.CheckFileExists = True
        ofdXServerProfile.FileName = ""
        ofdXServerProfile.Filter = ""
        ofdXServerProfile.RestoreDirectory = True
        ' A white selection background with black text keeps selected cells from taking the system
        ' highlight colors. dgvConnectionsTemplVars gets the same treatment below.
        dgvXServerSettings.DefaultCellStyle.SelectionBackColor = Color.White
        dgvXServerSettings.DefaultCellStyle.SelectionForeColor = Color.Black
        tbxLaunchToolsPath.ReadOnly = True
        ShowLaunchToolsPath()
        ofdLaunchToolsScript.Multiselect = False
        ofdLaunchToolsScript.CheckFileExists = True
        ofdLaunchToolsScript.FileName = ""
        ofdLaunchToolsScript.Filter = ""
        ofdLaunchToolsScript.RestoreDirectory = True
        ' The Select Case blocks in LoadGeneralSettings depend on these item counts: two here,
        ' three for the tab middle-mouse combo, and two each for the next two combos. DropDownList
        ' lets the user pick only these items, not type new text.
        cbGeneralConRemotePathFromClipboard.Items.Add("")
        cbGeneralConRemotePathFromClipboard.Items.Add("")
        cbGeneralConRemotePathFromClipboard.DropDownStyle = ComboBoxStyle.DropDownList
        UpdateGeneralConRemotePathControls()
        cbGeneralTabMiddleMouse.Items.Add("")
        cbGeneralTabMiddleMouse.Items.Add("")
        cbGeneralTabMiddleMouse.Items.Add("")
        cbGeneralTabMiddleMouse.DropDownStyle = ComboBoxStyle.DropDownList
        cbGeneralCloseDetachedTerminalWindows.Items.Add("")
        cbGeneralCloseDetachedTerminalWindows.Items.Add("")
        cbGeneralCloseDetachedTerminalWindows.DropDownStyle = ComboBoxStyle.DropDownList
        cbGeneralConnectionConfigWindowLayout.Items.Add("")
        cbGeneralConnectionConfigWindowLayout.Items.Add("")
        cbGeneralConnectionConfigWindowLayout.DropDownStyle = ComboBoxStyle.DropDownList
        ofdConnectionsSharedFile.Multiselect = False
        ofdConnectionsSharedFile.CheckFileExists = True
        ofdConnectionsSharedFile.FileName = ""
        ofdConnectionsSharedFile.Filter = ""
        ' Starting masked matters because DCheckShowCredentialPassword flips the mask on each
        ' click. The first click on btnConnectionsShowMP therefore reveals the password and
        ' switches the button to the hide text.
        txtboxConnectionsMP.UseSystemPasswordChar = True
        dgvConnectionsTemplVars.DefaultCellStyle.SelectionBackColor = Color.White
        dgvConnectionsTemplVars.DefaultCellStyle.SelectionForeColor = Color.Black
        UpdateConnectionsSharedFileTemplVarsControls()
        ofdConnectionsImportFile.Multiselect = False
        ofdConnectionsImportFile.CheckFileExists = True
        ofdConnectionsImportFile.FileName = ""
        ofdConnectionsImportFile.Filter = ""
        ofdConnectionsImportFile.RestoreDirectory = True
    End Sub

    ''' <summary>
    ''' Runs after the constructor, so the lists and combo items that the Load methods index already
    ''' exist. Assigning Checked or Text in these methods can raise change handlers, which may write
    ''' the same values back to My.Settings.
    ''' </summary>
    Private Sub PreferencesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.InformationMsg, "", True)
        LoadTerminalSettings()
        LoadCopyFilesSettings()
        LoadXServerSettings()
        LoadConnectionsSettings()
        LoadGeneralSettings()
        LoadLaunchToolsSettings()
        fillFormcnViewer()
        LoadSysHotkeysSettings()
        LoadUpdateSettings()
    End Sub

    Private Sub LoadTerminalSettings()
        ' The conversion is wrapped so that a failure leaves the box empty instead of stopping the
        ' rest of the load.
        Try
            tbTerminalFontsize.Text = CStr(My.Settings.TerminalFontSize)
        Catch ex As Exception
            tbTerminalFontsize.Text = ""
        End Try
        ' Each Select Case maps a stored integer to one radio button. A value with no matching
        ' case selects nothing, so the group keeps its designer state.
        Select Case My.Settings.TerminalCopyPaste
            Case 1
                rbTerminalCopyPasteRightMouseButton.Select()
            Case 0
                rbTerminalCopyPasteContextMenu.Select()
            Case 2
                rbTerminalCopyPasteMiddleMouseButton.Select()
        End Select
        Select Case My.Settings.TerminalCursorType
            Case 0
                rbTerminalCurTypeBlockButton.Select()
            Case 1
                rbTerminalCurTypeUnderlineButton.Select()
        End Select
        Select Case My.Settings.TerminalCursorBehaviour
            Case 0
                rbTerminalCurBehavNoBlinkButton.Select()
            Case 1
                rbTerminalCurBehavBlinkingButton.Select()
        End Select
        ' A stored value n selects list index n. For example, 4 picks the fifth entry, which
        ' UpdateTerminalColorCombo filled with ColorSchemeNamesList(2), because indices 0 and 1
        ' hold the two custom entries. Values above 6 leave the selection unchanged.
        Select Case My.Settings.TerminalColorScheme
            Case 0
                lbxTerminalColorSchemes.SelectedIndex = 0
            Case 1
                lbxTerminalColorSchemes.SelectedIndex = 1
            Case 2
                lbxTerminalColorSchemes.SelectedIndex = 2
            Case 3
                lbxTerminalColorSchemes.SelectedIndex = 3
            Case 4
                lbxTerminalColorSchemes.SelectedIndex = 4
            Case 5
                lbxTerminalColorSchemes.SelectedIndex = 5
            Case 6
                lbxTerminalColorSchemes.SelectedIndex = 6
        End Select
        ' DTerminalCustomFontCustomChosenRadioButtonChanged repeats this same selection after a
        ' font scan rebinds the list. That matters because at this point the bound list may still
        ' hold only the placeholder.
        Select Case My.Settings.TerminalFont
            Case 0
                rbTerminalFontConsolas.Select()
                If Not String.IsNullOrWhiteSpace(My.Settings.TerminalFontCustom) Then
                    lbTerminalFontCustom.SelectedItem = My.Settings.TerminalFontCustom
                End If
            Case 1
                rbTerminalFontCustom.Select()
                If Not String.IsNullOrWhiteSpace(My.Settings.TerminalFontCustom) Then
                    lbTerminalFontCustom.SelectedItem = My.Settings.TerminalFontCustom
                Else
                    lbTerminalFontCustom.SelectedItem = ""
                End If
            Case 9
                rbTerminalFontCustom.Select()
                lbTerminalFontCustom.SelectedItem = ""
        End Select
        Select Case My.Settings.TerminalCloseOnExit
            Case 0
                rbTerminalCloseWindowNever.Select()
            Case 1
                rbTerminalCloseWindowOnCleanExit.Select()
        End Select
        Select Case My.Settings.TerminalNoRemoteWinTitle
            Case 0
                rbTerminalRemoteWinTitle.Select()
            Case 1
                rbTerminalNoRemoteWinTitle.Select()
        End Select
        Select Case My.Settings.TerminalTerminalType
            Case 0
                rbTerminalTerminalTypeXterm.Select()
            Case 1
                rbTerminalTerminalTypeXterm256.Select()
            Case 2
                rbTerminalTerminalTypeLinux.Select()
            Case 3
                rbTerminalTerminalTypePutty.Select()
            Case 4
                rbTerminalTerminalTypePutty256color.Select()
        End Select
        Select Case My.Settings.TerminalSendTCPKeepalives
            Case 0
                rbTerminalSendTCPKeepaliveFalse.Select()
            Case 1
                rbTerminalSendTCPKeepaliveTrue.Select()
            ' Here 9 selects a third, separate button rather than continuing the 0 and 1 sequence.
            ' The scrollbar setting below works the same way.
            Case 9
                rbTerminalTCPKeepalivesIgnore.Select()
        End Select
        Select Case My.Settings.TerminalScrollbarBehaviour
            Case 0
                rbTerminalScrollbarKeepPos.Select()
            Case 1
                rbTerminalScrollbarAlwaysDown.Select()
            Case 9
                rbTerminalScrollbarIgnore.Select()
        End Select
        Select Case My.Settings.TerminalJumpServerMode
            Case 0
                rbTerminalJumpServerModeUseSSHProxy.Select()
            Case 1
                rbTerminalJumpServerModeUsePlink.Select()
        End Select
        Select Case My.Settings.TerminalEnvironmentColorMode
            Case 0
                rbTerminalEnvColorMode1.Select()
            Case 1
                rbTerminalEnvColorMode2.Select()
            Case 2
                rbTerminalEnvColorMode3.Select()
        End Select
        ' The check box and path are set first. UpdateTerminalCustomPuttyLocationControls already
        ' ran in the constructor with designer values and now works from the saved ones.
        cbxTerminalPuttyCustomLocationEnabled.Checked = My.Settings.TerminalCustomPuttyLocationEnabled
        tbxTerminalPuttyCustomLocation.Text = My.Settings.TerminalCustomPuttyLocation
        tbTerminalXDisplayLocation.Text = My.Settings.TerminalXDisplayLocation
        UpdateTerminalCustomPuttyLocationControls()
    End Sub

    Private Sub LoadCopyFilesSettings()
        cboCopyFilesRemotePathFromClipboard.Checked = My.Settings.CopyFilesRemotePathFromClipboard
        cbxCopyFilesCheckIfPresent.Checked = My.Settings.CheckForWinSCP
        txtboxCopyFilesCustomParams.Text = My.Settings.CopyFilesCustomParams
        cboCopyFilesAppendCustomParams.Checked = My.Settings.CopyFilesCustomParamsEnabled
        cboCopyFilesUseCustomPathAsRemotePath.Checked = My.Settings.CopyFilesUseCustomPathAsRemotePath
        cboCopyFilesUsePasswordAsPassphrase.Checked = My.Settings.CopyFilesUsePasswordAsPassphraseForPrivateKey
        cboCopyFilesJumpSeverUseNativeTunnelFeature.Checked = My.Settings.CopyFilesJumpSeverUseNativeTunnelFeature
        cbxCopyFilesCustomLocationEnabled.Checked = My.Settings.CopyFilesCustomWinscpLocationEnabled
        tbxCopyFilesWinscpCustomLocation.Text = My.Settings.CopyFilesCustomWinscpLocation
        ' Assigning Checked in code raises CheckedChanged but not Click. The ignore box's handler
        ' therefore runs here when its value changes, storing it back and calling
        ' DCheckCopyFilesSetTrustedCAsFromPuTTY. The Click handler of the trusted-CA box does not
        ' run.
        cboCopyFilesUseTrustedHostCAsFromPuTTY.Checked = My.Settings.CopyFilesUseTrustedHostCAsFromPuTTY
        cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Checked = My.Settings.CopyFilesIgnoreUseTrustedHostCAsFromPuTTY
    End Sub

    Private Sub LoadXServerSettings()
        cbxXServerAutomaticStart.Checked = My.Settings.XServerAutomaticStart
        cbxXServerCheckIfPresent.Checked = My.Settings.CheckForXServer
        cbxXServerVcxsrvCustomLocationEnabled.Checked = My.Settings.XServerCustomVcxsrvLocationEnabled
        tbxXServerVcxsrvCustomLocation.Text = My.Settings.XServerCustomVcxsrvLocation
        ' The text box shows the result of Tools.Misc.FromBase64 on the stored string, not the raw
        ' setting.
        tbxXServerArguments.Text = Tools.Misc.FromBase64(My.Settings.XServerArguments)
        cbxXServerUseXDisplayLocationFromTerminal.Checked = My.Settings.XServerUseDisplayLocationFromTerminal
    End Sub

    Private Sub LoadConnectionsSettings()
        cbxConnectionsLoadSharedConnections.Checked = My.Settings.ConnectionsSharedFileEnabled
        cbxConnectionsShowInMenuBar.Checked = My.Settings.ConnectionsShowInMenuBar
        Dim templVars, hiddenTemplVars As Dictionary(Of String, String)
        Select Case My.Settings.ConnectionsSharedFileLoadType
            Case 0
                rbConnectionsLoadFromFileSystem.Select()
            Case 1
                rbConnectionsLoadFromURL.Select()
        End Select
        txtboxConnectionsLoadFromFileSystem.Text = My.Settings.ConnectionsSharedFilePath
        txtboxConnectionsLoadFromURL.Text = My.Settings.ConnectionsSharedFileURL
        ' The stored password and both variable sets pass through Tools.AesCrypt.DecryptCached.
        ' Each variable set is then turned from its Base64 string into a dictionary.
        txtboxConnectionsMP.Text = Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)
        templVars = Tools.Misc.getDictionaryFromBase64String(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileTemplVars))
        hiddenTemplVars = Tools.Misc.getDictionaryFromBase64String(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileHiddenTemplVars))
        Dim entry As KeyValuePair(Of String, String)
        Dim row As DataGridViewRow
        Dim keyCell, valueCell As DataGridViewPasswordTextBoxCell
        ' Each pair becomes one row of two password cells, key then value, appended after any rows
        ' already in the grid. The grid needs at least two columns to take them, and rows follow
        ' the dictionary's enumeration order.
        For Each entry In templVars
            row = New DataGridViewRow()
            keyCell = New DataGridViewPasswordTextBoxCell()
            keyCell.Value = entry.Key
            row.Cells.Add(keyCell)
            valueCell = New DataGridViewPasswordTextBoxCell()
            valueCell.Value = entry.Value
            row.Cells.Add(valueCell)
            dgvConnectionsTemplVars.Rows.Add(row)
        Next
        For Each hiddenEntry As KeyValuePair(Of String, String) In hiddenTemplVars
            Dim hiddenRow As New DataGridViewRow()
            Dim hiddenKeyCell As New DataGridViewPasswordTextBoxCell()
            hiddenKeyCell.Value = hiddenEntry.Key
            hiddenRow.Cells.Add(hiddenKeyCell)
            Dim hiddenValueCell As New DataGridViewPasswordTextBoxCell()
            hiddenValueCell.Value = hiddenEntry.Value
            hiddenRow.Cells.Add(hiddenValueCell)
            dgvConnectionsHiddenTemplVars.Rows.Add(hiddenRow)
        Next
        ' Only the value column of the hidden grid is masked. The cast requires column 1 to be a
        ' DataGridViewPasswordTextBoxColumn and throws otherwise.
        CType(dgvConnectionsHiddenTemplVars.Columns(1), DataGridViewPasswordTextBoxColumn).UseSystemPasswordChar = True
        UpdateConnectionsSharedFileControls()
    End Sub

    Private Sub LoadGeneralSettings()
        cbxCloseWarnMultiple.Checked = My.Settings.ConfirmCloseConnection
        cbxGeneralCheckConfigOnExit.Checked = My.Settings.CheckForConfigChangesOnExit
        cbxGeneralUseDarkTabLayout.Checked = My.Settings.GeneralUseDarkTabLayout
        cbxGeneralTileWindowsConuterClockwise.Checked = My.Settings.GeneralTileWindowsCounterclockwise
        cbxGeneralHideTaskbarInFullscreenMode.Checked = My.Settings.GeneralHideTaskbarInFullscreenMode
        cbxGeneralConnectionConfigWindowOnRightSide.Checked = My.Settings.GeneralConnectionConfigWindowOnRightSide
        cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Checked = My.Settings.GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles
        cbxGeneralEnableGracefulReconnectTab.Checked = My.Settings.GeneralEnableGracefulReconnectTab
        cbxGeneralActivateMultiInputOnStartup.Checked = My.Settings.GeneralActivateMultiInputOnStartup
        cbxGeneralAllowVariablesGlobally.Checked = My.Settings.EnableVariablesGlobally
        cbxGeneralReplaceChocolateyShims.Checked = My.Settings.GeneralReplaceChocolateyShims
        cbxGeneralFollowTabsInConnectionsWindow.Checked = My.Settings.GeneralFollowTabsInConnectionsWindow
        cbxGeneralEnableReattachingTerminalWindows.Checked = My.Settings.EnableReattachingTerminalWindows
        cbxGeneralEnableValidateConfiguration.Checked = My.Settings.GeneralValidateConfigurationBeforeConnecting
        cbxGeneralShowSecurityWarnings.Checked = My.Settings.GeneralShowSecurityWarnings
        cbxGeneralDisableFixForAltTab.Checked = My.Settings.GeneralDisableFixForAltTab
        cbxGeneralDisableFixForWinKey.Checked = My.Settings.GeneralDisableFixForWinKey
        ' Setting Checked raises CheckedChanged only on a real change; its handler writes the
        ' value back and calls DCheckSetTerminalWindowTitle. The explicit call below covers the
        ' case where the saved value equals the designer value and no event fires.
        cbxGeneralSetCustomPuttyWinTitle.Checked = My.Settings.GeneralSetCustomPuTTYWindowTitle
        tbxGeneralCustomPuTTYWinTitle.Text = My.Settings.GeneralCustomPuTTYWindowTitle
        DCheckSetTerminalWindowTitle()
        ' A stored 0 only selects the first item and leaves the check box as it is. Values 1 and 2
        ' tick the box and choose item 0 or 1; for example, 2 gives a ticked box with the second
        ' item selected.
        Select Case My.Settings.GeneralConRemotePathFromClipboard
            Case 0
                cbGeneralConRemotePathFromClipboard.SelectedIndex = 0
            Case 1
                cbxGeneralConRemotePathFromClipboard.Checked = True
                cbGeneralConRemotePathFromClipboard.SelectedIndex = 0
            Case 2
                cbxGeneralConRemotePathFromClipboard.Checked = True
                cbGeneralConRemotePathFromClipboard.SelectedIndex = 1
        End Select
        ' This runs after the Select Case so the dependent controls follow the check box and item
        ' just loaded.
        UpdateGeneralConRemotePathControls()
        ' A stored 0 clears the check box, while 1 to 3 tick it and select index value minus one.
        ' For example, 3 selects index 2, the last of the three items added in the constructor.
        Select Case My.Settings.GeneralTabMiddleMouseButton
            Case 0
                cbxGeneralTabMiddleMouseButton.Checked = False
                cbGeneralTabMiddleMouse.SelectedIndex = 0
            Case 1
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouse.SelectedIndex = 0
            Case 2
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouse.SelectedIndex = 1
            Case 3
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouse.SelectedIndex = 2
        End Select
        UpdateGeneralTabMiddleMouseButtonControls()
        ' A stored 0 or 1 selects the item with that index among the two added in the constructor.
        ' Any other value leaves the selection as it was.
        Select Case My.Settings.GeneralCloseDetachedTerminalWindows
            Case 0
                cbGeneralCloseDetachedTerminalWindows.SelectedIndex = 0
            Case 1
                cbGeneralCloseDetachedTerminalWindows.SelectedIndex = 1
        End Select
        UpdateGeneralCloseDetachedTerminalWindowsControls()
        Select Case My.Settings.GeneralConnectionConfigWindowLayout
            Case ""
                cbGeneralConnectionConfigWindowLayout.SelectedIndex = 0
            Case ""
                cbGeneralConnectionConfigWindowLayout.SelectedIndex = 1
        End Select
    End Sub
End Class
