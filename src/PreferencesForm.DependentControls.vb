' Keeps the preferences form's dependent controls in step with the checkboxes and radio buttons
' that govern them, and fills two lists. Change handlers first write a checkbox state into
' My.Settings and then call a DCheck routine, which enables, disables, shows or hides the related
' controls. This keeps the stored setting and the display in agreement. The terminal color list is
' rebuilt after the color scheme dialog closes. The monospaced font list is built from the
' installed fonts only while the shared list still holds its placeholder.
Imports System.Drawing.Text

Partial Public Class PreferencesForm
    Inherits BaseForm

    ''' <summary>
    ''' The full-parameters box is rebuilt from the custom text on every call. The ignore checkbox
    ''' disables the checkbox beside it. The append checkbox shows or hides the custom text box and
    ''' its reset button, and the result is True exactly when they are shown.
    ''' </summary>
    Private Function DCheckCopyFilesSetTrustedCAsFromPuTTY() As Boolean
        txtboxCopyFilesAllParams.Text =
            Tools.Misc.getFullWinSCPParams(txtboxCopyFilesCustomParams.Text)
        If cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Checked = True Then
            cboCopyFilesUseTrustedHostCAsFromPuTTY.Enabled = False
        Else
            cboCopyFilesUseTrustedHostCAsFromPuTTY.Enabled = True
        End If
        If cboCopyFilesAppendCustomParams.Checked = True Then
            txtboxCopyFilesCustomParams.Show()
            btnCopyFilesSetDefaultParameters.Show()
            Return True
        Else
            txtboxCopyFilesCustomParams.Hide()
            btnCopyFilesSetDefaultParameters.Hide()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Shows the key file text box only while its checkbox is ticked, and returns that checked
    ''' state.
    ''' </summary>
    Private Function DCheckUseDefaultPuTTYAuthenticationKeyFileCheckBoxEnabled() As Boolean
        If DUseDefaultPuTTYAuthenticationKeyFileCheckBox.Checked = True Then
            DUseDefaultPuTTYAuthenticationKeyFileTextBox.Show()
            Return True
        Else
            DUseDefaultPuTTYAuthenticationKeyFileTextBox.Hide()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Enables the certificate text box only while its checkbox is ticked.
    ''' </summary>
    Private Function DCheckUseSpecificSSHAuthenticationKeyFile() As Boolean
        If DUseSpecificSSHAuthenticationKeyFileCheckBox.Checked = False Then
            DUseSpecificSSHAuthenticationKeyFileClientCertificateTextBox.Enabled = False
        Else
            DUseSpecificSSHAuthenticationKeyFileClientCertificateTextBox.Enabled = True
        End If
    End Function
    ''' <summary>
    ''' The title text box and its reset button are enabled or disabled together, following the
    ''' custom-title checkbox.
    ''' </summary>
    Private Function DCheckSetTerminalWindowTitle() As Boolean
        If cbxGeneralSetCustomPuttyWinTitle.Checked = False Then
            tbxGeneralCustomPuTTYWinTitle.Enabled = False
            btnGeneralSetDefaultCustomPuTTYWindowTitle.Enabled = False
        Else
            tbxGeneralCustomPuTTYWinTitle.Enabled = True
            btnGeneralSetDefaultCustomPuTTYWindowTitle.Enabled = True
        End If
    End Function
    ''' <summary>
    ''' Runs when the custom-font radio button is checked and when it is unchecked. The font-scan
    ''' handler below handles the same event.
    ''' </summary>
    Private Sub DCheckUseTerminalCustomFont() Handles rbTerminalFontCustom.CheckedChanged
        If rbTerminalFontCustom.Checked = True Then
            lbTerminalFontCustom.Enabled = True
        Else
            lbTerminalFontCustom.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The two radio buttons enable opposite sets of style options; if neither is checked, the
    ''' style controls keep their current state. The labels checkbox enables its text box
    ''' independently. The result is Nothing, which as a Boolean is False.
    ''' </summary>
    Private Function DCheckCustomSelectionCredentialHaveCheckBoxes() As Boolean
        If DCustomSelectionCredentialHaveCheckBoxesRadioButton.Checked = True Then
            DCustomSelectionCredentialUseAuthenticationStyle.Enabled = False
            DCustomSelectionCredentialUseLoginStyle.Enabled = True
            DCustomSelectionCredentialUseEncryptionStyle.Enabled = True
        ElseIf DCustomSelectionCredentialHaveTextBoxesRadioButton.Checked = True Then
            DCustomSelectionCredentialUseAuthenticationStyle.Enabled = True
            DCustomSelectionCredentialUseLoginStyle.Enabled = False
            DCustomSelectionCredentialUseEncryptionStyle.Enabled = False
        End If
        If DCustomSelectionCredentialIncludeLabelsCombosCheckBox.Checked = True Then
            DCustomSelectionCredentialIncludeLabelsCombosTextBox.Enabled = True
        Else
            DCustomSelectionCredentialIncludeLabelsCombosTextBox.Enabled = False
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Toggles masking of the connections password box. The button caption switches between the
    ''' hide and show strings to match the new state.
    ''' </summary>
    Private Function DCheckShowCredentialPassword() As Boolean
        If txtboxConnectionsMP.UseSystemPasswordChar Then
            txtboxConnectionsMP.UseSystemPasswordChar = False
            btnConnectionsShowMP.Text = ApplicationNameTags.Preferences.CredentialHidePasswordString
        Else
            txtboxConnectionsMP.UseSystemPasswordChar = True
            btnConnectionsShowMP.Text = ApplicationNameTags.Preferences.CredentialShowPasswordString
        End If
    End Function

    ''' <summary>
    ''' The label mirrors the typed password, or shows a placeholder when the text is empty or only
    ''' whitespace; for example, "   " gives the placeholder.
    ''' </summary>
    Private Function DCheckSetCredentialPassword() As Boolean
        DSetDefaultBlankCredentialPasswordTextBox.Enabled = True
        If String.IsNullOrWhiteSpace(DSetDefaultBlankCredentialPasswordTextBox.Text) Then
            DSetDefaultBlankCredentialPasswordLabel.Text =
                        ApplicationNameTags.Preferences.BlankPasswordSetText
        Else
            DSetDefaultBlankCredentialPasswordLabel.Text =
                        DSetDefaultBlankCredentialPasswordTextBox.Text
        End If
    End Function

    Private Sub DShowCredentialPasswordCheckBoxChanged(sender As Object, e As EventArgs) Handles btnConnectionsShowMP.Click
        DCheckShowCredentialPassword()
    End Sub

    Private Sub DUseDefaultPuTTYAuthenticationKeyFileButtonClick(sender As Object, e As EventArgs) Handles btnCopyFilesSetDefaultParameters.Click
        txtboxCopyFilesCustomParams.Text =
            ApplicationNameTags.Preferences.SpecifyDefaultKeyFilePuTTY
    End Sub

    ''' <summary>
    ''' The scheme list is rebuilt after the dialog closes, so schemes changed there appear; Using
    ''' disposes the dialog afterwards.
    ''' </summary>
    Private Sub DBrowseCustomSchemeImportFileLocationButtonClick(sender As Object, e As EventArgs) Handles btnTerminalColorScheme.Click
        Using TheDialog As New PreferencesColorSchemesForm
            TheDialog.ShowDialog()
            UpdateTerminalColorCombo()
        End Using
    End Sub
#Region "Set Terminal Color"
    ''' <summary>
    ''' Clearing first keeps repeated calls from piling up entries. Two fixed entries come first,
    ''' then the first five scheme names, so the names list must hold at least five entries.
    ''' </summary>
    Private Sub UpdateTerminalColorCombo()
        lbxTerminalColorSchemes.Items.Clear()
        lbxTerminalColorSchemes.Items.Add(ApplicationNameTags.Preferences.ColorExistingCustomName)
        lbxTerminalColorSchemes.Items.Add(ApplicationNameTags.Preferences.ColorImportedCustomSchemeName)
        lbxTerminalColorSchemes.Items.Add(Core.Runtime.ColorSchemeNamesList(0).Name)
        lbxTerminalColorSchemes.Items.Add(Core.Runtime.ColorSchemeNamesList(1).Name)
        lbxTerminalColorSchemes.Items.Add(Core.Runtime.ColorSchemeNamesList(2).Name)
        lbxTerminalColorSchemes.Items.Add(Core.Runtime.ColorSchemeNamesList(3).Name)
        lbxTerminalColorSchemes.Items.Add(Core.Runtime.ColorSchemeNamesList(4).Name)
    End Sub
#End Region

#Region "Set Terminal Custom Font"
    Private Sub DTerminalCustomFontCustomChosenRadioButtonChanged(sender As Object, e As EventArgs) Handles rbTerminalFontCustom.CheckedChanged
        ' The scan runs only while the list holds exactly one entry equal to the placeholder.
        ' After one successful scan, later toggles reuse the filled list.
        If Core.Runtime.MonospacedSystemFontsList.Count = 1 And Core.Runtime.MonospacedSystemFontsList(0) = Core.Info.General.preferencesTerminalEmptyFontsListDefaultText Then
            Core.Runtime.MonospacedSystemFontsList.Clear()
            Try
                Dim InstalledFonts As New InstalledFontCollection()
                For Each Family As FontFamily In InstalledFonts.Families
                    ' A family without a regular style (bold or italic only) can't be created below.
                    If Not Family.IsStyleAvailable(FontStyle.Regular) Then Continue For
                    Dim IsMonospaced As Boolean = True
                    Dim TestFont As New Font(Family, 12.0F)
                    Using TheGraphics As Graphics = Me.CreateGraphics()
                        ' A font counts as monospaced when the narrow and wide samples measure
                        ' exactly the same width at 12 points.
                        Dim NarrowWidth As Single = TheGraphics.MeasureString(ApplicationNameTags.Preferences.FontMeasureNarrowSample, TestFont).Width
                        If Math.Abs(TheGraphics.MeasureString(ApplicationNameTags.Preferences.FontMeasureWideSample, TestFont).Width - NarrowWidth) = 0.0F Then
                            IsMonospaced = True
                        Else
                            IsMonospaced = False
                        End If
                    End Using
                    If IsMonospaced Then
                        Core.Runtime.MonospacedSystemFontsList.Add(Family.Name)
                    End If
                Next
                ' The "other" entry is added last, after all scanned family names.
                Core.Runtime.MonospacedSystemFontsList.Add(ApplicationNameTags.Preferences.TerminalFontOtherEntry)
                ' DataSource is cleared first so the list box rebinds, since the same list object
                ' is assigned again.
                lbTerminalFontCustom.DataSource = Nothing
                lbTerminalFontCustom.DataSource = Core.Runtime.MonospacedSystemFontsList
                ' Selects the radio button and list entry that match the saved choice. Values 0
                ' and 1 restore the saved custom font if there is one, and 1 falls back to the
                ' default font name when there is none. Value 9 picks the "other" entry. Any other
                ' value leaves the selection as it is.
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
                            lbTerminalFontCustom.SelectedItem = ApplicationNameTags.Preferences.TerminalDefaultFontName
                        End If
                    Case 9
                        rbTerminalFontCustom.Select()
                        lbTerminalFontCustom.SelectedItem = ApplicationNameTags.Preferences.TerminalFontOtherEntry
                End Select
            Catch ex As Exception
                ' The list goes back to the placeholder the combo still shows, so a later toggle
                ' scans again.
                Core.Runtime.MonospacedSystemFontsList.Clear()
                Core.Runtime.MonospacedSystemFontsList.Add(Core.Info.General.preferencesTerminalEmptyFontsListDefaultText)
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, ex.Message, True)
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Trims leading whitespace, splits on every invalid path character and joins the pieces with
    ''' the replacement string. Each invalid character therefore becomes one replacement, including
    ''' adjacent ones, because Split keeps the empty pieces between them. For example, "  a", a tab,
    ''' then "b" gives "a", the replacement, then "b".
    ''' </summary>
    Private Function RemoveInvalidPathChars(FileName As String) As String
        Return String.Join(ApplicationNameTags.Preferences.InvalidPathCharReplacement, FileName.TrimStart().Split(IO.Path.GetInvalidPathChars()))
    End Function

    ''' <summary>
    ''' Only an OK result copies the chosen path and ticks the checkbox; cancelling leaves both
    ''' untouched.
    ''' </summary>
    Private Sub BrowseForFile(TheDialog As OpenFileDialog, TargetTextBox As TextBox, TargetCheckBox As CheckBox)
        If TheDialog.ShowDialog() = DialogResult.OK Then
            TargetTextBox.Text = TheDialog.FileName
            TargetCheckBox.Checked = True
        End If
    End Sub

#Region "Files"

#Region "Copy"
    ''' <summary>
    ''' The setting is saved before the refresh, so the refreshed controls match what was stored.
    ''' </summary>
    Private Sub DCopyFilesTrustedCAsFromPuTTYCheckBoxClick(sender As Object, e As EventArgs) Handles cboCopyFilesUseTrustedHostCAsFromPuTTY.Click
        My.Settings.CopyFilesUseTrustedHostCAsFromPuTTY =
            cboCopyFilesUseTrustedHostCAsFromPuTTY.Checked
        DCheckCopyFilesSetTrustedCAsFromPuTTY()
    End Sub
#End Region
#Region "Terminal"

#Region "Set Terminal Window Title"
    ''' <summary>
    ''' Saves the checkbox state, then enables or disables the title controls to match it.
    ''' </summary>
    Private Sub DSetTerminalWindowTitleCheckBoxChanged(sender As Object, e As EventArgs) Handles cbxGeneralSetCustomPuttyWinTitle.CheckedChanged
        My.Settings.GeneralSetCustomPuTTYWindowTitle =
            cbxGeneralSetCustomPuttyWinTitle.Checked
        DCheckSetTerminalWindowTitle()
    End Sub
    ''' <summary>
    ''' Resets the custom title text to the default string.
    ''' </summary>
    Private Sub DSetTerminalWindowTitleSearchLinkClick(sender As Object, e As EventArgs) Handles btnGeneralSetDefaultCustomPuTTYWindowTitle.Click
        tbxGeneralCustomPuTTYWinTitle.Text =
            ApplicationNameTags.Preferences.TerminalWindowTitleExplainDefault
    End Sub
#End Region

#End Region

#End Region
    ''' <summary>
    ''' Follows the same save-then-refresh order as the other copy-files checkbox.
    ''' </summary>
    Private Sub DCopyFilesIgnoreFromPuTTYCheckBoxChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.CheckedChanged
        My.Settings.CopyFilesIgnoreUseTrustedHostCAsFromPuTTY =
            cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Checked
        DCheckCopyFilesSetTrustedCAsFromPuTTY()
    End Sub

    ''' <summary>
    ''' Only refreshes the copy-files controls; unlike the handlers above, it writes no setting.
    ''' </summary>
    Private Sub DCopyFilesUseDefaultTrustedHostCAsPuTTYCheckBoxChanged(sender As Object, e As EventArgs)
        DCheckCopyFilesSetTrustedCAsFromPuTTY()
    End Sub

End Class
