<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreferencesConfigureHostCasForm
    Inherits System.Windows.Forms.Form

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
        Me.tbxPublicKey = New System.Windows.Forms.TextBox()
        Me.lblValidationPublicKey = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.lbxHostCas = New System.Windows.Forms.ListBox()
        Me.tbxExpression = New System.Windows.Forms.TextBox()
        Me.lblValidationExpression = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxSha512 = New System.Windows.Forms.CheckBox()
        Me.cbxSha256 = New System.Windows.Forms.CheckBox()
        Me.cbxSha1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnReadFromFile = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tbxRecordName = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbxPublicKey
        '
        Me.tbxPublicKey.Location = New System.Drawing.Point(9, 155)
        Me.tbxPublicKey.Name = "tbxPublicKey"
        Me.tbxPublicKey.Size = New System.Drawing.Size(414, 20)
        Me.tbxPublicKey.TabIndex = 0
        '
        'lblValidationPublicKey
        '
        Me.lblValidationPublicKey.AutoSize = True
        Me.lblValidationPublicKey.Location = New System.Drawing.Point(6, 178)
        Me.lblValidationPublicKey.Name = "lblValidationPublicKey"
        Me.lblValidationPublicKey.Size = New System.Drawing.Size(39, 13)
        Me.lblValidationPublicKey.TabIndex = 2
        Me.lblValidationPublicKey.Text = "Label1"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(453, 103)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(69, 23)
        Me.btnDelete.TabIndex = 50
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(453, 74)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(69, 23)
        Me.btnSave.TabIndex = 48
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(453, 45)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(69, 23)
        Me.btnLoad.TabIndex = 47
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'lbxHostCas
        '
        Me.lbxHostCas.FormattingEnabled = True
        Me.lbxHostCas.Location = New System.Drawing.Point(9, 45)
        Me.lbxHostCas.Name = "lbxHostCas"
        Me.lbxHostCas.Size = New System.Drawing.Size(438, 82)
        Me.lbxHostCas.TabIndex = 46
        '
        'tbxExpression
        '
        Me.tbxExpression.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxExpression.Location = New System.Drawing.Point(9, 223)
        Me.tbxExpression.Name = "tbxExpression"
        Me.tbxExpression.Size = New System.Drawing.Size(513, 22)
        Me.tbxExpression.TabIndex = 53
        '
        'lblValidationExpression
        '
        Me.lblValidationExpression.AutoSize = True
        Me.lblValidationExpression.Location = New System.Drawing.Point(6, 248)
        Me.lblValidationExpression.Name = "lblValidationExpression"
        Me.lblValidationExpression.Size = New System.Drawing.Size(39, 13)
        Me.lblValidationExpression.TabIndex = 55
        Me.lblValidationExpression.Text = "Label2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbxRecordName)
        Me.GroupBox1.Controls.Add(Me.cbxSha512)
        Me.GroupBox1.Controls.Add(Me.cbxSha256)
        Me.GroupBox1.Controls.Add(Me.cbxSha1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnReadFromFile)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbxHostCas)
        Me.GroupBox1.Controls.Add(Me.lblValidationExpression)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.tbxExpression)
        Me.GroupBox1.Controls.Add(Me.btnLoad)
        Me.GroupBox1.Controls.Add(Me.lblValidationPublicKey)
        Me.GroupBox1.Controls.Add(Me.btnSave)
        Me.GroupBox1.Controls.Add(Me.tbxPublicKey)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 316)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Certificate Authority"
        '
        'cbxSha512
        '
        Me.cbxSha512.AutoSize = True
        Me.cbxSha512.Location = New System.Drawing.Point(311, 283)
        Me.cbxSha512.Name = "cbxSha512"
        Me.cbxSha512.Size = New System.Drawing.Size(69, 17)
        Me.cbxSha512.TabIndex = 62
        Me.cbxSha512.Text = adn.Jc
        Me.cbxSha512.UseVisualStyleBackColor = True
        '
        'cbxSha256
        '
        Me.cbxSha256.AutoSize = True
        Me.cbxSha256.Location = New System.Drawing.Point(236, 283)
        Me.cbxSha256.Name = "cbxSha256"
        Me.cbxSha256.Size = New System.Drawing.Size(69, 17)
        Me.cbxSha256.TabIndex = 61
        Me.cbxSha256.Text = adn.Jd
        Me.cbxSha256.UseVisualStyleBackColor = True
        '
        'cbxSha1
        '
        Me.cbxSha1.AutoSize = True
        Me.cbxSha1.Location = New System.Drawing.Point(173, 283)
        Me.cbxSha1.Name = "cbxSha1"
        Me.cbxSha1.Size = New System.Drawing.Size(57, 17)
        Me.cbxSha1.TabIndex = 60
        Me.cbxSha1.Text = adn.Je
        Me.cbxSha1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 283)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = adn.Jf
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 207)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = adn.Jg
        '
        'btnReadFromFile
        '
        Me.btnReadFromFile.Location = New System.Drawing.Point(429, 154)
        Me.btnReadFromFile.Name = "btnReadFromFile"
        Me.btnReadFromFile.Size = New System.Drawing.Size(93, 23)
        Me.btnReadFromFile.TabIndex = 57
        Me.btnReadFromFile.Text = "Read From File"
        Me.btnReadFromFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Host CA Public Key/Certificate/Key type:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(441, 335)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(99, 23)
        Me.btnClose.TabIndex = 63
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tbxRecordName
        '
        Me.tbxRecordName.Location = New System.Drawing.Point(9, 19)
        Me.tbxRecordName.Name = "tbxRecordName"
        Me.tbxRecordName.Size = New System.Drawing.Size(438, 20)
        Me.tbxRecordName.TabIndex = 63
        '
        'PreferencesConfigureHostCasForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 370)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesConfigureHostCasForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings for trusted host CAs"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tbxPublicKey As TextBox
    Friend WithEvents lblValidationPublicKey As Label
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnLoad As Button
    Friend WithEvents lbxHostCas As ListBox
    Friend WithEvents tbxExpression As TextBox
    Friend WithEvents lblValidationExpression As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnReadFromFile As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cbxSha512 As CheckBox
    Friend WithEvents cbxSha256 As CheckBox
    Friend WithEvents cbxSha1 As CheckBox
    Friend WithEvents btnClose As Button
    Friend WithEvents tbxRecordName As TextBox
End Class
