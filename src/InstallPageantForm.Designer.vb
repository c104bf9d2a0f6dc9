<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallPageantForm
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.cbxNotAgain = New System.Windows.Forms.CheckBox()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.ofdPageantExecPath = New System.Windows.Forms.OpenFileDialog()
        Me.btnCustomLocation = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font(Global.WinSSHTerm.My.Resources.Language.MS_8_Schrift_Arial, 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = Global.WinSSHTerm.My.Resources.Language.TextBox1
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(506, 225)
        Me.TextBox1.TabIndex = 29
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(362, 278)
        Me.btnDownload.Name = Global.WinSSHTerm.My.Resources.Language.btnDownload
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 28
        Me.btnDownload.Text = Global.WinSSHTerm.My.Resources.Language.TextDownload
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'cbxNotAgain
        '
        Me.cbxNotAgain.AutoSize = True
        Me.cbxNotAgain.Location = New System.Drawing.Point(93, 282)
        Me.cbxNotAgain.Name = Global.WinSSHTerm.My.Resources.Language.cbxNotAgain
        Me.cbxNotAgain.Size = New System.Drawing.Size(135, 17)
        Me.cbxNotAgain.TabIndex = 27
        Me.cbxNotAgain.Text = Global.WinSSHTerm.My.Resources.Language.cbxNotAgain_2
        Me.cbxNotAgain.UseVisualStyleBackColor = True
        '
        'btnSkip
        '
        Me.btnSkip.Location = New System.Drawing.Point(12, 278)
        Me.btnSkip.Name = Global.WinSSHTerm.My.Resources.Language.btnSkip
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 26
        Me.btnSkip.Text = Global.WinSSHTerm.My.Resources.Language.TextSkip
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(443, 278)
        Me.btnInstall.Name = Global.WinSSHTerm.My.Resources.Language.btnInstall
        Me.btnInstall.Size = New System.Drawing.Size(75, 23)
        Me.btnInstall.TabIndex = 25
        Me.btnInstall.Text = Global.WinSSHTerm.My.Resources.Language.TextInstall
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'btnCustomLocation
        '
        Me.btnCustomLocation.Location = New System.Drawing.Point(12, 243)
        Me.btnCustomLocation.Name = Global.WinSSHTerm.My.Resources.Language.btnCustomLocation
        Me.btnCustomLocation.Size = New System.Drawing.Size(100, 23)
        Me.btnCustomLocation.TabIndex = 45
        Me.btnCustomLocation.Text = Global.WinSSHTerm.My.Resources.Language.UseCustomLocation
        Me.btnCustomLocation.UseVisualStyleBackColor = True
        '
        'InstallPageantForm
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
        Me.Font = New System.Drawing.Font(Global.WinSSHTerm.My.Resources.Language.MS_8_Schrift_Arial, 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Global.WinSSHTerm.My.Resources.Language.InstallPageant
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.WinSSHTerm.My.Resources.Language.InstallPageant_2
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents cbxNotAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents ofdPageantExecPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCustomLocation As System.Windows.Forms.Button
End Class
