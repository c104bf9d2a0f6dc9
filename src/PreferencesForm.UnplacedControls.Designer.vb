Partial Class PreferencesForm
    Inherits BaseForm

    ' Controls the code names that have no counterpart among the fields of PreferencesForm.Designer.vb
    ' (update check, paths shown read-only, extra file dialogs, and the parts of the tool and toggle
    ' code that match no setting). InitializeComponent creates them; it places none of them.
    Friend WithEvents gbGeneralUpdates As GroupBox
    Friend WithEvents cbxGeneralCheckForUpdates As CheckBox
    Friend WithEvents btnGeneralCheckForUpdatesNow As Button
    Friend WithEvents lblGeneralUpdateInfo As Label
    Friend WithEvents tbxGeneralSettingsPath As TextBox
    Friend WithEvents tbxLaunchToolsPath As TextBox
    Friend WithEvents dgvXServerSettings As DataGridView
    Friend WithEvents ofdGeneralExecutable As OpenFileDialog
    Friend WithEvents ofdLaunchToolsScript As OpenFileDialog
    Friend WithEvents ofdTerminalPuttyWst As OpenFileDialog
    Friend WithEvents ofdKeyFile As OpenFileDialog
    Friend WithEvents ofdTerminalPuttyConfig As OpenFileDialog
    Friend WithEvents ofdCopyFilesWinscpConfig As OpenFileDialog
    Friend WithEvents ofdXServerConfig As OpenFileDialog
    Friend WithEvents ofdXServerProfile As OpenFileDialog
    Friend WithEvents ofdConnectionsImportFile As OpenFileDialog
    Friend WithEvents WoltermToolsTextBox As TextBox
    Friend WithEvents WoltermToolsPathRadioButton As CheckBox
    Friend WithEvents WoltermCustomLocationFileBrowser As OpenFileDialog
    Friend WithEvents ConsoleEnableCustomOptionsCheckBox As CheckBox
    Friend WithEvents PuttyConsoleTextBox As TextBox
    Friend WithEvents CopyFilesEnableRadioButton As RadioButton
    Friend WithEvents CopyFilesLocationGroupBox As GroupBox
    Friend WithEvents CredentialsList As DataGridView
    Friend WithEvents AdditionalCredentials As DataGridView
    Friend WithEvents DUseDefaultPuTTYAuthenticationKeyFileCheckBox As CheckBox
    Friend WithEvents DUseDefaultPuTTYAuthenticationKeyFileTextBox As TextBox
    Friend WithEvents DUseSpecificSSHAuthenticationKeyFileCheckBox As CheckBox
    Friend WithEvents DUseSpecificSSHAuthenticationKeyFileClientCertificateTextBox As TextBox
    Friend WithEvents DCustomSelectionCredentialHaveCheckBoxesRadioButton As RadioButton
    Friend WithEvents DCustomSelectionCredentialHaveTextBoxesRadioButton As RadioButton
    Friend WithEvents DCustomSelectionCredentialUseAuthenticationStyle As CheckBox
    Friend WithEvents DCustomSelectionCredentialUseLoginStyle As CheckBox
    Friend WithEvents DCustomSelectionCredentialUseEncryptionStyle As CheckBox
    Friend WithEvents DCustomSelectionCredentialIncludeLabelsCombosCheckBox As CheckBox
    Friend WithEvents DCustomSelectionCredentialIncludeLabelsCombosTextBox As TextBox
    Friend WithEvents DSetDefaultBlankCredentialPasswordTextBox As TextBox
    Friend WithEvents DSetDefaultBlankCredentialPasswordLabel As Label
End Class
