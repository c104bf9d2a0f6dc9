<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryForm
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
        Me.listBoxHistory = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listBoxHistory
        '
        Me.listBoxHistory.Font = New System.Drawing.Font(Global.WinSSHTerm.My.Resources.Language.font, 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listBoxHistory.FormattingEnabled = True
        Me.listBoxHistory.ItemHeight = 18
        Me.listBoxHistory.Location = New System.Drawing.Point(37, 25)
        Me.listBoxHistory.Name = Global.WinSSHTerm.My.Resources.Language.listBoxHistory
        Me.listBoxHistory.Size = New System.Drawing.Size(537, 202)
        Me.listBoxHistory.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(37, 234)
        Me.btnClose.Name = Global.WinSSHTerm.My.Resources.Language.btnCancel
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        Me.btnClose.Text = Global.WinSSHTerm.My.Resources.Language.TextCancel
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Image = Global.WinSSHTerm.My.Resources.Resources.document_open_8
        Me.btnOpen.Location = New System.Drawing.Point(580, 25)
        Me.btnOpen.Name = Global.WinSSHTerm.My.Resources.Language.btnOpen
        Me.btnOpen.Size = New System.Drawing.Size(26, 23)
        Me.btnOpen.TabIndex = 8
        Me.btnOpen.TabStop = False
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.WinSSHTerm.My.Resources.Resources.ClockIcon
        Me.PictureBox1.Location = New System.Drawing.Point(15, 25)
        Me.PictureBox1.Name = Global.WinSSHTerm.My.Resources.Language.PictureBox1
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'HistoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 266)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.listBoxHistory)
        Me.Name = Global.WinSSHTerm.My.Resources.Language.Name
        Me.Text = Global.WinSSHTerm.My.Resources.Language.Name
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents listBoxHistory As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
