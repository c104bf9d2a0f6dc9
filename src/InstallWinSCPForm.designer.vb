<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallWinSCPForm
    Inherits WinSSHTerm.BaseForm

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
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.ofdWinSCPexecPath = New System.Windows.Forms.OpenFileDialog()
        Me.cbxNotAgain = New System.Windows.Forms.CheckBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnCustomLocation = New System.Windows.Forms.Button()
        Me.ofdWinSCPCustomExecPath = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'btnSkip
        '
        Me.btnSkip.Location = New System.Drawing.Point(12, 278)
        Me.btnSkip.Name = TR.GetString("btnSkipName")
        Me.btnSkip.Size = New System.Drawing.Size(75, 23)
        Me.btnSkip.TabIndex = 16
        Me.btnSkip.Text = TR.GetString("btnSkipText")
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(443, 278)
        Me.btnInstall.Name = TR.GetString("btnInstallName")
        Me.btnInstall.Size = New System.Drawing.Size(75, 23)
        Me.btnInstall.TabIndex = 15
        Me.btnInstall.Text = TR.GetString("btnInstallText")
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'cbxNotAgain
        '
        Me.cbxNotAgain.AutoSize = True
        Me.cbxNotAgain.Location = New System.Drawing.Point(93, 282)
        Me.cbxNotAgain.Name = TR.GetString("cbxNotAgainName")
        Me.cbxNotAgain.Size = New System.Drawing.Size(135, 17)
        Me.cbxNotAgain.TabIndex = 17
        Me.cbxNotAgain.Text = TR.GetString("cbxNotAgainText")
        Me.cbxNotAgain.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(362, 278)
        Me.btnDownload.Name = TR.GetString("btnDowloadName")
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 18
        Me.btnDownload.Text = TR.GetString("btnDowloadText")
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font(TR.GetString("GeneralFont"), 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = TR.GetString("txtInfoName")
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(506, 225)
        Me.TextBox1.TabIndex = 19
        '
        'btnCustomLocation
        '
        Me.btnCustomLocation.Location = New System.Drawing.Point(12, 243)
        Me.btnCustomLocation.Name = TR.GetString("btnSpecifyLocationName")
        Me.btnCustomLocation.Size = New System.Drawing.Size(100, 23)
        Me.btnCustomLocation.TabIndex = 43
        Me.btnCustomLocation.Text = TR.GetString("btnSpecifyLocationText")
        Me.btnCustomLocation.UseVisualStyleBackColor = True
        '
        'InstallWinSCPForm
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
        Me.Font = New System.Drawing.Font(TR.GetString("GeneralFont"), 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = TR.GetString("FormWinscpName")
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = TR.GetString("msgTip3Title")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSkip As System.Windows.Forms.Button
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents ofdWinSCPexecPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbxNotAgain As System.Windows.Forms.CheckBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnCustomLocation As System.Windows.Forms.Button
    Friend WithEvents ofdWinSCPCustomExecPath As System.Windows.Forms.OpenFileDialog
End Class
