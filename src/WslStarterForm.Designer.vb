<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WslStarterForm
    Inherits WinSSHTerm.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbxOutput = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbxListenAddress = New System.Windows.Forms.TextBox()
        Me.tbxPort = New System.Windows.Forms.TextBox()
        Me.tbxUsername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbxPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRunStartup = New System.Windows.Forms.Button()
        Me.cbxRunOnStartup = New System.Windows.Forms.CheckBox()
        Me.btnRunSetup = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpenGithubUrl = New System.Windows.Forms.Button()
        Me.cbxAutoCloseStartupWindow = New System.Windows.Forms.CheckBox()
        Me.btnValidateXml = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnRunInstall = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tbxOutput
        '
        Me.tbxOutput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxOutput.Font = New System.Drawing.Font(mylang.Lang1.LanguageInstance.Settings_CopyQDir(), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxOutput.Location = New System.Drawing.Point(12, 12)
        Me.tbxOutput.Multiline = True
        Me.tbxOutput.Name = mylang.Lang1.LanguageInstance.Settings_CopyWslStarterXml()
        Me.tbxOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxOutput.Size = New System.Drawing.Size(776, 299)
        Me.tbxOutput.TabIndex = 3
        Me.tbxOutput.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 368)
        Me.Label1.Name = mylang.Lang1.LanguageInstance.WslStarterForm_Label1_Name()
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = mylang.Lang1.LanguageInstance.WslStarterForm_Label1_Text()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 394)
        Me.Label2.Name = mylang.Lang1.LanguageInstance.WslStarterForm_Label2_Name()
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = mylang.Lang1.LanguageInstance.StartupLogForm_Label2_Text()
        '
        'tbxListenAddress
        '
        Me.tbxListenAddress.Location = New System.Drawing.Point(88, 365)
        Me.tbxListenAddress.Name = mylang.Lang1.LanguageInstance.WslStarterForm_tbxListenAddress_Text()
        Me.tbxListenAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbxListenAddress.TabIndex = 6
        '
        'tbxPort
        '
        Me.tbxPort.Location = New System.Drawing.Point(88, 391)
        Me.tbxPort.Name = mylang.Lang1.LanguageInstance.WslStarterForm_tbxPort_Text()
        Me.tbxPort.Size = New System.Drawing.Size(100, 20)
        Me.tbxPort.TabIndex = 7
        '
        'tbxUsername
        '
        Me.tbxUsername.Location = New System.Drawing.Point(88, 417)
        Me.tbxUsername.Name = mylang.Lang1.LanguageInstance.WslStarterForm_tbxUsername_Text()
        Me.tbxUsername.Size = New System.Drawing.Size(100, 20)
        Me.tbxUsername.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 420)
        Me.Label3.Name = mylang.Lang1.LanguageInstance.Label3_Text()
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = mylang.Lang1.LanguageInstance.PasswordForm_lblPassword_Text()
        '
        'tbxPassword
        '
        Me.tbxPassword.Location = New System.Drawing.Point(88, 443)
        Me.tbxPassword.Name = mylang.Lang1.LanguageInstance.WslStarterForm_tbxPassword_Text()
        Me.tbxPassword.Size = New System.Drawing.Size(100, 20)
        Me.tbxPassword.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 446)
        Me.Label4.Name = mylang.Lang1.LanguageInstance.Label4_Name()
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = mylang.Lang1.LanguageInstance.Label4_Text()
        '
        'btnRunStartup
        '
        Me.btnRunStartup.Location = New System.Drawing.Point(686, 317)
        Me.btnRunStartup.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunStartup_Name()
        Me.btnRunStartup.Size = New System.Drawing.Size(102, 23)
        Me.btnRunStartup.TabIndex = 12
        Me.btnRunStartup.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunStartup_Text()
        Me.btnRunStartup.UseVisualStyleBackColor = True
        '
        'cbxRunOnStartup
        '
        Me.cbxRunOnStartup.AutoSize = True
        Me.cbxRunOnStartup.Location = New System.Drawing.Point(12, 321)
        Me.cbxRunOnStartup.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnInstallInWSL_Text()
        Me.cbxRunOnStartup.Size = New System.Drawing.Size(176, 17)
        Me.cbxRunOnStartup.TabIndex = 13
        Me.cbxRunOnStartup.Text = mylang.Lang1.LanguageInstance.WslStarterForm_cbxRunOnStartup_Text()
        Me.cbxRunOnStartup.UseVisualStyleBackColor = True
        '
        'btnRunSetup
        '
        Me.btnRunSetup.Location = New System.Drawing.Point(578, 317)
        Me.btnRunSetup.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunSetup_Name()
        Me.btnRunSetup.Size = New System.Drawing.Size(102, 23)
        Me.btnRunSetup.TabIndex = 15
        Me.btnRunSetup.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunSetup_Text()
        Me.btnRunSetup.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(713, 479)
        Me.btnClose.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnClose_Name()
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnClose_Text()
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOpenGithubUrl
        '
        Me.btnOpenGithubUrl.Location = New System.Drawing.Point(578, 479)
        Me.btnOpenGithubUrl.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnOpenGithubUrl_Name()
        Me.btnOpenGithubUrl.Size = New System.Drawing.Size(129, 23)
        Me.btnOpenGithubUrl.TabIndex = 18
        Me.btnOpenGithubUrl.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnOpenGithubUrl_Text()
        Me.btnOpenGithubUrl.UseVisualStyleBackColor = True
        '
        'cbxAutoCloseStartupWindow
        '
        Me.cbxAutoCloseStartupWindow.AutoSize = True
        Me.cbxAutoCloseStartupWindow.Location = New System.Drawing.Point(12, 344)
        Me.cbxAutoCloseStartupWindow.Name = mylang.Lang1.LanguageInstance.WslStarterForm_cbxAutoCloseStartupWindow_Name()
        Me.cbxAutoCloseStartupWindow.Size = New System.Drawing.Size(152, 17)
        Me.cbxAutoCloseStartupWindow.TabIndex = 16
        Me.cbxAutoCloseStartupWindow.Text = mylang.Lang1.LanguageInstance.WslStarterForm_cbxAutoCloseStartupWindow_Text()
        Me.cbxAutoCloseStartupWindow.UseVisualStyleBackColor = True
        '
        'btnValidateXml
        '
        Me.btnValidateXml.Location = New System.Drawing.Point(476, 479)
        Me.btnValidateXml.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnValidateXml_Name()
        Me.btnValidateXml.Size = New System.Drawing.Size(96, 23)
        Me.btnValidateXml.TabIndex = 19
        Me.btnValidateXml.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnValidateXml_Text()
        Me.btnValidateXml.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(12, 479)
        Me.btnCancel.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnCancel_Name()
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnCancel_Text()
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnRunInstall
        '
        Me.btnRunInstall.Location = New System.Drawing.Point(470, 317)
        Me.btnRunInstall.Name = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunInstall_Name()
        Me.btnRunInstall.Size = New System.Drawing.Size(102, 23)
        Me.btnRunInstall.TabIndex = 21
        Me.btnRunInstall.Text = mylang.Lang1.LanguageInstance.WslStarterForm_btnRunInstall_Text()
        Me.btnRunInstall.UseVisualStyleBackColor = True
        '
        'WslStarterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 511)
        Me.Controls.Add(Me.btnRunInstall)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnValidateXml)
        Me.Controls.Add(Me.btnOpenGithubUrl)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cbxAutoCloseStartupWindow)
        Me.Controls.Add(Me.btnRunSetup)
        Me.Controls.Add(Me.cbxRunOnStartup)
        Me.Controls.Add(Me.btnRunStartup)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbxPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxUsername)
        Me.Controls.Add(Me.tbxPort)
        Me.Controls.Add(Me.tbxListenAddress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxOutput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = mylang.Lang1.LanguageInstance.WslStarterForm_Name()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.MlangStr.WslstarterForm
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbxOutput As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbxListenAddress As System.Windows.Forms.TextBox
    Friend WithEvents tbxPort As System.Windows.Forms.TextBox
    Friend WithEvents tbxUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbxPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRunStartup As System.Windows.Forms.Button
    Friend WithEvents cbxRunOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents btnRunSetup As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOpenGithubUrl As System.Windows.Forms.Button
    Friend WithEvents cbxAutoCloseStartupWindow As System.Windows.Forms.CheckBox
    Friend WithEvents btnValidateXml As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnRunInstall As System.Windows.Forms.Button
End Class
