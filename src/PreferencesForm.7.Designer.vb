Partial Class PreferencesForm
    Inherits BaseForm

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        If Core.Runtime.AppInstalledAsMsixPackage Then
            gbGeneralUpdates.Visible = False
            cbxGeneralCheckForUpdates.Visible = False
            btnGeneralCheckForUpdatesNow.Visible = False
            lblGeneralUpdateInfo.Visible = False
            btnCopyFilesWinscpDownload.Visible = False
            btnXServerVcxsrvDownload.Visible = False
        End If
        Me.DoubleBuffered = True
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        Tools.Misc.downloadPathHelper()
        tbxGeneralSettingsPath.ReadOnly = True
        ShowGeneralSettingsPath()
        ofdGeneralExecutable.Multiselect = False
        ofdGeneralExecutable.CheckFileExists = True
        ofdGeneralExecutable.FileName = ""
        ofdGeneralExecutable.Filter = ""
        ofdGeneralExecutable.RestoreDirectory = True
        ofdTerminalCustomPutty.Filter = ""
        ofdTerminalCustomPutty.CheckFileExists = True
        ofdTerminalCustomPutty.FileName = ""
        ofdTerminalCustomPutty.Multiselect = False
        ofdTerminalCustomPutty.RestoreDirectory = True
        ofdCopyFilesCustomWinscp.Filter = ""
        ofdCopyFilesCustomWinscp.CheckFileExists = True
        ofdCopyFilesCustomWinscp.FileName = ""
        ofdCopyFilesCustomWinscp.Multiselect = False
        ofdCopyFilesCustomWinscp.RestoreDirectory = True
        ofdXServerCustomVcxsrv.Filter = ""
        ofdXServerCustomVcxsrv.CheckFileExists = True
        ofdXServerCustomVcxsrv.FileName = ""
        ofdXServerCustomVcxsrv.Multiselect = False
        ofdXServerCustomVcxsrv.RestoreDirectory = True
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
        CollectMonospacedSystemFonts()
        If Core.Runtime.MonospacedSystemFontsList.Count < 1 Then
            Core.Runtime.MonospacedSystemFontsList.Add(Core.Info.General.preferencesTerminalEmptyFontsListDefaultText)
        End If
        cbTerminalFontCustom.DataSource = Core.Runtime.MonospacedSystemFontsList
        UpdateTerminalFontControls()
        tbxTerminalPuttyPath.ReadOnly = True
        ShowTerminalPuttyPath()
        ofdTerminalPuttyConfig.Multiselect = False
        ofdTerminalPuttyConfig.CheckFileExists = True
        ofdTerminalPuttyConfig.FileName = ""
        ofdTerminalPuttyConfig.Filter = ""
        ofdTerminalPuttyConfig.RestoreDirectory = True
        UpdateTerminalPuttyVersionInfo()
        UpdateTerminalPuttyControls()
        tbxCopyFilesWinscpPath.ReadOnly = True
        ShowCopyFilesWinscpPath()
        ofdCopyFilesWinscpConfig.Multiselect = False
        ofdCopyFilesWinscpConfig.CheckFileExists = True
        ofdCopyFilesWinscpConfig.FileName = ""
        ofdCopyFilesWinscpConfig.Filter = ""
        ofdCopyFilesWinscpConfig.RestoreDirectory = True
        UpdateCopyFilesWinscpVersionInfo()
        UpdateCopyFilesWinscpControls()
        tbxXServerVcxsrvPath.ReadOnly = True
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
        dgvXServerSettings.DefaultCellStyle.SelectionBackColor = Color.White
        dgvXServerSettings.DefaultCellStyle.SelectionForeColor = Color.Black
        tbxLaunchToolsPath.ReadOnly = True
        ShowLaunchToolsPath()
        ofdLaunchToolsScript.Multiselect = False
        ofdLaunchToolsScript.CheckFileExists = True
        ofdLaunchToolsScript.FileName = ""
        ofdLaunchToolsScript.Filter = ""
        ofdLaunchToolsScript.RestoreDirectory = True
        cbGeneralConRemotePathFromClipboard.Items.Add("")
        cbGeneralConRemotePathFromClipboard.Items.Add("")
        cbGeneralConRemotePathFromClipboard.DropDownStyle = ComboBoxStyle.DropDownList
        UpdateGeneralConRemotePathControls()
        cbGeneralTabMiddleMouseButton.Items.Add("")
        cbGeneralTabMiddleMouseButton.Items.Add("")
        cbGeneralTabMiddleMouseButton.Items.Add("")
        cbGeneralTabMiddleMouseButton.DropDownStyle = ComboBoxStyle.DropDownList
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
        tbxConnectionsSharedFileMP.UseSystemPasswordChar = True
        dgvConnectionsSharedFileTemplVars.DefaultCellStyle.SelectionBackColor = Color.White
        dgvConnectionsSharedFileTemplVars.DefaultCellStyle.SelectionForeColor = Color.Black
        UpdateConnectionsSharedFileTemplVarsControls()
        ofdConnectionsImportFile.Multiselect = False
        ofdConnectionsImportFile.CheckFileExists = True
        ofdConnectionsImportFile.FileName = ""
        ofdConnectionsImportFile.Filter = ""
        ofdConnectionsImportFile.RestoreDirectory = True
    End Sub

    Private Sub PreferencesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.InformationMsg, "", True)
        LoadTerminalSettings()
        LoadCopyFilesSettings()
        LoadXServerSettings()
        LoadConnectionsSettings()
        LoadGeneralSettings()
        LoadLaunchToolsSettings()
        LoadMiscSettings()
        LoadSysHotkeysSettings()
        LoadUpdateSettings()
    End Sub

    Private Sub LoadTerminalSettings()
        Try
            tbxTerminalFontSize.Text = CStr(My.Settings.TerminalFontSize)
        Catch ex As Exception
            tbxTerminalFontSize.Text = ""
        End Try
        Select Case My.Settings.TerminalCopyPaste
            Case 1
                rbTerminalCopyPasteRightClick.Select()
            Case 0
                rbTerminalCopyPasteDefault.Select()
            Case 2
                rbTerminalCopyPasteCtrlShift.Select()
        End Select
        Select Case My.Settings.TerminalCursorType
            Case 0
                rbTerminalCursorBlock.Select()
            Case 1
                rbTerminalCursorUnderline.Select()
        End Select
        Select Case My.Settings.TerminalCursorBehaviour
            Case 0
                rbTerminalCursorBehaviourDefault.Select()
            Case 1
                rbTerminalCursorBehaviourBlink.Select()
        End Select
        Select Case My.Settings.TerminalColorScheme
            Case 0
                cbTerminalColorScheme.SelectedIndex = 0
            Case 1
                cbTerminalColorScheme.SelectedIndex = 1
            Case 2
                cbTerminalColorScheme.SelectedIndex = 2
            Case 3
                cbTerminalColorScheme.SelectedIndex = 3
            Case 4
                cbTerminalColorScheme.SelectedIndex = 4
            Case 5
                cbTerminalColorScheme.SelectedIndex = 5
            Case 6
                cbTerminalColorScheme.SelectedIndex = 6
        End Select
        Select Case My.Settings.TerminalFont
            Case 0
                rbTerminalFontDefault.Select()
                If Not String.IsNullOrWhiteSpace(My.Settings.TerminalFontCustom) Then
                    cbTerminalFontCustom.SelectedItem = My.Settings.TerminalFontCustom
                End If
            Case 1
                rbTerminalFontCustom.Select()
                If Not String.IsNullOrWhiteSpace(My.Settings.TerminalFontCustom) Then
                    cbTerminalFontCustom.SelectedItem = My.Settings.TerminalFontCustom
                Else
                    cbTerminalFontCustom.SelectedItem = ""
                End If
            Case 9
                rbTerminalFontCustom.Select()
                cbTerminalFontCustom.SelectedItem = ""
        End Select
        Select Case My.Settings.TerminalCloseOnExit
            Case 0
                rbTerminalCloseOnExitNo.Select()
            Case 1
                rbTerminalCloseOnExitYes.Select()
        End Select
        Select Case My.Settings.TerminalNoRemoteWinTitle
            Case 0
                rbTerminalRemoteWinTitle.Select()
            Case 1
                rbTerminalNoRemoteWinTitle.Select()
        End Select
        Select Case My.Settings.TerminalTerminalType
            Case 0
                rbTerminalTypeXterm.Select()
            Case 1
                rbTerminalTypeXterm256Color.Select()
            Case 2
                rbTerminalTypeVt100.Select()
            Case 3
                rbTerminalTypeVt220.Select()
            Case 4
                rbTerminalTypeLinux.Select()
        End Select
        Select Case My.Settings.TerminalSendTCPKeepalives
            Case 0
                rbTerminalSendTCPKeepalivesNo.Select()
            Case 1
                rbTerminalSendTCPKeepalivesYes.Select()
            Case 9
                rbTerminalSendTCPKeepalivesDefault.Select()
        End Select
        Select Case My.Settings.TerminalScrollbarBehaviour
            Case 0
                rbTerminalScrollbarShow.Select()
            Case 1
                rbTerminalScrollbarHide.Select()
            Case 9
                rbTerminalScrollbarDefault.Select()
        End Select
        Select Case My.Settings.TerminalJumpServerMode
            Case 0
                rbTerminalJumpServerModeProxy.Select()
            Case 1
                rbTerminalJumpServerModeTunnel.Select()
        End Select
        Select Case My.Settings.TerminalEnvironmentColorMode
            Case 0
                rbTerminalEnvironmentColorOff.Select()
            Case 1
                rbTerminalEnvironmentColorTab.Select()
            Case 2
                rbTerminalEnvironmentColorFull.Select()
        End Select
        cbxTerminalCustomPuttyLocation.Checked = My.Settings.TerminalCustomPuttyLocationEnabled
        tbxTerminalCustomPuttyLocation.Text = My.Settings.TerminalCustomPuttyLocation
        tbxTerminalXDisplayLocation.Text = My.Settings.TerminalXDisplayLocation
        UpdateTerminalCustomPuttyLocationControls()
    End Sub

    Private Sub LoadCopyFilesSettings()
        cbxCopyFilesRemotePathFromClipboard.Checked = My.Settings.CopyFilesRemotePathFromClipboard
        cbxCheckForWinSCP.Checked = My.Settings.CheckForWinSCP
        tbxCopyFilesCustomParams.Text = My.Settings.CopyFilesCustomParams
        cbxCopyFilesCustomParamsEnabled.Checked = My.Settings.CopyFilesCustomParamsEnabled
        cbxCopyFilesUseCustomPathAsRemotePath.Checked = My.Settings.CopyFilesUseCustomPathAsRemotePath
        cbxCopyFilesUsePasswordAsPassphraseForPrivateKey.Checked = My.Settings.CopyFilesUsePasswordAsPassphraseForPrivateKey
        cbxCopyFilesJumpServerUseNativeTunnelFeature.Checked = My.Settings.CopyFilesJumpSeverUseNativeTunnelFeature
        cbxCopyFilesCustomWinscpLocation.Checked = My.Settings.CopyFilesCustomWinscpLocationEnabled
        tbxCopyFilesCustomWinscpLocation.Text = My.Settings.CopyFilesCustomWinscpLocation
        cboCopyFilesUseTrustedHostCAsFromPuTTY.Checked = My.Settings.CopyFilesUseTrustedHostCAsFromPuTTY
        cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Checked = My.Settings.CopyFilesIgnoreUseTrustedHostCAsFromPuTTY
    End Sub

    Private Sub LoadXServerSettings()
        cbxXServerAutomaticStart.Checked = My.Settings.XServerAutomaticStart
        cbxCheckForXServer.Checked = My.Settings.CheckForXServer
        cbxXServerCustomVcxsrvLocation.Checked = My.Settings.XServerCustomVcxsrvLocationEnabled
        tbxXServerCustomVcxsrvLocation.Text = My.Settings.XServerCustomVcxsrvLocation
        tbxXServerArguments.Text = Tools.Misc.FromBase64(My.Settings.XServerArguments)
        cbxXServerUseDisplayLocationFromTerminal.Checked = My.Settings.XServerUseDisplayLocationFromTerminal
    End Sub

    Private Sub LoadConnectionsSettings()
        cbxConnectionsSharedFileEnabled.Checked = My.Settings.ConnectionsSharedFileEnabled
        cbxConnectionsShowInMenuBar.Checked = My.Settings.ConnectionsShowInMenuBar
        Dim templVars, hiddenTemplVars As Dictionary(Of String, String)
        Select Case My.Settings.ConnectionsSharedFileLoadType
            Case 0
                rbConnectionsSharedFileLoadFromPath.Select()
            Case 1
                rbConnectionsSharedFileLoadFromURL.Select()
        End Select
        tbxConnectionsSharedFilePath.Text = My.Settings.ConnectionsSharedFilePath
        tbxConnectionsSharedFileURL.Text = My.Settings.ConnectionsSharedFileURL
        tbxConnectionsSharedFileMP.Text = Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileMP)
        templVars = Tools.Misc.getDictionaryFromBase64String(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileTemplVars))
        hiddenTemplVars = Tools.Misc.getDictionaryFromBase64String(Tools.AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileHiddenTemplVars))
        Dim entry As KeyValuePair(Of String, String)
        Dim row As DataGridViewRow
        Dim keyCell, valueCell As DataGridViewPasswordTextBoxCell
        For Each entry In templVars
            row = New DataGridViewRow()
            keyCell = New DataGridViewPasswordTextBoxCell()
            keyCell.Value = entry.Key
            row.Cells.Add(keyCell)
            valueCell = New DataGridViewPasswordTextBoxCell()
            valueCell.Value = entry.Value
            row.Cells.Add(valueCell)
            dgvConnectionsSharedFileTemplVars.Rows.Add(row)
        Next
        For Each hiddenEntry As KeyValuePair(Of String, String) In hiddenTemplVars
            Dim hiddenRow As New DataGridViewRow()
            Dim hiddenKeyCell As New DataGridViewPasswordTextBoxCell()
            hiddenKeyCell.Value = hiddenEntry.Key
            hiddenRow.Cells.Add(hiddenKeyCell)
            Dim hiddenValueCell As New DataGridViewPasswordTextBoxCell()
            hiddenValueCell.Value = hiddenEntry.Value
            hiddenRow.Cells.Add(hiddenValueCell)
            dgvConnectionsSharedFileHiddenTemplVars.Rows.Add(hiddenRow)
        Next
        CType(dgvConnectionsSharedFileHiddenTemplVars.Columns(1), DataGridViewPasswordTextBoxColumn).UseSystemPasswordChar = True
        UpdateConnectionsSharedFileControls()
    End Sub

    Private Sub LoadGeneralSettings()
        cbxConfirmCloseConnection.Checked = My.Settings.ConfirmCloseConnection
        cbxCheckForConfigChangesOnExit.Checked = My.Settings.CheckForConfigChangesOnExit
        cbxGeneralUseDarkTabLayout.Checked = My.Settings.GeneralUseDarkTabLayout
        cbxGeneralTileWindowsCounterclockwise.Checked = My.Settings.GeneralTileWindowsCounterclockwise
        cbxGeneralHideTaskbarInFullscreenMode.Checked = My.Settings.GeneralHideTaskbarInFullscreenMode
        cbxGeneralConnectionConfigWindowOnRightSide.Checked = My.Settings.GeneralConnectionConfigWindowOnRightSide
        cbxGeneralTreeNodeMiddleMouseButtonTriggerCopyFiles.Checked = My.Settings.GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles
        cbxGeneralEnableGracefulReconnectTab.Checked = My.Settings.GeneralEnableGracefulReconnectTab
        cbxGeneralActivateMultiInputOnStartup.Checked = My.Settings.GeneralActivateMultiInputOnStartup
        cbxEnableVariablesGlobally.Checked = My.Settings.EnableVariablesGlobally
        cbxGeneralReplaceChocolateyShims.Checked = My.Settings.GeneralReplaceChocolateyShims
        cbxGeneralFollowTabsInConnectionsWindow.Checked = My.Settings.GeneralFollowTabsInConnectionsWindow
        cbxEnableReattachingTerminalWindows.Checked = My.Settings.EnableReattachingTerminalWindows
        cbxGeneralValidateConfigurationBeforeConnecting.Checked = My.Settings.GeneralValidateConfigurationBeforeConnecting
        cbxGeneralShowSecurityWarnings.Checked = My.Settings.GeneralShowSecurityWarnings
        cbxGeneralDisableFixForAltTab.Checked = My.Settings.GeneralDisableFixForAltTab
        cbxGeneralDisableFixForWinKey.Checked = My.Settings.GeneralDisableFixForWinKey
        cbxGeneralSetCustomPuttyWinTitle.Checked = My.Settings.GeneralSetCustomPuTTYWindowTitle
        tbxGeneralCustomPuTTYWinTitle.Text = My.Settings.GeneralCustomPuTTYWindowTitle
        UpdateGeneralCustomPuttyWinTitleControls()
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
        UpdateGeneralConRemotePathControls()
        Select Case My.Settings.GeneralTabMiddleMouseButton
            Case 0
                cbxGeneralTabMiddleMouseButton.Checked = False
                cbGeneralTabMiddleMouseButton.SelectedIndex = 0
            Case 1
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouseButton.SelectedIndex = 0
            Case 2
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouseButton.SelectedIndex = 1
            Case 3
                cbxGeneralTabMiddleMouseButton.Checked = True
                cbGeneralTabMiddleMouseButton.SelectedIndex = 2
        End Select
        UpdateGeneralTabMiddleMouseButtonControls()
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
