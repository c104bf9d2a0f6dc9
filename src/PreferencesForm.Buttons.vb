' Partial class code for the preferences form that handles its buttons and check boxes: it
' installs helper tools by copying or unzipping a chosen file into the tools folder, starts and
' stops the X server and Pageant, and opens download pages and sub-dialogs. Each install handler
' first checks that the tool's existing file is not in use by a process of the current session,
' then replaces it and refreshes the matching Found/NotFound label through the
' CheckIfExecutingExist methods. Start buttons copy values from the form into My.Settings before
' calling the shared instance, then poll the running check, which also enables or disables the
' Start/Stop pair. Zip extraction passes every entry through IsPathInsideFolder so nothing is
' written outside the target folder.
Imports System.IO
Imports System.Text.RegularExpressions
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools

Partial Public Class PreferencesForm
    Inherits BaseForm

    ''' <summary>
    ''' Setting DialogResult before Close lets a caller that opened the form modally see Cancel,
    ''' whatever other state the form holds.
    ''' </summary>
    Private Sub CloseButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Apply is delegated entirely to ApplicationSettings, which lives elsewhere in the class.
    ''' </summary>
    Private Sub ApplicationSettingsButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnApply.Click
        ApplicationSettings()
    End Sub


    ''' <summary>
    ''' Reuses the import-file browse handler, so this button behaves exactly like that one.
    ''' </summary>
    Private Sub ColorSchemeSettingsButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        DBrowseCustomSchemeImportFileLocationButtonClick(sender, e)
    End Sub

    ''' <summary>
    ''' Writes the connection-collection flag into the fixed (static) PuTTY session instead of the
    ''' user's current one, after the user confirms a warning.
    ''' </summary>
    Private Sub SyncConnCollButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalResetSettings.Click
        Dim message As String = ConnCollSync.GetSaveFilesConnList()
        ' The info text is built from resource fragments joined with the list from
        ' GetSaveFilesConnList and the static session name, which appears twice; only OK proceeds.
        If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Resources.Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsTitle, My.Resources.Form_Main_Dlg_Sync_ConnCollection_SyncInSettingsMsg, My.Resources.Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg + message + My.Resources.Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg2 + WinSSHTerm.Core.Info.General.staticPuttySessionName + My.Resources.Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg3 + WinSSHTerm.Core.Info.General.staticPuttySessionName + My.Resources.Form_Main_Dlg_Sync_ConnCollection_syncInSettingsInfoMsg4, "", "", "", PSTaskDialog.eTaskDialogButtons.OKCancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information) = DialogResult.OK Then
            ' The current session name and path are saved so they can be put back once the write
            ' to the static session is done.
            Dim oldName As String = WinSSHTerm.Core.Info.General.PuttySessionName
            Dim oldPath As String = WinSSHTerm.Core.Info.General.PuttySessionPath
            ' SessionConfig writes to whatever session General names at the moment of the call, so
            ' the static name and path are swapped in for the duration of SetParameter and Write.
            WinSSHTerm.Core.Info.General.PuttySessionName = WinSSHTerm.Core.Info.General.staticPuttySessionName
            WinSSHTerm.Core.Info.General.PuttySessionPath = WinSSHTerm.Core.Info.General.staticPuttySessionPath
            SessionConfig.SetParameter(ConnCollSync.cConnCollWinSSHTerm, 1)
            ' Write runs only when SessionConfig reports that no initialization is needed.
            If Not SessionConfig.needsInitialization() Then SessionConfig.Write()
            ' Restoring the saved values keeps the rest of the application working with the user's
            ' own session after the sync.
            WinSSHTerm.Core.Info.General.PuttySessionName = oldName
            WinSSHTerm.Core.Info.General.PuttySessionPath = oldPath
        End If
    End Sub


#Region "Tools Button Clicks"
    ''' <summary>
    ''' The PuTTY install follows the same pattern as the other locate handlers: confirm
    ''' replacement, refuse if the tool is running, delete, copy, then refresh the label.
    ''' </summary>
    Private Sub PuttyLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalPuttyInstall.Click
        If ofdTerminalPutty.ShowDialog() = DialogResult.OK Then
            Try
                ' With no existing file, the confirmation and the running check are skipped and
                ' the copy goes ahead directly.
                If File.Exists(General.PuttyToolsPath) Then
                    ' Answering No leaves the installed file untouched; Exit Sub here also skips
                    ' the label refresh at the end.
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    ' A process is matched by file name without extension, so a target of
                    ' C:\Tools\app.exe looks for processes named app in the current session.
                    If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.PuttyToolsPath)).Count <> 0 Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    ' File.Copy below does not overwrite, so this delete is what makes room for
                    ' the new copy.
                    File.Delete(General.PuttyToolsPath)
                End If
                Me.Cursor = Cursors.WaitCursor
                File.Copy(ofdTerminalPutty.FileName, General.PuttyToolsPath)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ' Any IO failure during delete or copy is reported through MessageCollector with
                ' the exception text appended, and the cursor is reset here too.
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Runs after a cancelled dialog as well, so the label always matches what is on disk when
        ' the handler does not exit early.
        PuttyLocateTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' Same steps as the PuTTY install, applied to plink's tools path and the jump-server label.
    ''' </summary>
    Private Sub PlinkLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnJumpServerPlinkInstall.Click
        If ofdJumpServerPlink.ShowDialog() = DialogResult.OK Then
            Try
                If File.Exists(General.PuttyPlinkToolsPath) Then
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.PuttyPlinkToolsPath)).Count <> 0 Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    ' The existence check is repeated before the delete; an absent file is simply
                    ' skipped.
                    If File.Exists(General.PuttyPlinkToolsPath) Then File.Delete(General.PuttyPlinkToolsPath)
                End If
                Me.Cursor = Cursors.WaitCursor
                File.Copy(ofdJumpServerPlink.FileName, General.PuttyPlinkToolsPath)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Refreshes the jump-server Found/NotFound label from the file on disk.
        PuttyPlinkTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' Same steps as the PuTTY install, applied to Pageant's tools path and label.
    ''' </summary>
    Private Sub PageantLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantInstall.Click
        If ofdPageant.ShowDialog() = DialogResult.OK Then
            Try
                If File.Exists(General.PageantToolsPath) Then
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.PageantToolsPath)).Count <> 0 Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    File.Delete(General.PageantToolsPath)
                End If
                Me.Cursor = Cursors.WaitCursor
                File.Copy(ofdPageant.FileName, General.PageantToolsPath)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        PageantTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' Same steps as the PuTTY install, applied to PuTTYgen; it shares its file dialog with the
    ''' PuTTYgen custom-location browser.
    ''' </summary>
    Private Sub PuttygenLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPuttygenInstall.Click
        If ofdPuttygenCustomLocation.ShowDialog() = DialogResult.OK Then
            Try
                If File.Exists(General.PuttygenToolsPath) Then
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.PuttygenToolsPath)).Count <> 0 Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    File.Delete(General.PuttygenToolsPath)
                End If
                Me.Cursor = Cursors.WaitCursor
                File.Copy(ofdPuttygenCustomLocation.FileName, General.PuttygenToolsPath)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        PuttygenTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' WinSCP arrives as a zip that is unpacked into a resource-named folder under the tools path,
    ''' instead of a single file being copied.
    ''' </summary>
    Private Sub WinSCPLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyFilesWinSCPInstall.Click
        If ofdCopyFilesWinSCP.ShowDialog() = DialogResult.OK Then
            Try
                If File.Exists(General.WinSCPToolsPath) Then
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.WinSCPToolsPath)).Count <> 0 Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    'Delete the extracted files:
                    Dim dir = New DirectoryInfo(General.ToolsPath & My.Resources._7z_PuTTY)
                    ' Only files at the top level of that folder are deleted; the file named by
                    ' the WinSCP_Zip resource is kept, and subfolders are left as they are.
                    For Each fi In dir.GetFiles()
                        'Will not delete the zip
                        If fi.Name <> My.Resources.WinSCP_Zip Then fi.Delete()
                    Next
                End If
                ' The target folder is created if missing, so extraction works on a first install
                ' when the delete step never ran.
                Directory.CreateDirectory(General.ToolsPath & My.Resources._7z_PuTTY)
                Me.Cursor = Cursors.WaitCursor
                Dim path2Extract = General.ToolsPath & My.Resources._7z_PuTTY
                Directory.CreateDirectory(path2Extract)
                ' The archive is opened read-only; the inner Finally closes it even when an entry
                ' fails to extract, and the exception then reaches the outer Catch.
                Dim za = ZipStorer.Open(ofdCopyFilesWinSCP.FileName, IO.FileAccess.Read)
                Try
                    Dim dirZip As List(Of ZipStorer.ZipFileEntry) = za.ReadCentralDir()
                    Dim strExtractPath As String = My.Resources.strEmpty
                    For Each entry As ZipStorer.ZipFileEntry In dirZip
                        ' An entry name such as sub/a.exe is combined with the folder; a name with
                        ' ".." that resolves outside it is skipped rather than extracted.
                        strExtractPath = IO.Path.Combine(path2Extract, entry.FilenameInZip)
                        If Not IsPathInsideFolder(path2Extract, strExtractPath) Then Continue For
                        za.ExtractFile(entry, strExtractPath)
                    Next
                Finally
                    za.Close()
                End Try
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' The label checks General.WinSCPToolsPath, so it reads Found only if the archive put a
        ' file at exactly that path.
        WinSCPTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' The X server install unpacks the chosen zip straight into the tools folder, so the archive's
    ''' own top folder decides where the files land.
    ''' </summary>
    Private Sub XServerLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnXServerInstall.Click
        If ofdXServerVcxsrv.ShowDialog() = DialogResult.OK Then
            Try
                If File.Exists(General.XServerToolsPath) Then
                    If PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.YesNo, PSTaskDialog.eSysIcons.Question, PSTaskDialog.eSysIcons.Information) = DialogResult.No Then Exit Sub
                    ' Uses IsXServerRunning, which also updates the Start/Stop buttons as a side
                    ' effect of the check.
                    If IsXServerRunning() Then
                        PSTaskDialog.cTaskDialog.MessageBox(Me, My.Application.Info.Title, My.Resources.Form_Preferences_LocateToolErrorProcessIsRunningMsg, "", "", "", "", PSTaskDialog.eTaskDialogButtons.Cancel, PSTaskDialog.eSysIcons.Warning, PSTaskDialog.eSysIcons.Information)
                        Exit Sub
                    End If
                    ' The existing installation folder, named by a resource under the tools path,
                    ' is deleted recursively with all its contents.
                    Directory.Delete(General.ToolsPath & My.Resources.Application_xServer_zip, True)
                End If
                Me.Cursor = Cursors.WaitCursor
                Dim path2Extract = General.ToolsPath
                Directory.CreateDirectory(path2Extract)
                Dim za = ZipStorer.Open(ofdXServerVcxsrv.FileName, IO.FileAccess.Read)
                Try
                    Dim dirZip As List(Of ZipStorer.ZipFileEntry) = za.ReadCentralDir()
                    Dim strExtractPath As String = My.Resources.strEmpty
                    ' Each entry goes through the same inside-folder check as the WinSCP install
                    ' before extraction.
                    For Each entry As ZipStorer.ZipFileEntry In dirZip
                        strExtractPath = IO.Path.Combine(path2Extract, entry.FilenameInZip)
                        If Not IsPathInsideFolder(path2Extract, strExtractPath) Then Continue For
                        za.ExtractFile(entry, strExtractPath)
                    Next
                Finally
                    za.Close()
                End Try
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
                Me.Cursor = Cursors.Default
            End Try
        End If
        ' Refreshes the X server label from General.XServerToolsPath after any outcome that did
        ' not exit early.
        XServerTextBoxTextChanged()
    End Sub


#End Region ' Tools Button Clicks

#Region "xServer"
    ''' <summary>
    ''' The display location and custom settings are saved first and only then is the server
    ''' started. IsXServerRunning is called only to update the buttons, until the server shows.
    ''' </summary>
    Private Sub XServerStartButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnXServerStart.Click
        My.Settings.TerminalXDisplayLocation = tbTerminalXDisplayLocation.Text
        saveFormXServer()
        My.cnc.GetInstance().startXServer(True)
        waitUntilRunning(AddressOf IsXServerRunning)
    End Sub


    ''' <summary>
    ''' Stopping is followed by a single running check with no wait; its result is discarded and it
    ''' is called only to set the buttons.
    ''' </summary>
    Private Sub XServerStopButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnXServerStop.Click
        My.cnc.GetInstance().stopXServer()
        IsXServerRunning()
    End Sub

#End Region

#Region "Pageant"
    ''' <summary>
    ''' Settings are written before startPageant so the shared instance sees the custom location,
    ''' the key list and the parameters as currently shown in the form.
    ''' </summary>
    Private Sub PageantStartButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantStart.Click
        ' The custom location is stored, trimmed, only while its check box is ticked; otherwise
        ' the saved setting keeps its previous value.
        If cbxPageantCustomLocationEnabled.Checked Then My.Settings.PageantCustomLocation = tbxPageantCustomLocation.Text.Trim()
        ' Saves the key grid, including a cell still being edited, without requiring Apply first.
        PageantListOfKeysFixLoss()
        My.Settings.PageantCustomParams = txtboxPageantCustomParams.Text
        My.Settings.PageantCustomParamsEnabled = cboPageantAppendCustomParamsEnabled.Checked
        My.cnc.GetInstance().startPageant(True)
        waitUntilRunning(AddressOf IsPageantRunning)
    End Sub


    ''' <summary>
    ''' As with the X server, one immediate check updates the buttons after stopping.
    ''' </summary>
    Private Sub PageantStopButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantStop.Click
        My.cnc.GetInstance().stopPageant()
        IsPageantRunning()
    End Sub

#End Region

#Region "Puttygen"
    ''' <summary>
    ''' The location is stored only when its check box is ticked; PuTTYgen has no running check, so
    ''' no buttons are updated.
    ''' </summary>
    Private Sub PuttygenStartButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPuttygenStart.Click
        If cbxPuttygenCustomLocationEnabled.Checked Then My.Settings.PuttygenCustomLocation = tbxPuttygenCustomLocation.Text.Trim()
        My.cnc.GetInstance().startPuttygen()
    End Sub

#End Region

#Region "Download Button Click"


    ''' <summary>
    ''' Each download button passes one URL from General to Misc.showDownloadLink and does nothing
    ''' else.
    ''' </summary>
    Private Sub PuttyDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalPuttyDownload.Click
        Misc.showDownloadLink(General.URLPuTTY)
    End Sub


    Private Sub WoltermDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalPuttyWstDownload.Click
        Misc.showDownloadLink(General.URLPuTTYWST)
    End Sub


    Private Sub WinSCPDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyFilesWinSCPDownload.Click
        Misc.showDownloadLink(General.URLWinSCP)
    End Sub


    Private Sub XServerDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnXServerDownload.Click
        Misc.showDownloadLink(General.URLXServer)
    End Sub


    Private Sub PageantDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantDownload.Click
        Misc.showDownloadLink(General.URLPageant)
    End Sub


    Private Sub PuttygenDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPuttygenDownload.Click
        Misc.showDownloadLink(General.URLPuttygen)
    End Sub


    Private Sub PlinkDownloadButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnJumpServerPlinkDownload.Click
        Misc.showDownloadLink(General.URLPlink)
    End Sub


#End Region


    ''' <summary>
    ''' Check-box handlers in this group only re-run the method that enables or disables the
    ''' dependent controls.
    ''' </summary>
    Private Sub CopyFilesEnableCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PuttyCopyFilesTextBoxTextChanged()
    End Sub


    Private Sub PuttyGuiEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PuttyGuiTextBoxTextChanged()
    End Sub


    Private Sub PlinkEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PlinkCustomOptionsTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' Unlike the other check boxes, this one writes both the enabled flag and the parameter text
    ''' to My.Settings immediately, then runs the trusted-CA check.
    ''' </summary>
    Private Sub CopyFilesEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCopyFilesAppendCustomParams.CheckedChanged
        My.Settings.CopyFilesCustomParamsEnabled = cboCopyFilesAppendCustomParams.Checked
        My.Settings.CopyFilesCustomParams = txtboxCopyFilesCustomParams.Text
        DCheckCopyFilesSetTrustedCAsFromPuTTY()
    End Sub


    Private Sub WinSCPEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateToolsCustomOptions()
    End Sub


    Private Sub XServerEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateToolsCustomOptions()
    End Sub


    Private Sub PageantEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPageantAppendCustomParamsEnabled.CheckedChanged
        UpdateToolsCustomOptions()
    End Sub


    Private Sub ConsoleEnableCustomOptionsCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        PuttyConsoleTextBoxTextChanged()
    End Sub


    ''' <summary>
    ''' Only fills the text box with the chosen path; nothing is copied, despite the copy-error
    ''' message used in the Catch.
    ''' </summary>
    Private Sub CopyFilesLocateButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        If ofdCopyFilesCustomLocation.ShowDialog() = DialogResult.OK Then
            Try
                tbxCopyFilesWinscpCustomLocation.Text = ofdCopyFilesCustomLocation.FileName
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_LocateToolCopyErrorMsg & ex.Message, True)
            End Try
        End If
    End Sub


#Region "CellBeginEdit"
    ''' <summary>
    ''' In column 0 only, casing is reset to Normal, characters matched by the cFileNameFilter
    ''' pattern are removed, and a non-empty result is wrapped on both sides with the htmlQuoteDbl
    ''' resource.
    ''' </summary>
    Private Sub CredentialsListBeforeCellEditToUpper(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim tb As TextBox = CType(CredentialsList.EditingControl, TextBox)
        If CredentialsList.CurrentCell.ColumnIndex = 0 Then
            tb.CharacterCasing = CharacterCasing.Normal
            tb.Text = Regex.Replace(tb.Text, My.Resources.cFileNameFilter, "")
            ' Text that is empty after filtering stays empty and is not wrapped.
            If Not String.IsNullOrEmpty(tb.Text) Then tb.Text = My.Resources.htmlQuoteDbl & tb.Text & My.Resources.htmlQuoteDbl
        End If
    End Sub


    ''' <summary>
    ''' Same handling as for the credentials list, applied to the additional-credentials grid.
    ''' </summary>
    Private Sub AdditionalCredentialsBeforeCellEditToUpper(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim tb As TextBox = CType(AdditionalCredentials.EditingControl, TextBox)
        If AdditionalCredentials.CurrentCell.ColumnIndex = 0 Then
            tb.CharacterCasing = CharacterCasing.Normal
            tb.Text = Regex.Replace(tb.Text, My.Resources.cFileNameFilter, "")
            If Not String.IsNullOrEmpty(tb.Text) Then tb.Text = My.Resources.htmlQuoteDbl & tb.Text & My.Resources.htmlQuoteDbl
        End If
    End Sub

#End Region

#Region "CellEditingControlShowing"
    ''' <summary>
    ''' Forces upper-case typing in column 0 while a text editor is shown; other columns and
    ''' non-text editors are left alone.
    ''' </summary>
    Private Sub CredentialsListEditControlShowingToUpper(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = CType(CredentialsList.EditingControl, TextBox)
            ' The editing control is read from the grid rather than from e.Control; the Nothing
            ' check covers the case where it is not a TextBox.
            If tb IsNot Nothing AndAlso CredentialsList.CurrentCell.ColumnIndex = 0 Then tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub AdditionalCredentialsEditControlShowingToUpper(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = CType(AdditionalCredentials.EditingControl, TextBox)
            If tb IsNot Nothing AndAlso AdditionalCredentials.CurrentCell.ColumnIndex = 0 Then tb.CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

#End Region

    Private Sub SyncPuttyConnCollCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        SyncPuttyConnCollVisibility()
    End Sub


    ''' <summary>
    ''' Adds one row with a single text cell holding the key path as Misc.getRelativeOrAbsolutePath
    ''' returns it; duplicates are not checked here and are dropped later when the list is saved.
    ''' </summary>
    Private Sub PrivKeyListAddKeyDialogClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantAddKey.Click
        If ofdPageantPrivKey.ShowDialog() = DialogResult.OK Then
            Try
                Dim newRow As New DataGridViewRow()
                Dim newCell As New DataGridViewTextBoxCell()
                newCell.Value = Misc.getRelativeOrAbsolutePath(ofdPageantPrivKey.FileName)
                newRow.Cells.Add(newCell)
                dgvPageantPrivKeys.Rows.Add(newRow)
            Catch ex As Exception
                MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.Form_Preferences_AddCredentialErrorMsg & ex.Message, True)
            End Try
        End If
    End Sub

#Region "QuoteMe"
    ''' <summary>
    ''' Each QuoteMe handler replaces a location box's text with the QuoteMe form of its current
    ''' text.
    ''' </summary>
    Private Sub PuttyLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        tbxTerminalPuttyCustomLocation.Text = QuoteMe(tbxTerminalPuttyCustomLocation.Text)
    End Sub

    Private Sub WoltermLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        WoltermToolsTextBox.Text = QuoteMe(WoltermToolsTextBox.Text)
    End Sub

    Private Sub WinSCPLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        tbxCopyFilesWinscpCustomLocation.Text = QuoteMe(tbxCopyFilesWinscpCustomLocation.Text)
    End Sub

    Private Sub PageantLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        tbxPageantCustomLocation.Text = QuoteMe(tbxPageantCustomLocation.Text)
    End Sub

    Private Sub PuttygenLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        tbxPuttygenCustomLocation.Text = QuoteMe(tbxPuttygenCustomLocation.Text)
    End Sub

    Private Sub PlinkLocationQuoteMeClick(ByVal sender As Object, ByVal e As EventArgs)
        tbxJumpServerPlinkCustomLocation.Text = QuoteMe(tbxJumpServerPlinkCustomLocation.Text)
    End Sub
#End Region

#Region "Custom Location"
    ''' <summary>
    ''' Each custom-location button hands its dialog, text box and enabling control to
    ''' BrowseForFile; the Wolterm one passes a radio button instead of a check box.
    ''' </summary>
    Private Sub PuttyCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalPuttyCustomLocation.Click
        BrowseForFile(ofdTerminalPuttyCustomLocation, tbxTerminalPuttyCustomLocation, cbxTerminalPuttyCustomLocationEnabled)
    End Sub

    Private Sub WoltermCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        BrowseForFile(WoltermCustomLocationFileBrowser, WoltermToolsTextBox, WoltermToolsPathRadioButton)
    End Sub

    Private Sub WinSCPCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyFilesCustomLocation.Click
        BrowseForFile(ofdCopyFilesCustomLocation, tbxCopyFilesWinscpCustomLocation, cbxCopyFilesCustomLocationEnabled)
    End Sub

    Private Sub PageantCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageantCustomLocation.Click
        BrowseForFile(ofdPageantCustomLocation, tbxPageantCustomLocation, cbxPageantCustomLocationEnabled)
    End Sub

    Private Sub PuttygenCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnPuttygenCustomLocation.Click
        BrowseForFile(ofdPuttygenCustomLocation, tbxPuttygenCustomLocation, cbxPuttygenCustomLocationEnabled)
    End Sub

    Private Sub PlinkCustomLocationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnJumpServerPlinkCustomLocation.Click
        BrowseForFile(ofdJumpServerPlinkCustomLocation, tbxJumpServerPlinkCustomLocation, cbxJumpServerPlinkCustomLocationEnabled)
    End Sub
#End Region

    ''' <summary>
    ''' Restores the default argument string and re-ticks using the terminal's X display location.
    ''' </summary>
    Private Sub DefaultXServerSettingsClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnXServerSetDefaultArguments.Click
        tbxXServerArguments.Text = General.XServerDefaultArguments
        cbxXServerUseXDisplayLocationFromTerminal.Checked = True
    End Sub

    ''' <summary>
    ''' The sub-dialog is shown modally and disposed by Using when it closes; its result is ignored.
    ''' </summary>
    Private Sub PreferencesSharedConsDlOptsFormClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnConnectionsDownloadOptions.Click
        Using sharedConsForm As New PreferencesSharedConsDlOptsForm()
            sharedConsForm.ShowDialog()
        End Using
    End Sub

    Private Sub ConfigureCASToolTipFormClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnTerminalConfigureHostCas.Click
        Using configureHostCasForm As New PreferencesConfigureHostCasForm()
            configureHostCasForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Serializes the grid's key paths into My.Settings.PageantPrivKeys as a base64 dictionary.
    ''' </summary>
    Private Sub PageantListOfKeysFixLoss()
        'This is for when you don't click on apply, so that a currently edited cell does not get lost
        Dim keys As New Dictionary(Of String, String)
        Dim iCount As Integer = 0
        For Each row As DataGridViewRow In dgvPageantPrivKeys.Rows
            ' A row is skipped when its cell is empty, holds only whitespace, or repeats a path
            ' already taken; for rows a, "  ", a, b only a and b are kept.
            If Not String.IsNullOrEmpty(CStr(row.Cells(0).Value)) AndAlso Not String.IsNullOrEmpty(row.Cells(0).Value.ToString().Trim()) AndAlso Not keys.ContainsKey(CStr(row.Cells(0).Value)) Then
                ' The untrimmed cell text is the key, and the value is iCount's text.
                keys.Add(CStr(row.Cells(0).Value), iCount.ToString())
            End If
        Next

        My.Settings.PageantPrivKeys = Misc.getBase64StringFromDictionary(keys)
    End Sub

    ''' <summary>
    ''' Returns True only if candidate resolves to a path under baseFolder, compared
    ''' case-insensitively; an empty baseFolder means the current directory.
    ''' </summary>
    Private Shared Function IsPathInsideFolder(ByVal baseFolder As String, ByVal candidate As String) As Boolean
        Dim root As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        ' Adding a trailing separator stops a sibling such as C:\Tools\xy from passing as inside
        ' C:\Tools\x.
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) AndAlso Not root.EndsWith(Path.AltDirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        ' GetFullPath collapses "..", so C:\Tools\x\..\y\a.exe becomes C:\Tools\y\a.exe and fails
        ' the prefix test against C:\Tools\x\.
        Dim full As String = Path.GetFullPath(candidate)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

#Region "CheckIfExecutingExist"

    ''' <summary>
    ''' The CheckIfExecutingExist methods test the managed tools path on disk, not the text box
    ''' content, and set the matching label to Found or NotFound.
    ''' </summary>
    Private Function PuttyLocateTextBoxTextChanged() As Boolean
        If File.Exists(General.PuttyToolsPath) Then
            lblTerminalPuttyExecState.Text = My.Resources.Found
            Return True
        Else
            lblTerminalPuttyExecState.Text = My.Resources.NotFound
            Return False
        End If
    End Function


    Private Sub PuttyPlinkTextBoxTextChanged()
        If File.Exists(General.PuttyPlinkToolsPath) Then
            lblJumpServerPuttyExecState.Text = My.Resources.Found
            Return
        End If
        lblJumpServerPuttyExecState.Text = My.Resources.NotFound
    End Sub


    Private Function WinSCPTextBoxTextChanged() As Boolean
        If File.Exists(General.WinSCPToolsPath) Then
            lblCopyFilesWinSCPState.Text = My.Resources.Found
            Return True
        Else
            lblCopyFilesWinSCPState.Text = My.Resources.NotFound
            Return False
        End If
    End Function


    ''' <summary>
    ''' Enables the copy-files location group only while its enable radio button is checked.
    ''' </summary>
    Private Function PuttyCopyFilesTextBoxTextChanged() As Boolean
        If Not CopyFilesEnableRadioButton.Checked Then
            CopyFilesLocationGroupBox.Enabled = False
        Else
            CopyFilesLocationGroupBox.Enabled = True
        End If
    End Function


    ''' <summary>
    ''' Enables the console options box only while its check box is ticked.
    ''' </summary>
    Private Function PuttyConsoleTextBoxTextChanged() As Boolean
        If Not ConsoleEnableCustomOptionsCheckBox.Checked Then
            PuttyConsoleTextBox.Enabled = False
        Else
            PuttyConsoleTextBox.Enabled = True
        End If
    End Function


    Private Function XServerTextBoxTextChanged() As Boolean
        If File.Exists(General.XServerToolsPath) Then
            lblXServerExecState.Text = My.Resources.Found
            Return True
        Else
            lblXServerExecState.Text = My.Resources.NotFound
            Return False
        End If
    End Function


    Private Function PageantTextBoxTextChanged() As Boolean
        If File.Exists(General.PageantToolsPath) Then
            lblPageantExecState.Text = My.Resources.Found
            Return True
        Else
            lblPageantExecState.Text = My.Resources.NotFound
            Return False
        End If
    End Function


    Private Function PuttygenTextBoxTextChanged() As Boolean
        If File.Exists(General.PuttygenToolsPath) Then
            lblPuttygenExecState.Text = My.Resources.Found
            Return True
        Else
            lblPuttygenExecState.Text = My.Resources.NotFound
            Return False
        End If
    End Function


    ''' <summary>
    ''' A started program may show under its name only a moment after its start (under Mono): the
    ''' running check, which sets the buttons, is repeated until it shows, for two seconds at most.
    ''' </summary>
    Private Shared Sub waitUntilRunning(isRunning As Func(Of Boolean))
        ' The loop runs waited = 0, 50, ..., 2000, which is 41 checks with a 50 ms sleep after
        ' each failed one, and it sleeps on the calling thread.
        For waited As Integer = 0 To 2000 Step 50
            If isRunning() Then Exit Sub
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ''' <summary>
    ''' Sets the X server Start/Stop buttons to opposite states from the process count and returns
    ''' whether at least one process of the current session has the tool's file name.
    ''' </summary>
    Private Function IsXServerRunning() As Boolean
        If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.XServerToolsPath)).Count = 0 Then
            btnXServerStart.Enabled = True
            btnXServerStop.Enabled = False
            Return False
        End If

        btnXServerStart.Enabled = False
        btnXServerStop.Enabled = True
        Return True
    End Function


    ''' <summary>
    ''' Same check and button toggling as for the X server, using Pageant's tools path.
    ''' </summary>
    Private Function IsPageantRunning() As Boolean
        If Misc.getProcsOfCurrentSessionByName(Path.GetFileNameWithoutExtension(General.PageantToolsPath)).Count = 0 Then
            btnPageantStart.Enabled = True
            btnPageantStop.Enabled = False
            Return False
        End If

        btnPageantStart.Enabled = False
        btnPageantStop.Enabled = True
        Return True
    End Function

#End Region

End Class
