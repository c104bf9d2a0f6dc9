<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PreferencesSharedConsDlOptsForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTLSv13 = New System.Windows.Forms.Label()
        Me.lblTLSv12 = New System.Windows.Forms.Label()
        Me.lblTLSv11 = New System.Windows.Forms.Label()
        Me.lblTLSv10 = New System.Windows.Forms.Label()
        Me.lblSSLv3 = New System.Windows.Forms.Label()
        Me.cbxValidateCerts = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbxShowErrorDetails = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnHttpBasicAuthShow = New System.Windows.Forms.Button()
        Me.label5 = New System.Windows.Forms.Label()
        Me.tbxHttpBasicAuthPassword = New System.Windows.Forms.TextBox()
        Me.tbxHttpBasicAuthUser = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxEnableHttpBasicAuth = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblTLSv13)
        Me.GroupBox1.Controls.Add(Me.lblTLSv12)
        Me.GroupBox1.Controls.Add(Me.lblTLSv11)
        Me.GroupBox1.Controls.Add(Me.lblTLSv10)
        Me.GroupBox1.Controls.Add(Me.lblSSLv3)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 81)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Supported TLS versions"
        '
        'lblTLSv13
        '
        Me.lblTLSv13.AutoSize = True
        Me.lblTLSv13.Location = New System.Drawing.Point(159, 26)
        Me.lblTLSv13.Name = "lblTLSv13"
        Me.lblTLSv13.Size = New System.Drawing.Size(48, 13)
        Me.lblTLSv13.TabIndex = 10
        Me.lblTLSv13.Text = "TLS 1.3"
        '
        'lblTLSv12
        '
        Me.lblTLSv12.AutoSize = True
        Me.lblTLSv12.Location = New System.Drawing.Point(86, 49)
        Me.lblTLSv12.Name = "lblTLSv12"
        Me.lblTLSv12.Size = New System.Drawing.Size(48, 13)
        Me.lblTLSv12.TabIndex = 8
        Me.lblTLSv12.Text = "TLS 1.2"
        '
        'lblTLSv11
        '
        Me.lblTLSv11.AutoSize = True
        Me.lblTLSv11.Location = New System.Drawing.Point(86, 26)
        Me.lblTLSv11.Name = "lblTLSv11"
        Me.lblTLSv11.Size = New System.Drawing.Size(48, 13)
        Me.lblTLSv11.TabIndex = 7
        Me.lblTLSv11.Text = "TLS 1.1"
        '
        'lblTLSv10
        '
        Me.lblTLSv10.AutoSize = True
        Me.lblTLSv10.Location = New System.Drawing.Point(16, 49)
        Me.lblTLSv10.Name = "lblTLSv10"
        Me.lblTLSv10.Size = New System.Drawing.Size(48, 13)
        Me.lblTLSv10.TabIndex = 6
        Me.lblTLSv10.Text = "TLS 1.0"
        '
        'lblSSLv3
        '
        Me.lblSSLv3.AutoSize = True
        Me.lblSSLv3.Location = New System.Drawing.Point(16, 26)
        Me.lblSSLv3.Name = "lblSSLv3"
        Me.lblSSLv3.Size = New System.Drawing.Size(39, 13)
        Me.lblSSLv3.TabIndex = 5
        Me.lblSSLv3.Text = "SSL 3"
        '
        'cbxValidateCerts
        '
        Me.cbxValidateCerts.AutoSize = True
        Me.cbxValidateCerts.Location = New System.Drawing.Point(6, 106)
        Me.cbxValidateCerts.Name = "cbxValidateCerts"
        Me.cbxValidateCerts.Size = New System.Drawing.Size(159, 17)
        Me.cbxValidateCerts.TabIndex = 5
        Me.cbxValidateCerts.Text = "Validate server certificates"
        Me.cbxValidateCerts.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.cbxValidateCerts)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 133)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "TLS"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(177, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbxShowErrorDetails
        '
        Me.cbxShowErrorDetails.AutoSize = True
        Me.cbxShowErrorDetails.Location = New System.Drawing.Point(12, 279)
        Me.cbxShowErrorDetails.Name = "cbxShowErrorDetails"
        Me.cbxShowErrorDetails.Size = New System.Drawing.Size(110, 17)
        Me.cbxShowErrorDetails.TabIndex = 6
        Me.cbxShowErrorDetails.Text = "Show error details"
        Me.cbxShowErrorDetails.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnHttpBasicAuthShow)
        Me.GroupBox3.Controls.Add(Me.label5)
        Me.GroupBox3.Controls.Add(Me.tbxHttpBasicAuthPassword)
        Me.GroupBox3.Controls.Add(Me.tbxHttpBasicAuthUser)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cbxEnableHttpBasicAuth)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 151)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 118)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Basic authentication"
        '
        'btnHttpBasicAuthShow
        '
        Me.btnHttpBasicAuthShow.Location = New System.Drawing.Point(61, 88)
        Me.btnHttpBasicAuthShow.Name = "btnHttpBasicAuthShow"
        Me.btnHttpBasicAuthShow.Size = New System.Drawing.Size(58, 23)
        Me.btnHttpBasicAuthShow.TabIndex = 47
        Me.btnHttpBasicAuthShow.Text = "&Show"
        Me.btnHttpBasicAuthShow.UseVisualStyleBackColor = True
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(2, 65)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(53, 13)
        Me.label5.TabIndex = 46
        Me.label5.Text = "Password"
        '
        'tbxHttpBasicAuthPassword
        '
        Me.tbxHttpBasicAuthPassword.Location = New System.Drawing.Point(61, 62)
        Me.tbxHttpBasicAuthPassword.Name = "tbxHttpBasicAuthPassword"
        Me.tbxHttpBasicAuthPassword.Size = New System.Drawing.Size(173, 20)
        Me.tbxHttpBasicAuthPassword.TabIndex = 45
        Me.tbxHttpBasicAuthPassword.UseSystemPasswordChar = True
        '
        'tbxHttpBasicAuthUser
        '
        Me.tbxHttpBasicAuthUser.Location = New System.Drawing.Point(61, 36)
        Me.tbxHttpBasicAuthUser.Name = "tbxHttpBasicAuthUser"
        Me.tbxHttpBasicAuthUser.Size = New System.Drawing.Size(173, 20)
        Me.tbxHttpBasicAuthUser.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "User"
        '
        'cbxEnableHttpBasicAuth
        '
        Me.cbxEnableHttpBasicAuth.AutoSize = True
        Me.cbxEnableHttpBasicAuth.Location = New System.Drawing.Point(5, 19)
        Me.cbxEnableHttpBasicAuth.Name = "cbxEnableHttpBasicAuth"
        Me.cbxEnableHttpBasicAuth.Size = New System.Drawing.Size(59, 17)
        Me.cbxEnableHttpBasicAuth.TabIndex = 5
        Me.cbxEnableHttpBasicAuth.Text = "Enable"
        Me.cbxEnableHttpBasicAuth.UseVisualStyleBackColor = True
        '
        'PreferencesSharedConsDlOptsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(266, 332)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cbxShowErrorDetails)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesSharedConsDlOptsForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cbxValidateCerts As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents cbxShowErrorDetails As CheckBox
    Friend WithEvents lblTLSv11 As Label
    Friend WithEvents lblTLSv10 As Label
    Friend WithEvents lblSSLv3 As Label
    Friend WithEvents lblTLSv13 As Label
    Friend WithEvents lblTLSv12 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents cbxEnableHttpBasicAuth As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents tbxHttpBasicAuthUser As TextBox
    Friend WithEvents label5 As Label
    Friend WithEvents tbxHttpBasicAuthPassword As TextBox
    Friend WithEvents btnHttpBasicAuthShow As Button
End Class
