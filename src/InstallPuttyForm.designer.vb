<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallPuttyForm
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
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.btnSkipToMainView = New System.Windows.Forms.Button()
        Me.ofdPuTTYexecPath = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnDownloadPuTTY = New System.Windows.Forms.Button()
        Me.btnCustomLocation = New System.Windows.Forms.Button()
        Me.btnDownloadPuTTYWST = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(443, 278)
        Me.btnInstall.Name = TR.GetString("btnInstallName")
        Me.btnInstall.Size = New System.Drawing.Size(75, 23)
        Me.btnInstall.TabIndex = 10
        Me.btnInstall.Text = TR.GetString("btnInstallText")
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'btnSkipToMainView
        '
        Me.btnSkipToMainView.Location = New System.Drawing.Point(12, 278)
        Me.btnSkipToMainView.Name = TR.GetString("btnSkipName")
        Me.btnSkipToMainView.Size = New System.Drawing.Size(71, 23)
        Me.btnSkipToMainView.TabIndex = 11
        Me.btnSkipToMainView.Text = TR.GetString("btnSkipToMainViewText")
        Me.btnSkipToMainView.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font(TR.GetString("GeneralFont"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = TR.GetString("txtInfoPuttyName")
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(506, 225)
        Me.TextBox1.TabIndex = 20
        '
        'btnDownloadPuTTY
        '
        Me.btnDownloadPuTTY.Location = New System.Drawing.Point(329, 278)
        Me.btnDownloadPuTTY.Name = TR.GetString("btnDowloadName")
        Me.btnDownloadPuTTY.Size = New System.Drawing.Size(108, 23)
        Me.btnDownloadPuTTY.TabIndex = 40
        Me.btnDownloadPuTTY.Text = TR.GetString("btnDowloadText")
        Me.btnDownloadPuTTY.UseVisualStyleBackColor = True
        '
        'btnCustomLocation
        '
        Me.btnCustomLocation.Location = New System.Drawing.Point(12, 243)
        Me.btnCustomLocation.Name = TR.GetString("btnSpecifyLocationName")
        Me.btnCustomLocation.Size = New System.Drawing.Size(100, 23)
        Me.btnCustomLocation.TabIndex = 42
        Me.btnCustomLocation.Text = TR.GetString("btnSpecifyLocationText")
        Me.btnCustomLocation.UseVisualStyleBackColor = True
        '
        'btnDownloadPuTTYWST
        '
        Me.btnDownloadPuTTYWST.Location = New System.Drawing.Point(191, 278)
        Me.btnDownloadPuTTYWST.Name = TR.GetString("btnDownloadPuTTYWSTName")
        Me.btnDownloadPuTTYWST.Size = New System.Drawing.Size(132, 23)
        Me.btnDownloadPuTTYWST.TabIndex = 43
        Me.btnDownloadPuTTYWST.Text = TR.GetString("btnDownloadPuTTYWSTText")
        Me.btnDownloadPuTTYWST.UseVisualStyleBackColor = True
        '
        'InstallPuttyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnDownloadPuTTYWST)
        Me.Controls.Add(Me.btnCustomLocation)
        Me.Controls.Add(Me.btnDownloadPuTTY)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnSkipToMainView)
        Me.Controls.Add(Me.btnInstall)
        Me.Font = New System.Drawing.Font(TR.GetString("GeneralFont"), 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = TR.GetString("FormPuttyName")
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = TR.GetString("msgTipInstallPuttyTitle")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents btnSkipToMainView As System.Windows.Forms.Button
    Friend WithEvents ofdPuTTYexecPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnDownloadPuTTY As System.Windows.Forms.Button
    Friend WithEvents btnCustomLocation As System.Windows.Forms.Button
    Friend WithEvents btnDownloadPuTTYWST As System.Windows.Forms.Button
End Class
