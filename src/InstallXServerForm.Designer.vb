<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallXServerForm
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
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.ofdXServerExecPath = New System.Windows.Forms.OpenFileDialog()
        Me.cbxNotAgain = New System.Windows.Forms.CheckBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnCustomLocation = New System.Windows.Forms.Button()
        Me.ofdCustomXServerExecPath = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'btnSkip
        '
        Me.btnSkip.Location = New System.Drawing.Point(12, 278)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 21
        Me.btnSkip.Text = "Skip"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(443, 278)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(75, 23)
        Me.btnInstall.TabIndex = 20
        Me.btnInstall.Text = "Install"
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'cbxNotAgain
        '
        Me.cbxNotAgain.AutoSize = True
        Me.cbxNotAgain.Location = New System.Drawing.Point(93, 282)
        Me.cbxNotAgain.Name = "cbxNotAgain"
        Me.cbxNotAgain.Size = New System.Drawing.Size(135, 17)
        Me.cbxNotAgain.TabIndex = 22
        Me.cbxNotAgain.Text = "Don't ask me again."
        Me.cbxNotAgain.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(362, 278)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 23
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(506, 225)
        Me.TextBox1.TabIndex = 24
        '
        'btnCustomLocation
        '
        Me.btnCustomLocation.Location = New System.Drawing.Point(12, 243)
        Me.btnCustomLocation.Name = "btnCustomLocation"
        Me.btnCustomLocation.Size = New System.Drawing.Size(100, 23)
        Me.btnCustomLocation.TabIndex = 44
        Me.btnCustomLocation.Text = "Custom location"
        Me.btnCustomLocation.UseVisualStyleBackColor = True
        '
        'ofdCustomXServerExecPath
        '
        Me.ofdCustomXServerExecPath.FileName = "Vcxsrv.exe"
        '
        'InstallXServerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCustomLocation)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.cbxNotAgain)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnInstall)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InstallXServerForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download and install VcXsrv? (an Xserver needed to run programs in SSH tunnel o" &
    "n localhost)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents ofdXServerExecPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbxNotAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnCustomLocation As System.Windows.Forms.Button
    Friend WithEvents ofdCustomXServerExecPath As System.Windows.Forms.OpenFileDialog
End Class
