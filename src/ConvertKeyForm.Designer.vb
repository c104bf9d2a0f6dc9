<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ConvertKeyForm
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
        Me.tbxKeyComment = New System.Windows.Forms.TextBox()
        Me.tbxInputKey = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSelectInputKey = New System.Windows.Forms.Button()
        Me.btnSelectOutputKey = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbxOutputKey = New System.Windows.Forms.MaskedTextBox()
        Me.cbxChangePassphrase = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnConvertKey = New System.Windows.Forms.Button()
        Me.ofdInputKey = New System.Windows.Forms.OpenFileDialog()
        Me.sfdOutputKey = New System.Windows.Forms.SaveFileDialog()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSelectCustomWinSCPPath = New System.Windows.Forms.Button()
        Me.cbxEnableCustomWinSCPPath = New System.Windows.Forms.CheckBox()
        Me.tbxCustomWinSCPPath = New System.Windows.Forms.TextBox()
        Me.ofdCustomWinSCPPath = New System.Windows.Forms.OpenFileDialog()
        Me.tbxOutput = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.tbxSendString = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbxKeyComment
        '
        Me.tbxKeyComment.Location = New System.Drawing.Point(6, 55)
        Me.tbxKeyComment.Name = "tbxKeyComment"
        Me.tbxKeyComment.Size = New System.Drawing.Size(549, 20)
        Me.tbxKeyComment.TabIndex = 0
        '
        'tbxInputKey
        '
        Me.tbxInputKey.Location = New System.Drawing.Point(12, 25)
        Me.tbxInputKey.Name = "tbxInputKey"
        Me.tbxInputKey.Size = New System.Drawing.Size(495, 20)
        Me.tbxInputKey.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(220, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Input depreciated PuTTY (*.ppk) SSH-key:"
        '
        'btnSelectInputKey
        '
        Me.btnSelectInputKey.Location = New System.Drawing.Point(513, 23)
        Me.btnSelectInputKey.Name = "btnSelectInputKey"
        Me.btnSelectInputKey.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectInputKey.TabIndex = 3
        Me.btnSelectInputKey.Text = "Select"
        Me.btnSelectInputKey.UseVisualStyleBackColor = True
        '
        'btnSelectOutputKey
        '
        Me.btnSelectOutputKey.Location = New System.Drawing.Point(513, 66)
        Me.btnSelectOutputKey.Name = "btnSelectOutputKey"
        Me.btnSelectOutputKey.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectOutputKey.TabIndex = 6
        Me.btnSelectOutputKey.Text = "Select"
        Me.btnSelectOutputKey.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Output new SSH private-/public-key (*.key) path:"
        '
        'tbxOutputKey
        '
        Me.tbxOutputKey.Location = New System.Drawing.Point(12, 68)
        Me.tbxOutputKey.Name = "tbxOutputKey"
        Me.tbxOutputKey.Size = New System.Drawing.Size(495, 20)
        Me.tbxOutputKey.TabIndex = 4
        '
        'cbxChangePassphrase
        '
        Me.cbxChangePassphrase.AutoSize = True
        Me.cbxChangePassphrase.Location = New System.Drawing.Point(6, 19)
        Me.cbxChangePassphrase.Name = "cbxChangePassphrase"
        Me.cbxChangePassphrase.Size = New System.Drawing.Size(278, 17)
        Me.cbxChangePassphrase.TabIndex = 7
        Me.cbxChangePassphrase.Text = "Change passphrase of input key during conversion"
        Me.cbxChangePassphrase.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbxChangePassphrase)
        Me.GroupBox1.Controls.Add(Me.tbxKeyComment)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 82)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(323, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Overwrite key comment in output file (leave empty to not overwrite comment):"
        '
        'btnConvertKey
        '
        Me.btnConvertKey.Location = New System.Drawing.Point(476, 271)
        Me.btnConvertKey.Name = "btnConvertKey"
        Me.btnConvertKey.Size = New System.Drawing.Size(97, 23)
        Me.btnConvertKey.TabIndex = 9
        Me.btnConvertKey.Text = "Convert key"
        Me.btnConvertKey.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(498, 478)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSelectCustomWinSCPPath)
        Me.GroupBox2.Controls.Add(Me.cbxEnableCustomWinSCPPath)
        Me.GroupBox2.Controls.Add(Me.tbxCustomWinSCPPath)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 183)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(561, 82)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "WinSCP"
        '
        'btnSelectCustomWinSCPPath
        '
        Me.btnSelectCustomWinSCPPath.Location = New System.Drawing.Point(495, 40)
        Me.btnSelectCustomWinSCPPath.Name = "btnSelectCustomWinSCPPath"
        Me.btnSelectCustomWinSCPPath.Size = New System.Drawing.Size(60, 23)
        Me.btnSelectCustomWinSCPPath.TabIndex = 8
        Me.btnSelectCustomWinSCPPath.Text = "Select"
        Me.btnSelectCustomWinSCPPath.UseVisualStyleBackColor = True
        '
        'cbxEnableCustomWinSCPPath
        '
        Me.cbxEnableCustomWinSCPPath.AutoSize = True
        Me.cbxEnableCustomWinSCPPath.Location = New System.Drawing.Point(6, 19)
        Me.cbxEnableCustomWinSCPPath.Name = "cbxEnableCustomWinSCPPath"
        Me.cbxEnableCustomWinSCPPath.Size = New System.Drawing.Size(248, 17)
        Me.cbxEnableCustomWinSCPPath.TabIndex = 7
        Me.cbxEnableCustomWinSCPPath.Text = "Enable custom path to WinSCP binary"
        Me.cbxEnableCustomWinSCPPath.UseVisualStyleBackColor = True
        '
        'tbxCustomWinSCPPath
        '
        Me.tbxCustomWinSCPPath.Location = New System.Drawing.Point(6, 42)
        Me.tbxCustomWinSCPPath.Name = "tbxCustomWinSCPPath"
        Me.tbxCustomWinSCPPath.Size = New System.Drawing.Size(483, 20)
        Me.tbxCustomWinSCPPath.TabIndex = 0
        '
        'ofdCustomWinSCPPath
        '
        Me.ofdCustomWinSCPPath.FileName = "WinSCP.exe"
        '
        'tbxOutput
        '
        Me.tbxOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbxOutput.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxOutput.Location = New System.Drawing.Point(12, 300)
        Me.tbxOutput.Multiline = True
        Me.tbxOutput.Name = "tbxOutput"
        Me.tbxOutput.ReadOnly = True
        Me.tbxOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxOutput.Size = New System.Drawing.Size(561, 171)
        Me.tbxOutput.TabIndex = 12
        Me.tbxOutput.WordWrap = False
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(172, 478)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 14
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'tbxSendString
        '
        Me.tbxSendString.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbxSendString.Font = New System.Drawing.Font("Lucida Console", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSendString.Location = New System.Drawing.Point(12, 478)
        Me.tbxSendString.Name = "tbxSendString"
        Me.tbxSendString.Size = New System.Drawing.Size(154, 22)
        Me.tbxSendString.TabIndex = 13
        '
        'ConvertKeyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 512)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.tbxSendString)
        Me.Controls.Add(Me.tbxOutput)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSelectOutputKey)
        Me.Controls.Add(Me.btnConvertKey)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbxOutputKey)
        Me.Controls.Add(Me.btnSelectInputKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbxInputKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConvertKeyForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Convert PPK to new Key/Certificate (*.key) using PuTTYgen"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tbxKeyComment As TextBox
    Friend WithEvents tbxInputKey As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnSelectInputKey As Button
    Friend WithEvents btnSelectOutputKey As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents tbxOutputKey As MaskedTextBox
    Friend WithEvents cbxChangePassphrase As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnConvertKey As Button
    Friend WithEvents ofdInputKey As OpenFileDialog
    Friend WithEvents sfdOutputKey As SaveFileDialog
    Friend WithEvents btnClose As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnSelectCustomWinSCPPath As Button
    Friend WithEvents cbxEnableCustomWinSCPPath As CheckBox
    Friend WithEvents tbxCustomWinSCPPath As TextBox
    Friend WithEvents ofdCustomWinSCPPath As OpenFileDialog
    Friend WithEvents tbxOutput As TextBox
    Friend WithEvents btnSend As Button
    Friend WithEvents tbxSendString As TextBox
End Class
