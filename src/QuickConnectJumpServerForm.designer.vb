<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickConnectJumpServerForm
    Inherits BaseForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.tbxUser = New System.Windows.Forms.TextBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.tbxHost = New System.Windows.Forms.TextBox()
        Me.tbxPassword = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.tbxPort = New System.Windows.Forms.TextBox()
        Me.btnOpenPrivateKey = New System.Windows.Forms.Button()
        Me.lblPrivateKey = New System.Windows.Forms.Label()
        Me.tbxPrivateKey = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ofdPrivateKey = New System.Windows.Forms.OpenFileDialog()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cbxType = New System.Windows.Forms.ComboBox()
        Me.btnOpenCertificate = New System.Windows.Forms.Button()
        Me.lblCertificate = New System.Windows.Forms.Label()
        Me.tbxCertificate = New System.Windows.Forms.TextBox()
        Me.tbxTelnetCmd = New System.Windows.Forms.TextBox()
        Me.lblTelnetCmd = New System.Windows.Forms.Label()
        Me.ofdCertificate = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(8, 114)
        Me.lblPassword.Name = abx.adn.Ut()
        Me.lblPassword.Size = New System.Drawing.Size(67, 16)
        Me.lblPassword.TabIndex = 37
        Me.lblPassword.Text = abx.adn.Cs()
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Location = New System.Drawing.Point(39, 82)
        Me.lblUser.Name = abx.adn.Ur()
        Me.lblUser.Size = New System.Drawing.Size(36, 16)
        Me.lblUser.TabIndex = 36
        Me.lblUser.Text = abx.adn.Uj()
        '
        'tbxUser
        '
        Me.tbxUser.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxUser.Location = New System.Drawing.Point(82, 76)
        Me.tbxUser.Name = abx.adn.US()
        Me.tbxUser.Size = New System.Drawing.Size(347, 26)
        Me.tbxUser.TabIndex = 3
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHost.Location = New System.Drawing.Point(22, 50)
        Me.lblHost.Name = abx.adn.Uq()
        Me.lblHost.Size = New System.Drawing.Size(51, 16)
        Me.lblHost.TabIndex = 34
        Me.lblHost.Text = abx.adn.UR()
        '
        'tbxHost
        '
        Me.tbxHost.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxHost.Location = New System.Drawing.Point(82, 44)
        Me.tbxHost.Name = abx.adn.UQ()
        Me.tbxHost.Size = New System.Drawing.Size(347, 26)
        Me.tbxHost.TabIndex = 2
        '
        'tbxPassword
        '
        Me.tbxPassword.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxPassword.Location = New System.Drawing.Point(82, 108)
        Me.tbxPassword.Name = abx.adn.LA()
        Me.tbxPassword.Size = New System.Drawing.Size(347, 26)
        Me.tbxPassword.TabIndex = 4
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.Location = New System.Drawing.Point(44, 145)
        Me.lblPort.Name = abx.adn.UT()
        Me.lblPort.Size = New System.Drawing.Size(31, 16)
        Me.lblPort.TabIndex = 39
        Me.lblPort.Text = abx.adn.CT()
        '
        'tbxPort
        '
        Me.tbxPort.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxPort.Location = New System.Drawing.Point(82, 140)
        Me.tbxPort.Name = abx.adn.Us()
        Me.tbxPort.Size = New System.Drawing.Size(60, 26)
        Me.tbxPort.TabIndex = 5
        '
        'btnOpenPrivateKey
        '
        Me.btnOpenPrivateKey.Location = New System.Drawing.Point(82, 172)
        Me.btnOpenPrivateKey.Name = abx.adn.Uw()
        Me.btnOpenPrivateKey.Size = New System.Drawing.Size(31, 23)
        Me.btnOpenPrivateKey.TabIndex = 6
        Me.btnOpenPrivateKey.Text = abx.adn.Pq()
        Me.btnOpenPrivateKey.UseVisualStyleBackColor = True
        '
        'lblPrivateKey
        '
        Me.lblPrivateKey.AutoSize = True
        Me.lblPrivateKey.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrivateKey.Location = New System.Drawing.Point(14, 176)
        Me.lblPrivateKey.Name = abx.adn.UU()
        Me.lblPrivateKey.Size = New System.Drawing.Size(59, 16)
        Me.lblPrivateKey.TabIndex = 42
        Me.lblPrivateKey.Text = abx.adn.Uu()
        '
        'tbxPrivateKey
        '
        Me.tbxPrivateKey.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxPrivateKey.Location = New System.Drawing.Point(119, 172)
        Me.tbxPrivateKey.Name = abx.adn.UV()
        Me.tbxPrivateKey.Size = New System.Drawing.Size(310, 26)
        Me.tbxPrivateKey.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(354, 279)
        Me.btnClose.Name = abx.adn.fg()
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = abx.adn.fH()
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ofdPrivateKey
        '
        Me.ofdPrivateKey.FileName = abx.adn.NS()
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(82, 279)
        Me.btnReset.Name = abx.adn.Uv()
        Me.btnReset.Size = New System.Drawing.Size(75, 23)
        Me.btnReset.TabIndex = 11
        Me.btnReset.Text = abx.adn.UW()
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(34, 17)
        Me.lblType.Name = abx.adn.uk()
        Me.lblType.Size = New System.Drawing.Size(39, 16)
        Me.lblType.TabIndex = 48
        Me.lblType.Text = abx.adn.Cn()
        '
        'cbxType
        '
        Me.cbxType.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!)
        Me.cbxType.FormattingEnabled = True
        Me.cbxType.Location = New System.Drawing.Point(82, 10)
        Me.cbxType.Name = abx.adn.uL()
        Me.cbxType.Size = New System.Drawing.Size(347, 28)
        Me.cbxType.TabIndex = 1
        '
        'btnOpenCertificate
        '
        Me.btnOpenCertificate.Location = New System.Drawing.Point(82, 204)
        Me.btnOpenCertificate.Name = abx.adn.uc()
        Me.btnOpenCertificate.Size = New System.Drawing.Size(31, 23)
        Me.btnOpenCertificate.TabIndex = 8
        Me.btnOpenCertificate.Text = abx.adn.Pq()
        Me.btnOpenCertificate.UseVisualStyleBackColor = True
        '
        'lblCertificate
        '
        Me.lblCertificate.AutoSize = True
        Me.lblCertificate.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertificate.Location = New System.Drawing.Point(9, 207)
        Me.lblCertificate.Name = abx.adn.uD()
        Me.lblCertificate.Size = New System.Drawing.Size(66, 16)
        Me.lblCertificate.TabIndex = 51
        Me.lblCertificate.Text = abx.adn.CU()
        '
        'tbxCertificate
        '
        Me.tbxCertificate.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxCertificate.Location = New System.Drawing.Point(119, 204)
        Me.tbxCertificate.Name = abx.adn.ud()
        Me.tbxCertificate.Size = New System.Drawing.Size(310, 26)
        Me.tbxCertificate.TabIndex = 9
        '
        'tbxTelnetCmd
        '
        Me.tbxTelnetCmd.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxTelnetCmd.Location = New System.Drawing.Point(82, 236)
        Me.tbxTelnetCmd.Name = abx.adn.ul()
        Me.tbxTelnetCmd.Size = New System.Drawing.Size(347, 26)
        Me.tbxTelnetCmd.TabIndex = 10
        '
        'lblTelnetCmd
        '
        Me.lblTelnetCmd.AutoSize = True
        Me.lblTelnetCmd.Font = New System.Drawing.Font(CStr(abx.adn.Lp()), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelnetCmd.Location = New System.Drawing.Point(2, 242)
        Me.lblTelnetCmd.Name = abx.adn.uM()
        Me.lblTelnetCmd.Size = New System.Drawing.Size(73, 16)
        Me.lblTelnetCmd.TabIndex = 53
        Me.lblTelnetCmd.Text = abx.adn.um()
        '
        'ofdCertificate
        '
        '
        'QuickConnectJumpServerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 314)
        Me.Controls.Add(Me.tbxTelnetCmd)
        Me.Controls.Add(Me.lblTelnetCmd)
        Me.Controls.Add(Me.btnOpenCertificate)
        Me.Controls.Add(Me.lblCertificate)
        Me.Controls.Add(Me.tbxCertificate)
        Me.Controls.Add(Me.cbxType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOpenPrivateKey)
        Me.Controls.Add(Me.lblPrivateKey)
        Me.Controls.Add(Me.tbxPrivateKey)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.tbxPort)
        Me.Controls.Add(Me.tbxPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.tbxUser)
        Me.Controls.Add(Me.lblHost)
        Me.Controls.Add(Me.tbxHost)
        Me.Font = New System.Drawing.Font(CStr(abx.adn.cW()), 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = abx.adn.uN()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = abx.adn.un()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents tbxUser As System.Windows.Forms.TextBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents tbxHost As System.Windows.Forms.TextBox
    Friend WithEvents tbxPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents tbxPort As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenPrivateKey As System.Windows.Forms.Button
    Friend WithEvents lblPrivateKey As System.Windows.Forms.Label
    Friend WithEvents tbxPrivateKey As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ofdPrivateKey As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cbxType As System.Windows.Forms.ComboBox
    Friend WithEvents btnOpenCertificate As System.Windows.Forms.Button
    Friend WithEvents lblCertificate As System.Windows.Forms.Label
    Friend WithEvents tbxCertificate As System.Windows.Forms.TextBox
    Friend WithEvents tbxTelnetCmd As System.Windows.Forms.TextBox
    Friend WithEvents lblTelnetCmd As System.Windows.Forms.Label
    Friend WithEvents ofdCertificate As System.Windows.Forms.OpenFileDialog
End Class
