<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickConnectMoreSettingsForm
    Inherits WinSSHTerm.BaseForm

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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.tbxCDescription = New System.Windows.Forms.TextBox()
        Me.lblEnvColor = New System.Windows.Forms.Label()
        Me.tbxCEnvcolor = New System.Windows.Forms.TextBox()
        Me.tbxCCmdlineargs = New System.Windows.Forms.TextBox()
        Me.lblCmdLineArgs = New System.Windows.Forms.Label()
        Me.lblLoginCmds = New System.Windows.Forms.Label()
        Me.tbxCLogincmds = New System.Windows.Forms.TextBox()
        Me.lblLoginDir = New System.Windows.Forms.Label()
        Me.tbxCLogindir = New System.Windows.Forms.TextBox()
        Me.gbConnection = New System.Windows.Forms.GroupBox()
        Me.lblLaunchToolOpts = New System.Windows.Forms.Label()
        Me.tbxLaunchToolOpts = New System.Windows.Forms.TextBox()
        Me.lblLogicalHost = New System.Windows.Forms.Label()
        Me.tbxCLogicalHost = New System.Windows.Forms.TextBox()
        Me.btnLaunchTool = New System.Windows.Forms.Button()
        Me.lblLaunchToolVars = New System.Windows.Forms.Label()
        Me.tbxLaunchToolVars = New System.Windows.Forms.TextBox()
        Me.lblLaunchToolB64 = New System.Windows.Forms.Label()
        Me.tbxLaunchToolB64 = New System.Windows.Forms.TextBox()
        Me.lblLaunchTool = New System.Windows.Forms.Label()
        Me.tbxLaunchTool = New System.Windows.Forms.TextBox()
        Me.lblCustomType = New System.Windows.Forms.Label()
        Me.tbxCCustomType = New System.Windows.Forms.TextBox()
        Me.lblCustomId = New System.Windows.Forms.Label()
        Me.tbxCCustomId = New System.Windows.Forms.TextBox()
        Me.gbSession = New System.Windows.Forms.GroupBox()
        Me.cbxSConnection = New System.Windows.Forms.ComboBox()
        Me.lblSConnection = New System.Windows.Forms.Label()
        Me.lblSCustom = New System.Windows.Forms.Label()
        Me.cbxScrollbar = New System.Windows.Forms.ComboBox()
        Me.tbxSCustom = New System.Windows.Forms.TextBox()
        Me.lblSScrollbar = New System.Windows.Forms.Label()
        Me.cbxSX11forward = New System.Windows.Forms.ComboBox()
        Me.lblX11Forward = New System.Windows.Forms.Label()
        Me.cbxSTcpkeepalive = New System.Windows.Forms.ComboBox()
        Me.btnSOpenLogFile = New System.Windows.Forms.Button()
        Me.cbxSLogging = New System.Windows.Forms.ComboBox()
        Me.cbxSTerminaltype = New System.Windows.Forms.ComboBox()
        Me.cbxSAgentforward = New System.Windows.Forms.ComboBox()
        Me.lblSAgentforward = New System.Windows.Forms.Label()
        Me.lblSTerminalType = New System.Windows.Forms.Label()
        Me.lblSTcpkeepalive = New System.Windows.Forms.Label()
        Me.lblSLogging = New System.Windows.Forms.Label()
        Me.lblSLogfile = New System.Windows.Forms.Label()
        Me.tbxSLogfile = New System.Windows.Forms.TextBox()
        Me.lblCFLoglevel = New System.Windows.Forms.Label()
        Me.lblCFLogfile = New System.Windows.Forms.Label()
        Me.tbxCFLogfile = New System.Windows.Forms.TextBox()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.cbxCFProtocol = New System.Windows.Forms.ComboBox()
        Me.gbCopyFiles = New System.Windows.Forms.GroupBox()
        Me.lblCfSftpPort = New System.Windows.Forms.Label()
        Me.btnCFOpenLogFile = New System.Windows.Forms.Button()
        Me.tbxCFSftpPort = New System.Windows.Forms.TextBox()
        Me.cbxCFLogLevel = New System.Windows.Forms.ComboBox()
        Me.ofdCFLogFile = New System.Windows.Forms.OpenFileDialog()
        Me.ofdSLogFile = New System.Windows.Forms.OpenFileDialog()
        Me.ofdLaunchTool = New System.Windows.Forms.OpenFileDialog()
        Me.gbConnection.SuspendLayout()
        Me.gbSession.SuspendLayout()
        Me.gbCopyFiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(12, 488)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 128
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(633, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 129
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(18, 250)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(75, 16)
        Me.lblDescription.TabIndex = 56
        Me.lblDescription.Text = "Description:"
        '
        'tbxCDescription
        '
        Me.tbxCDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCDescription.Location = New System.Drawing.Point(100, 244)
        Me.tbxCDescription.Name = "tbxCDescription"
        Me.tbxCDescription.Size = New System.Drawing.Size(239, 26)
        Me.tbxCDescription.TabIndex = 107
        '
        'lblEnvColor
        '
        Me.lblEnvColor.AutoSize = True
        Me.lblEnvColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnvColor.Location = New System.Drawing.Point(28, 121)
        Me.lblEnvColor.Name = "lblEnvColor"
        Me.lblEnvColor.Size = New System.Drawing.Size(65, 16)
        Me.lblEnvColor.TabIndex = 53
        Me.lblEnvColor.Text = "EnvColor:"
        '
        'tbxCEnvcolor
        '
        Me.tbxCEnvcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCEnvcolor.Location = New System.Drawing.Point(100, 115)
        Me.tbxCEnvcolor.Name = "tbxCEnvcolor"
        Me.tbxCEnvcolor.Size = New System.Drawing.Size(239, 26)
        Me.tbxCEnvcolor.TabIndex = 103
        '
        'tbxCCmdlineargs
        '
        Me.tbxCCmdlineargs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCCmdlineargs.Location = New System.Drawing.Point(100, 83)
        Me.tbxCCmdlineargs.Name = "tbxCCmdlineargs"
        Me.tbxCCmdlineargs.Size = New System.Drawing.Size(239, 26)
        Me.tbxCCmdlineargs.TabIndex = 102
        '
        'lblCmdLineArgs
        '
        Me.lblCmdLineArgs.AutoSize = True
        Me.lblCmdLineArgs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCmdLineArgs.Location = New System.Drawing.Point(2, 89)
        Me.lblCmdLineArgs.Name = "lblCmdLineArgs"
        Me.lblCmdLineArgs.Size = New System.Drawing.Size(91, 16)
        Me.lblCmdLineArgs.TabIndex = 51
        Me.lblCmdLineArgs.Text = "CmdLineArgs:"
        '
        'lblLoginCmds
        '
        Me.lblLoginCmds.AutoSize = True
        Me.lblLoginCmds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginCmds.Location = New System.Drawing.Point(15, 57)
        Me.lblLoginCmds.Name = "lblLoginCmds"
        Me.lblLoginCmds.Size = New System.Drawing.Size(78, 16)
        Me.lblLoginCmds.TabIndex = 50
        Me.lblLoginCmds.Text = "LoginCmds:"
        '
        'tbxCLogincmds
        '
        Me.tbxCLogincmds.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCLogincmds.Location = New System.Drawing.Point(100, 51)
        Me.tbxCLogincmds.Name = "tbxCLogincmds"
        Me.tbxCLogincmds.Size = New System.Drawing.Size(239, 26)
        Me.tbxCLogincmds.TabIndex = 101
        '
        'lblLoginDir
        '
        Me.lblLoginDir.AutoSize = True
        Me.lblLoginDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoginDir.Location = New System.Drawing.Point(33, 26)
        Me.lblLoginDir.Name = "lblLoginDir"
        Me.lblLoginDir.Size = New System.Drawing.Size(60, 16)
        Me.lblLoginDir.TabIndex = 48
        Me.lblLoginDir.Text = "LoginDir:"
        '
        'tbxCLogindir
        '
        Me.tbxCLogindir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCLogindir.Location = New System.Drawing.Point(100, 20)
        Me.tbxCLogindir.Name = "tbxCLogindir"
        Me.tbxCLogindir.Size = New System.Drawing.Size(239, 26)
        Me.tbxCLogindir.TabIndex = 100
        '
        'gbConnection
        '
        Me.gbConnection.Controls.Add(Me.lblLaunchToolOpts)
        Me.gbConnection.Controls.Add(Me.tbxLaunchToolOpts)
        Me.gbConnection.Controls.Add(Me.lblLogicalHost)
        Me.gbConnection.Controls.Add(Me.tbxCLogicalHost)
        Me.gbConnection.Controls.Add(Me.btnLaunchTool)
        Me.gbConnection.Controls.Add(Me.lblLaunchToolVars)
        Me.gbConnection.Controls.Add(Me.tbxLaunchToolVars)
        Me.gbConnection.Controls.Add(Me.lblLaunchToolB64)
        Me.gbConnection.Controls.Add(Me.tbxLaunchToolB64)
        Me.gbConnection.Controls.Add(Me.lblLaunchTool)
        Me.gbConnection.Controls.Add(Me.tbxLaunchTool)
        Me.gbConnection.Controls.Add(Me.lblCustomType)
        Me.gbConnection.Controls.Add(Me.tbxCCustomType)
        Me.gbConnection.Controls.Add(Me.lblCustomId)
        Me.gbConnection.Controls.Add(Me.tbxCCustomId)
        Me.gbConnection.Controls.Add(Me.lblLoginDir)
        Me.gbConnection.Controls.Add(Me.tbxCLogindir)
        Me.gbConnection.Controls.Add(Me.tbxCLogincmds)
        Me.gbConnection.Controls.Add(Me.lblLoginCmds)
        Me.gbConnection.Controls.Add(Me.lblDescription)
        Me.gbConnection.Controls.Add(Me.lblCmdLineArgs)
        Me.gbConnection.Controls.Add(Me.tbxCDescription)
        Me.gbConnection.Controls.Add(Me.tbxCCmdlineargs)
        Me.gbConnection.Controls.Add(Me.lblEnvColor)
        Me.gbConnection.Controls.Add(Me.tbxCEnvcolor)
        Me.gbConnection.Location = New System.Drawing.Point(12, 12)
        Me.gbConnection.Name = "gbConnection"
        Me.gbConnection.Size = New System.Drawing.Size(345, 411)
        Me.gbConnection.TabIndex = 61
        Me.gbConnection.TabStop = False
        Me.gbConnection.Text = "Connection"
        '
        'lblLaunchToolOpts
        '
        Me.lblLaunchToolOpts.AutoSize = True
        Me.lblLaunchToolOpts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaunchToolOpts.Location = New System.Drawing.Point(16, 378)
        Me.lblLaunchToolOpts.Name = "lblLaunchToolOpts"
        Me.lblLaunchToolOpts.Size = New System.Drawing.Size(77, 16)
        Me.lblLaunchToolOpts.TabIndex = 72
        Me.lblLaunchToolOpts.Text = "LaunchToolOpts:"
        '
        'tbxLaunchToolOpts
        '
        Me.tbxLaunchToolOpts.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaunchToolOpts.Location = New System.Drawing.Point(100, 372)
        Me.tbxLaunchToolOpts.Name = "tbxLaunchToolOpts"
        Me.tbxLaunchToolOpts.Size = New System.Drawing.Size(239, 26)
        Me.tbxLaunchToolOpts.TabIndex = 112
        '
        'lblLogicalHost
        '
        Me.lblLogicalHost.AutoSize = True
        Me.lblLogicalHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogicalHost.Location = New System.Drawing.Point(11, 153)
        Me.lblLogicalHost.Name = "lblLogicalHost"
        Me.lblLogicalHost.Size = New System.Drawing.Size(82, 16)
        Me.lblLogicalHost.TabIndex = 70
        Me.lblLogicalHost.Text = "Logicalhost:"
        '
        'tbxCLogicalHost
        '
        Me.tbxCLogicalHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCLogicalHost.Location = New System.Drawing.Point(100, 147)
        Me.tbxCLogicalHost.Name = "tbxCLogicalHost"
        Me.tbxCLogicalHost.Size = New System.Drawing.Size(239, 26)
        Me.tbxCLogicalHost.TabIndex = 104
        '
        'btnLaunchTool
        '
        Me.btnLaunchTool.Location = New System.Drawing.Point(100, 277)
        Me.btnLaunchTool.Name = "btnLaunchTool"
        Me.btnLaunchTool.Size = New System.Drawing.Size(31, 23)
        Me.btnLaunchTool.TabIndex = 108
        Me.btnLaunchTool.Text = "..."
        Me.btnLaunchTool.UseVisualStyleBackColor = True
        '
        'lblLaunchToolVars
        '
        Me.lblLaunchToolVars.AutoSize = True
        Me.lblLaunchToolVars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaunchToolVars.Location = New System.Drawing.Point(16, 346)
        Me.lblLaunchToolVars.Name = "lblLaunchToolVars"
        Me.lblLaunchToolVars.Size = New System.Drawing.Size(77, 16)
        Me.lblLaunchToolVars.TabIndex = 66
        Me.lblLaunchToolVars.Text = "LaunchToolVars:"
        '
        'tbxLaunchToolVars
        '
        Me.tbxLaunchToolVars.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaunchToolVars.Location = New System.Drawing.Point(100, 340)
        Me.tbxLaunchToolVars.Name = "tbxLaunchToolVars"
        Me.tbxLaunchToolVars.Size = New System.Drawing.Size(239, 26)
        Me.tbxLaunchToolVars.TabIndex = 111
        '
        'lblLaunchToolB64
        '
        Me.lblLaunchToolB64.AutoSize = True
        Me.lblLaunchToolB64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaunchToolB64.Location = New System.Drawing.Point(-2, 314)
        Me.lblLaunchToolB64.Name = "lblLaunchToolB64"
        Me.lblLaunchToolB64.Size = New System.Drawing.Size(95, 16)
        Me.lblLaunchToolB64.TabIndex = 64
        Me.lblLaunchToolB64.Text = "LaunchToolB64:"
        '
        'tbxLaunchToolB64
        '
        Me.tbxLaunchToolB64.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaunchToolB64.Location = New System.Drawing.Point(100, 308)
        Me.tbxLaunchToolB64.Name = "tbxLaunchToolB64"
        Me.tbxLaunchToolB64.Size = New System.Drawing.Size(239, 26)
        Me.tbxLaunchToolB64.TabIndex = 110
        '
        'lblLaunchTool
        '
        Me.lblLaunchTool.AutoSize = True
        Me.lblLaunchTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaunchTool.Location = New System.Drawing.Point(12, 282)
        Me.lblLaunchTool.Name = "lblLaunchTool"
        Me.lblLaunchTool.Size = New System.Drawing.Size(71, 16)
        Me.lblLaunchTool.TabIndex = 62
        Me.lblLaunchTool.Text = "LaunchTool:"
        '
        'tbxLaunchTool
        '
        Me.tbxLaunchTool.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxLaunchTool.Location = New System.Drawing.Point(137, 276)
        Me.tbxLaunchTool.Name = "tbxLaunchTool"
        Me.tbxLaunchTool.Size = New System.Drawing.Size(202, 26)
        Me.tbxLaunchTool.TabIndex = 109
        '
        'lblCustomType
        '
        Me.lblCustomType.AutoSize = True
        Me.lblCustomType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomType.Location = New System.Drawing.Point(6, 218)
        Me.lblCustomType.Name = "lblCustomType"
        Me.lblCustomType.Size = New System.Drawing.Size(87, 16)
        Me.lblCustomType.TabIndex = 60
        Me.lblCustomType.Text = "CustomType:"
        '
        'tbxCCustomType
        '
        Me.tbxCCustomType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCCustomType.Location = New System.Drawing.Point(100, 212)
        Me.tbxCCustomType.Name = "tbxCCustomType"
        Me.tbxCCustomType.Size = New System.Drawing.Size(239, 26)
        Me.tbxCCustomType.TabIndex = 106
        '
        'lblCustomId
        '
        Me.lblCustomId.AutoSize = True
        Me.lblCustomId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomId.Location = New System.Drawing.Point(27, 185)
        Me.lblCustomId.Name = "lblCustomId"
        Me.lblCustomId.Size = New System.Drawing.Size(66, 16)
        Me.lblCustomId.TabIndex = 58
        Me.lblCustomId.Text = "CustomID:"
        '
        'tbxCCustomId
        '
        Me.tbxCCustomId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCCustomId.Location = New System.Drawing.Point(100, 179)
        Me.tbxCCustomId.Name = "tbxCCustomId"
        Me.tbxCCustomId.Size = New System.Drawing.Size(239, 26)
        Me.tbxCCustomId.TabIndex = 105
        '
        'gbSession
        '
        Me.gbSession.Controls.Add(Me.cbxSConnection)
        Me.gbSession.Controls.Add(Me.lblSConnection)
        Me.gbSession.Controls.Add(Me.lblSCustom)
        Me.gbSession.Controls.Add(Me.cbxScrollbar)
        Me.gbSession.Controls.Add(Me.tbxSCustom)
        Me.gbSession.Controls.Add(Me.lblSScrollbar)
        Me.gbSession.Controls.Add(Me.cbxSX11forward)
        Me.gbSession.Controls.Add(Me.lblX11Forward)
        Me.gbSession.Controls.Add(Me.cbxSTcpkeepalive)
        Me.gbSession.Controls.Add(Me.btnSOpenLogFile)
        Me.gbSession.Controls.Add(Me.cbxSLogging)
        Me.gbSession.Controls.Add(Me.cbxSTerminaltype)
        Me.gbSession.Controls.Add(Me.cbxSAgentforward)
        Me.gbSession.Controls.Add(Me.lblSAgentforward)
        Me.gbSession.Controls.Add(Me.lblSTerminalType)
        Me.gbSession.Controls.Add(Me.lblSTcpkeepalive)
        Me.gbSession.Controls.Add(Me.lblSLogging)
        Me.gbSession.Controls.Add(Me.lblSLogfile)
        Me.gbSession.Controls.Add(Me.tbxSLogfile)
        Me.gbSession.Location = New System.Drawing.Point(363, 12)
        Me.gbSession.Name = "gbSession"
        Me.gbSession.Size = New System.Drawing.Size(345, 311)
        Me.gbSession.TabIndex = 62
        Me.gbSession.TabStop = False
        Me.gbSession.Text = "Session"
        '
        'cbxSConnection
        '
        Me.cbxSConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSConnection.FormattingEnabled = True
        Me.cbxSConnection.Location = New System.Drawing.Point(111, 273)
        Me.cbxSConnection.Name = "cbxSConnection"
        Me.cbxSConnection.Size = New System.Drawing.Size(229, 28)
        Me.cbxSConnection.TabIndex = 122
        '
        'lblSConnection
        '
        Me.lblSConnection.AutoSize = True
        Me.lblSConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSConnection.Location = New System.Drawing.Point(30, 280)
        Me.lblSConnection.Name = "lblSConnection"
        Me.lblSConnection.Size = New System.Drawing.Size(74, 16)
        Me.lblSConnection.TabIndex = 67
        Me.lblSConnection.Text = "Connection"
        '
        'lblSCustom
        '
        Me.lblSCustom.AutoSize = True
        Me.lblSCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSCustom.Location = New System.Drawing.Point(13, 248)
        Me.lblSCustom.Name = "lblSCustom"
        Me.lblSCustom.Size = New System.Drawing.Size(91, 16)
        Me.lblSCustom.TabIndex = 58
        Me.lblSCustom.Text = "CustomSes:"
        '
        'cbxScrollbar
        '
        Me.cbxScrollbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxScrollbar.FormattingEnabled = True
        Me.cbxScrollbar.Location = New System.Drawing.Point(111, 210)
        Me.cbxScrollbar.Name = "cbxScrollbar"
        Me.cbxScrollbar.Size = New System.Drawing.Size(229, 28)
        Me.cbxScrollbar.TabIndex = 120
        '
        'tbxSCustom
        '
        Me.tbxSCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSCustom.Location = New System.Drawing.Point(111, 243)
        Me.tbxSCustom.Name = "tbxSCustom"
        Me.tbxSCustom.Size = New System.Drawing.Size(230, 26)
        Me.tbxSCustom.TabIndex = 121
        '
        'lblSScrollbar
        '
        Me.lblSScrollbar.AutoSize = True
        Me.lblSScrollbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSScrollbar.Location = New System.Drawing.Point(40, 217)
        Me.lblSScrollbar.Name = "lblSScrollbar"
        Me.lblSScrollbar.Size = New System.Drawing.Size(61, 16)
        Me.lblSScrollbar.TabIndex = 65
        Me.lblSScrollbar.Text = "Scrollbar:"
        '
        'cbxSX11forward
        '
        Me.cbxSX11forward.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSX11forward.FormattingEnabled = True
        Me.cbxSX11forward.Location = New System.Drawing.Point(111, 178)
        Me.cbxSX11forward.Name = "cbxSX11forward"
        Me.cbxSX11forward.Size = New System.Drawing.Size(229, 28)
        Me.cbxSX11forward.TabIndex = 119
        '
        'lblX11Forward
        '
        Me.lblX11Forward.AutoSize = True
        Me.lblX11Forward.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX11Forward.Location = New System.Drawing.Point(20, 184)
        Me.lblX11Forward.Name = "lblX11Forward"
        Me.lblX11Forward.Size = New System.Drawing.Size(81, 16)
        Me.lblX11Forward.TabIndex = 63
        Me.lblX11Forward.Text = "X11Forward:"
        '
        'cbxSTcpkeepalive
        '
        Me.cbxSTcpkeepalive.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSTcpkeepalive.FormattingEnabled = True
        Me.cbxSTcpkeepalive.Location = New System.Drawing.Point(110, 146)
        Me.cbxSTcpkeepalive.Name = "cbxSTcpkeepalive"
        Me.cbxSTcpkeepalive.Size = New System.Drawing.Size(229, 28)
        Me.cbxSTcpkeepalive.TabIndex = 118
        '
        'btnSOpenLogFile
        '
        Me.btnSOpenLogFile.Location = New System.Drawing.Point(110, 117)
        Me.btnSOpenLogFile.Name = "btnSOpenLogFile"
        Me.btnSOpenLogFile.Size = New System.Drawing.Size(31, 23)
        Me.btnSOpenLogFile.TabIndex = 116
        Me.btnSOpenLogFile.Text = "..."
        Me.btnSOpenLogFile.UseVisualStyleBackColor = True
        '
        'cbxSLogging
        '
        Me.cbxSLogging.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSLogging.FormattingEnabled = True
        Me.cbxSLogging.Location = New System.Drawing.Point(110, 83)
        Me.cbxSLogging.Name = "cbxSLogging"
        Me.cbxSLogging.Size = New System.Drawing.Size(229, 28)
        Me.cbxSLogging.TabIndex = 115
        '
        'cbxSTerminaltype
        '
        Me.cbxSTerminaltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSTerminaltype.FormattingEnabled = True
        Me.cbxSTerminaltype.Location = New System.Drawing.Point(110, 51)
        Me.cbxSTerminaltype.Name = "cbxSTerminaltype"
        Me.cbxSTerminaltype.Size = New System.Drawing.Size(229, 28)
        Me.cbxSTerminaltype.TabIndex = 114
        '
        'cbxSAgentforward
        '
        Me.cbxSAgentforward.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxSAgentforward.FormattingEnabled = True
        Me.cbxSAgentforward.Location = New System.Drawing.Point(110, 20)
        Me.cbxSAgentforward.Name = "cbxSAgentforward"
        Me.cbxSAgentforward.Size = New System.Drawing.Size(229, 28)
        Me.cbxSAgentforward.TabIndex = 113
        '
        'lblSAgentforward
        '
        Me.lblSAgentforward.AutoSize = True
        Me.lblSAgentforward.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAgentforward.Location = New System.Drawing.Point(12, 26)
        Me.lblSAgentforward.Name = "lblSAgentforward"
        Me.lblSAgentforward.Size = New System.Drawing.Size(89, 16)
        Me.lblSAgentforward.TabIndex = 48
        Me.lblSAgentforward.Text = "Agentforward:"
        '
        'lblSTerminalType
        '
        Me.lblSTerminalType.AutoSize = True
        Me.lblSTerminalType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTerminalType.Location = New System.Drawing.Point(8, 57)
        Me.lblSTerminalType.Name = "lblSTerminalType"
        Me.lblSTerminalType.Size = New System.Drawing.Size(95, 16)
        Me.lblSTerminalType.TabIndex = 50
        Me.lblSTerminalType.Text = "TerminalType:"
        '
        'lblSTcpkeepalive
        '
        Me.lblSTcpkeepalive.AutoSize = True
        Me.lblSTcpkeepalive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTcpkeepalive.Location = New System.Drawing.Point(7, 153)
        Me.lblSTcpkeepalive.Name = "lblSTcpkeepalive"
        Me.lblSTcpkeepalive.Size = New System.Drawing.Size(96, 16)
        Me.lblSTcpkeepalive.TabIndex = 56
        Me.lblSTcpkeepalive.Text = "TCPKA:"
        '
        'lblSLogging
        '
        Me.lblSLogging.AutoSize = True
        Me.lblSLogging.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLogging.Location = New System.Drawing.Point(45, 89)
        Me.lblSLogging.Name = "lblSLogging"
        Me.lblSLogging.Size = New System.Drawing.Size(56, 16)
        Me.lblSLogging.TabIndex = 51
        Me.lblSLogging.Text = "Logging:"
        '
        'lblSLogfile
        '
        Me.lblSLogfile.AutoSize = True
        Me.lblSLogfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLogfile.Location = New System.Drawing.Point(51, 120)
        Me.lblSLogfile.Name = "lblSLogfile"
        Me.lblSLogfile.Size = New System.Drawing.Size(50, 16)
        Me.lblSLogfile.TabIndex = 53
        Me.lblSLogfile.Text = "Logfile:"
        '
        'tbxSLogfile
        '
        Me.tbxSLogfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSLogfile.Location = New System.Drawing.Point(147, 115)
        Me.tbxSLogfile.Name = "tbxSLogfile"
        Me.tbxSLogfile.Size = New System.Drawing.Size(193, 26)
        Me.tbxSLogfile.TabIndex = 117
        '
        'lblCFLoglevel
        '
        Me.lblCFLoglevel.AutoSize = True
        Me.lblCFLoglevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCFLoglevel.Location = New System.Drawing.Point(28, 123)
        Me.lblCFLoglevel.Name = "lblCFLoglevel"
        Me.lblCFLoglevel.Size = New System.Drawing.Size(62, 16)
        Me.lblCFLoglevel.TabIndex = 51
        Me.lblCFLoglevel.Text = "Log level:"
        '
        'lblCFLogfile
        '
        Me.lblCFLogfile.AutoSize = True
        Me.lblCFLogfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCFLogfile.Location = New System.Drawing.Point(40, 92)
        Me.lblCFLogfile.Name = "lblCFLogfile"
        Me.lblCFLogfile.Size = New System.Drawing.Size(50, 16)
        Me.lblCFLogfile.TabIndex = 50
        Me.lblCFLogfile.Text = "Logfile:"
        '
        'tbxCFLogfile
        '
        Me.tbxCFLogfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCFLogfile.Location = New System.Drawing.Point(137, 86)
        Me.tbxCFLogfile.Name = "tbxCFLogfile"
        Me.tbxCFLogfile.Size = New System.Drawing.Size(202, 26)
        Me.tbxCFLogfile.TabIndex = 126
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProtocol.Location = New System.Drawing.Point(33, 26)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(57, 16)
        Me.lblProtocol.TabIndex = 48
        Me.lblProtocol.Text = "Protocol:"
        '
        'cbxCFProtocol
        '
        Me.cbxCFProtocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxCFProtocol.FormattingEnabled = True
        Me.cbxCFProtocol.Location = New System.Drawing.Point(100, 20)
        Me.cbxCFProtocol.Name = "cbxCFProtocol"
        Me.cbxCFProtocol.Size = New System.Drawing.Size(239, 28)
        Me.cbxCFProtocol.TabIndex = 123
        '
        'gbCopyFiles
        '
        Me.gbCopyFiles.Controls.Add(Me.lblCfSftpPort)
        Me.gbCopyFiles.Controls.Add(Me.btnCFOpenLogFile)
        Me.gbCopyFiles.Controls.Add(Me.tbxCFSftpPort)
        Me.gbCopyFiles.Controls.Add(Me.cbxCFLogLevel)
        Me.gbCopyFiles.Controls.Add(Me.cbxCFProtocol)
        Me.gbCopyFiles.Controls.Add(Me.lblProtocol)
        Me.gbCopyFiles.Controls.Add(Me.tbxCFLogfile)
        Me.gbCopyFiles.Controls.Add(Me.lblCFLogfile)
        Me.gbCopyFiles.Controls.Add(Me.lblCFLoglevel)
        Me.gbCopyFiles.Location = New System.Drawing.Point(363, 329)
        Me.gbCopyFiles.Name = "gbCopyFiles"
        Me.gbCopyFiles.Size = New System.Drawing.Size(345, 153)
        Me.gbCopyFiles.TabIndex = 62
        Me.gbCopyFiles.TabStop = False
        Me.gbCopyFiles.Text = "Copy Files"
        '
        'lblCfSftpPort
        '
        Me.lblCfSftpPort.AutoSize = True
        Me.lblCfSftpPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCfSftpPort.Location = New System.Drawing.Point(27, 60)
        Me.lblCfSftpPort.Name = "lblCfSftpPort"
        Me.lblCfSftpPort.Size = New System.Drawing.Size(63, 16)
        Me.lblCfSftpPort.TabIndex = 58
        Me.lblCfSftpPort.Text = "SftpPort:"
        '
        'btnCFOpenLogFile
        '
        Me.btnCFOpenLogFile.Location = New System.Drawing.Point(100, 88)
        Me.btnCFOpenLogFile.Name = "btnCFOpenLogFile"
        Me.btnCFOpenLogFile.Size = New System.Drawing.Size(31, 23)
        Me.btnCFOpenLogFile.TabIndex = 125
        Me.btnCFOpenLogFile.Text = "..."
        Me.btnCFOpenLogFile.UseVisualStyleBackColor = True
        '
        'tbxCFSftpPort
        '
        Me.tbxCFSftpPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCFSftpPort.Location = New System.Drawing.Point(100, 54)
        Me.tbxCFSftpPort.Name = "tbxCFSftpPort"
        Me.tbxCFSftpPort.Size = New System.Drawing.Size(239, 26)
        Me.tbxCFSftpPort.TabIndex = 124
        '
        'cbxCFLogLevel
        '
        Me.cbxCFLogLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.cbxCFLogLevel.FormattingEnabled = True
        Me.cbxCFLogLevel.Location = New System.Drawing.Point(100, 117)
        Me.cbxCFLogLevel.Name = "cbxCFLogLevel"
        Me.cbxCFLogLevel.Size = New System.Drawing.Size(239, 28)
        Me.cbxCFLogLevel.TabIndex = 127
        '
        'QuickConnectMoreSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 522)
        Me.Controls.Add(Me.gbSession)
        Me.Controls.Add(Me.gbCopyFiles)
        Me.Controls.Add(Me.gbConnection)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Consolas", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuickConnectMoreSettingsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Quick-Connect"
        Me.gbConnection.ResumeLayout(False)
        Me.gbConnection.PerformLayout()
        Me.gbSession.ResumeLayout(False)
        Me.gbSession.PerformLayout()
        Me.gbCopyFiles.ResumeLayout(False)
        Me.gbCopyFiles.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnReset As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents lblDescription As Label
    Friend WithEvents tbxCDescription As TextBox
    Friend WithEvents lblEnvColor As Label
    Friend WithEvents tbxCEnvcolor As TextBox
    Friend WithEvents tbxCCmdlineargs As TextBox
    Friend WithEvents lblCmdLineArgs As Label
    Friend WithEvents lblLoginCmds As Label
    Friend WithEvents tbxCLogincmds As TextBox
    Friend WithEvents lblLoginDir As Label
    Friend WithEvents tbxCLogindir As TextBox
    Friend WithEvents gbConnection As GroupBox
    Friend WithEvents gbSession As GroupBox
    Friend WithEvents lblSAgentforward As Label
    Friend WithEvents lblSTerminalType As Label
    Friend WithEvents lblSTcpkeepalive As Label
    Friend WithEvents lblSLogging As Label
    Friend WithEvents lblSLogfile As Label
    Friend WithEvents tbxSLogfile As TextBox
    Friend WithEvents lblCFLoglevel As Label
    Friend WithEvents lblCFLogfile As Label
    Friend WithEvents tbxCFLogfile As TextBox
    Friend WithEvents lblProtocol As Label
    Friend WithEvents cbxCFProtocol As ComboBox
    Friend WithEvents gbCopyFiles As GroupBox
    Friend WithEvents cbxCFLogLevel As ComboBox
    Friend WithEvents btnCFOpenLogFile As Button
    Friend WithEvents cbxSAgentforward As ComboBox
    Friend WithEvents cbxSTerminaltype As ComboBox
    Friend WithEvents btnSOpenLogFile As Button
    Friend WithEvents cbxSLogging As ComboBox
    Friend WithEvents cbxSTcpkeepalive As ComboBox
    Friend WithEvents cbxSConnection As ComboBox
    Friend WithEvents lblSConnection As Label
    Friend WithEvents lblSCustom As Label
    Friend WithEvents cbxScrollbar As ComboBox
    Friend WithEvents tbxSCustom As TextBox
    Friend WithEvents lblSScrollbar As Label
    Friend WithEvents cbxSX11forward As ComboBox
    Friend WithEvents lblX11Forward As Label
    Friend WithEvents ofdCFLogFile As OpenFileDialog
    Friend WithEvents ofdSLogFile As OpenFileDialog
    Friend WithEvents lblCfSftpPort As Label
    Friend WithEvents tbxCFSftpPort As TextBox
    Friend WithEvents lblCustomType As Label
    Friend WithEvents tbxCCustomType As TextBox
    Friend WithEvents lblCustomId As Label
    Friend WithEvents tbxCCustomId As TextBox
    Friend WithEvents lblLaunchToolVars As Label
    Friend WithEvents tbxLaunchToolVars As TextBox
    Friend WithEvents lblLaunchToolB64 As Label
    Friend WithEvents tbxLaunchToolB64 As TextBox
    Friend WithEvents lblLaunchTool As Label
    Friend WithEvents tbxLaunchTool As TextBox
    Friend WithEvents btnLaunchTool As Button
    Friend WithEvents ofdLaunchTool As OpenFileDialog
    Friend WithEvents lblLogicalHost As Label
    Friend WithEvents tbxCLogicalHost As TextBox
    Friend WithEvents lblLaunchToolOpts As Label
    Friend WithEvents tbxLaunchToolOpts As TextBox
End Class
