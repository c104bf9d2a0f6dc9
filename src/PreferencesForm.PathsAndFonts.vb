Imports System.IO
Imports WinSSHTerm.Core.Info

''' <summary>
''' The helpers the constructor, the load code and the tool buttons call: paths shown read-only,
''' controls enabled in step with the check box or option they depend on, and the loads the
''' other files leave out.
''' </summary>
Partial Public Class PreferencesForm
    Inherits BaseForm

#Region "Fonts"
    ''' <summary>
    ''' Fills Core.Runtime.MonospacedSystemFontsList once. The scan in
    ''' DTerminalCustomFontCustomChosenRadioButtonChanged runs only while the list holds just the
    ''' placeholder, so an empty list gets the placeholder first.
    ''' </summary>
    Private Sub CollectMonospacedSystemFonts()
        If Core.Runtime.MonospacedSystemFontsList.Count = 0 Then
            Core.Runtime.MonospacedSystemFontsList.Add(General.preferencesTerminalEmptyFontsListDefaultText)
        End If
        DTerminalCustomFontCustomChosenRadioButtonChanged(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Paths"
    Private Sub ShowGeneralSettingsPath()
        tbxGeneralSettingsPath.Text = Core.Info.Settings.SettingsPath
    End Sub

    Private Sub ShowTerminalPuttyPath()
        txtboxTerminalPuttyExec.Text = General.PuttyToolsPath
    End Sub

    Private Sub ShowCopyFilesWinscpPath()
        txtboxCopyFilesWinSCPExec.Text = General.WinSCPToolsPath
    End Sub

    Private Sub ShowXServerVcxsrvPath()
        txtboxXServerExec.Text = General.XServerToolsPath
        XServerTextBoxTextChanged()
    End Sub

    ''' <summary>
    ''' The launch tools run from the program's tools folder, so that folder is shown.
    ''' </summary>
    Private Sub ShowLaunchToolsPath()
        tbxLaunchToolsPath.Text = General.ToolsPath
    End Sub
#End Region

#Region "Dependent controls"
    Private Sub UpdateTerminalCustomPuttyLocationControls() Handles cbxTerminalPuttyCustomLocationEnabled.CheckedChanged
        tbxTerminalPuttyCustomLocation.Enabled = cbxTerminalPuttyCustomLocationEnabled.Checked
    End Sub

    Private Sub UpdateCopyFilesWinscpControls() Handles cbxCopyFilesCustomLocationEnabled.CheckedChanged
        tbxCopyFilesWinscpCustomLocation.Enabled = cbxCopyFilesCustomLocationEnabled.Checked
    End Sub

    Private Sub UpdateGeneralConRemotePathControls() Handles cbxGeneralConRemotePathFromClipboard.CheckedChanged
        cbGeneralConRemotePathFromClipboard.Enabled = cbxGeneralConRemotePathFromClipboard.Checked
    End Sub

    Private Sub UpdateGeneralTabMiddleMouseButtonControls() Handles cbxGeneralTabMiddleMouseButton.CheckedChanged
        cbGeneralTabMiddleMouse.Enabled = cbxGeneralTabMiddleMouseButton.Checked
    End Sub

    ''' <summary>
    ''' Detached terminal windows exist only while reattaching is enabled.
    ''' </summary>
    Private Sub UpdateGeneralCloseDetachedTerminalWindowsControls() Handles cbxGeneralEnableReattachingTerminalWindows.CheckedChanged
        cbGeneralCloseDetachedTerminalWindows.Enabled = cbxGeneralEnableReattachingTerminalWindows.Checked
    End Sub

    ''' <summary>
    ''' The file or URL fields are enabled only while the shared file is on, and then only the
    ''' ones of the chosen source.
    ''' </summary>
    Private Sub UpdateConnectionsSharedFileControls() Handles cbxConnectionsLoadSharedConnections.CheckedChanged, rbConnectionsLoadFromFileSystem.CheckedChanged, rbConnectionsLoadFromURL.CheckedChanged
        Dim sharedFileEnabled As Boolean = cbxConnectionsLoadSharedConnections.Checked
        rbConnectionsLoadFromFileSystem.Enabled = sharedFileEnabled
        rbConnectionsLoadFromURL.Enabled = sharedFileEnabled
        txtboxConnectionsLoadFromFileSystem.Enabled = sharedFileEnabled AndAlso rbConnectionsLoadFromFileSystem.Checked
        btnConnectionsLoadFromFileSystem.Enabled = sharedFileEnabled AndAlso rbConnectionsLoadFromFileSystem.Checked
        txtboxConnectionsLoadFromURL.Enabled = sharedFileEnabled AndAlso rbConnectionsLoadFromURL.Checked
        btnConnectionsDownloadOptions.Enabled = sharedFileEnabled AndAlso rbConnectionsLoadFromURL.Checked
        txtboxConnectionsMP.Enabled = sharedFileEnabled
        btnConnectionsShowMP.Enabled = sharedFileEnabled
        UpdateConnectionsSharedFileTemplVarsControls()
    End Sub

    ''' <summary>
    ''' The template variables belong to the shared connections file.
    ''' </summary>
    Private Sub UpdateConnectionsSharedFileTemplVarsControls()
        dgvConnectionsTemplVars.Enabled = cbxConnectionsLoadSharedConnections.Checked
        dgvConnectionsHiddenTemplVars.Enabled = cbxConnectionsLoadSharedConnections.Checked
    End Sub

    ''' <summary>
    ''' The custom parameter boxes are editable only while their check box is ticked.
    ''' </summary>
    Private Sub UpdateToolsCustomOptions()
        txtboxCopyFilesCustomParams.Enabled = cboCopyFilesAppendCustomParams.Checked
        txtboxPageantCustomParams.Enabled = cboPageantAppendCustomParamsEnabled.Checked
    End Sub
#End Region

#Region "Loads"
    ''' <summary>
    ''' The tools the program launches: Pageant, PuTTYgen and plink.
    ''' </summary>
    Private Sub LoadLaunchToolsSettings()
        fillFormPageant()
        fillFormPuttygen()
        FillFormPlink()
        PageantTextBoxTextChanged()
        PuttygenTextBoxTextChanged()
        PuttyPlinkTextBoxTextChanged()
        UpdateToolsCustomOptions()
    End Sub

    Private Sub LoadSysHotkeysSettings()
        cbxGeneralDisableFixForAltTab.Checked = My.Settings.GeneralDisableFixForAltTab
        cbxGeneralDisableFixForWinKey.Checked = My.Settings.GeneralDisableFixForWinKey
    End Sub

    ''' <summary>
    ''' No setting holds an update choice; the info label shows the running version.
    ''' </summary>
    Private Sub LoadUpdateSettings()
        lblGeneralUpdateInfo.Text = My.Application.Info.Version.ToString()
    End Sub
#End Region

    ''' <summary>
    ''' Apply stores every page, as OK does, and keeps the dialog open.
    ''' </summary>
    Private Sub ApplicationSettings()
        saveForm()
    End Sub

    ''' <summary>
    ''' Puts double quotes around a path, unless it is empty or already quoted.
    ''' </summary>
    Private Function QuoteMe(ByVal text As String) As String
        If String.IsNullOrEmpty(text) OrElse text.StartsWith(Chr(34)) Then Return text
        Return Chr(34) & text & Chr(34)
    End Function

    Private Sub PuttyGuiTextBoxTextChanged()
        Throw New NotImplementedException()
    End Sub

    Private Sub PlinkCustomOptionsTextBoxTextChanged()
        Throw New NotImplementedException()
    End Sub

    Private Sub SyncPuttyConnCollVisibility()
        Throw New NotImplementedException()
    End Sub

End Class
