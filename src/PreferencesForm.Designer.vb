<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PreferencesForm
    Inherits BaseForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tpTerminal = New System.Windows.Forms.TabPage()
        Me.tbCopyFiles = New System.Windows.Forms.TabPage()
        Me.gbColorScheme = New System.Windows.Forms.GroupBox()
        Me.gbTerminalCursorBehaviour = New System.Windows.Forms.GroupBox()
        Me.rbTerminalCurBehavBlinkingButton = New System.Windows.Forms.RadioButton()
        Me.rbTerminalCurBehavNoBlinkButton = New System.Windows.Forms.RadioButton()
        Me.gbTerminalCursorType = New System.Windows.Forms.GroupBox()
        Me.rbTerminalCurTypeUnderlineButton = New System.Windows.Forms.RadioButton()
        Me.rbTerminalCurTypeBlockButton = New System.Windows.Forms.RadioButton()
        Me.lblTerminalNote = New System.Windows.Forms.Label()
        Me.btnTerminalResetSettings = New System.Windows.Forms.Button()
        Me.gbTerminalCopyPaste = New System.Windows.Forms.GroupBox()
        Me.rbTerminalCopyPasteRightMouseButton = New System.Windows.Forms.RadioButton()
        Me.rbTerminalCopyPasteMiddleMouseButton = New System.Windows.Forms.RadioButton()
        Me.gbTerminalFontSize = New System.Windows.Forms.GroupBox()
        Me.lblTerminalRegistrySettings = New System.Windows.Forms.Label()
        Me.cboCopyFilesRemotePathFromClipboard = New System.Windows.Forms.CheckBox()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.ofdCopyFilesWinSCP = New System.Windows.Forms.OpenFileDialog()
        Me.cbxCloseWarnMultiple = New System.Windows.Forms.CheckBox()
        Me.tpXServer = New System.Windows.Forms.TabPage()
        Me.cbxXServerAutomaticStart = New System.Windows.Forms.CheckBox()
        Me.lblXServerExecState = New System.Windows.Forms.Label()
        Me.txtboxXServerExec = New System.Windows.Forms.TextBox()
        Me.cbxGeneralCheckConfigOnExit = New System.Windows.Forms.CheckBox()
        Me.cbxXServerCheckIfPresent = New System.Windows.Forms.CheckBox()
        Me.cbxCopyFilesCheckIfPresent = New System.Windows.Forms.CheckBox()
        Me.ofdXServerVcxsrv = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCopyFilesWinSCPDownload = New System.Windows.Forms.Button()
        Me.btnCopyFilesWinSCPInstall = New System.Windows.Forms.Button()
        Me.txtboxCopyFilesWinSCPExec = New System.Windows.Forms.TextBox()
        Me.lblCopyFilesWinSCPState = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnXServerDownload = New System.Windows.Forms.Button()
        Me.btnXServerInstall = New System.Windows.Forms.Button()
        Me.btnXServerStop = New System.Windows.Forms.Button()
        Me.btnXServerStart = New System.Windows.Forms.Button()
        Me.gbTerminalPutty = New System.Windows.Forms.GroupBox()
        Me.btnTerminalPuttyDownload = New System.Windows.Forms.Button()
        Me.btnTerminalPuttyInstall = New System.Windows.Forms.Button()
        Me.txtboxTerminalPuttyExec = New System.Windows.Forms.TextBox()
        Me.lblTerminalPuttyExecState = New System.Windows.Forms.Label()
        Me.ofdTerminalPutty = New System.Windows.Forms.OpenFileDialog()
        Me.gbTerminalTerminalType = New System.Windows.Forms.GroupBox()
        Me.rbTerminalTerminalTypeXterm256 = New System.Windows.Forms.RadioButton()
        Me.rbTerminalTerminalTypeXterm = New System.Windows.Forms.RadioButton()
        Me.rbTerminalTerminalTypeLinux = New System.Windows.Forms.RadioButton()
        Me.rbTerminalTerminalTypePutty256color = New System.Windows.Forms.RadioButton()
        Me.rbTerminalTerminalTypePutty = New System.Windows.Forms.RadioButton()
        Me.gbFont = New System.Windows.Forms.GroupBox()
        Me.rbTerminalFontCustom = New System.Windows.Forms.RadioButton()
        Me.rbTerminalFontConsolas = New System.Windows.Forms.RadioButton()
        Me.txtboxCopyFilesCustomParams = New System.Windows.Forms.TextBox()
        Me.cboCopyFilesAppendCustomParams = New System.Windows.Forms.CheckBox()
        Me.cboCopyFilesUseCustomPathAsRemotePath = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralConRemotePathFromClipboard = New System.Windows.Forms.CheckBox()
        Me.cbGeneralConRemotePathFromClipboard = New System.Windows.Forms.ComboBox()
        Me.cbxGeneralUseDarkTabLayout = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralTabMiddleMouseButton = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralTileWindowsConuterClockwise = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralHideTaskbarInFullscreenMode = New System.Windows.Forms.CheckBox()
        Me.tpConnections = New System.Windows.Forms.TabPage()
        Me.gbConnectionsSharedConnectionsFile = New System.Windows.Forms.GroupBox()
        Me.btnConnectionsLoadFromFileSystem = New System.Windows.Forms.Button()
        Me.rbConnectionsLoadFromFileSystem = New System.Windows.Forms.RadioButton()
        Me.txtboxConnectionsLoadFromFileSystem = New System.Windows.Forms.TextBox()
        Me.cbxConnectionsLoadSharedConnections = New System.Windows.Forms.CheckBox()
        Me.rbConnectionsLoadFromURL = New System.Windows.Forms.RadioButton()
        Me.txtboxConnectionsLoadFromURL = New System.Windows.Forms.TextBox()
        Me.ofdConnectionsSharedFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnConnectionsShowMP = New System.Windows.Forms.Button()
        Me.txtboxConnectionsMP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnPageantStart = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnPageantDownload = New System.Windows.Forms.Button()
        Me.lblPageantExecState = New System.Windows.Forms.Label()
        Me.txtboxPageantExec = New System.Windows.Forms.TextBox()
        Me.btnPageantInstall = New System.Windows.Forms.Button()
        Me.cbxPageantCheckIfPresent = New System.Windows.Forms.CheckBox()
        Me.ofdPageant = New System.Windows.Forms.OpenFileDialog()
        Me.btnPageantStop = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ofdPageantPrivKey = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPasswordTextBoxColumn1 = New Global.WinSSHTerm.DataGridViewPasswordTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbPageantNoStart = New System.Windows.Forms.RadioButton()
        Me.rbPageantStartStop = New System.Windows.Forms.RadioButton()
        Me.rbPageantStartOnly = New System.Windows.Forms.RadioButton()
        Me.btnPageantAddKey = New System.Windows.Forms.Button()
        Me.dgvPageantPrivKeys = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpJumpServer = New System.Windows.Forms.TabPage()
        Me.gbJumpServerPlink = New System.Windows.Forms.GroupBox()
        Me.btnJumpServerPlinkDownload = New System.Windows.Forms.Button()
        Me.lblJumpServerPuttyExecState = New System.Windows.Forms.Label()
        Me.txtboxJumpServerPuttyExec = New System.Windows.Forms.TextBox()
        Me.btnJumpServerPlinkInstall = New System.Windows.Forms.Button()
        Me.ofdJumpServerPlink = New System.Windows.Forms.OpenFileDialog()
        Me.cbxGeneralConnectionConfigWindowOnRightSide = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles = New System.Windows.Forms.CheckBox()
        Me.gbTCPKeepalives = New System.Windows.Forms.GroupBox()
        Me.rbTerminalSendTCPKeepaliveFalse = New System.Windows.Forms.RadioButton()
        Me.rbTerminalSendTCPKeepaliveTrue = New System.Windows.Forms.RadioButton()
        Me.cbxGeneralEnableGracefulReconnectTab = New System.Windows.Forms.CheckBox()
        Me.rbScrollbarAlways = New System.Windows.Forms.GroupBox()
        Me.rbTerminalScrollbarKeepPos = New System.Windows.Forms.RadioButton()
        Me.rbTerminalScrollbarAlwaysDown = New System.Windows.Forms.RadioButton()
        Me.rbTerminalScrollbarIgnore = New System.Windows.Forms.RadioButton()
        Me.rbTerminalTCPKeepalivesIgnore = New System.Windows.Forms.RadioButton()
        Me.cbxGeneralActivateMultiInputOnStartup = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvConnectionsTemplVars = New System.Windows.Forms.DataGridView()
        Me.rbTerminalCopyPasteContextMenu = New System.Windows.Forms.RadioButton()
        Me.cbGeneralTabMiddleMouse = New System.Windows.Forms.ComboBox()
        Me.btnTerminalColorScheme = New System.Windows.Forms.Button()
        Me.lbxTerminalColorSchemes = New System.Windows.Forms.ComboBox()
        Me.cbxConnectionsShowInMenuBar = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.tpMisc = New System.Windows.Forms.TabPage()
        Me.cboCopyFilesUsePasswordAsPassphrase = New System.Windows.Forms.CheckBox()
        Me.dgvConnectionsHiddenTemplVars = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPasswordTextBoxColumn2 = New Global.WinSSHTerm.DataGridViewPasswordTextBoxColumn()
        Me.column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbxGeneralAllowVariablesGlobally = New System.Windows.Forms.CheckBox()
        Me.tbxTerminalPuttyCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxTerminalPuttyCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.tbxCopyFilesWinscpCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxCopyFilesCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.tbxXServerVcxsrvCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxXServerVcxsrvCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.tbxPageantCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxPageantCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.tbxJumpServerPlinkCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxJumpServerPlinkCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.btnJumpServerPlinkCustomLocation = New System.Windows.Forms.Button()
        Me.btnPageantCustomLocation = New System.Windows.Forms.Button()
        Me.btnXServerCustomLocation = New System.Windows.Forms.Button()
        Me.btnCopyFilesCustomLocation = New System.Windows.Forms.Button()
        Me.btnTerminalPuttyCustomLocation = New System.Windows.Forms.Button()
        Me.ofdTerminalPuttyCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.ofdCopyFilesCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.ofdXServerCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.ofdPageantCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.ofdJumpServerPlinkCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbxXServerArguments = New System.Windows.Forms.TextBox()
        Me.btnXServerSetDefaultArguments = New System.Windows.Forms.Button()
        Me.btnCopyFilesSetDefaultParameters = New System.Windows.Forms.Button()
        Me.btnConnectionsDownloadOptions = New System.Windows.Forms.Button()
        Me.cbxGeneralReplaceChocolateyShims = New System.Windows.Forms.CheckBox()
        Me.gbX11Forwarding = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbTerminalXDisplayLocation = New System.Windows.Forms.TextBox()
        Me.tbxXserverDisplayLocation = New System.Windows.Forms.TextBox()
        Me.cbxXServerUseXDisplayLocationFromTerminal = New System.Windows.Forms.CheckBox()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.cbxGeneralFollowTabsInConnectionsWindow = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbTerminalFontsize = New System.Windows.Forms.TextBox()
        Me.cbxGeneralEnableReattachingTerminalWindows = New System.Windows.Forms.CheckBox()
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature = New System.Windows.Forms.CheckBox()
        Me.gbJumpServerMode = New System.Windows.Forms.GroupBox()
        Me.rbTerminalJumpServerModeUsePlink = New System.Windows.Forms.RadioButton()
        Me.rbTerminalJumpServerModeUseSSHProxy = New System.Windows.Forms.RadioButton()
        Me.cboPageantAppendCustomParamsEnabled = New System.Windows.Forms.CheckBox()
        Me.txtboxPageantCustomParams = New System.Windows.Forms.TextBox()
        Me.gbTerminalCloseWindow = New System.Windows.Forms.GroupBox()
        Me.rbTerminalCloseWindowOnCleanExit = New System.Windows.Forms.RadioButton()
        Me.rbTerminalCloseWindowNever = New System.Windows.Forms.RadioButton()
        Me.gbEnvColorMode = New System.Windows.Forms.GroupBox()
        Me.rbTerminalEnvColorMode3 = New System.Windows.Forms.RadioButton()
        Me.rbTerminalEnvColorMode2 = New System.Windows.Forms.RadioButton()
        Me.rbTerminalEnvColorMode1 = New System.Windows.Forms.RadioButton()
        Me.lbTerminalFontCustom = New System.Windows.Forms.ListBox()
        Me.cbxGeneralEnableValidateConfiguration = New System.Windows.Forms.CheckBox()
        Me.gbMiscScriptRunner = New System.Windows.Forms.GroupBox()
        Me.gbMiscSearch = New System.Windows.Forms.GroupBox()
        Me.gbMiscClusterMode = New System.Windows.Forms.GroupBox()
        Me.cbxClusterModeHideAfterOpen = New System.Windows.Forms.CheckBox()
        Me.cbxClusterModeDontCloseTabsAutomatically = New System.Windows.Forms.CheckBox()
        Me.cbxScriptRunnerEnablePTYAllocation = New System.Windows.Forms.CheckBox()
        Me.cbxSearchRememberLastTriggeredConnection = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralShowSecurityWarnings = New System.Windows.Forms.CheckBox()
        Me.tbPuttygen = New System.Windows.Forms.TabPage()
        Me.btnPuttygenStart = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.btnPuttygenCustomLocation = New System.Windows.Forms.Button()
        Me.tbxPuttygenCustomLocation = New System.Windows.Forms.TextBox()
        Me.cbxPuttygenCustomLocationEnabled = New System.Windows.Forms.CheckBox()
        Me.btnPuttygenDownload = New System.Windows.Forms.Button()
        Me.lblPuttygenExecState = New System.Windows.Forms.Label()
        Me.txtboxPuttygenExec = New System.Windows.Forms.TextBox()
        Me.btnPuttygenInstall = New System.Windows.Forms.Button()
        Me.ofdPuttygenCustomLocation = New System.Windows.Forms.OpenFileDialog()
        Me.cbGeneralCloseDetachedTerminalWindows = New System.Windows.Forms.ComboBox()
        Me.gbTerminalTrustedCAs = New System.Windows.Forms.GroupBox()
        Me.btnTerminalConfigureHostCas = New System.Windows.Forms.Button()
        Me.txtboxCopyFilesAllParams = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY = New System.Windows.Forms.CheckBox()
        Me.gbTerminalNoRemoteWinTitle = New System.Windows.Forms.GroupBox()
        Me.rbTerminalRemoteWinTitle = New System.Windows.Forms.RadioButton()
        Me.rbTerminalNoRemoteWinTitle = New System.Windows.Forms.RadioButton()
        Me.gbMiscLaunchTools = New System.Windows.Forms.GroupBox()
        Me.cbxLaunchToolsPassSmallScriptsAsParam = New System.Windows.Forms.CheckBox()
        Me.cbxLaunchToolsDontResetReturnVars = New System.Windows.Forms.CheckBox()
        Me.tbxGeneralCustomPuTTYWinTitle = New System.Windows.Forms.TextBox()
        Me.cbxGeneralSetCustomPuttyWinTitle = New System.Windows.Forms.CheckBox()
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle = New System.Windows.Forms.Button()
        Me.cbGeneralConnectionConfigWindowLayout = New System.Windows.Forms.ComboBox()
        Me.btnTerminalPuttyWstDownload = New System.Windows.Forms.Button()
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY = New System.Windows.Forms.CheckBox()
        Me.gbSysHotkeysShortcuts = New System.Windows.Forms.GroupBox()
        Me.cbxGeneralDisableFixForWinKey = New System.Windows.Forms.CheckBox()
        Me.cbxGeneralDisableFixForAltTab = New System.Windows.Forms.CheckBox()
        Me.cbxLaunchToolsUsePwshIfAvailable = New System.Windows.Forms.CheckBox()
        Me.gbGeneralUpdates = New System.Windows.Forms.GroupBox()
        Me.cbxGeneralCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.btnGeneralCheckForUpdatesNow = New System.Windows.Forms.Button()
        Me.lblGeneralUpdateInfo = New System.Windows.Forms.Label()
        Me.tbxGeneralSettingsPath = New System.Windows.Forms.TextBox()
        Me.tbxLaunchToolsPath = New System.Windows.Forms.TextBox()
        Me.dgvXServerSettings = New System.Windows.Forms.DataGridView()
        Me.ofdGeneralExecutable = New System.Windows.Forms.OpenFileDialog()
        Me.ofdLaunchToolsScript = New System.Windows.Forms.OpenFileDialog()
        Me.ofdTerminalPuttyWst = New System.Windows.Forms.OpenFileDialog()
        Me.ofdKeyFile = New System.Windows.Forms.OpenFileDialog()
        Me.ofdTerminalPuttyConfig = New System.Windows.Forms.OpenFileDialog()
        Me.ofdCopyFilesWinscpConfig = New System.Windows.Forms.OpenFileDialog()
        Me.ofdXServerConfig = New System.Windows.Forms.OpenFileDialog()
        Me.ofdXServerProfile = New System.Windows.Forms.OpenFileDialog()
        Me.ofdConnectionsImportFile = New System.Windows.Forms.OpenFileDialog()
        Me.WoltermToolsTextBox = New System.Windows.Forms.TextBox()
        Me.WoltermToolsPathRadioButton = New System.Windows.Forms.CheckBox()
        Me.WoltermCustomLocationFileBrowser = New System.Windows.Forms.OpenFileDialog()
        Me.ConsoleEnableCustomOptionsCheckBox = New System.Windows.Forms.CheckBox()
        Me.PuttyConsoleTextBox = New System.Windows.Forms.TextBox()
        Me.CopyFilesEnableRadioButton = New System.Windows.Forms.RadioButton()
        Me.CopyFilesLocationGroupBox = New System.Windows.Forms.GroupBox()
        Me.CredentialsList = New System.Windows.Forms.DataGridView()
        Me.AdditionalCredentials = New System.Windows.Forms.DataGridView()
        Me.DUseDefaultPuTTYAuthenticationKeyFileCheckBox = New System.Windows.Forms.CheckBox()
        Me.DUseDefaultPuTTYAuthenticationKeyFileTextBox = New System.Windows.Forms.TextBox()
        Me.DUseSpecificSSHAuthenticationKeyFileCheckBox = New System.Windows.Forms.CheckBox()
        Me.DUseSpecificSSHAuthenticationKeyFileClientCertificateTextBox = New System.Windows.Forms.TextBox()
        Me.DCustomSelectionCredentialHaveCheckBoxesRadioButton = New System.Windows.Forms.RadioButton()
        Me.DCustomSelectionCredentialHaveTextBoxesRadioButton = New System.Windows.Forms.RadioButton()
        Me.DCustomSelectionCredentialUseAuthenticationStyle = New System.Windows.Forms.CheckBox()
        Me.DCustomSelectionCredentialUseLoginStyle = New System.Windows.Forms.CheckBox()
        Me.DCustomSelectionCredentialUseEncryptionStyle = New System.Windows.Forms.CheckBox()
        Me.DCustomSelectionCredentialIncludeLabelsCombosCheckBox = New System.Windows.Forms.CheckBox()
        Me.DCustomSelectionCredentialIncludeLabelsCombosTextBox = New System.Windows.Forms.TextBox()
        Me.DSetDefaultBlankCredentialPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.DSetDefaultBlankCredentialPasswordLabel = New System.Windows.Forms.Label()
        Me.tabControl1.SuspendLayout()
        Me.tpTerminal.SuspendLayout()
        Me.tbCopyFiles.SuspendLayout()
        Me.gbColorScheme.SuspendLayout()
        Me.gbTerminalCursorBehaviour.SuspendLayout()
        Me.gbTerminalCursorType.SuspendLayout()
        Me.gbTerminalCopyPaste.SuspendLayout()
        Me.gbTerminalFontSize.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpXServer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbTerminalPutty.SuspendLayout()
        Me.gbTerminalTerminalType.SuspendLayout()
        Me.gbFont.SuspendLayout()
        Me.tpConnections.SuspendLayout()
        Me.gbConnectionsSharedConnectionsFile.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.tpJumpServer.SuspendLayout()
        Me.gbJumpServerPlink.SuspendLayout()
        Me.gbTCPKeepalives.SuspendLayout()
        Me.rbScrollbarAlways.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tpMisc.SuspendLayout()
        Me.gbX11Forwarding.SuspendLayout()
        Me.gbJumpServerMode.SuspendLayout()
        Me.gbTerminalCloseWindow.SuspendLayout()
        Me.gbEnvColorMode.SuspendLayout()
        Me.gbMiscScriptRunner.SuspendLayout()
        Me.gbMiscSearch.SuspendLayout()
        Me.gbMiscClusterMode.SuspendLayout()
        Me.tbPuttygen.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gbTerminalTrustedCAs.SuspendLayout()
        Me.gbTerminalNoRemoteWinTitle.SuspendLayout()
        Me.gbMiscLaunchTools.SuspendLayout()
        Me.gbSysHotkeysShortcuts.SuspendLayout()
        CType(Me.dgvConnectionsTemplVars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConnectionsHiddenTemplVars, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPageantPrivKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tpTerminal)
        Me.tabControl1.Controls.Add(Me.tbCopyFiles)
        Me.tabControl1.Controls.Add(Me.tpXServer)
        Me.tabControl1.Controls.Add(Me.tpConnections)
        Me.tabControl1.Controls.Add(Me.tpGeneral)
        Me.tabControl1.Controls.Add(Me.TabPage1)
        Me.tabControl1.Controls.Add(Me.tpJumpServer)
        Me.tabControl1.Controls.Add(Me.tpMisc)
        Me.tabControl1.Controls.Add(Me.tbPuttygen)
        Me.tabControl1.Location = New System.Drawing.Point(12, 12)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(1032, 586)
        Me.tabControl1.TabIndex = 0
        '
        'tpTerminal
        '
        Me.tpTerminal.Controls.Add(Me.gbTerminalPutty)
        Me.tpTerminal.Controls.Add(Me.gbTerminalFontSize)
        Me.tpTerminal.Controls.Add(Me.gbFont)
        Me.tpTerminal.Controls.Add(Me.gbColorScheme)
        Me.tpTerminal.Controls.Add(Me.gbTerminalCursorType)
        Me.tpTerminal.Controls.Add(Me.gbTerminalCursorBehaviour)
        Me.tpTerminal.Controls.Add(Me.gbTerminalCopyPaste)
        Me.tpTerminal.Controls.Add(Me.gbTerminalTerminalType)
        Me.tpTerminal.Controls.Add(Me.gbTCPKeepalives)
        Me.tpTerminal.Controls.Add(Me.rbScrollbarAlways)
        Me.tpTerminal.Controls.Add(Me.gbEnvColorMode)
        Me.tpTerminal.Controls.Add(Me.gbTerminalCloseWindow)
        Me.tpTerminal.Controls.Add(Me.gbTerminalNoRemoteWinTitle)
        Me.tpTerminal.Controls.Add(Me.gbX11Forwarding)
        Me.tpTerminal.Controls.Add(Me.gbTerminalTrustedCAs)
        Me.tpTerminal.Controls.Add(Me.lblTerminalRegistrySettings)
        Me.tpTerminal.Controls.Add(Me.lblTerminalNote)
        Me.tpTerminal.Controls.Add(Me.btnTerminalResetSettings)
        Me.tpTerminal.AutoScroll = True
        Me.tpTerminal.Location = New System.Drawing.Point(4, 22)
        Me.tpTerminal.Name = "tpTerminal"
        Me.tpTerminal.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTerminal.Size = New System.Drawing.Size(1024, 560)
        Me.tpTerminal.TabIndex = 0
        Me.tpTerminal.Text = "Terminal"
        Me.tpTerminal.UseVisualStyleBackColor = True
        '
        'tbCopyFiles
        '
        Me.tbCopyFiles.Controls.Add(Me.GroupBox1)
        Me.tbCopyFiles.Controls.Add(Me.cbxCopyFilesCheckIfPresent)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesRemotePathFromClipboard)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesUseCustomPathAsRemotePath)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesUsePasswordAsPassphrase)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesJumpSeverUseNativeTunnelFeature)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesUseTrustedHostCAsFromPuTTY)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY)
        Me.tbCopyFiles.Controls.Add(Me.cboCopyFilesAppendCustomParams)
        Me.tbCopyFiles.Controls.Add(Me.txtboxCopyFilesCustomParams)
        Me.tbCopyFiles.Controls.Add(Me.btnCopyFilesSetDefaultParameters)
        Me.tbCopyFiles.Controls.Add(Me.Label2)
        Me.tbCopyFiles.Controls.Add(Me.txtboxCopyFilesAllParams)
        Me.tbCopyFiles.AutoScroll = True
        Me.tbCopyFiles.Location = New System.Drawing.Point(4, 22)
        Me.tbCopyFiles.Name = "tbCopyFiles"
        Me.tbCopyFiles.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCopyFiles.Size = New System.Drawing.Size(1024, 560)
        Me.tbCopyFiles.TabIndex = 1
        Me.tbCopyFiles.Text = "Copy files"
        Me.tbCopyFiles.UseVisualStyleBackColor = True
        '
        'gbColorScheme
        '
        Me.gbColorScheme.Controls.Add(Me.lbxTerminalColorSchemes)
        Me.gbColorScheme.Controls.Add(Me.btnTerminalColorScheme)
        Me.gbColorScheme.Location = New System.Drawing.Point(262, 6)
        Me.gbColorScheme.Name = "gbColorScheme"
        Me.gbColorScheme.Size = New System.Drawing.Size(250, 78)
        Me.gbColorScheme.TabIndex = 3
        Me.gbColorScheme.TabStop = False
        Me.gbColorScheme.Text = "Color scheme"
        '
        'gbTerminalCursorBehaviour
        '
        Me.gbTerminalCursorBehaviour.Controls.Add(Me.rbTerminalCurBehavNoBlinkButton)
        Me.gbTerminalCursorBehaviour.Controls.Add(Me.rbTerminalCurBehavBlinkingButton)
        Me.gbTerminalCursorBehaviour.Location = New System.Drawing.Point(262, 174)
        Me.gbTerminalCursorBehaviour.Name = "gbTerminalCursorBehaviour"
        Me.gbTerminalCursorBehaviour.Size = New System.Drawing.Size(250, 78)
        Me.gbTerminalCursorBehaviour.TabIndex = 5
        Me.gbTerminalCursorBehaviour.TabStop = False
        Me.gbTerminalCursorBehaviour.Text = "Cursor behaviour"
        '
        'rbTerminalCurBehavBlinkingButton
        '
        Me.rbTerminalCurBehavBlinkingButton.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalCurBehavBlinkingButton.Name = "rbTerminalCurBehavBlinkingButton"
        Me.rbTerminalCurBehavBlinkingButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCurBehavBlinkingButton.TabIndex = 1
        Me.rbTerminalCurBehavBlinkingButton.Text = "Blinking"
        Me.rbTerminalCurBehavBlinkingButton.UseVisualStyleBackColor = True
        '
        'rbTerminalCurBehavNoBlinkButton
        '
        Me.rbTerminalCurBehavNoBlinkButton.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalCurBehavNoBlinkButton.Name = "rbTerminalCurBehavNoBlinkButton"
        Me.rbTerminalCurBehavNoBlinkButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCurBehavNoBlinkButton.TabIndex = 0
        Me.rbTerminalCurBehavNoBlinkButton.Text = "No blink"
        Me.rbTerminalCurBehavNoBlinkButton.UseVisualStyleBackColor = True
        '
        'gbTerminalCursorType
        '
        Me.gbTerminalCursorType.Controls.Add(Me.rbTerminalCurTypeBlockButton)
        Me.gbTerminalCursorType.Controls.Add(Me.rbTerminalCurTypeUnderlineButton)
        Me.gbTerminalCursorType.Location = New System.Drawing.Point(262, 90)
        Me.gbTerminalCursorType.Name = "gbTerminalCursorType"
        Me.gbTerminalCursorType.Size = New System.Drawing.Size(250, 78)
        Me.gbTerminalCursorType.TabIndex = 4
        Me.gbTerminalCursorType.TabStop = False
        Me.gbTerminalCursorType.Text = "Cursor type"
        '
        'rbTerminalCurTypeUnderlineButton
        '
        Me.rbTerminalCurTypeUnderlineButton.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalCurTypeUnderlineButton.Name = "rbTerminalCurTypeUnderlineButton"
        Me.rbTerminalCurTypeUnderlineButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCurTypeUnderlineButton.TabIndex = 1
        Me.rbTerminalCurTypeUnderlineButton.Text = "Underline"
        Me.rbTerminalCurTypeUnderlineButton.UseVisualStyleBackColor = True
        '
        'rbTerminalCurTypeBlockButton
        '
        Me.rbTerminalCurTypeBlockButton.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalCurTypeBlockButton.Name = "rbTerminalCurTypeBlockButton"
        Me.rbTerminalCurTypeBlockButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCurTypeBlockButton.TabIndex = 0
        Me.rbTerminalCurTypeBlockButton.Text = "Block"
        Me.rbTerminalCurTypeBlockButton.UseVisualStyleBackColor = True
        '
        'lblTerminalNote
        '
        Me.lblTerminalNote.Location = New System.Drawing.Point(774, 176)
        Me.lblTerminalNote.Name = "lblTerminalNote"
        Me.lblTerminalNote.Size = New System.Drawing.Size(250, 23)
        Me.lblTerminalNote.TabIndex = 16
        Me.lblTerminalNote.Text = "Note"
        '
        'btnTerminalResetSettings
        '
        Me.btnTerminalResetSettings.Location = New System.Drawing.Point(774, 205)
        Me.btnTerminalResetSettings.Name = "btnTerminalResetSettings"
        Me.btnTerminalResetSettings.Size = New System.Drawing.Size(250, 23)
        Me.btnTerminalResetSettings.TabIndex = 17
        Me.btnTerminalResetSettings.Text = "Reset settings"
        Me.btnTerminalResetSettings.UseVisualStyleBackColor = True
        '
        'gbTerminalCopyPaste
        '
        Me.gbTerminalCopyPaste.Controls.Add(Me.rbTerminalCopyPasteRightMouseButton)
        Me.gbTerminalCopyPaste.Controls.Add(Me.rbTerminalCopyPasteContextMenu)
        Me.gbTerminalCopyPaste.Controls.Add(Me.rbTerminalCopyPasteMiddleMouseButton)
        Me.gbTerminalCopyPaste.Location = New System.Drawing.Point(262, 258)
        Me.gbTerminalCopyPaste.Name = "gbTerminalCopyPaste"
        Me.gbTerminalCopyPaste.Size = New System.Drawing.Size(250, 105)
        Me.gbTerminalCopyPaste.TabIndex = 6
        Me.gbTerminalCopyPaste.TabStop = False
        Me.gbTerminalCopyPaste.Text = "Copy and paste"
        '
        'rbTerminalCopyPasteRightMouseButton
        '
        Me.rbTerminalCopyPasteRightMouseButton.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalCopyPasteRightMouseButton.Name = "rbTerminalCopyPasteRightMouseButton"
        Me.rbTerminalCopyPasteRightMouseButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCopyPasteRightMouseButton.TabIndex = 0
        Me.rbTerminalCopyPasteRightMouseButton.Text = "Right mouse button"
        Me.rbTerminalCopyPasteRightMouseButton.UseVisualStyleBackColor = True
        '
        'rbTerminalCopyPasteMiddleMouseButton
        '
        Me.rbTerminalCopyPasteMiddleMouseButton.Location = New System.Drawing.Point(6, 74)
        Me.rbTerminalCopyPasteMiddleMouseButton.Name = "rbTerminalCopyPasteMiddleMouseButton"
        Me.rbTerminalCopyPasteMiddleMouseButton.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCopyPasteMiddleMouseButton.TabIndex = 2
        Me.rbTerminalCopyPasteMiddleMouseButton.Text = "Middle mouse button"
        Me.rbTerminalCopyPasteMiddleMouseButton.UseVisualStyleBackColor = True
        '
        'gbTerminalFontSize
        '
        Me.gbTerminalFontSize.Controls.Add(Me.Label6)
        Me.gbTerminalFontSize.Controls.Add(Me.tbTerminalFontsize)
        Me.gbTerminalFontSize.Location = New System.Drawing.Point(6, 252)
        Me.gbTerminalFontSize.Name = "gbTerminalFontSize"
        Me.gbTerminalFontSize.Size = New System.Drawing.Size(250, 78)
        Me.gbTerminalFontSize.TabIndex = 1
        Me.gbTerminalFontSize.TabStop = False
        Me.gbTerminalFontSize.Text = "Font size"
        '
        'lblTerminalRegistrySettings
        '
        Me.lblTerminalRegistrySettings.Location = New System.Drawing.Point(774, 147)
        Me.lblTerminalRegistrySettings.Name = "lblTerminalRegistrySettings"
        Me.lblTerminalRegistrySettings.Size = New System.Drawing.Size(250, 23)
        Me.lblTerminalRegistrySettings.TabIndex = 15
        Me.lblTerminalRegistrySettings.Text = "Registry settings"
        '
        'cboCopyFilesRemotePathFromClipboard
        '
        Me.cboCopyFilesRemotePathFromClipboard.Location = New System.Drawing.Point(6, 254)
        Me.cboCopyFilesRemotePathFromClipboard.Name = "cboCopyFilesRemotePathFromClipboard"
        Me.cboCopyFilesRemotePathFromClipboard.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesRemotePathFromClipboard.TabIndex = 2
        Me.cboCopyFilesRemotePathFromClipboard.Text = "Remote path from clipboard"
        Me.cboCopyFilesRemotePathFromClipboard.UseVisualStyleBackColor = True
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.cbxCloseWarnMultiple)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralCheckConfigOnExit)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralUseDarkTabLayout)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralTileWindowsConuterClockwise)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralHideTaskbarInFullscreenMode)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralEnableGracefulReconnectTab)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralActivateMultiInputOnStartup)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralAllowVariablesGlobally)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralReplaceChocolateyShims)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralFollowTabsInConnectionsWindow)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralEnableValidateConfiguration)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralShowSecurityWarnings)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralEnableReattachingTerminalWindows)
        Me.tpGeneral.Controls.Add(Me.cbGeneralCloseDetachedTerminalWindows)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralConRemotePathFromClipboard)
        Me.tpGeneral.Controls.Add(Me.cbGeneralConRemotePathFromClipboard)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralTabMiddleMouseButton)
        Me.tpGeneral.Controls.Add(Me.cbGeneralTabMiddleMouse)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralConnectionConfigWindowOnRightSide)
        Me.tpGeneral.Controls.Add(Me.cbGeneralConnectionConfigWindowLayout)
        Me.tpGeneral.Controls.Add(Me.cbxGeneralSetCustomPuttyWinTitle)
        Me.tpGeneral.Controls.Add(Me.tbxGeneralCustomPuTTYWinTitle)
        Me.tpGeneral.Controls.Add(Me.btnGeneralSetDefaultCustomPuTTYWindowTitle)
        Me.tpGeneral.Controls.Add(Me.gbSysHotkeysShortcuts)
        Me.tpGeneral.AutoScroll = True
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(1024, 560)
        Me.tpGeneral.TabIndex = 4
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'cbxCloseWarnMultiple
        '
        Me.cbxCloseWarnMultiple.Location = New System.Drawing.Point(6, 6)
        Me.cbxCloseWarnMultiple.Name = "cbxCloseWarnMultiple"
        Me.cbxCloseWarnMultiple.Size = New System.Drawing.Size(250, 23)
        Me.cbxCloseWarnMultiple.TabIndex = 0
        Me.cbxCloseWarnMultiple.Text = "Warn on closing connections"
        Me.cbxCloseWarnMultiple.UseVisualStyleBackColor = True
        '
        'tpXServer
        '
        Me.tpXServer.Controls.Add(Me.GroupBox2)
        Me.tpXServer.Controls.Add(Me.cbxXServerAutomaticStart)
        Me.tpXServer.Controls.Add(Me.cbxXServerCheckIfPresent)
        Me.tpXServer.Controls.Add(Me.Label4)
        Me.tpXServer.Controls.Add(Me.tbxXServerArguments)
        Me.tpXServer.Controls.Add(Me.btnXServerSetDefaultArguments)
        Me.tpXServer.Controls.Add(Me.cbxXServerUseXDisplayLocationFromTerminal)
        Me.tpXServer.Controls.Add(Me.tbxXserverDisplayLocation)
        Me.tpXServer.AutoScroll = True
        Me.tpXServer.Location = New System.Drawing.Point(4, 22)
        Me.tpXServer.Name = "tpXServer"
        Me.tpXServer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpXServer.Size = New System.Drawing.Size(1024, 560)
        Me.tpXServer.TabIndex = 2
        Me.tpXServer.Text = "X server"
        Me.tpXServer.UseVisualStyleBackColor = True
        '
        'cbxXServerAutomaticStart
        '
        Me.cbxXServerAutomaticStart.Location = New System.Drawing.Point(6, 279)
        Me.cbxXServerAutomaticStart.Name = "cbxXServerAutomaticStart"
        Me.cbxXServerAutomaticStart.Size = New System.Drawing.Size(250, 23)
        Me.cbxXServerAutomaticStart.TabIndex = 1
        Me.cbxXServerAutomaticStart.Text = "Automatic start"
        Me.cbxXServerAutomaticStart.UseVisualStyleBackColor = True
        '
        'lblXServerExecState
        '
        Me.lblXServerExecState.Location = New System.Drawing.Point(6, 20)
        Me.lblXServerExecState.Name = "lblXServerExecState"
        Me.lblXServerExecState.Size = New System.Drawing.Size(238, 23)
        Me.lblXServerExecState.TabIndex = 0
        Me.lblXServerExecState.Text = "Status"
        '
        'txtboxXServerExec
        '
        Me.txtboxXServerExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxXServerExec.Name = "txtboxXServerExec"
        Me.txtboxXServerExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxXServerExec.TabIndex = 1
        '
        'cbxGeneralCheckConfigOnExit
        '
        Me.cbxGeneralCheckConfigOnExit.Location = New System.Drawing.Point(6, 35)
        Me.cbxGeneralCheckConfigOnExit.Name = "cbxGeneralCheckConfigOnExit"
        Me.cbxGeneralCheckConfigOnExit.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralCheckConfigOnExit.TabIndex = 1
        Me.cbxGeneralCheckConfigOnExit.Text = "Check configuration on exit"
        Me.cbxGeneralCheckConfigOnExit.UseVisualStyleBackColor = True
        '
        'cbxXServerCheckIfPresent
        '
        Me.cbxXServerCheckIfPresent.Location = New System.Drawing.Point(6, 308)
        Me.cbxXServerCheckIfPresent.Name = "cbxXServerCheckIfPresent"
        Me.cbxXServerCheckIfPresent.Size = New System.Drawing.Size(250, 23)
        Me.cbxXServerCheckIfPresent.TabIndex = 2
        Me.cbxXServerCheckIfPresent.Text = "Check if present"
        Me.cbxXServerCheckIfPresent.UseVisualStyleBackColor = True
        '
        'cbxCopyFilesCheckIfPresent
        '
        Me.cbxCopyFilesCheckIfPresent.Location = New System.Drawing.Point(6, 225)
        Me.cbxCopyFilesCheckIfPresent.Name = "cbxCopyFilesCheckIfPresent"
        Me.cbxCopyFilesCheckIfPresent.Size = New System.Drawing.Size(250, 23)
        Me.cbxCopyFilesCheckIfPresent.TabIndex = 1
        Me.cbxCopyFilesCheckIfPresent.Text = "Check if present"
        Me.cbxCopyFilesCheckIfPresent.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCopyFilesWinSCPState)
        Me.GroupBox1.Controls.Add(Me.txtboxCopyFilesWinSCPExec)
        Me.GroupBox1.Controls.Add(Me.btnCopyFilesWinSCPInstall)
        Me.GroupBox1.Controls.Add(Me.btnCopyFilesWinSCPDownload)
        Me.GroupBox1.Controls.Add(Me.cbxCopyFilesCustomLocationEnabled)
        Me.GroupBox1.Controls.Add(Me.tbxCopyFilesWinscpCustomLocation)
        Me.GroupBox1.Controls.Add(Me.btnCopyFilesCustomLocation)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 213)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "WinSCP"
        '
        'btnCopyFilesWinSCPDownload
        '
        Me.btnCopyFilesWinSCPDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnCopyFilesWinSCPDownload.Name = "btnCopyFilesWinSCPDownload"
        Me.btnCopyFilesWinSCPDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnCopyFilesWinSCPDownload.TabIndex = 3
        Me.btnCopyFilesWinSCPDownload.Text = "Download WinSCP"
        Me.btnCopyFilesWinSCPDownload.UseVisualStyleBackColor = True
        '
        'btnCopyFilesWinSCPInstall
        '
        Me.btnCopyFilesWinSCPInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnCopyFilesWinSCPInstall.Name = "btnCopyFilesWinSCPInstall"
        Me.btnCopyFilesWinSCPInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnCopyFilesWinSCPInstall.TabIndex = 2
        Me.btnCopyFilesWinSCPInstall.Text = "Install..."
        Me.btnCopyFilesWinSCPInstall.UseVisualStyleBackColor = True
        '
        'txtboxCopyFilesWinSCPExec
        '
        Me.txtboxCopyFilesWinSCPExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxCopyFilesWinSCPExec.Name = "txtboxCopyFilesWinSCPExec"
        Me.txtboxCopyFilesWinSCPExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxCopyFilesWinSCPExec.TabIndex = 1
        '
        'lblCopyFilesWinSCPState
        '
        Me.lblCopyFilesWinSCPState.Location = New System.Drawing.Point(6, 20)
        Me.lblCopyFilesWinSCPState.Name = "lblCopyFilesWinSCPState"
        Me.lblCopyFilesWinSCPState.Size = New System.Drawing.Size(238, 23)
        Me.lblCopyFilesWinSCPState.TabIndex = 0
        Me.lblCopyFilesWinSCPState.Text = "Status"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblXServerExecState)
        Me.GroupBox2.Controls.Add(Me.txtboxXServerExec)
        Me.GroupBox2.Controls.Add(Me.btnXServerInstall)
        Me.GroupBox2.Controls.Add(Me.btnXServerDownload)
        Me.GroupBox2.Controls.Add(Me.btnXServerStart)
        Me.GroupBox2.Controls.Add(Me.btnXServerStop)
        Me.GroupBox2.Controls.Add(Me.cbxXServerVcxsrvCustomLocationEnabled)
        Me.GroupBox2.Controls.Add(Me.tbxXServerVcxsrvCustomLocation)
        Me.GroupBox2.Controls.Add(Me.btnXServerCustomLocation)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 267)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "VcXsrv"
        '
        'btnXServerDownload
        '
        Me.btnXServerDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnXServerDownload.Name = "btnXServerDownload"
        Me.btnXServerDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnXServerDownload.TabIndex = 3
        Me.btnXServerDownload.Text = "Download VcXsrv"
        Me.btnXServerDownload.UseVisualStyleBackColor = True
        '
        'btnXServerInstall
        '
        Me.btnXServerInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnXServerInstall.Name = "btnXServerInstall"
        Me.btnXServerInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnXServerInstall.TabIndex = 2
        Me.btnXServerInstall.Text = "Install..."
        Me.btnXServerInstall.UseVisualStyleBackColor = True
        '
        'btnXServerStop
        '
        Me.btnXServerStop.Location = New System.Drawing.Point(6, 155)
        Me.btnXServerStop.Name = "btnXServerStop"
        Me.btnXServerStop.Size = New System.Drawing.Size(238, 23)
        Me.btnXServerStop.TabIndex = 5
        Me.btnXServerStop.Text = "Stop"
        Me.btnXServerStop.UseVisualStyleBackColor = True
        '
        'btnXServerStart
        '
        Me.btnXServerStart.Location = New System.Drawing.Point(6, 128)
        Me.btnXServerStart.Name = "btnXServerStart"
        Me.btnXServerStart.Size = New System.Drawing.Size(238, 23)
        Me.btnXServerStart.TabIndex = 4
        Me.btnXServerStart.Text = "Start"
        Me.btnXServerStart.UseVisualStyleBackColor = True
        '
        'gbTerminalPutty
        '
        Me.gbTerminalPutty.Controls.Add(Me.lblTerminalPuttyExecState)
        Me.gbTerminalPutty.Controls.Add(Me.txtboxTerminalPuttyExec)
        Me.gbTerminalPutty.Controls.Add(Me.btnTerminalPuttyInstall)
        Me.gbTerminalPutty.Controls.Add(Me.btnTerminalPuttyDownload)
        Me.gbTerminalPutty.Controls.Add(Me.btnTerminalPuttyWstDownload)
        Me.gbTerminalPutty.Controls.Add(Me.cbxTerminalPuttyCustomLocationEnabled)
        Me.gbTerminalPutty.Controls.Add(Me.tbxTerminalPuttyCustomLocation)
        Me.gbTerminalPutty.Controls.Add(Me.btnTerminalPuttyCustomLocation)
        Me.gbTerminalPutty.Location = New System.Drawing.Point(6, 6)
        Me.gbTerminalPutty.Name = "gbTerminalPutty"
        Me.gbTerminalPutty.Size = New System.Drawing.Size(250, 240)
        Me.gbTerminalPutty.TabIndex = 0
        Me.gbTerminalPutty.TabStop = False
        Me.gbTerminalPutty.Text = "PuTTY"
        '
        'btnTerminalPuttyDownload
        '
        Me.btnTerminalPuttyDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnTerminalPuttyDownload.Name = "btnTerminalPuttyDownload"
        Me.btnTerminalPuttyDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalPuttyDownload.TabIndex = 3
        Me.btnTerminalPuttyDownload.Text = "Download PuTTY"
        Me.btnTerminalPuttyDownload.UseVisualStyleBackColor = True
        '
        'btnTerminalPuttyInstall
        '
        Me.btnTerminalPuttyInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnTerminalPuttyInstall.Name = "btnTerminalPuttyInstall"
        Me.btnTerminalPuttyInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalPuttyInstall.TabIndex = 2
        Me.btnTerminalPuttyInstall.Text = "Install..."
        Me.btnTerminalPuttyInstall.UseVisualStyleBackColor = True
        '
        'txtboxTerminalPuttyExec
        '
        Me.txtboxTerminalPuttyExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxTerminalPuttyExec.Name = "txtboxTerminalPuttyExec"
        Me.txtboxTerminalPuttyExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxTerminalPuttyExec.TabIndex = 1
        '
        'lblTerminalPuttyExecState
        '
        Me.lblTerminalPuttyExecState.Location = New System.Drawing.Point(6, 20)
        Me.lblTerminalPuttyExecState.Name = "lblTerminalPuttyExecState"
        Me.lblTerminalPuttyExecState.Size = New System.Drawing.Size(238, 23)
        Me.lblTerminalPuttyExecState.TabIndex = 0
        Me.lblTerminalPuttyExecState.Text = "Status"
        '
        'gbTerminalTerminalType
        '
        Me.gbTerminalTerminalType.Controls.Add(Me.rbTerminalTerminalTypeXterm)
        Me.gbTerminalTerminalType.Controls.Add(Me.rbTerminalTerminalTypeXterm256)
        Me.gbTerminalTerminalType.Controls.Add(Me.rbTerminalTerminalTypeLinux)
        Me.gbTerminalTerminalType.Controls.Add(Me.rbTerminalTerminalTypePutty)
        Me.gbTerminalTerminalType.Controls.Add(Me.rbTerminalTerminalTypePutty256color)
        Me.gbTerminalTerminalType.Location = New System.Drawing.Point(262, 369)
        Me.gbTerminalTerminalType.Name = "gbTerminalTerminalType"
        Me.gbTerminalTerminalType.Size = New System.Drawing.Size(250, 159)
        Me.gbTerminalTerminalType.TabIndex = 7
        Me.gbTerminalTerminalType.TabStop = False
        Me.gbTerminalTerminalType.Text = "Terminal type"
        '
        'rbTerminalTerminalTypeXterm256
        '
        Me.rbTerminalTerminalTypeXterm256.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalTerminalTypeXterm256.Name = "rbTerminalTerminalTypeXterm256"
        Me.rbTerminalTerminalTypeXterm256.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTerminalTypeXterm256.TabIndex = 1
        Me.rbTerminalTerminalTypeXterm256.Text = "xterm-256color"
        Me.rbTerminalTerminalTypeXterm256.UseVisualStyleBackColor = True
        '
        'rbTerminalTerminalTypeXterm
        '
        Me.rbTerminalTerminalTypeXterm.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalTerminalTypeXterm.Name = "rbTerminalTerminalTypeXterm"
        Me.rbTerminalTerminalTypeXterm.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTerminalTypeXterm.TabIndex = 0
        Me.rbTerminalTerminalTypeXterm.Text = "xterm"
        Me.rbTerminalTerminalTypeXterm.UseVisualStyleBackColor = True
        '
        'rbTerminalTerminalTypeLinux
        '
        Me.rbTerminalTerminalTypeLinux.Location = New System.Drawing.Point(6, 74)
        Me.rbTerminalTerminalTypeLinux.Name = "rbTerminalTerminalTypeLinux"
        Me.rbTerminalTerminalTypeLinux.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTerminalTypeLinux.TabIndex = 2
        Me.rbTerminalTerminalTypeLinux.Text = "linux"
        Me.rbTerminalTerminalTypeLinux.UseVisualStyleBackColor = True
        '
        'rbTerminalTerminalTypePutty256color
        '
        Me.rbTerminalTerminalTypePutty256color.Location = New System.Drawing.Point(6, 128)
        Me.rbTerminalTerminalTypePutty256color.Name = "rbTerminalTerminalTypePutty256color"
        Me.rbTerminalTerminalTypePutty256color.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTerminalTypePutty256color.TabIndex = 4
        Me.rbTerminalTerminalTypePutty256color.Text = "putty-256color"
        Me.rbTerminalTerminalTypePutty256color.UseVisualStyleBackColor = True
        '
        'rbTerminalTerminalTypePutty
        '
        Me.rbTerminalTerminalTypePutty.Location = New System.Drawing.Point(6, 101)
        Me.rbTerminalTerminalTypePutty.Name = "rbTerminalTerminalTypePutty"
        Me.rbTerminalTerminalTypePutty.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTerminalTypePutty.TabIndex = 3
        Me.rbTerminalTerminalTypePutty.Text = "putty"
        Me.rbTerminalTerminalTypePutty.UseVisualStyleBackColor = True
        '
        'gbFont
        '
        Me.gbFont.Controls.Add(Me.rbTerminalFontConsolas)
        Me.gbFont.Controls.Add(Me.rbTerminalFontCustom)
        Me.gbFont.Controls.Add(Me.lbTerminalFontCustom)
        Me.gbFont.Location = New System.Drawing.Point(6, 336)
        Me.gbFont.Name = "gbFont"
        Me.gbFont.Size = New System.Drawing.Size(250, 162)
        Me.gbFont.TabIndex = 2
        Me.gbFont.TabStop = False
        Me.gbFont.Text = "Font"
        '
        'rbTerminalFontCustom
        '
        Me.rbTerminalFontCustom.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalFontCustom.Name = "rbTerminalFontCustom"
        Me.rbTerminalFontCustom.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalFontCustom.TabIndex = 1
        Me.rbTerminalFontCustom.Text = "Custom font"
        Me.rbTerminalFontCustom.UseVisualStyleBackColor = True
        '
        'rbTerminalFontConsolas
        '
        Me.rbTerminalFontConsolas.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalFontConsolas.Name = "rbTerminalFontConsolas"
        Me.rbTerminalFontConsolas.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalFontConsolas.TabIndex = 0
        Me.rbTerminalFontConsolas.Text = "Default font"
        Me.rbTerminalFontConsolas.UseVisualStyleBackColor = True
        '
        'txtboxCopyFilesCustomParams
        '
        Me.txtboxCopyFilesCustomParams.Location = New System.Drawing.Point(262, 35)
        Me.txtboxCopyFilesCustomParams.Name = "txtboxCopyFilesCustomParams"
        Me.txtboxCopyFilesCustomParams.Size = New System.Drawing.Size(250, 23)
        Me.txtboxCopyFilesCustomParams.TabIndex = 9
        '
        'cboCopyFilesAppendCustomParams
        '
        Me.cboCopyFilesAppendCustomParams.Location = New System.Drawing.Point(262, 6)
        Me.cboCopyFilesAppendCustomParams.Name = "cboCopyFilesAppendCustomParams"
        Me.cboCopyFilesAppendCustomParams.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesAppendCustomParams.TabIndex = 8
        Me.cboCopyFilesAppendCustomParams.Text = "Append custom parameters"
        Me.cboCopyFilesAppendCustomParams.UseVisualStyleBackColor = True
        '
        'cboCopyFilesUseCustomPathAsRemotePath
        '
        Me.cboCopyFilesUseCustomPathAsRemotePath.Location = New System.Drawing.Point(6, 283)
        Me.cboCopyFilesUseCustomPathAsRemotePath.Name = "cboCopyFilesUseCustomPathAsRemotePath"
        Me.cboCopyFilesUseCustomPathAsRemotePath.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesUseCustomPathAsRemotePath.TabIndex = 3
        Me.cboCopyFilesUseCustomPathAsRemotePath.Text = "Use custom path as remote path"
        Me.cboCopyFilesUseCustomPathAsRemotePath.UseVisualStyleBackColor = True
        '
        'cbxGeneralConRemotePathFromClipboard
        '
        Me.cbxGeneralConRemotePathFromClipboard.Location = New System.Drawing.Point(6, 441)
        Me.cbxGeneralConRemotePathFromClipboard.Name = "cbxGeneralConRemotePathFromClipboard"
        Me.cbxGeneralConRemotePathFromClipboard.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralConRemotePathFromClipboard.TabIndex = 15
        Me.cbxGeneralConRemotePathFromClipboard.Text = "Remote path from clipboard"
        Me.cbxGeneralConRemotePathFromClipboard.UseVisualStyleBackColor = True
        '
        'cbGeneralConRemotePathFromClipboard
        '
        Me.cbGeneralConRemotePathFromClipboard.FormattingEnabled = True
        Me.cbGeneralConRemotePathFromClipboard.Location = New System.Drawing.Point(6, 470)
        Me.cbGeneralConRemotePathFromClipboard.Name = "cbGeneralConRemotePathFromClipboard"
        Me.cbGeneralConRemotePathFromClipboard.Size = New System.Drawing.Size(250, 23)
        Me.cbGeneralConRemotePathFromClipboard.TabIndex = 16
        '
        'cbxGeneralUseDarkTabLayout
        '
        Me.cbxGeneralUseDarkTabLayout.Location = New System.Drawing.Point(6, 64)
        Me.cbxGeneralUseDarkTabLayout.Name = "cbxGeneralUseDarkTabLayout"
        Me.cbxGeneralUseDarkTabLayout.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralUseDarkTabLayout.TabIndex = 2
        Me.cbxGeneralUseDarkTabLayout.Text = "Use dark tab layout"
        Me.cbxGeneralUseDarkTabLayout.UseVisualStyleBackColor = True
        '
        'cbxGeneralTabMiddleMouseButton
        '
        Me.cbxGeneralTabMiddleMouseButton.Location = New System.Drawing.Point(6, 499)
        Me.cbxGeneralTabMiddleMouseButton.Name = "cbxGeneralTabMiddleMouseButton"
        Me.cbxGeneralTabMiddleMouseButton.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralTabMiddleMouseButton.TabIndex = 17
        Me.cbxGeneralTabMiddleMouseButton.Text = "Middle mouse button on a tab"
        Me.cbxGeneralTabMiddleMouseButton.UseVisualStyleBackColor = True
        '
        'cbxGeneralTileWindowsConuterClockwise
        '
        Me.cbxGeneralTileWindowsConuterClockwise.Location = New System.Drawing.Point(6, 93)
        Me.cbxGeneralTileWindowsConuterClockwise.Name = "cbxGeneralTileWindowsConuterClockwise"
        Me.cbxGeneralTileWindowsConuterClockwise.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralTileWindowsConuterClockwise.TabIndex = 3
        Me.cbxGeneralTileWindowsConuterClockwise.Text = "Tile windows counterclockwise"
        Me.cbxGeneralTileWindowsConuterClockwise.UseVisualStyleBackColor = True
        '
        'cbxGeneralHideTaskbarInFullscreenMode
        '
        Me.cbxGeneralHideTaskbarInFullscreenMode.Location = New System.Drawing.Point(6, 122)
        Me.cbxGeneralHideTaskbarInFullscreenMode.Name = "cbxGeneralHideTaskbarInFullscreenMode"
        Me.cbxGeneralHideTaskbarInFullscreenMode.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralHideTaskbarInFullscreenMode.TabIndex = 4
        Me.cbxGeneralHideTaskbarInFullscreenMode.Text = "Hide taskbar in fullscreen mode"
        Me.cbxGeneralHideTaskbarInFullscreenMode.UseVisualStyleBackColor = True
        '
        'tpConnections
        '
        Me.tpConnections.Controls.Add(Me.gbConnectionsSharedConnectionsFile)
        Me.tpConnections.Controls.Add(Me.GroupBox3)
        Me.tpConnections.Controls.Add(Me.GroupBox4)
        Me.tpConnections.Controls.Add(Me.cbxConnectionsShowInMenuBar)
        Me.tpConnections.AutoScroll = True
        Me.tpConnections.Location = New System.Drawing.Point(4, 22)
        Me.tpConnections.Name = "tpConnections"
        Me.tpConnections.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConnections.Size = New System.Drawing.Size(1024, 560)
        Me.tpConnections.TabIndex = 3
        Me.tpConnections.Text = "Connections"
        Me.tpConnections.UseVisualStyleBackColor = True
        '
        'gbConnectionsSharedConnectionsFile
        '
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.cbxConnectionsLoadSharedConnections)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.rbConnectionsLoadFromFileSystem)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.txtboxConnectionsLoadFromFileSystem)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.btnConnectionsLoadFromFileSystem)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.rbConnectionsLoadFromURL)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.txtboxConnectionsLoadFromURL)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.btnConnectionsDownloadOptions)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.Label1)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.txtboxConnectionsMP)
        Me.gbConnectionsSharedConnectionsFile.Controls.Add(Me.btnConnectionsShowMP)
        Me.gbConnectionsSharedConnectionsFile.Location = New System.Drawing.Point(6, 6)
        Me.gbConnectionsSharedConnectionsFile.Name = "gbConnectionsSharedConnectionsFile"
        Me.gbConnectionsSharedConnectionsFile.Size = New System.Drawing.Size(250, 294)
        Me.gbConnectionsSharedConnectionsFile.TabIndex = 0
        Me.gbConnectionsSharedConnectionsFile.TabStop = False
        Me.gbConnectionsSharedConnectionsFile.Text = "Shared connections file"
        '
        'btnConnectionsLoadFromFileSystem
        '
        Me.btnConnectionsLoadFromFileSystem.Location = New System.Drawing.Point(6, 101)
        Me.btnConnectionsLoadFromFileSystem.Name = "btnConnectionsLoadFromFileSystem"
        Me.btnConnectionsLoadFromFileSystem.Size = New System.Drawing.Size(238, 23)
        Me.btnConnectionsLoadFromFileSystem.TabIndex = 3
        Me.btnConnectionsLoadFromFileSystem.Text = "Browse..."
        Me.btnConnectionsLoadFromFileSystem.UseVisualStyleBackColor = True
        '
        'rbConnectionsLoadFromFileSystem
        '
        Me.rbConnectionsLoadFromFileSystem.Location = New System.Drawing.Point(6, 47)
        Me.rbConnectionsLoadFromFileSystem.Name = "rbConnectionsLoadFromFileSystem"
        Me.rbConnectionsLoadFromFileSystem.Size = New System.Drawing.Size(238, 23)
        Me.rbConnectionsLoadFromFileSystem.TabIndex = 1
        Me.rbConnectionsLoadFromFileSystem.Text = "Load from file system"
        Me.rbConnectionsLoadFromFileSystem.UseVisualStyleBackColor = True
        '
        'txtboxConnectionsLoadFromFileSystem
        '
        Me.txtboxConnectionsLoadFromFileSystem.Location = New System.Drawing.Point(6, 74)
        Me.txtboxConnectionsLoadFromFileSystem.Name = "txtboxConnectionsLoadFromFileSystem"
        Me.txtboxConnectionsLoadFromFileSystem.Size = New System.Drawing.Size(238, 23)
        Me.txtboxConnectionsLoadFromFileSystem.TabIndex = 2
        '
        'cbxConnectionsLoadSharedConnections
        '
        Me.cbxConnectionsLoadSharedConnections.Location = New System.Drawing.Point(6, 20)
        Me.cbxConnectionsLoadSharedConnections.Name = "cbxConnectionsLoadSharedConnections"
        Me.cbxConnectionsLoadSharedConnections.Size = New System.Drawing.Size(238, 23)
        Me.cbxConnectionsLoadSharedConnections.TabIndex = 0
        Me.cbxConnectionsLoadSharedConnections.Text = "Load shared connections"
        Me.cbxConnectionsLoadSharedConnections.UseVisualStyleBackColor = True
        '
        'rbConnectionsLoadFromURL
        '
        Me.rbConnectionsLoadFromURL.Location = New System.Drawing.Point(6, 128)
        Me.rbConnectionsLoadFromURL.Name = "rbConnectionsLoadFromURL"
        Me.rbConnectionsLoadFromURL.Size = New System.Drawing.Size(238, 23)
        Me.rbConnectionsLoadFromURL.TabIndex = 4
        Me.rbConnectionsLoadFromURL.Text = "Load from URL"
        Me.rbConnectionsLoadFromURL.UseVisualStyleBackColor = True
        '
        'txtboxConnectionsLoadFromURL
        '
        Me.txtboxConnectionsLoadFromURL.Location = New System.Drawing.Point(6, 155)
        Me.txtboxConnectionsLoadFromURL.Name = "txtboxConnectionsLoadFromURL"
        Me.txtboxConnectionsLoadFromURL.Size = New System.Drawing.Size(238, 23)
        Me.txtboxConnectionsLoadFromURL.TabIndex = 5
        '
        'btnConnectionsShowMP
        '
        Me.btnConnectionsShowMP.Location = New System.Drawing.Point(6, 263)
        Me.btnConnectionsShowMP.Name = "btnConnectionsShowMP"
        Me.btnConnectionsShowMP.Size = New System.Drawing.Size(238, 23)
        Me.btnConnectionsShowMP.TabIndex = 9
        Me.btnConnectionsShowMP.Text = "Show"
        Me.btnConnectionsShowMP.UseVisualStyleBackColor = True
        '
        'txtboxConnectionsMP
        '
        Me.txtboxConnectionsMP.Location = New System.Drawing.Point(6, 236)
        Me.txtboxConnectionsMP.Name = "txtboxConnectionsMP"
        Me.txtboxConnectionsMP.Size = New System.Drawing.Size(238, 23)
        Me.txtboxConnectionsMP.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Master password:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.cbxPageantCheckIfPresent)
        Me.TabPage1.Controls.Add(Me.btnPageantStart)
        Me.TabPage1.Controls.Add(Me.btnPageantStop)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.cboPageantAppendCustomParamsEnabled)
        Me.TabPage1.Controls.Add(Me.txtboxPageantCustomParams)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1024, 560)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Pageant"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnPageantStart
        '
        Me.btnPageantStart.Location = New System.Drawing.Point(6, 254)
        Me.btnPageantStart.Name = "btnPageantStart"
        Me.btnPageantStart.Size = New System.Drawing.Size(250, 23)
        Me.btnPageantStart.TabIndex = 2
        Me.btnPageantStart.Text = "Start"
        Me.btnPageantStart.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblPageantExecState)
        Me.GroupBox5.Controls.Add(Me.txtboxPageantExec)
        Me.GroupBox5.Controls.Add(Me.btnPageantInstall)
        Me.GroupBox5.Controls.Add(Me.btnPageantDownload)
        Me.GroupBox5.Controls.Add(Me.cbxPageantCustomLocationEnabled)
        Me.GroupBox5.Controls.Add(Me.tbxPageantCustomLocation)
        Me.GroupBox5.Controls.Add(Me.btnPageantCustomLocation)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(250, 213)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pageant"
        '
        'btnPageantDownload
        '
        Me.btnPageantDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnPageantDownload.Name = "btnPageantDownload"
        Me.btnPageantDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnPageantDownload.TabIndex = 3
        Me.btnPageantDownload.Text = "Download Pageant"
        Me.btnPageantDownload.UseVisualStyleBackColor = True
        '
        'lblPageantExecState
        '
        Me.lblPageantExecState.Location = New System.Drawing.Point(6, 20)
        Me.lblPageantExecState.Name = "lblPageantExecState"
        Me.lblPageantExecState.Size = New System.Drawing.Size(238, 23)
        Me.lblPageantExecState.TabIndex = 0
        Me.lblPageantExecState.Text = "Status"
        '
        'txtboxPageantExec
        '
        Me.txtboxPageantExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxPageantExec.Name = "txtboxPageantExec"
        Me.txtboxPageantExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxPageantExec.TabIndex = 1
        '
        'btnPageantInstall
        '
        Me.btnPageantInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnPageantInstall.Name = "btnPageantInstall"
        Me.btnPageantInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnPageantInstall.TabIndex = 2
        Me.btnPageantInstall.Text = "Install..."
        Me.btnPageantInstall.UseVisualStyleBackColor = True
        '
        'cbxPageantCheckIfPresent
        '
        Me.cbxPageantCheckIfPresent.Location = New System.Drawing.Point(6, 225)
        Me.cbxPageantCheckIfPresent.Name = "cbxPageantCheckIfPresent"
        Me.cbxPageantCheckIfPresent.Size = New System.Drawing.Size(250, 23)
        Me.cbxPageantCheckIfPresent.TabIndex = 1
        Me.cbxPageantCheckIfPresent.Text = "Check if present"
        Me.cbxPageantCheckIfPresent.UseVisualStyleBackColor = True
        '
        'btnPageantStop
        '
        Me.btnPageantStop.Location = New System.Drawing.Point(6, 283)
        Me.btnPageantStop.Name = "btnPageantStop"
        Me.btnPageantStop.Size = New System.Drawing.Size(250, 23)
        Me.btnPageantStop.TabIndex = 3
        Me.btnPageantStop.Text = "Stop"
        Me.btnPageantStop.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgvPageantPrivKeys)
        Me.GroupBox6.Controls.Add(Me.btnPageantAddKey)
        Me.GroupBox6.Location = New System.Drawing.Point(262, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(250, 185)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Private keys"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbPageantStartOnly)
        Me.GroupBox7.Controls.Add(Me.rbPageantStartStop)
        Me.GroupBox7.Controls.Add(Me.rbPageantNoStart)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 312)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(250, 105)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Automatic start"
        '
        'rbPageantNoStart
        '
        Me.rbPageantNoStart.Location = New System.Drawing.Point(6, 74)
        Me.rbPageantNoStart.Name = "rbPageantNoStart"
        Me.rbPageantNoStart.Size = New System.Drawing.Size(238, 23)
        Me.rbPageantNoStart.TabIndex = 2
        Me.rbPageantNoStart.Text = "No start"
        Me.rbPageantNoStart.UseVisualStyleBackColor = True
        '
        'rbPageantStartStop
        '
        Me.rbPageantStartStop.Location = New System.Drawing.Point(6, 47)
        Me.rbPageantStartStop.Name = "rbPageantStartStop"
        Me.rbPageantStartStop.Size = New System.Drawing.Size(238, 23)
        Me.rbPageantStartStop.TabIndex = 1
        Me.rbPageantStartStop.Text = "Start and stop"
        Me.rbPageantStartStop.UseVisualStyleBackColor = True
        '
        'rbPageantStartOnly
        '
        Me.rbPageantStartOnly.Location = New System.Drawing.Point(6, 20)
        Me.rbPageantStartOnly.Name = "rbPageantStartOnly"
        Me.rbPageantStartOnly.Size = New System.Drawing.Size(238, 23)
        Me.rbPageantStartOnly.TabIndex = 0
        Me.rbPageantStartOnly.Text = "Start only"
        Me.rbPageantStartOnly.UseVisualStyleBackColor = True
        '
        'btnPageantAddKey
        '
        Me.btnPageantAddKey.Location = New System.Drawing.Point(6, 154)
        Me.btnPageantAddKey.Name = "btnPageantAddKey"
        Me.btnPageantAddKey.Size = New System.Drawing.Size(238, 23)
        Me.btnPageantAddKey.TabIndex = 1
        Me.btnPageantAddKey.Text = "Add key..."
        Me.btnPageantAddKey.UseVisualStyleBackColor = True
        '
        'dgvPageantPrivKeys
        '
        Me.dgvPageantPrivKeys.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPageantPrivKeys.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dgvPageantPrivKeys.Location = New System.Drawing.Point(6, 20)
        Me.dgvPageantPrivKeys.Name = "dgvPageantPrivKeys"
        Me.dgvPageantPrivKeys.Size = New System.Drawing.Size(238, 130)
        Me.dgvPageantPrivKeys.TabIndex = 0
        '
        'tpJumpServer
        '
        Me.tpJumpServer.Controls.Add(Me.gbJumpServerPlink)
        Me.tpJumpServer.Controls.Add(Me.gbJumpServerMode)
        Me.tpJumpServer.AutoScroll = True
        Me.tpJumpServer.Location = New System.Drawing.Point(4, 22)
        Me.tpJumpServer.Name = "tpJumpServer"
        Me.tpJumpServer.Padding = New System.Windows.Forms.Padding(3)
        Me.tpJumpServer.Size = New System.Drawing.Size(1024, 560)
        Me.tpJumpServer.TabIndex = 6
        Me.tpJumpServer.Text = "Jump server"
        Me.tpJumpServer.UseVisualStyleBackColor = True
        '
        'gbJumpServerPlink
        '
        Me.gbJumpServerPlink.Controls.Add(Me.lblJumpServerPuttyExecState)
        Me.gbJumpServerPlink.Controls.Add(Me.txtboxJumpServerPuttyExec)
        Me.gbJumpServerPlink.Controls.Add(Me.btnJumpServerPlinkInstall)
        Me.gbJumpServerPlink.Controls.Add(Me.btnJumpServerPlinkDownload)
        Me.gbJumpServerPlink.Controls.Add(Me.cbxJumpServerPlinkCustomLocationEnabled)
        Me.gbJumpServerPlink.Controls.Add(Me.tbxJumpServerPlinkCustomLocation)
        Me.gbJumpServerPlink.Controls.Add(Me.btnJumpServerPlinkCustomLocation)
        Me.gbJumpServerPlink.Location = New System.Drawing.Point(6, 6)
        Me.gbJumpServerPlink.Name = "gbJumpServerPlink"
        Me.gbJumpServerPlink.Size = New System.Drawing.Size(250, 213)
        Me.gbJumpServerPlink.TabIndex = 0
        Me.gbJumpServerPlink.TabStop = False
        Me.gbJumpServerPlink.Text = "plink"
        '
        'btnJumpServerPlinkDownload
        '
        Me.btnJumpServerPlinkDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnJumpServerPlinkDownload.Name = "btnJumpServerPlinkDownload"
        Me.btnJumpServerPlinkDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnJumpServerPlinkDownload.TabIndex = 3
        Me.btnJumpServerPlinkDownload.Text = "Download plink"
        Me.btnJumpServerPlinkDownload.UseVisualStyleBackColor = True
        '
        'lblJumpServerPuttyExecState
        '
        Me.lblJumpServerPuttyExecState.Location = New System.Drawing.Point(6, 20)
        Me.lblJumpServerPuttyExecState.Name = "lblJumpServerPuttyExecState"
        Me.lblJumpServerPuttyExecState.Size = New System.Drawing.Size(238, 23)
        Me.lblJumpServerPuttyExecState.TabIndex = 0
        Me.lblJumpServerPuttyExecState.Text = "Status"
        '
        'txtboxJumpServerPuttyExec
        '
        Me.txtboxJumpServerPuttyExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxJumpServerPuttyExec.Name = "txtboxJumpServerPuttyExec"
        Me.txtboxJumpServerPuttyExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxJumpServerPuttyExec.TabIndex = 1
        '
        'btnJumpServerPlinkInstall
        '
        Me.btnJumpServerPlinkInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnJumpServerPlinkInstall.Name = "btnJumpServerPlinkInstall"
        Me.btnJumpServerPlinkInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnJumpServerPlinkInstall.TabIndex = 2
        Me.btnJumpServerPlinkInstall.Text = "Install..."
        Me.btnJumpServerPlinkInstall.UseVisualStyleBackColor = True
        '
        'cbxGeneralConnectionConfigWindowOnRightSide
        '
        Me.cbxGeneralConnectionConfigWindowOnRightSide.Location = New System.Drawing.Point(262, 6)
        Me.cbxGeneralConnectionConfigWindowOnRightSide.Name = "cbxGeneralConnectionConfigWindowOnRightSide"
        Me.cbxGeneralConnectionConfigWindowOnRightSide.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralConnectionConfigWindowOnRightSide.TabIndex = 19
        Me.cbxGeneralConnectionConfigWindowOnRightSide.Text = "Config window on right side"
        Me.cbxGeneralConnectionConfigWindowOnRightSide.UseVisualStyleBackColor = True
        '
        'cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles
        '
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Location = New System.Drawing.Point(6, 151)
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Name = "cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles"
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.TabIndex = 5
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.Text = "Middle click on tree node: copy files"
        Me.cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles.UseVisualStyleBackColor = True
        '
        'gbTCPKeepalives
        '
        Me.gbTCPKeepalives.Controls.Add(Me.rbTerminalSendTCPKeepaliveFalse)
        Me.gbTCPKeepalives.Controls.Add(Me.rbTerminalSendTCPKeepaliveTrue)
        Me.gbTCPKeepalives.Controls.Add(Me.rbTerminalTCPKeepalivesIgnore)
        Me.gbTCPKeepalives.Location = New System.Drawing.Point(518, 6)
        Me.gbTCPKeepalives.Name = "gbTCPKeepalives"
        Me.gbTCPKeepalives.Size = New System.Drawing.Size(250, 105)
        Me.gbTCPKeepalives.TabIndex = 8
        Me.gbTCPKeepalives.TabStop = False
        Me.gbTCPKeepalives.Text = "TCP keepalives"
        '
        'rbTerminalSendTCPKeepaliveFalse
        '
        Me.rbTerminalSendTCPKeepaliveFalse.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalSendTCPKeepaliveFalse.Name = "rbTerminalSendTCPKeepaliveFalse"
        Me.rbTerminalSendTCPKeepaliveFalse.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalSendTCPKeepaliveFalse.TabIndex = 0
        Me.rbTerminalSendTCPKeepaliveFalse.Text = "Send no TCP keepalives"
        Me.rbTerminalSendTCPKeepaliveFalse.UseVisualStyleBackColor = True
        '
        'rbTerminalSendTCPKeepaliveTrue
        '
        Me.rbTerminalSendTCPKeepaliveTrue.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalSendTCPKeepaliveTrue.Name = "rbTerminalSendTCPKeepaliveTrue"
        Me.rbTerminalSendTCPKeepaliveTrue.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalSendTCPKeepaliveTrue.TabIndex = 1
        Me.rbTerminalSendTCPKeepaliveTrue.Text = "Send TCP keepalives"
        Me.rbTerminalSendTCPKeepaliveTrue.UseVisualStyleBackColor = True
        '
        'cbxGeneralEnableGracefulReconnectTab
        '
        Me.cbxGeneralEnableGracefulReconnectTab.Location = New System.Drawing.Point(6, 180)
        Me.cbxGeneralEnableGracefulReconnectTab.Name = "cbxGeneralEnableGracefulReconnectTab"
        Me.cbxGeneralEnableGracefulReconnectTab.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralEnableGracefulReconnectTab.TabIndex = 6
        Me.cbxGeneralEnableGracefulReconnectTab.Text = "Enable graceful reconnect tab"
        Me.cbxGeneralEnableGracefulReconnectTab.UseVisualStyleBackColor = True
        '
        'rbScrollbarAlways
        '
        Me.rbScrollbarAlways.Controls.Add(Me.rbTerminalScrollbarKeepPos)
        Me.rbScrollbarAlways.Controls.Add(Me.rbTerminalScrollbarAlwaysDown)
        Me.rbScrollbarAlways.Controls.Add(Me.rbTerminalScrollbarIgnore)
        Me.rbScrollbarAlways.Location = New System.Drawing.Point(518, 117)
        Me.rbScrollbarAlways.Name = "rbScrollbarAlways"
        Me.rbScrollbarAlways.Size = New System.Drawing.Size(250, 105)
        Me.rbScrollbarAlways.TabIndex = 9
        Me.rbScrollbarAlways.TabStop = False
        Me.rbScrollbarAlways.Text = "Scrollbar"
        '
        'rbTerminalScrollbarKeepPos
        '
        Me.rbTerminalScrollbarKeepPos.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalScrollbarKeepPos.Name = "rbTerminalScrollbarKeepPos"
        Me.rbTerminalScrollbarKeepPos.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalScrollbarKeepPos.TabIndex = 0
        Me.rbTerminalScrollbarKeepPos.Text = "Keep position"
        Me.rbTerminalScrollbarKeepPos.UseVisualStyleBackColor = True
        '
        'rbTerminalScrollbarAlwaysDown
        '
        Me.rbTerminalScrollbarAlwaysDown.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalScrollbarAlwaysDown.Name = "rbTerminalScrollbarAlwaysDown"
        Me.rbTerminalScrollbarAlwaysDown.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalScrollbarAlwaysDown.TabIndex = 1
        Me.rbTerminalScrollbarAlwaysDown.Text = "Always down"
        Me.rbTerminalScrollbarAlwaysDown.UseVisualStyleBackColor = True
        '
        'rbTerminalScrollbarIgnore
        '
        Me.rbTerminalScrollbarIgnore.Location = New System.Drawing.Point(6, 74)
        Me.rbTerminalScrollbarIgnore.Name = "rbTerminalScrollbarIgnore"
        Me.rbTerminalScrollbarIgnore.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalScrollbarIgnore.TabIndex = 2
        Me.rbTerminalScrollbarIgnore.Text = "Ignore"
        Me.rbTerminalScrollbarIgnore.UseVisualStyleBackColor = True
        '
        'rbTerminalTCPKeepalivesIgnore
        '
        Me.rbTerminalTCPKeepalivesIgnore.Location = New System.Drawing.Point(6, 74)
        Me.rbTerminalTCPKeepalivesIgnore.Name = "rbTerminalTCPKeepalivesIgnore"
        Me.rbTerminalTCPKeepalivesIgnore.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalTCPKeepalivesIgnore.TabIndex = 2
        Me.rbTerminalTCPKeepalivesIgnore.Text = "Ignore"
        Me.rbTerminalTCPKeepalivesIgnore.UseVisualStyleBackColor = True
        '
        'cbxGeneralActivateMultiInputOnStartup
        '
        Me.cbxGeneralActivateMultiInputOnStartup.Location = New System.Drawing.Point(6, 209)
        Me.cbxGeneralActivateMultiInputOnStartup.Name = "cbxGeneralActivateMultiInputOnStartup"
        Me.cbxGeneralActivateMultiInputOnStartup.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralActivateMultiInputOnStartup.TabIndex = 7
        Me.cbxGeneralActivateMultiInputOnStartup.Text = "Activate multi input on startup"
        Me.cbxGeneralActivateMultiInputOnStartup.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvConnectionsTemplVars)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 158)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Template variables"
        '
        'dgvConnectionsTemplVars
        '
        Me.dgvConnectionsTemplVars.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConnectionsTemplVars.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.column1, Me.column2})
        Me.dgvConnectionsTemplVars.Location = New System.Drawing.Point(6, 20)
        Me.dgvConnectionsTemplVars.Name = "dgvConnectionsTemplVars"
        Me.dgvConnectionsTemplVars.Size = New System.Drawing.Size(238, 130)
        Me.dgvConnectionsTemplVars.TabIndex = 0
        '
        'rbTerminalCopyPasteContextMenu
        '
        Me.rbTerminalCopyPasteContextMenu.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalCopyPasteContextMenu.Name = "rbTerminalCopyPasteContextMenu"
        Me.rbTerminalCopyPasteContextMenu.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCopyPasteContextMenu.TabIndex = 1
        Me.rbTerminalCopyPasteContextMenu.Text = "Context menu"
        Me.rbTerminalCopyPasteContextMenu.UseVisualStyleBackColor = True
        '
        'cbGeneralTabMiddleMouse
        '
        Me.cbGeneralTabMiddleMouse.FormattingEnabled = True
        Me.cbGeneralTabMiddleMouse.Location = New System.Drawing.Point(6, 528)
        Me.cbGeneralTabMiddleMouse.Name = "cbGeneralTabMiddleMouse"
        Me.cbGeneralTabMiddleMouse.Size = New System.Drawing.Size(250, 23)
        Me.cbGeneralTabMiddleMouse.TabIndex = 18
        '
        'btnTerminalColorScheme
        '
        Me.btnTerminalColorScheme.Location = New System.Drawing.Point(6, 47)
        Me.btnTerminalColorScheme.Name = "btnTerminalColorScheme"
        Me.btnTerminalColorScheme.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalColorScheme.TabIndex = 1
        Me.btnTerminalColorScheme.Text = "Color schemes..."
        Me.btnTerminalColorScheme.UseVisualStyleBackColor = True
        '
        'lbxTerminalColorSchemes
        '
        Me.lbxTerminalColorSchemes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lbxTerminalColorSchemes.FormattingEnabled = True
        Me.lbxTerminalColorSchemes.Location = New System.Drawing.Point(6, 20)
        Me.lbxTerminalColorSchemes.Name = "lbxTerminalColorSchemes"
        Me.lbxTerminalColorSchemes.Size = New System.Drawing.Size(238, 23)
        Me.lbxTerminalColorSchemes.TabIndex = 0
        '
        'cbxConnectionsShowInMenuBar
        '
        Me.cbxConnectionsShowInMenuBar.Location = New System.Drawing.Point(262, 170)
        Me.cbxConnectionsShowInMenuBar.Name = "cbxConnectionsShowInMenuBar"
        Me.cbxConnectionsShowInMenuBar.Size = New System.Drawing.Size(250, 23)
        Me.cbxConnectionsShowInMenuBar.TabIndex = 3
        Me.cbxConnectionsShowInMenuBar.Text = "Show in menu bar"
        Me.cbxConnectionsShowInMenuBar.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvConnectionsHiddenTemplVars)
        Me.GroupBox4.Location = New System.Drawing.Point(262, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(250, 158)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Hidden template variables"
        '
        'tpMisc
        '
        Me.tpMisc.Controls.Add(Me.gbMiscClusterMode)
        Me.tpMisc.Controls.Add(Me.gbMiscSearch)
        Me.tpMisc.Controls.Add(Me.gbMiscScriptRunner)
        Me.tpMisc.Controls.Add(Me.gbMiscLaunchTools)
        Me.tpMisc.AutoScroll = True
        Me.tpMisc.Location = New System.Drawing.Point(4, 22)
        Me.tpMisc.Name = "tpMisc"
        Me.tpMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMisc.Size = New System.Drawing.Size(1024, 560)
        Me.tpMisc.TabIndex = 7
        Me.tpMisc.Text = "Misc"
        Me.tpMisc.UseVisualStyleBackColor = True
        '
        'cboCopyFilesUsePasswordAsPassphrase
        '
        Me.cboCopyFilesUsePasswordAsPassphrase.Location = New System.Drawing.Point(6, 312)
        Me.cboCopyFilesUsePasswordAsPassphrase.Name = "cboCopyFilesUsePasswordAsPassphrase"
        Me.cboCopyFilesUsePasswordAsPassphrase.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesUsePasswordAsPassphrase.TabIndex = 4
        Me.cboCopyFilesUsePasswordAsPassphrase.Text = "Use password as passphrase"
        Me.cboCopyFilesUsePasswordAsPassphrase.UseVisualStyleBackColor = True
        '
        'dgvConnectionsHiddenTemplVars
        '
        Me.dgvConnectionsHiddenTemplVars.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConnectionsHiddenTemplVars.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewPasswordTextBoxColumn2})
        Me.dgvConnectionsHiddenTemplVars.Location = New System.Drawing.Point(6, 20)
        Me.dgvConnectionsHiddenTemplVars.Name = "dgvConnectionsHiddenTemplVars"
        Me.dgvConnectionsHiddenTemplVars.Size = New System.Drawing.Size(238, 130)
        Me.dgvConnectionsHiddenTemplVars.TabIndex = 0
        '
        'cbxGeneralAllowVariablesGlobally
        '
        Me.cbxGeneralAllowVariablesGlobally.Location = New System.Drawing.Point(6, 238)
        Me.cbxGeneralAllowVariablesGlobally.Name = "cbxGeneralAllowVariablesGlobally"
        Me.cbxGeneralAllowVariablesGlobally.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralAllowVariablesGlobally.TabIndex = 8
        Me.cbxGeneralAllowVariablesGlobally.Text = "Allow variables globally"
        Me.cbxGeneralAllowVariablesGlobally.UseVisualStyleBackColor = True
        '
        'tbxTerminalPuttyCustomLocation
        '
        Me.tbxTerminalPuttyCustomLocation.Location = New System.Drawing.Point(6, 182)
        Me.tbxTerminalPuttyCustomLocation.Name = "tbxTerminalPuttyCustomLocation"
        Me.tbxTerminalPuttyCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxTerminalPuttyCustomLocation.TabIndex = 6
        '
        'cbxTerminalPuttyCustomLocationEnabled
        '
        Me.cbxTerminalPuttyCustomLocationEnabled.Location = New System.Drawing.Point(6, 155)
        Me.cbxTerminalPuttyCustomLocationEnabled.Name = "cbxTerminalPuttyCustomLocationEnabled"
        Me.cbxTerminalPuttyCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxTerminalPuttyCustomLocationEnabled.TabIndex = 5
        Me.cbxTerminalPuttyCustomLocationEnabled.Text = "Use custom location"
        Me.cbxTerminalPuttyCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'tbxCopyFilesWinscpCustomLocation
        '
        Me.tbxCopyFilesWinscpCustomLocation.Location = New System.Drawing.Point(6, 155)
        Me.tbxCopyFilesWinscpCustomLocation.Name = "tbxCopyFilesWinscpCustomLocation"
        Me.tbxCopyFilesWinscpCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxCopyFilesWinscpCustomLocation.TabIndex = 5
        '
        'cbxCopyFilesCustomLocationEnabled
        '
        Me.cbxCopyFilesCustomLocationEnabled.Location = New System.Drawing.Point(6, 128)
        Me.cbxCopyFilesCustomLocationEnabled.Name = "cbxCopyFilesCustomLocationEnabled"
        Me.cbxCopyFilesCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxCopyFilesCustomLocationEnabled.TabIndex = 4
        Me.cbxCopyFilesCustomLocationEnabled.Text = "Use custom location"
        Me.cbxCopyFilesCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'tbxXServerVcxsrvCustomLocation
        '
        Me.tbxXServerVcxsrvCustomLocation.Location = New System.Drawing.Point(6, 209)
        Me.tbxXServerVcxsrvCustomLocation.Name = "tbxXServerVcxsrvCustomLocation"
        Me.tbxXServerVcxsrvCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxXServerVcxsrvCustomLocation.TabIndex = 7
        '
        'cbxXServerVcxsrvCustomLocationEnabled
        '
        Me.cbxXServerVcxsrvCustomLocationEnabled.Location = New System.Drawing.Point(6, 182)
        Me.cbxXServerVcxsrvCustomLocationEnabled.Name = "cbxXServerVcxsrvCustomLocationEnabled"
        Me.cbxXServerVcxsrvCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxXServerVcxsrvCustomLocationEnabled.TabIndex = 6
        Me.cbxXServerVcxsrvCustomLocationEnabled.Text = "Use custom location"
        Me.cbxXServerVcxsrvCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'tbxPageantCustomLocation
        '
        Me.tbxPageantCustomLocation.Location = New System.Drawing.Point(6, 155)
        Me.tbxPageantCustomLocation.Name = "tbxPageantCustomLocation"
        Me.tbxPageantCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxPageantCustomLocation.TabIndex = 5
        '
        'cbxPageantCustomLocationEnabled
        '
        Me.cbxPageantCustomLocationEnabled.Location = New System.Drawing.Point(6, 128)
        Me.cbxPageantCustomLocationEnabled.Name = "cbxPageantCustomLocationEnabled"
        Me.cbxPageantCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxPageantCustomLocationEnabled.TabIndex = 4
        Me.cbxPageantCustomLocationEnabled.Text = "Use custom location"
        Me.cbxPageantCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'tbxJumpServerPlinkCustomLocation
        '
        Me.tbxJumpServerPlinkCustomLocation.Location = New System.Drawing.Point(6, 155)
        Me.tbxJumpServerPlinkCustomLocation.Name = "tbxJumpServerPlinkCustomLocation"
        Me.tbxJumpServerPlinkCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxJumpServerPlinkCustomLocation.TabIndex = 5
        '
        'cbxJumpServerPlinkCustomLocationEnabled
        '
        Me.cbxJumpServerPlinkCustomLocationEnabled.Location = New System.Drawing.Point(6, 128)
        Me.cbxJumpServerPlinkCustomLocationEnabled.Name = "cbxJumpServerPlinkCustomLocationEnabled"
        Me.cbxJumpServerPlinkCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxJumpServerPlinkCustomLocationEnabled.TabIndex = 4
        Me.cbxJumpServerPlinkCustomLocationEnabled.Text = "Use custom location"
        Me.cbxJumpServerPlinkCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'btnJumpServerPlinkCustomLocation
        '
        Me.btnJumpServerPlinkCustomLocation.Location = New System.Drawing.Point(6, 182)
        Me.btnJumpServerPlinkCustomLocation.Name = "btnJumpServerPlinkCustomLocation"
        Me.btnJumpServerPlinkCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnJumpServerPlinkCustomLocation.TabIndex = 6
        Me.btnJumpServerPlinkCustomLocation.Text = "Browse..."
        Me.btnJumpServerPlinkCustomLocation.UseVisualStyleBackColor = True
        '
        'btnPageantCustomLocation
        '
        Me.btnPageantCustomLocation.Location = New System.Drawing.Point(6, 182)
        Me.btnPageantCustomLocation.Name = "btnPageantCustomLocation"
        Me.btnPageantCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnPageantCustomLocation.TabIndex = 6
        Me.btnPageantCustomLocation.Text = "Browse..."
        Me.btnPageantCustomLocation.UseVisualStyleBackColor = True
        '
        'btnXServerCustomLocation
        '
        Me.btnXServerCustomLocation.Location = New System.Drawing.Point(6, 236)
        Me.btnXServerCustomLocation.Name = "btnXServerCustomLocation"
        Me.btnXServerCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnXServerCustomLocation.TabIndex = 8
        Me.btnXServerCustomLocation.Text = "Browse..."
        Me.btnXServerCustomLocation.UseVisualStyleBackColor = True
        '
        'btnCopyFilesCustomLocation
        '
        Me.btnCopyFilesCustomLocation.Location = New System.Drawing.Point(6, 182)
        Me.btnCopyFilesCustomLocation.Name = "btnCopyFilesCustomLocation"
        Me.btnCopyFilesCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnCopyFilesCustomLocation.TabIndex = 6
        Me.btnCopyFilesCustomLocation.Text = "Browse..."
        Me.btnCopyFilesCustomLocation.UseVisualStyleBackColor = True
        '
        'btnTerminalPuttyCustomLocation
        '
        Me.btnTerminalPuttyCustomLocation.Location = New System.Drawing.Point(6, 209)
        Me.btnTerminalPuttyCustomLocation.Name = "btnTerminalPuttyCustomLocation"
        Me.btnTerminalPuttyCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalPuttyCustomLocation.TabIndex = 7
        Me.btnTerminalPuttyCustomLocation.Text = "Browse..."
        Me.btnTerminalPuttyCustomLocation.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 337)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Arguments:"
        '
        'tbxXServerArguments
        '
        Me.tbxXServerArguments.Location = New System.Drawing.Point(6, 366)
        Me.tbxXServerArguments.Name = "tbxXServerArguments"
        Me.tbxXServerArguments.Size = New System.Drawing.Size(250, 23)
        Me.tbxXServerArguments.TabIndex = 4
        '
        'btnXServerSetDefaultArguments
        '
        Me.btnXServerSetDefaultArguments.Location = New System.Drawing.Point(6, 395)
        Me.btnXServerSetDefaultArguments.Name = "btnXServerSetDefaultArguments"
        Me.btnXServerSetDefaultArguments.Size = New System.Drawing.Size(250, 23)
        Me.btnXServerSetDefaultArguments.TabIndex = 5
        Me.btnXServerSetDefaultArguments.Text = "Set default arguments"
        Me.btnXServerSetDefaultArguments.UseVisualStyleBackColor = True
        '
        'btnCopyFilesSetDefaultParameters
        '
        Me.btnCopyFilesSetDefaultParameters.Location = New System.Drawing.Point(262, 64)
        Me.btnCopyFilesSetDefaultParameters.Name = "btnCopyFilesSetDefaultParameters"
        Me.btnCopyFilesSetDefaultParameters.Size = New System.Drawing.Size(250, 23)
        Me.btnCopyFilesSetDefaultParameters.TabIndex = 10
        Me.btnCopyFilesSetDefaultParameters.Text = "Set default parameters"
        Me.btnCopyFilesSetDefaultParameters.UseVisualStyleBackColor = True
        '
        'btnConnectionsDownloadOptions
        '
        Me.btnConnectionsDownloadOptions.Location = New System.Drawing.Point(6, 182)
        Me.btnConnectionsDownloadOptions.Name = "btnConnectionsDownloadOptions"
        Me.btnConnectionsDownloadOptions.Size = New System.Drawing.Size(238, 23)
        Me.btnConnectionsDownloadOptions.TabIndex = 6
        Me.btnConnectionsDownloadOptions.Text = "Download options..."
        Me.btnConnectionsDownloadOptions.UseVisualStyleBackColor = True
        '
        'cbxGeneralReplaceChocolateyShims
        '
        Me.cbxGeneralReplaceChocolateyShims.Location = New System.Drawing.Point(6, 267)
        Me.cbxGeneralReplaceChocolateyShims.Name = "cbxGeneralReplaceChocolateyShims"
        Me.cbxGeneralReplaceChocolateyShims.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralReplaceChocolateyShims.TabIndex = 9
        Me.cbxGeneralReplaceChocolateyShims.Text = "Replace Chocolatey shims"
        Me.cbxGeneralReplaceChocolateyShims.UseVisualStyleBackColor = True
        '
        'gbX11Forwarding
        '
        Me.gbX11Forwarding.Controls.Add(Me.Label5)
        Me.gbX11Forwarding.Controls.Add(Me.tbTerminalXDisplayLocation)
        Me.gbX11Forwarding.Location = New System.Drawing.Point(774, 6)
        Me.gbX11Forwarding.Name = "gbX11Forwarding"
        Me.gbX11Forwarding.Size = New System.Drawing.Size(250, 78)
        Me.gbX11Forwarding.TabIndex = 13
        Me.gbX11Forwarding.TabStop = False
        Me.gbX11Forwarding.Text = "X11 forwarding"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "X display location:"
        '
        'tbTerminalXDisplayLocation
        '
        Me.tbTerminalXDisplayLocation.Location = New System.Drawing.Point(6, 47)
        Me.tbTerminalXDisplayLocation.Name = "tbTerminalXDisplayLocation"
        Me.tbTerminalXDisplayLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbTerminalXDisplayLocation.TabIndex = 1
        '
        'tbxXserverDisplayLocation
        '
        Me.tbxXserverDisplayLocation.Location = New System.Drawing.Point(6, 453)
        Me.tbxXserverDisplayLocation.Name = "tbxXserverDisplayLocation"
        Me.tbxXserverDisplayLocation.Size = New System.Drawing.Size(250, 23)
        Me.tbxXserverDisplayLocation.TabIndex = 7
        '
        'cbxXServerUseXDisplayLocationFromTerminal
        '
        Me.cbxXServerUseXDisplayLocationFromTerminal.Location = New System.Drawing.Point(6, 424)
        Me.cbxXServerUseXDisplayLocationFromTerminal.Name = "cbxXServerUseXDisplayLocationFromTerminal"
        Me.cbxXServerUseXDisplayLocationFromTerminal.Size = New System.Drawing.Size(250, 23)
        Me.cbxXServerUseXDisplayLocationFromTerminal.TabIndex = 6
        Me.cbxXServerUseXDisplayLocationFromTerminal.Text = "Use X display location from terminal"
        Me.cbxXServerUseXDisplayLocationFromTerminal.UseVisualStyleBackColor = True
        '
        'cbxGeneralFollowTabsInConnectionsWindow
        '
        Me.cbxGeneralFollowTabsInConnectionsWindow.Location = New System.Drawing.Point(6, 296)
        Me.cbxGeneralFollowTabsInConnectionsWindow.Name = "cbxGeneralFollowTabsInConnectionsWindow"
        Me.cbxGeneralFollowTabsInConnectionsWindow.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralFollowTabsInConnectionsWindow.TabIndex = 10
        Me.cbxGeneralFollowTabsInConnectionsWindow.Text = "Follow tabs in connections window"
        Me.cbxGeneralFollowTabsInConnectionsWindow.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(238, 23)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Size:"
        '
        'tbTerminalFontsize
        '
        Me.tbTerminalFontsize.Location = New System.Drawing.Point(6, 47)
        Me.tbTerminalFontsize.Name = "tbTerminalFontsize"
        Me.tbTerminalFontsize.Size = New System.Drawing.Size(238, 23)
        Me.tbTerminalFontsize.TabIndex = 1
        '
        'cbxGeneralEnableReattachingTerminalWindows
        '
        Me.cbxGeneralEnableReattachingTerminalWindows.Location = New System.Drawing.Point(6, 383)
        Me.cbxGeneralEnableReattachingTerminalWindows.Name = "cbxGeneralEnableReattachingTerminalWindows"
        Me.cbxGeneralEnableReattachingTerminalWindows.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralEnableReattachingTerminalWindows.TabIndex = 13
        Me.cbxGeneralEnableReattachingTerminalWindows.Text = "Enable reattaching terminal windows"
        Me.cbxGeneralEnableReattachingTerminalWindows.UseVisualStyleBackColor = True
        '
        'cboCopyFilesJumpSeverUseNativeTunnelFeature
        '
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.Location = New System.Drawing.Point(6, 341)
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.Name = "cboCopyFilesJumpSeverUseNativeTunnelFeature"
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.TabIndex = 5
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.Text = "Jump server: native tunnel"
        Me.cboCopyFilesJumpSeverUseNativeTunnelFeature.UseVisualStyleBackColor = True
        '
        'gbJumpServerMode
        '
        Me.gbJumpServerMode.Controls.Add(Me.rbTerminalJumpServerModeUseSSHProxy)
        Me.gbJumpServerMode.Controls.Add(Me.rbTerminalJumpServerModeUsePlink)
        Me.gbJumpServerMode.Location = New System.Drawing.Point(6, 225)
        Me.gbJumpServerMode.Name = "gbJumpServerMode"
        Me.gbJumpServerMode.Size = New System.Drawing.Size(250, 78)
        Me.gbJumpServerMode.TabIndex = 1
        Me.gbJumpServerMode.TabStop = False
        Me.gbJumpServerMode.Text = "Jump server mode"
        '
        'rbTerminalJumpServerModeUsePlink
        '
        Me.rbTerminalJumpServerModeUsePlink.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalJumpServerModeUsePlink.Name = "rbTerminalJumpServerModeUsePlink"
        Me.rbTerminalJumpServerModeUsePlink.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalJumpServerModeUsePlink.TabIndex = 1
        Me.rbTerminalJumpServerModeUsePlink.Text = "Use plink"
        Me.rbTerminalJumpServerModeUsePlink.UseVisualStyleBackColor = True
        '
        'rbTerminalJumpServerModeUseSSHProxy
        '
        Me.rbTerminalJumpServerModeUseSSHProxy.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalJumpServerModeUseSSHProxy.Name = "rbTerminalJumpServerModeUseSSHProxy"
        Me.rbTerminalJumpServerModeUseSSHProxy.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalJumpServerModeUseSSHProxy.TabIndex = 0
        Me.rbTerminalJumpServerModeUseSSHProxy.Text = "Use SSH proxy"
        Me.rbTerminalJumpServerModeUseSSHProxy.UseVisualStyleBackColor = True
        '
        'cboPageantAppendCustomParamsEnabled
        '
        Me.cboPageantAppendCustomParamsEnabled.Location = New System.Drawing.Point(6, 423)
        Me.cboPageantAppendCustomParamsEnabled.Name = "cboPageantAppendCustomParamsEnabled"
        Me.cboPageantAppendCustomParamsEnabled.Size = New System.Drawing.Size(250, 23)
        Me.cboPageantAppendCustomParamsEnabled.TabIndex = 5
        Me.cboPageantAppendCustomParamsEnabled.Text = "Append custom parameters"
        Me.cboPageantAppendCustomParamsEnabled.UseVisualStyleBackColor = True
        '
        'txtboxPageantCustomParams
        '
        Me.txtboxPageantCustomParams.Location = New System.Drawing.Point(6, 452)
        Me.txtboxPageantCustomParams.Name = "txtboxPageantCustomParams"
        Me.txtboxPageantCustomParams.Size = New System.Drawing.Size(250, 23)
        Me.txtboxPageantCustomParams.TabIndex = 6
        '
        'gbTerminalCloseWindow
        '
        Me.gbTerminalCloseWindow.Controls.Add(Me.rbTerminalCloseWindowNever)
        Me.gbTerminalCloseWindow.Controls.Add(Me.rbTerminalCloseWindowOnCleanExit)
        Me.gbTerminalCloseWindow.Location = New System.Drawing.Point(518, 339)
        Me.gbTerminalCloseWindow.Name = "gbTerminalCloseWindow"
        Me.gbTerminalCloseWindow.Size = New System.Drawing.Size(250, 78)
        Me.gbTerminalCloseWindow.TabIndex = 11
        Me.gbTerminalCloseWindow.TabStop = False
        Me.gbTerminalCloseWindow.Text = "Close window on exit"
        '
        'rbTerminalCloseWindowOnCleanExit
        '
        Me.rbTerminalCloseWindowOnCleanExit.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalCloseWindowOnCleanExit.Name = "rbTerminalCloseWindowOnCleanExit"
        Me.rbTerminalCloseWindowOnCleanExit.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCloseWindowOnCleanExit.TabIndex = 1
        Me.rbTerminalCloseWindowOnCleanExit.Text = "On clean exit"
        Me.rbTerminalCloseWindowOnCleanExit.UseVisualStyleBackColor = True
        '
        'rbTerminalCloseWindowNever
        '
        Me.rbTerminalCloseWindowNever.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalCloseWindowNever.Name = "rbTerminalCloseWindowNever"
        Me.rbTerminalCloseWindowNever.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalCloseWindowNever.TabIndex = 0
        Me.rbTerminalCloseWindowNever.Text = "Never"
        Me.rbTerminalCloseWindowNever.UseVisualStyleBackColor = True
        '
        'gbEnvColorMode
        '
        Me.gbEnvColorMode.Controls.Add(Me.rbTerminalEnvColorMode1)
        Me.gbEnvColorMode.Controls.Add(Me.rbTerminalEnvColorMode2)
        Me.gbEnvColorMode.Controls.Add(Me.rbTerminalEnvColorMode3)
        Me.gbEnvColorMode.Location = New System.Drawing.Point(518, 228)
        Me.gbEnvColorMode.Name = "gbEnvColorMode"
        Me.gbEnvColorMode.Size = New System.Drawing.Size(250, 105)
        Me.gbEnvColorMode.TabIndex = 10
        Me.gbEnvColorMode.TabStop = False
        Me.gbEnvColorMode.Text = "Environment color mode"
        '
        'rbTerminalEnvColorMode3
        '
        Me.rbTerminalEnvColorMode3.Location = New System.Drawing.Point(6, 74)
        Me.rbTerminalEnvColorMode3.Name = "rbTerminalEnvColorMode3"
        Me.rbTerminalEnvColorMode3.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalEnvColorMode3.TabIndex = 2
        Me.rbTerminalEnvColorMode3.Text = "Mode 3"
        Me.rbTerminalEnvColorMode3.UseVisualStyleBackColor = True
        '
        'rbTerminalEnvColorMode2
        '
        Me.rbTerminalEnvColorMode2.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalEnvColorMode2.Name = "rbTerminalEnvColorMode2"
        Me.rbTerminalEnvColorMode2.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalEnvColorMode2.TabIndex = 1
        Me.rbTerminalEnvColorMode2.Text = "Mode 2"
        Me.rbTerminalEnvColorMode2.UseVisualStyleBackColor = True
        '
        'rbTerminalEnvColorMode1
        '
        Me.rbTerminalEnvColorMode1.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalEnvColorMode1.Name = "rbTerminalEnvColorMode1"
        Me.rbTerminalEnvColorMode1.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalEnvColorMode1.TabIndex = 0
        Me.rbTerminalEnvColorMode1.Text = "Mode 1"
        Me.rbTerminalEnvColorMode1.UseVisualStyleBackColor = True
        '
        'lbTerminalFontCustom
        '
        Me.lbTerminalFontCustom.FormattingEnabled = True
        Me.lbTerminalFontCustom.Location = New System.Drawing.Point(6, 74)
        Me.lbTerminalFontCustom.Name = "lbTerminalFontCustom"
        Me.lbTerminalFontCustom.Size = New System.Drawing.Size(238, 80)
        Me.lbTerminalFontCustom.TabIndex = 2
        '
        'cbxGeneralEnableValidateConfiguration
        '
        Me.cbxGeneralEnableValidateConfiguration.Location = New System.Drawing.Point(6, 325)
        Me.cbxGeneralEnableValidateConfiguration.Name = "cbxGeneralEnableValidateConfiguration"
        Me.cbxGeneralEnableValidateConfiguration.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralEnableValidateConfiguration.TabIndex = 11
        Me.cbxGeneralEnableValidateConfiguration.Text = "Validate configuration"
        Me.cbxGeneralEnableValidateConfiguration.UseVisualStyleBackColor = True
        '
        'gbMiscScriptRunner
        '
        Me.gbMiscScriptRunner.Controls.Add(Me.cbxScriptRunnerEnablePTYAllocation)
        Me.gbMiscScriptRunner.Location = New System.Drawing.Point(6, 147)
        Me.gbMiscScriptRunner.Name = "gbMiscScriptRunner"
        Me.gbMiscScriptRunner.Size = New System.Drawing.Size(250, 51)
        Me.gbMiscScriptRunner.TabIndex = 2
        Me.gbMiscScriptRunner.TabStop = False
        Me.gbMiscScriptRunner.Text = "Script runner"
        '
        'gbMiscSearch
        '
        Me.gbMiscSearch.Controls.Add(Me.cbxSearchRememberLastTriggeredConnection)
        Me.gbMiscSearch.Location = New System.Drawing.Point(6, 90)
        Me.gbMiscSearch.Name = "gbMiscSearch"
        Me.gbMiscSearch.Size = New System.Drawing.Size(250, 51)
        Me.gbMiscSearch.TabIndex = 1
        Me.gbMiscSearch.TabStop = False
        Me.gbMiscSearch.Text = "Search"
        '
        'gbMiscClusterMode
        '
        Me.gbMiscClusterMode.Controls.Add(Me.cbxClusterModeHideAfterOpen)
        Me.gbMiscClusterMode.Controls.Add(Me.cbxClusterModeDontCloseTabsAutomatically)
        Me.gbMiscClusterMode.Location = New System.Drawing.Point(6, 6)
        Me.gbMiscClusterMode.Name = "gbMiscClusterMode"
        Me.gbMiscClusterMode.Size = New System.Drawing.Size(250, 78)
        Me.gbMiscClusterMode.TabIndex = 0
        Me.gbMiscClusterMode.TabStop = False
        Me.gbMiscClusterMode.Text = "Cluster mode"
        '
        'cbxClusterModeHideAfterOpen
        '
        Me.cbxClusterModeHideAfterOpen.Location = New System.Drawing.Point(6, 20)
        Me.cbxClusterModeHideAfterOpen.Name = "cbxClusterModeHideAfterOpen"
        Me.cbxClusterModeHideAfterOpen.Size = New System.Drawing.Size(238, 23)
        Me.cbxClusterModeHideAfterOpen.TabIndex = 0
        Me.cbxClusterModeHideAfterOpen.Text = "Hide after open"
        Me.cbxClusterModeHideAfterOpen.UseVisualStyleBackColor = True
        '
        'cbxClusterModeDontCloseTabsAutomatically
        '
        Me.cbxClusterModeDontCloseTabsAutomatically.Location = New System.Drawing.Point(6, 47)
        Me.cbxClusterModeDontCloseTabsAutomatically.Name = "cbxClusterModeDontCloseTabsAutomatically"
        Me.cbxClusterModeDontCloseTabsAutomatically.Size = New System.Drawing.Size(238, 23)
        Me.cbxClusterModeDontCloseTabsAutomatically.TabIndex = 1
        Me.cbxClusterModeDontCloseTabsAutomatically.Text = "Don't close tabs automatically"
        Me.cbxClusterModeDontCloseTabsAutomatically.UseVisualStyleBackColor = True
        '
        'cbxScriptRunnerEnablePTYAllocation
        '
        Me.cbxScriptRunnerEnablePTYAllocation.Location = New System.Drawing.Point(6, 20)
        Me.cbxScriptRunnerEnablePTYAllocation.Name = "cbxScriptRunnerEnablePTYAllocation"
        Me.cbxScriptRunnerEnablePTYAllocation.Size = New System.Drawing.Size(238, 23)
        Me.cbxScriptRunnerEnablePTYAllocation.TabIndex = 0
        Me.cbxScriptRunnerEnablePTYAllocation.Text = "Enable PTY allocation"
        Me.cbxScriptRunnerEnablePTYAllocation.UseVisualStyleBackColor = True
        '
        'cbxSearchRememberLastTriggeredConnection
        '
        Me.cbxSearchRememberLastTriggeredConnection.Location = New System.Drawing.Point(6, 20)
        Me.cbxSearchRememberLastTriggeredConnection.Name = "cbxSearchRememberLastTriggeredConnection"
        Me.cbxSearchRememberLastTriggeredConnection.Size = New System.Drawing.Size(238, 23)
        Me.cbxSearchRememberLastTriggeredConnection.TabIndex = 0
        Me.cbxSearchRememberLastTriggeredConnection.Text = "Remember last triggered connection"
        Me.cbxSearchRememberLastTriggeredConnection.UseVisualStyleBackColor = True
        '
        'cbxGeneralShowSecurityWarnings
        '
        Me.cbxGeneralShowSecurityWarnings.Location = New System.Drawing.Point(6, 354)
        Me.cbxGeneralShowSecurityWarnings.Name = "cbxGeneralShowSecurityWarnings"
        Me.cbxGeneralShowSecurityWarnings.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralShowSecurityWarnings.TabIndex = 12
        Me.cbxGeneralShowSecurityWarnings.Text = "Show security warnings"
        Me.cbxGeneralShowSecurityWarnings.UseVisualStyleBackColor = True
        '
        'tbPuttygen
        '
        Me.tbPuttygen.Controls.Add(Me.GroupBox8)
        Me.tbPuttygen.Controls.Add(Me.btnPuttygenStart)
        Me.tbPuttygen.AutoScroll = True
        Me.tbPuttygen.Location = New System.Drawing.Point(4, 22)
        Me.tbPuttygen.Name = "tbPuttygen"
        Me.tbPuttygen.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPuttygen.Size = New System.Drawing.Size(1024, 560)
        Me.tbPuttygen.TabIndex = 8
        Me.tbPuttygen.Text = "PuTTYgen"
        Me.tbPuttygen.UseVisualStyleBackColor = True
        '
        'btnPuttygenStart
        '
        Me.btnPuttygenStart.Location = New System.Drawing.Point(6, 225)
        Me.btnPuttygenStart.Name = "btnPuttygenStart"
        Me.btnPuttygenStart.Size = New System.Drawing.Size(250, 23)
        Me.btnPuttygenStart.TabIndex = 1
        Me.btnPuttygenStart.Text = "Start PuTTYgen"
        Me.btnPuttygenStart.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblPuttygenExecState)
        Me.GroupBox8.Controls.Add(Me.txtboxPuttygenExec)
        Me.GroupBox8.Controls.Add(Me.btnPuttygenInstall)
        Me.GroupBox8.Controls.Add(Me.btnPuttygenDownload)
        Me.GroupBox8.Controls.Add(Me.cbxPuttygenCustomLocationEnabled)
        Me.GroupBox8.Controls.Add(Me.tbxPuttygenCustomLocation)
        Me.GroupBox8.Controls.Add(Me.btnPuttygenCustomLocation)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(250, 213)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "PuTTYgen"
        '
        'btnPuttygenCustomLocation
        '
        Me.btnPuttygenCustomLocation.Location = New System.Drawing.Point(6, 182)
        Me.btnPuttygenCustomLocation.Name = "btnPuttygenCustomLocation"
        Me.btnPuttygenCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.btnPuttygenCustomLocation.TabIndex = 6
        Me.btnPuttygenCustomLocation.Text = "Browse..."
        Me.btnPuttygenCustomLocation.UseVisualStyleBackColor = True
        '
        'tbxPuttygenCustomLocation
        '
        Me.tbxPuttygenCustomLocation.Location = New System.Drawing.Point(6, 155)
        Me.tbxPuttygenCustomLocation.Name = "tbxPuttygenCustomLocation"
        Me.tbxPuttygenCustomLocation.Size = New System.Drawing.Size(238, 23)
        Me.tbxPuttygenCustomLocation.TabIndex = 5
        '
        'cbxPuttygenCustomLocationEnabled
        '
        Me.cbxPuttygenCustomLocationEnabled.Location = New System.Drawing.Point(6, 128)
        Me.cbxPuttygenCustomLocationEnabled.Name = "cbxPuttygenCustomLocationEnabled"
        Me.cbxPuttygenCustomLocationEnabled.Size = New System.Drawing.Size(238, 23)
        Me.cbxPuttygenCustomLocationEnabled.TabIndex = 4
        Me.cbxPuttygenCustomLocationEnabled.Text = "Use custom location"
        Me.cbxPuttygenCustomLocationEnabled.UseVisualStyleBackColor = True
        '
        'btnPuttygenDownload
        '
        Me.btnPuttygenDownload.Location = New System.Drawing.Point(6, 101)
        Me.btnPuttygenDownload.Name = "btnPuttygenDownload"
        Me.btnPuttygenDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnPuttygenDownload.TabIndex = 3
        Me.btnPuttygenDownload.Text = "Download PuTTYgen"
        Me.btnPuttygenDownload.UseVisualStyleBackColor = True
        '
        'lblPuttygenExecState
        '
        Me.lblPuttygenExecState.Location = New System.Drawing.Point(6, 20)
        Me.lblPuttygenExecState.Name = "lblPuttygenExecState"
        Me.lblPuttygenExecState.Size = New System.Drawing.Size(238, 23)
        Me.lblPuttygenExecState.TabIndex = 0
        Me.lblPuttygenExecState.Text = "Status"
        '
        'txtboxPuttygenExec
        '
        Me.txtboxPuttygenExec.Location = New System.Drawing.Point(6, 47)
        Me.txtboxPuttygenExec.Name = "txtboxPuttygenExec"
        Me.txtboxPuttygenExec.Size = New System.Drawing.Size(238, 23)
        Me.txtboxPuttygenExec.TabIndex = 1
        '
        'btnPuttygenInstall
        '
        Me.btnPuttygenInstall.Location = New System.Drawing.Point(6, 74)
        Me.btnPuttygenInstall.Name = "btnPuttygenInstall"
        Me.btnPuttygenInstall.Size = New System.Drawing.Size(238, 23)
        Me.btnPuttygenInstall.TabIndex = 2
        Me.btnPuttygenInstall.Text = "Install..."
        Me.btnPuttygenInstall.UseVisualStyleBackColor = True
        '
        'cbGeneralCloseDetachedTerminalWindows
        '
        Me.cbGeneralCloseDetachedTerminalWindows.FormattingEnabled = True
        Me.cbGeneralCloseDetachedTerminalWindows.Location = New System.Drawing.Point(6, 412)
        Me.cbGeneralCloseDetachedTerminalWindows.Name = "cbGeneralCloseDetachedTerminalWindows"
        Me.cbGeneralCloseDetachedTerminalWindows.Size = New System.Drawing.Size(250, 23)
        Me.cbGeneralCloseDetachedTerminalWindows.TabIndex = 14
        '
        'gbTerminalTrustedCAs
        '
        Me.gbTerminalTrustedCAs.Controls.Add(Me.btnTerminalConfigureHostCas)
        Me.gbTerminalTrustedCAs.Location = New System.Drawing.Point(774, 90)
        Me.gbTerminalTrustedCAs.Name = "gbTerminalTrustedCAs"
        Me.gbTerminalTrustedCAs.Size = New System.Drawing.Size(250, 51)
        Me.gbTerminalTrustedCAs.TabIndex = 14
        Me.gbTerminalTrustedCAs.TabStop = False
        Me.gbTerminalTrustedCAs.Text = "Trusted host CAs"
        '
        'btnTerminalConfigureHostCas
        '
        Me.btnTerminalConfigureHostCas.Location = New System.Drawing.Point(6, 20)
        Me.btnTerminalConfigureHostCas.Name = "btnTerminalConfigureHostCas"
        Me.btnTerminalConfigureHostCas.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalConfigureHostCas.TabIndex = 0
        Me.btnTerminalConfigureHostCas.Text = "Configure host CAs..."
        Me.btnTerminalConfigureHostCas.UseVisualStyleBackColor = True
        '
        'txtboxCopyFilesAllParams
        '
        Me.txtboxCopyFilesAllParams.Location = New System.Drawing.Point(262, 122)
        Me.txtboxCopyFilesAllParams.Name = "txtboxCopyFilesAllParams"
        Me.txtboxCopyFilesAllParams.Size = New System.Drawing.Size(250, 23)
        Me.txtboxCopyFilesAllParams.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(262, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "All parameters:"
        '
        'cboCopyFilesUseTrustedHostCAsFromPuTTY
        '
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.Location = New System.Drawing.Point(6, 370)
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.Name = "cboCopyFilesUseTrustedHostCAsFromPuTTY"
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.TabIndex = 6
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.Text = "Use trusted host CAs from PuTTY"
        Me.cboCopyFilesUseTrustedHostCAsFromPuTTY.UseVisualStyleBackColor = True
        '
        'gbTerminalNoRemoteWinTitle
        '
        Me.gbTerminalNoRemoteWinTitle.Controls.Add(Me.rbTerminalRemoteWinTitle)
        Me.gbTerminalNoRemoteWinTitle.Controls.Add(Me.rbTerminalNoRemoteWinTitle)
        Me.gbTerminalNoRemoteWinTitle.Location = New System.Drawing.Point(518, 423)
        Me.gbTerminalNoRemoteWinTitle.Name = "gbTerminalNoRemoteWinTitle"
        Me.gbTerminalNoRemoteWinTitle.Size = New System.Drawing.Size(250, 78)
        Me.gbTerminalNoRemoteWinTitle.TabIndex = 12
        Me.gbTerminalNoRemoteWinTitle.TabStop = False
        Me.gbTerminalNoRemoteWinTitle.Text = "Window title"
        '
        'rbTerminalRemoteWinTitle
        '
        Me.rbTerminalRemoteWinTitle.Location = New System.Drawing.Point(6, 20)
        Me.rbTerminalRemoteWinTitle.Name = "rbTerminalRemoteWinTitle"
        Me.rbTerminalRemoteWinTitle.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalRemoteWinTitle.TabIndex = 0
        Me.rbTerminalRemoteWinTitle.Text = "Remote window title"
        Me.rbTerminalRemoteWinTitle.UseVisualStyleBackColor = True
        '
        'rbTerminalNoRemoteWinTitle
        '
        Me.rbTerminalNoRemoteWinTitle.Location = New System.Drawing.Point(6, 47)
        Me.rbTerminalNoRemoteWinTitle.Name = "rbTerminalNoRemoteWinTitle"
        Me.rbTerminalNoRemoteWinTitle.Size = New System.Drawing.Size(238, 23)
        Me.rbTerminalNoRemoteWinTitle.TabIndex = 1
        Me.rbTerminalNoRemoteWinTitle.Text = "No remote window title"
        Me.rbTerminalNoRemoteWinTitle.UseVisualStyleBackColor = True
        '
        'gbMiscLaunchTools
        '
        Me.gbMiscLaunchTools.Controls.Add(Me.cbxLaunchToolsPassSmallScriptsAsParam)
        Me.gbMiscLaunchTools.Controls.Add(Me.cbxLaunchToolsDontResetReturnVars)
        Me.gbMiscLaunchTools.Controls.Add(Me.cbxLaunchToolsUsePwshIfAvailable)
        Me.gbMiscLaunchTools.Location = New System.Drawing.Point(6, 204)
        Me.gbMiscLaunchTools.Name = "gbMiscLaunchTools"
        Me.gbMiscLaunchTools.Size = New System.Drawing.Size(250, 105)
        Me.gbMiscLaunchTools.TabIndex = 3
        Me.gbMiscLaunchTools.TabStop = False
        Me.gbMiscLaunchTools.Text = "Launch tools"
        '
        'cbxLaunchToolsPassSmallScriptsAsParam
        '
        Me.cbxLaunchToolsPassSmallScriptsAsParam.Location = New System.Drawing.Point(6, 20)
        Me.cbxLaunchToolsPassSmallScriptsAsParam.Name = "cbxLaunchToolsPassSmallScriptsAsParam"
        Me.cbxLaunchToolsPassSmallScriptsAsParam.Size = New System.Drawing.Size(238, 23)
        Me.cbxLaunchToolsPassSmallScriptsAsParam.TabIndex = 0
        Me.cbxLaunchToolsPassSmallScriptsAsParam.Text = "Pass small scripts as parameter"
        Me.cbxLaunchToolsPassSmallScriptsAsParam.UseVisualStyleBackColor = True
        '
        'cbxLaunchToolsDontResetReturnVars
        '
        Me.cbxLaunchToolsDontResetReturnVars.Location = New System.Drawing.Point(6, 47)
        Me.cbxLaunchToolsDontResetReturnVars.Name = "cbxLaunchToolsDontResetReturnVars"
        Me.cbxLaunchToolsDontResetReturnVars.Size = New System.Drawing.Size(238, 23)
        Me.cbxLaunchToolsDontResetReturnVars.TabIndex = 1
        Me.cbxLaunchToolsDontResetReturnVars.Text = "Don't reset return variables"
        Me.cbxLaunchToolsDontResetReturnVars.UseVisualStyleBackColor = True
        '
        'tbxGeneralCustomPuTTYWinTitle
        '
        Me.tbxGeneralCustomPuTTYWinTitle.Location = New System.Drawing.Point(262, 93)
        Me.tbxGeneralCustomPuTTYWinTitle.Name = "tbxGeneralCustomPuTTYWinTitle"
        Me.tbxGeneralCustomPuTTYWinTitle.Size = New System.Drawing.Size(250, 23)
        Me.tbxGeneralCustomPuTTYWinTitle.TabIndex = 22
        '
        'cbxGeneralSetCustomPuttyWinTitle
        '
        Me.cbxGeneralSetCustomPuttyWinTitle.Location = New System.Drawing.Point(262, 64)
        Me.cbxGeneralSetCustomPuttyWinTitle.Name = "cbxGeneralSetCustomPuttyWinTitle"
        Me.cbxGeneralSetCustomPuttyWinTitle.Size = New System.Drawing.Size(250, 23)
        Me.cbxGeneralSetCustomPuttyWinTitle.TabIndex = 21
        Me.cbxGeneralSetCustomPuttyWinTitle.Text = "Set custom PuTTY window title"
        Me.cbxGeneralSetCustomPuttyWinTitle.UseVisualStyleBackColor = True
        '
        'btnGeneralSetDefaultCustomPuTTYWindowTitle
        '
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.Location = New System.Drawing.Point(262, 122)
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.Name = "btnGeneralSetDefaultCustomPuTTYWindowTitle"
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.Size = New System.Drawing.Size(250, 23)
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.TabIndex = 23
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.Text = "Set default"
        Me.btnGeneralSetDefaultCustomPuTTYWindowTitle.UseVisualStyleBackColor = True
        '
        'cbGeneralConnectionConfigWindowLayout
        '
        Me.cbGeneralConnectionConfigWindowLayout.FormattingEnabled = True
        Me.cbGeneralConnectionConfigWindowLayout.Location = New System.Drawing.Point(262, 35)
        Me.cbGeneralConnectionConfigWindowLayout.Name = "cbGeneralConnectionConfigWindowLayout"
        Me.cbGeneralConnectionConfigWindowLayout.Size = New System.Drawing.Size(250, 23)
        Me.cbGeneralConnectionConfigWindowLayout.TabIndex = 20
        '
        'btnTerminalPuttyWstDownload
        '
        Me.btnTerminalPuttyWstDownload.Location = New System.Drawing.Point(6, 128)
        Me.btnTerminalPuttyWstDownload.Name = "btnTerminalPuttyWstDownload"
        Me.btnTerminalPuttyWstDownload.Size = New System.Drawing.Size(238, 23)
        Me.btnTerminalPuttyWstDownload.TabIndex = 4
        Me.btnTerminalPuttyWstDownload.Text = "Download PuTTY-WST"
        Me.btnTerminalPuttyWstDownload.UseVisualStyleBackColor = True
        '
        'cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY
        '
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Location = New System.Drawing.Point(6, 399)
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Name = "cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY"
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Size = New System.Drawing.Size(250, 23)
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.TabIndex = 7
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.Text = "Ignore trusted host CAs from PuTTY"
        Me.cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY.UseVisualStyleBackColor = True
        '
        'gbSysHotkeysShortcuts
        '
        Me.gbSysHotkeysShortcuts.Controls.Add(Me.cbxGeneralDisableFixForAltTab)
        Me.gbSysHotkeysShortcuts.Controls.Add(Me.cbxGeneralDisableFixForWinKey)
        Me.gbSysHotkeysShortcuts.Location = New System.Drawing.Point(262, 151)
        Me.gbSysHotkeysShortcuts.Name = "gbSysHotkeysShortcuts"
        Me.gbSysHotkeysShortcuts.Size = New System.Drawing.Size(250, 78)
        Me.gbSysHotkeysShortcuts.TabIndex = 24
        Me.gbSysHotkeysShortcuts.TabStop = False
        Me.gbSysHotkeysShortcuts.Text = "System hotkeys and shortcuts"
        '
        'cbxGeneralDisableFixForWinKey
        '
        Me.cbxGeneralDisableFixForWinKey.Location = New System.Drawing.Point(6, 47)
        Me.cbxGeneralDisableFixForWinKey.Name = "cbxGeneralDisableFixForWinKey"
        Me.cbxGeneralDisableFixForWinKey.Size = New System.Drawing.Size(238, 23)
        Me.cbxGeneralDisableFixForWinKey.TabIndex = 1
        Me.cbxGeneralDisableFixForWinKey.Text = "Disable fix for Win key"
        Me.cbxGeneralDisableFixForWinKey.UseVisualStyleBackColor = True
        '
        'cbxGeneralDisableFixForAltTab
        '
        Me.cbxGeneralDisableFixForAltTab.Location = New System.Drawing.Point(6, 20)
        Me.cbxGeneralDisableFixForAltTab.Name = "cbxGeneralDisableFixForAltTab"
        Me.cbxGeneralDisableFixForAltTab.Size = New System.Drawing.Size(238, 23)
        Me.cbxGeneralDisableFixForAltTab.TabIndex = 0
        Me.cbxGeneralDisableFixForAltTab.Text = "Disable fix for Alt+Tab"
        Me.cbxGeneralDisableFixForAltTab.UseVisualStyleBackColor = True
        '
        'cbxLaunchToolsUsePwshIfAvailable
        '
        Me.cbxLaunchToolsUsePwshIfAvailable.Location = New System.Drawing.Point(6, 74)
        Me.cbxLaunchToolsUsePwshIfAvailable.Name = "cbxLaunchToolsUsePwshIfAvailable"
        Me.cbxLaunchToolsUsePwshIfAvailable.Size = New System.Drawing.Size(238, 23)
        Me.cbxLaunchToolsUsePwshIfAvailable.TabIndex = 2
        Me.cbxLaunchToolsUsePwshIfAvailable.Text = "Use pwsh if available"
        Me.cbxLaunchToolsUsePwshIfAvailable.UseVisualStyleBackColor = True
        '
        'DataGridViewPasswordTextBoxColumn1
        '
        Me.DataGridViewPasswordTextBoxColumn1.HeaderText = "Value"
        Me.DataGridViewPasswordTextBoxColumn1.Name = "DataGridViewPasswordTextBoxColumn1"
        '
        'DataGridViewPasswordTextBoxColumn2
        '
        Me.DataGridViewPasswordTextBoxColumn2.HeaderText = "Value"
        Me.DataGridViewPasswordTextBoxColumn2.Name = "DataGridViewPasswordTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Private key file"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'column1
        '
        Me.column1.HeaderText = "Name"
        Me.column1.Name = "column1"
        '
        'column2
        '
        Me.column2.HeaderText = "Value"
        Me.column2.Name = "column2"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(774, 606)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(860, 606)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(946, 606)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(80, 23)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'PreferencesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1056, 642)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesForm"
        Me.Text = "Preferences"
        CType(Me.dgvConnectionsTemplVars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConnectionsHiddenTemplVars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPageantPrivKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSysHotkeysShortcuts.ResumeLayout(False)
        Me.gbSysHotkeysShortcuts.PerformLayout()
        Me.gbMiscLaunchTools.ResumeLayout(False)
        Me.gbMiscLaunchTools.PerformLayout()
        Me.gbTerminalNoRemoteWinTitle.ResumeLayout(False)
        Me.gbTerminalNoRemoteWinTitle.PerformLayout()
        Me.gbTerminalTrustedCAs.ResumeLayout(False)
        Me.gbTerminalTrustedCAs.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tbPuttygen.ResumeLayout(False)
        Me.tbPuttygen.PerformLayout()
        Me.gbMiscClusterMode.ResumeLayout(False)
        Me.gbMiscClusterMode.PerformLayout()
        Me.gbMiscSearch.ResumeLayout(False)
        Me.gbMiscSearch.PerformLayout()
        Me.gbMiscScriptRunner.ResumeLayout(False)
        Me.gbMiscScriptRunner.PerformLayout()
        Me.gbEnvColorMode.ResumeLayout(False)
        Me.gbEnvColorMode.PerformLayout()
        Me.gbTerminalCloseWindow.ResumeLayout(False)
        Me.gbTerminalCloseWindow.PerformLayout()
        Me.gbJumpServerMode.ResumeLayout(False)
        Me.gbJumpServerMode.PerformLayout()
        Me.gbX11Forwarding.ResumeLayout(False)
        Me.gbX11Forwarding.PerformLayout()
        Me.tpMisc.ResumeLayout(False)
        Me.tpMisc.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.rbScrollbarAlways.ResumeLayout(False)
        Me.rbScrollbarAlways.PerformLayout()
        Me.gbTCPKeepalives.ResumeLayout(False)
        Me.gbTCPKeepalives.PerformLayout()
        Me.gbJumpServerPlink.ResumeLayout(False)
        Me.gbJumpServerPlink.PerformLayout()
        Me.tpJumpServer.ResumeLayout(False)
        Me.tpJumpServer.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gbConnectionsSharedConnectionsFile.ResumeLayout(False)
        Me.gbConnectionsSharedConnectionsFile.PerformLayout()
        Me.tpConnections.ResumeLayout(False)
        Me.tpConnections.PerformLayout()
        Me.gbFont.ResumeLayout(False)
        Me.gbFont.PerformLayout()
        Me.gbTerminalTerminalType.ResumeLayout(False)
        Me.gbTerminalTerminalType.PerformLayout()
        Me.gbTerminalPutty.ResumeLayout(False)
        Me.gbTerminalPutty.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpXServer.ResumeLayout(False)
        Me.tpXServer.PerformLayout()
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.gbTerminalFontSize.ResumeLayout(False)
        Me.gbTerminalFontSize.PerformLayout()
        Me.gbTerminalCopyPaste.ResumeLayout(False)
        Me.gbTerminalCopyPaste.PerformLayout()
        Me.gbTerminalCursorType.ResumeLayout(False)
        Me.gbTerminalCursorType.PerformLayout()
        Me.gbTerminalCursorBehaviour.ResumeLayout(False)
        Me.gbTerminalCursorBehaviour.PerformLayout()
        Me.gbColorScheme.ResumeLayout(False)
        Me.gbColorScheme.PerformLayout()
        Me.tbCopyFiles.ResumeLayout(False)
        Me.tbCopyFiles.PerformLayout()
        Me.tpTerminal.ResumeLayout(False)
        Me.tpTerminal.PerformLayout()
        Me.tabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabControl1 As TabControl
    Friend WithEvents tpTerminal As TabPage
    Friend WithEvents tbCopyFiles As TabPage
    Friend WithEvents gbColorScheme As GroupBox
    Friend WithEvents gbTerminalCursorBehaviour As GroupBox
    Friend WithEvents rbTerminalCurBehavBlinkingButton As RadioButton
    Friend WithEvents rbTerminalCurBehavNoBlinkButton As RadioButton
    Friend WithEvents gbTerminalCursorType As GroupBox
    Friend WithEvents rbTerminalCurTypeUnderlineButton As RadioButton
    Friend WithEvents rbTerminalCurTypeBlockButton As RadioButton
    Friend WithEvents lblTerminalNote As Label
    Friend WithEvents btnTerminalResetSettings As Button
    Friend WithEvents gbTerminalCopyPaste As GroupBox
    Friend WithEvents rbTerminalCopyPasteRightMouseButton As RadioButton
    Friend WithEvents rbTerminalCopyPasteMiddleMouseButton As RadioButton
    Friend WithEvents gbTerminalFontSize As GroupBox
    Friend WithEvents lblTerminalRegistrySettings As Label
    Friend WithEvents cboCopyFilesRemotePathFromClipboard As CheckBox
    Friend WithEvents tpGeneral As TabPage
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents ofdCopyFilesWinSCP As OpenFileDialog
    Friend WithEvents cbxCloseWarnMultiple As CheckBox
    Friend WithEvents tpXServer As TabPage
    Friend WithEvents cbxXServerAutomaticStart As CheckBox
    Friend WithEvents lblXServerExecState As Label
    Friend WithEvents txtboxXServerExec As TextBox
    Friend WithEvents cbxGeneralCheckConfigOnExit As CheckBox
    Friend WithEvents cbxXServerCheckIfPresent As CheckBox
    Friend WithEvents cbxCopyFilesCheckIfPresent As CheckBox
    Friend WithEvents ofdXServerVcxsrv As OpenFileDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnCopyFilesWinSCPDownload As Button
    Friend WithEvents btnCopyFilesWinSCPInstall As Button
    Friend WithEvents txtboxCopyFilesWinSCPExec As TextBox
    Friend WithEvents lblCopyFilesWinSCPState As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnXServerDownload As Button
    Friend WithEvents btnXServerInstall As Button
    Friend WithEvents btnXServerStop As Button
    Friend WithEvents btnXServerStart As Button
    Friend WithEvents gbTerminalPutty As GroupBox
    Friend WithEvents btnTerminalPuttyDownload As Button
    Friend WithEvents btnTerminalPuttyInstall As Button
    Friend WithEvents txtboxTerminalPuttyExec As TextBox
    Friend WithEvents lblTerminalPuttyExecState As Label
    Friend WithEvents ofdTerminalPutty As OpenFileDialog
    Friend WithEvents gbTerminalTerminalType As GroupBox
    Friend WithEvents rbTerminalTerminalTypeXterm256 As RadioButton
    Friend WithEvents rbTerminalTerminalTypeXterm As RadioButton
    Friend WithEvents rbTerminalTerminalTypeLinux As RadioButton
    Friend WithEvents rbTerminalTerminalTypePutty256color As RadioButton
    Friend WithEvents rbTerminalTerminalTypePutty As RadioButton
    Friend WithEvents gbFont As GroupBox
    Friend WithEvents rbTerminalFontCustom As RadioButton
    Friend WithEvents rbTerminalFontConsolas As RadioButton
    Friend WithEvents txtboxCopyFilesCustomParams As TextBox
    Friend WithEvents cboCopyFilesAppendCustomParams As CheckBox
    Friend WithEvents cboCopyFilesUseCustomPathAsRemotePath As CheckBox
    Friend WithEvents cbxGeneralConRemotePathFromClipboard As CheckBox
    Friend WithEvents cbGeneralConRemotePathFromClipboard As ComboBox
    Friend WithEvents cbxGeneralUseDarkTabLayout As CheckBox
    Friend WithEvents cbxGeneralTabMiddleMouseButton As CheckBox
    Friend WithEvents cbxGeneralTileWindowsConuterClockwise As CheckBox
    Friend WithEvents cbxGeneralHideTaskbarInFullscreenMode As CheckBox
    Friend WithEvents tpConnections As TabPage
    Friend WithEvents gbConnectionsSharedConnectionsFile As GroupBox
    Friend WithEvents btnConnectionsLoadFromFileSystem As Button
    Friend WithEvents rbConnectionsLoadFromFileSystem As RadioButton
    Friend WithEvents txtboxConnectionsLoadFromFileSystem As TextBox
    Friend WithEvents cbxConnectionsLoadSharedConnections As CheckBox
    Friend WithEvents rbConnectionsLoadFromURL As RadioButton
    Friend WithEvents txtboxConnectionsLoadFromURL As TextBox
    Friend WithEvents ofdConnectionsSharedFile As OpenFileDialog
    Friend WithEvents btnConnectionsShowMP As Button
    Friend WithEvents txtboxConnectionsMP As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents btnPageantStart As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents btnPageantDownload As Button
    Friend WithEvents lblPageantExecState As Label
    Friend WithEvents txtboxPageantExec As TextBox
    Friend WithEvents btnPageantInstall As Button
    Friend WithEvents cbxPageantCheckIfPresent As CheckBox
    Friend WithEvents ofdPageant As OpenFileDialog
    Friend WithEvents btnPageantStop As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents ofdPageantPrivKey As OpenFileDialog
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPasswordTextBoxColumn1 As DataGridViewPasswordTextBoxColumn
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents rbPageantNoStart As RadioButton
    Friend WithEvents rbPageantStartStop As RadioButton
    Friend WithEvents rbPageantStartOnly As RadioButton
    Friend WithEvents btnPageantAddKey As Button
    Friend WithEvents dgvPageantPrivKeys As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn

    Friend WithEvents tpJumpServer As TabPage
    Friend WithEvents gbJumpServerPlink As GroupBox
    Friend WithEvents btnJumpServerPlinkDownload As Button
    Friend WithEvents lblJumpServerPuttyExecState As Label
    Friend WithEvents txtboxJumpServerPuttyExec As TextBox
    Friend WithEvents btnJumpServerPlinkInstall As Button
    Friend WithEvents ofdJumpServerPlink As OpenFileDialog
    Friend WithEvents cbxGeneralConnectionConfigWindowOnRightSide As CheckBox
    Friend WithEvents cbxGeneralConnectionTreeNodeMiddleMouseTriggerCopyFiles As CheckBox
    Friend WithEvents gbTCPKeepalives As GroupBox
    Friend WithEvents rbTerminalSendTCPKeepaliveFalse As RadioButton
    Friend WithEvents rbTerminalSendTCPKeepaliveTrue As RadioButton
    Friend WithEvents cbxGeneralEnableGracefulReconnectTab As CheckBox
    Friend WithEvents rbScrollbarAlways As GroupBox
    Friend WithEvents rbTerminalScrollbarKeepPos As RadioButton
    Friend WithEvents rbTerminalScrollbarAlwaysDown As RadioButton
    Friend WithEvents rbTerminalScrollbarIgnore As RadioButton
    Friend WithEvents rbTerminalTCPKeepalivesIgnore As RadioButton
    Friend WithEvents cbxGeneralActivateMultiInputOnStartup As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents dgvConnectionsTemplVars As DataGridView
    Friend WithEvents rbTerminalCopyPasteContextMenu As RadioButton
    Friend WithEvents cbGeneralTabMiddleMouse As ComboBox
    Friend WithEvents btnTerminalColorScheme As Button
    Friend WithEvents lbxTerminalColorSchemes As ComboBox
    Friend WithEvents cbxConnectionsShowInMenuBar As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents tpMisc As TabPage
    Friend WithEvents cboCopyFilesUsePasswordAsPassphrase As CheckBox
    Friend WithEvents dgvConnectionsHiddenTemplVars As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPasswordTextBoxColumn2 As DataGridViewPasswordTextBoxColumn
    Friend WithEvents column1 As DataGridViewTextBoxColumn
    Friend WithEvents column2 As DataGridViewTextBoxColumn
    Friend WithEvents cbxGeneralAllowVariablesGlobally As CheckBox
    Friend WithEvents tbxTerminalPuttyCustomLocation As TextBox
    Friend WithEvents cbxTerminalPuttyCustomLocationEnabled As CheckBox
    Friend WithEvents tbxCopyFilesWinscpCustomLocation As TextBox
    Friend WithEvents cbxCopyFilesCustomLocationEnabled As CheckBox
    Friend WithEvents tbxXServerVcxsrvCustomLocation As TextBox
    Friend WithEvents cbxXServerVcxsrvCustomLocationEnabled As CheckBox
    Friend WithEvents tbxPageantCustomLocation As TextBox
    Friend WithEvents cbxPageantCustomLocationEnabled As CheckBox
    Friend WithEvents tbxJumpServerPlinkCustomLocation As TextBox
    Friend WithEvents cbxJumpServerPlinkCustomLocationEnabled As CheckBox
    Friend WithEvents btnJumpServerPlinkCustomLocation As Button
    Friend WithEvents btnPageantCustomLocation As Button
    Friend WithEvents btnXServerCustomLocation As Button
    Friend WithEvents btnCopyFilesCustomLocation As Button
    Friend WithEvents btnTerminalPuttyCustomLocation As Button
    Friend WithEvents ofdTerminalPuttyCustomLocation As OpenFileDialog
    Friend WithEvents ofdCopyFilesCustomLocation As OpenFileDialog
    Friend WithEvents ofdXServerCustomLocation As OpenFileDialog
    Friend WithEvents ofdPageantCustomLocation As OpenFileDialog
    Friend WithEvents ofdJumpServerPlinkCustomLocation As OpenFileDialog
    Friend WithEvents Label4 As Label
    Friend WithEvents tbxXServerArguments As TextBox
    Friend WithEvents btnXServerSetDefaultArguments As Button
    Friend WithEvents btnCopyFilesSetDefaultParameters As Button
    Friend WithEvents btnConnectionsDownloadOptions As Button
    Friend WithEvents cbxGeneralReplaceChocolateyShims As CheckBox
    Friend WithEvents gbX11Forwarding As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbTerminalXDisplayLocation As TextBox
    Friend WithEvents tbxXserverDisplayLocation As TextBox
    Friend WithEvents cbxXServerUseXDisplayLocationFromTerminal As CheckBox
    Friend WithEvents btnApply As Button
    Friend WithEvents cbxGeneralFollowTabsInConnectionsWindow As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tbTerminalFontsize As TextBox
    Friend WithEvents cbxGeneralEnableReattachingTerminalWindows As CheckBox
    Friend WithEvents cboCopyFilesJumpSeverUseNativeTunnelFeature As CheckBox
    Friend WithEvents gbJumpServerMode As GroupBox
    Friend WithEvents rbTerminalJumpServerModeUsePlink As RadioButton
    Friend WithEvents rbTerminalJumpServerModeUseSSHProxy As RadioButton
    Friend WithEvents cboPageantAppendCustomParamsEnabled As CheckBox
    Friend WithEvents txtboxPageantCustomParams As TextBox
    Friend WithEvents gbTerminalCloseWindow As GroupBox
    Friend WithEvents rbTerminalCloseWindowOnCleanExit As RadioButton
    Friend WithEvents rbTerminalCloseWindowNever As RadioButton
    Friend WithEvents gbEnvColorMode As GroupBox
    Friend WithEvents rbTerminalEnvColorMode3 As RadioButton
    Friend WithEvents rbTerminalEnvColorMode2 As RadioButton
    Friend WithEvents rbTerminalEnvColorMode1 As RadioButton
    Friend WithEvents lbTerminalFontCustom As ListBox
    Friend WithEvents cbxGeneralEnableValidateConfiguration As CheckBox
    Friend WithEvents gbMiscScriptRunner As GroupBox
    Friend WithEvents gbMiscSearch As GroupBox
    Friend WithEvents gbMiscClusterMode As GroupBox
    Friend WithEvents cbxClusterModeHideAfterOpen As CheckBox
    Friend WithEvents cbxClusterModeDontCloseTabsAutomatically As CheckBox
    Friend WithEvents cbxScriptRunnerEnablePTYAllocation As CheckBox
    Friend WithEvents cbxSearchRememberLastTriggeredConnection As CheckBox
    Friend WithEvents cbxGeneralShowSecurityWarnings As CheckBox
    Friend WithEvents tbPuttygen As TabPage
    Friend WithEvents btnPuttygenStart As Button
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents btnPuttygenCustomLocation As Button
    Friend WithEvents tbxPuttygenCustomLocation As TextBox
    Friend WithEvents cbxPuttygenCustomLocationEnabled As CheckBox
    Friend WithEvents btnPuttygenDownload As Button
    Friend WithEvents lblPuttygenExecState As Label
    Friend WithEvents txtboxPuttygenExec As TextBox
    Friend WithEvents btnPuttygenInstall As Button
    Friend WithEvents ofdPuttygenCustomLocation As OpenFileDialog
    Friend WithEvents cbGeneralCloseDetachedTerminalWindows As ComboBox
    Friend WithEvents gbTerminalTrustedCAs As GroupBox
    Friend WithEvents btnTerminalConfigureHostCas As Button
    Friend WithEvents txtboxCopyFilesAllParams As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboCopyFilesUseTrustedHostCAsFromPuTTY As CheckBox
    Friend WithEvents gbTerminalNoRemoteWinTitle As GroupBox
    Friend WithEvents rbTerminalRemoteWinTitle As RadioButton
    Friend WithEvents rbTerminalNoRemoteWinTitle As RadioButton
    Friend WithEvents gbMiscLaunchTools As GroupBox
    Friend WithEvents cbxLaunchToolsPassSmallScriptsAsParam As CheckBox
    Friend WithEvents cbxLaunchToolsDontResetReturnVars As CheckBox
    Friend WithEvents tbxGeneralCustomPuTTYWinTitle As TextBox
    Friend WithEvents cbxGeneralSetCustomPuttyWinTitle As CheckBox
    Friend WithEvents btnGeneralSetDefaultCustomPuTTYWindowTitle As Button
    Friend WithEvents cbGeneralConnectionConfigWindowLayout As ComboBox
    Friend WithEvents btnTerminalPuttyWstDownload As Button
    Friend WithEvents cboCopyFilesIgnoreUseTrustedHostCAsFromPuTTY As CheckBox
    Friend WithEvents gbSysHotkeysShortcuts As GroupBox
    Friend WithEvents cbxGeneralDisableFixForWinKey As CheckBox
    Friend WithEvents cbxGeneralDisableFixForAltTab As CheckBox
    Friend WithEvents cbxLaunchToolsUsePwshIfAvailable As CheckBox
End Class
