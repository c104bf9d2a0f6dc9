<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class QuickConnectForm
    Inherits BaseForm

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
        btnCopyFiles = New System.Windows.Forms.Button()
        gbOpenInWindow = New System.Windows.Forms.GroupBox()
        rbPanelGeneralSon = New System.Windows.Forms.RadioButton()
        rbPanelGeneral = New System.Windows.Forms.RadioButton()
        rbPanelAdmiral = New System.Windows.Forms.RadioButton()
        rbPanelAdmiralSon = New System.Windows.Forms.RadioButton()
        btnOpen = New System.Windows.Forms.Button()
        btnClose = New System.Windows.Forms.Button()
        tbxHost = New System.Windows.Forms.TextBox()
        lblHost = New System.Windows.Forms.Label()
        lblUser = New System.Windows.Forms.Label()
        tbxUser = New System.Windows.Forms.TextBox()
        tbxPort = New System.Windows.Forms.TextBox()
        lblPort = New System.Windows.Forms.Label()
        lblPassword = New System.Windows.Forms.Label()
        tbxPassword = New System.Windows.Forms.TextBox()
        lblPrivateKey = New System.Windows.Forms.Label()
        tbxPrivateKey = New System.Windows.Forms.TextBox()
        btnReset = New System.Windows.Forms.Button()
        ofdPrivateKey = New System.Windows.Forms.OpenFileDialog()
        btnOpenPrivateKey = New System.Windows.Forms.Button()
        btnConfigureJumpServer = New System.Windows.Forms.Button()
        cbxUseJumpServer = New System.Windows.Forms.CheckBox()
        btnMoreSettings = New System.Windows.Forms.Button()
        cbxName = New System.Windows.Forms.CheckBox()
        tbxName = New System.Windows.Forms.TextBox()
        btnCheckAccess = New System.Windows.Forms.Button()
        btnPersist = New System.Windows.Forms.Button()
        btnOpenCertificate = New System.Windows.Forms.Button()
        lblCertificate = New System.Windows.Forms.Label()
        tbxCertificate = New System.Windows.Forms.TextBox()
        ofdCertificate = New System.Windows.Forms.OpenFileDialog()
        cbLaunchToolInternal = New System.Windows.Forms.ComboBox()
        lblLaunchToolInternal = New System.Windows.Forms.Label()
        gbOpenInWindow.SuspendLayout()
        SuspendLayout()
        ' 
        ' btnCopyFiles
        ' 
        btnCopyFiles.Image = My.Resources.copy_26x26
        btnCopyFiles.Location = New System.Drawing.Point(551, 85)
        btnCopyFiles.Name = "btnCopyFiles"
        btnCopyFiles.Size = New System.Drawing.Size(26, 26)
        btnCopyFiles.TabIndex = 111
        btnCopyFiles.UseVisualStyleBackColor = True
        ' 
        ' gbOpenInWindow
        ' 
        gbOpenInWindow.Controls.Add(rbPanelGeneralSon)
        gbOpenInWindow.Controls.Add(rbPanelGeneral)
        gbOpenInWindow.Controls.Add(rbPanelAdmiral)
        gbOpenInWindow.Controls.Add(rbPanelAdmiralSon)
        gbOpenInWindow.Location = New System.Drawing.Point(429, 12)
        gbOpenInWindow.Name = "gbOpenInWindow"
        gbOpenInWindow.Size = New System.Drawing.Size(148, 37)
        gbOpenInWindow.TabIndex = 102
        gbOpenInWindow.TabStop = False
        gbOpenInWindow.Text = "Open In"
        ' 
        ' rbPanelGeneralSon
        ' 
        rbPanelGeneralSon.AutoSize = True
        rbPanelGeneralSon.Location = New System.Drawing.Point(113, 14)
        rbPanelGeneralSon.Name = "rbPanelGeneralSon"
        rbPanelGeneralSon.Size = New System.Drawing.Size(31, 17)
        rbPanelGeneralSon.TabIndex = 13
        rbPanelGeneralSon.TabStop = True
        rbPanelGeneralSon.Text = "1:1"
        rbPanelGeneralSon.UseVisualStyleBackColor = True
        ' 
        ' rbPanelGeneral
        ' 
        rbPanelGeneral.AutoSize = True
        rbPanelGeneral.Location = New System.Drawing.Point(11, 14)
        rbPanelGeneral.Name = "rbPanelGeneral"
        rbPanelGeneral.Size = New System.Drawing.Size(31, 17)
        rbPanelGeneral.TabIndex = 10
        rbPanelGeneral.TabStop = True
        rbPanelGeneral.Text = "1:n"
        rbPanelGeneral.UseVisualStyleBackColor = True
        ' 
        ' rbPanelAdmiral
        ' 
        rbPanelAdmiral.AutoSize = True
        rbPanelAdmiral.Location = New System.Drawing.Point(45, 14)
        rbPanelAdmiral.Name = "rbPanelAdmiral"
        rbPanelAdmiral.Size = New System.Drawing.Size(31, 17)
        rbPanelAdmiral.TabIndex = 11
        rbPanelAdmiral.TabStop = True
        rbPanelAdmiral.Text = "m:n"
        rbPanelAdmiral.UseVisualStyleBackColor = True
        ' 
        ' rbPanelAdmiralSon
        ' 
        rbPanelAdmiralSon.AutoSize = True
        rbPanelAdmiralSon.Location = New System.Drawing.Point(79, 14)
        rbPanelAdmiralSon.Name = "rbPanelAdmiralSon"
        rbPanelAdmiralSon.Size = New System.Drawing.Size(31, 17)
        rbPanelAdmiralSon.TabIndex = 12
        rbPanelAdmiralSon.TabStop = True
        rbPanelAdmiralSon.Text = "m:1"
        rbPanelAdmiralSon.UseVisualStyleBackColor = True
        ' 
        ' btnOpen
        ' 
        btnOpen.Image = My.Resources._26x26
        btnOpen.Location = New System.Drawing.Point(551, 54)
        btnOpen.Name = "btnOpen"
        btnOpen.Size = New System.Drawing.Size(26, 26)
        btnOpen.TabIndex = 106
        btnOpen.UseVisualStyleBackColor = True
        ' 
        ' btnClose
        ' 
        btnClose.Location = New System.Drawing.Point(497, 156)
        btnClose.Name = "btnClose"
        btnClose.Size = New System.Drawing.Size(80, 23)
        btnClose.TabIndex = 122
        btnClose.Text = "Close"
        btnClose.UseVisualStyleBackColor = True
        ' 
        ' tbxHost
        ' 
        tbxHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxHost.Location = New System.Drawing.Point(78, 22)
        tbxHost.Name = "tbxHost"
        tbxHost.Size = New System.Drawing.Size(345, 26)
        tbxHost.TabIndex = 101
        ' 
        ' lblHost
        ' 
        lblHost.AutoSize = True
        lblHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblHost.Location = New System.Drawing.Point(20, 28)
        lblHost.Name = "lblHost"
        lblHost.Size = New System.Drawing.Size(51, 16)
        lblHost.TabIndex = 26
        lblHost.Text = "Hostname"
        ' 
        ' lblUser
        ' 
        lblUser.AutoSize = True
        lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblUser.Location = New System.Drawing.Point(35, 60)
        lblUser.Name = "lblUser"
        lblUser.Size = New System.Drawing.Size(36, 16)
        lblUser.TabIndex = 28
        lblUser.Text = "User"
        ' 
        ' tbxUser
        ' 
        tbxUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxUser.Location = New System.Drawing.Point(78, 54)
        tbxUser.Name = "tbxUser"
        tbxUser.Size = New System.Drawing.Size(145, 26)
        tbxUser.TabIndex = 103
        ' 
        ' tbxPort
        ' 
        tbxPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxPort.Location = New System.Drawing.Point(485, 54)
        tbxPort.Name = "tbxPort"
        tbxPort.Size = New System.Drawing.Size(60, 26)
        tbxPort.TabIndex = 105
        ' 
        ' lblPort
        ' 
        lblPort.AutoSize = True
        lblPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblPort.Location = New System.Drawing.Point(447, 59)
        lblPort.Name = "lblPort"
        lblPort.Size = New System.Drawing.Size(31, 16)
        lblPort.TabIndex = 30
        lblPort.Text = "Port"
        ' 
        ' lblPassword
        ' 
        lblPassword.AutoSize = True
        lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblPassword.Location = New System.Drawing.Point(229, 60)
        lblPassword.Name = "lblPassword"
        lblPassword.Size = New System.Drawing.Size(67, 16)
        lblPassword.TabIndex = 32
        lblPassword.Text = "Password"
        ' 
        ' tbxPassword
        ' 
        tbxPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxPassword.Location = New System.Drawing.Point(303, 54)
        tbxPassword.Name = "tbxPassword"
        tbxPassword.Size = New System.Drawing.Size(138, 26)
        tbxPassword.TabIndex = 104
        ' 
        ' lblPrivateKey
        ' 
        lblPrivateKey.AutoSize = True
        lblPrivateKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblPrivateKey.Location = New System.Drawing.Point(12, 90)
        lblPrivateKey.Name = "lblPrivateKey"
        lblPrivateKey.Size = New System.Drawing.Size(59, 16)
        lblPrivateKey.TabIndex = 35
        lblPrivateKey.Text = "Pub. Key"
        ' 
        ' tbxPrivateKey
        ' 
        tbxPrivateKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxPrivateKey.Location = New System.Drawing.Point(117, 86)
        tbxPrivateKey.Name = "tbxPrivateKey"
        tbxPrivateKey.Size = New System.Drawing.Size(156, 26)
        tbxPrivateKey.TabIndex = 108
        ' 
        ' btnReset
        ' 
        btnReset.Location = New System.Drawing.Point(153, 156)
        btnReset.Name = "btnReset"
        btnReset.Size = New System.Drawing.Size(56, 23)
        btnReset.TabIndex = 118
        btnReset.Text = "Reset"
        btnReset.UseVisualStyleBackColor = True
        ' 
        ' ofdPrivateKey
        ' 
        ofdPrivateKey.FileName = "openFileDialog1"
        ' 
        ' btnOpenPrivateKey
        ' 
        btnOpenPrivateKey.Location = New System.Drawing.Point(78, 87)
        btnOpenPrivateKey.Name = "btnOpenPrivateKey"
        btnOpenPrivateKey.Size = New System.Drawing.Size(33, 23)
        btnOpenPrivateKey.TabIndex = 107
        btnOpenPrivateKey.Text = "..."
        btnOpenPrivateKey.UseVisualStyleBackColor = True
        ' 
        ' btnConfigureJumpServer
        ' 
        btnConfigureJumpServer.Location = New System.Drawing.Point(234, 122)
        btnConfigureJumpServer.Name = "btnConfigureJumpServer"
        btnConfigureJumpServer.Size = New System.Drawing.Size(70, 23)
        btnConfigureJumpServer.TabIndex = 114
        btnConfigureJumpServer.Text = "Options"
        btnConfigureJumpServer.UseVisualStyleBackColor = True
        ' 
        ' cbxUseJumpServer
        ' 
        cbxUseJumpServer.AutoSize = True
        cbxUseJumpServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F)
        cbxUseJumpServer.Location = New System.Drawing.Point(129, 124)
        cbxUseJumpServer.Name = "cbxUseJumpServer"
        cbxUseJumpServer.Size = New System.Drawing.Size(98, 20)
        cbxUseJumpServer.TabIndex = 113
        cbxUseJumpServer.Text = "Jump Server"
        cbxUseJumpServer.UseVisualStyleBackColor = True
        ' 
        ' btnMoreSettings
        ' 
        btnMoreSettings.Location = New System.Drawing.Point(378, 156)
        btnMoreSettings.Name = "btnMoreSettings"
        btnMoreSettings.Size = New System.Drawing.Size(113, 23)
        btnMoreSettings.TabIndex = 121
        btnMoreSettings.Text = "More Settings"
        btnMoreSettings.UseVisualStyleBackColor = True
        ' 
        ' cbxName
        ' 
        cbxName.AutoSize = True
        cbxName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F)
        cbxName.Location = New System.Drawing.Point(330, 124)
        cbxName.Name = "cbxName"
        cbxName.Size = New System.Drawing.Size(63, 20)
        cbxName.TabIndex = 115
        cbxName.Text = "Name"
        cbxName.UseVisualStyleBackColor = True
        ' 
        ' tbxName
        ' 
        tbxName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxName.Location = New System.Drawing.Point(400, 119)
        tbxName.Name = "tbxName"
        tbxName.Size = New System.Drawing.Size(145, 26)
        tbxName.TabIndex = 116
        ' 
        ' btnCheckAccess
        ' 
        btnCheckAccess.Location = New System.Drawing.Point(215, 156)
        btnCheckAccess.Name = "btnCheckAccess"
        btnCheckAccess.Size = New System.Drawing.Size(89, 23)
        btnCheckAccess.TabIndex = 119
        btnCheckAccess.Text = "Check Access"
        btnCheckAccess.UseVisualStyleBackColor = True
        ' 
        ' btnPersist
        ' 
        btnPersist.Location = New System.Drawing.Point(310, 156)
        btnPersist.Name = "btnPersist"
        btnPersist.Size = New System.Drawing.Size(62, 23)
        btnPersist.TabIndex = 120
        btnPersist.Text = "Persist"
        btnPersist.UseVisualStyleBackColor = True
        ' 
        ' btnOpenCertificate
        ' 
        btnOpenCertificate.Location = New System.Drawing.Point(345, 87)
        btnOpenCertificate.Name = "btnOpenCertificate"
        btnOpenCertificate.Size = New System.Drawing.Size(33, 23)
        btnOpenCertificate.TabIndex = 109
        btnOpenCertificate.Text = "..."
        btnOpenCertificate.UseVisualStyleBackColor = True
        ' 
        ' lblCertificate
        ' 
        lblCertificate.AutoSize = True
        lblCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblCertificate.Location = New System.Drawing.Point(279, 90)
        lblCertificate.Name = "lblCertificate"
        lblCertificate.Size = New System.Drawing.Size(66, 16)
        lblCertificate.TabIndex = 46
        lblCertificate.Text = "Certificate"
        ' 
        ' tbxCertificate
        ' 
        tbxCertificate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        tbxCertificate.Location = New System.Drawing.Point(384, 86)
        tbxCertificate.Name = "tbxCertificate"
        tbxCertificate.Size = New System.Drawing.Size(161, 26)
        tbxCertificate.TabIndex = 110
        ' 
        ' cbLaunchToolInternal
        ' 
        cbLaunchToolInternal.Font = New System.Drawing.Font("Segoe UI", 8F)
        cbLaunchToolInternal.FormattingEnabled = True
        cbLaunchToolInternal.Location = New System.Drawing.Point(12, 158)
        cbLaunchToolInternal.Name = "cbLaunchToolInternal"
        cbLaunchToolInternal.Size = New System.Drawing.Size(135, 21)
        cbLaunchToolInternal.TabIndex = 112
        ' 
        ' lblLaunchToolInternal
        ' 
        lblLaunchToolInternal.AutoSize = True
        lblLaunchToolInternal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8F)
        lblLaunchToolInternal.Location = New System.Drawing.Point(9, 142)
        lblLaunchToolInternal.Name = "lblLaunchToolInternal"
        lblLaunchToolInternal.Size = New System.Drawing.Size(67, 13)
        lblLaunchToolInternal.TabIndex = 50
        lblLaunchToolInternal.Text = "LaunchTool"
        ' 
        ' QuickConnectForm
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(589, 187)
        Controls.Add(lblLaunchToolInternal)
        Controls.Add(cbLaunchToolInternal)
        Controls.Add(tbxCertificate)
        Controls.Add(btnOpenCertificate)
        Controls.Add(lblCertificate)
        Controls.Add(btnPersist)
        Controls.Add(btnCheckAccess)
        Controls.Add(tbxName)
        Controls.Add(cbxName)
        Controls.Add(btnMoreSettings)
        Controls.Add(cbxUseJumpServer)
        Controls.Add(btnConfigureJumpServer)
        Controls.Add(btnOpenPrivateKey)
        Controls.Add(btnReset)
        Controls.Add(lblPrivateKey)
        Controls.Add(tbxPrivateKey)
        Controls.Add(tbxPassword)
        Controls.Add(lblPassword)
        Controls.Add(lblPort)
        Controls.Add(tbxPort)
        Controls.Add(lblUser)
        Controls.Add(tbxUser)
        Controls.Add(lblHost)
        Controls.Add(btnCopyFiles)
        Controls.Add(gbOpenInWindow)
        Controls.Add(btnOpen)
        Controls.Add(btnClose)
        Controls.Add(tbxHost)
        Font = New System.Drawing.Font("Segoe UI", 8F)
        Name = "QuickConnectForm"
        Text = "QuickConnectForm"
        gbOpenInWindow.ResumeLayout(False)
        gbOpenInWindow.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents btnCopyFiles As System.Windows.Forms.Button
    Friend WithEvents gbOpenInWindow As System.Windows.Forms.GroupBox
    Friend WithEvents rbPanelGeneralSon As System.Windows.Forms.RadioButton
    Friend WithEvents rbPanelGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents rbPanelAdmiral As System.Windows.Forms.RadioButton
    Friend WithEvents rbPanelAdmiralSon As System.Windows.Forms.RadioButton
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tbxHost As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents tbxUser As System.Windows.Forms.TextBox
    Friend WithEvents tbxPort As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents tbxPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPrivateKey As System.Windows.Forms.Label
    Friend WithEvents tbxPrivateKey As System.Windows.Forms.TextBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents ofdPrivateKey As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpenPrivateKey As System.Windows.Forms.Button
    Friend WithEvents btnConfigureJumpServer As System.Windows.Forms.Button
    Friend WithEvents cbxUseJumpServer As System.Windows.Forms.CheckBox
    Friend WithEvents btnMoreSettings As System.Windows.Forms.Button
    Friend WithEvents cbxName As System.Windows.Forms.CheckBox
    Friend WithEvents tbxName As System.Windows.Forms.TextBox
    Friend WithEvents btnCheckAccess As System.Windows.Forms.Button
    Friend WithEvents btnPersist As System.Windows.Forms.Button
    Friend WithEvents btnOpenCertificate As System.Windows.Forms.Button
    Friend WithEvents lblCertificate As System.Windows.Forms.Label
    Friend WithEvents tbxCertificate As System.Windows.Forms.TextBox
    Friend WithEvents ofdCertificate As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbLaunchToolInternal As System.Windows.Forms.ComboBox
    Friend WithEvents lblLaunchToolInternal As System.Windows.Forms.Label
End Class
