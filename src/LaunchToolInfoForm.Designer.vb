<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LaunchToolInfoForm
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
        Me.rtbxContent = New System.Windows.Forms.RichTextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDescURL = New System.Windows.Forms.Button()
        Me.btnShowScript = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rtbxContent
        '
        Me.rtbxContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbxContent.Font = New System.Drawing.Font(WinSSHTerm.Strings.DisplayText.基本文字フォント(), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbxContent.Location = New System.Drawing.Point(12, 12)
        Me.rtbxContent.Name = WinSSHTerm.Strings.Members.rtbxContent()
        Me.rtbxContent.ReadOnly = True
        Me.rtbxContent.Size = New System.Drawing.Size(610, 406)
        Me.rtbxContent.TabIndex = 7
        Me.rtbxContent.Text = WinSSHTerm.Strings.Members.Groupコントロール.Text
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(547, 424)
        Me.btnClose.Name = WinSSHTerm.Strings.Members.btnClose()
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = WinSSHTerm.Strings.Members.Close()
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDescURL
        '
        Me.btnDescURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDescURL.Location = New System.Drawing.Point(12, 424)
        Me.btnDescURL.Name = WinSSHTerm.Strings.Members.btnDescURL()
        Me.btnDescURL.Size = New System.Drawing.Size(157, 23)
        Me.btnDescURL.TabIndex = 9
        Me.btnDescURL.Text = WinSSHTerm.Strings.Members.___LaunchToolsのGitHubページを開く___()
        Me.btnDescURL.UseVisualStyleBackColor = True
        '
        'btnShowScript
        '
        Me.btnShowScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowScript.Location = New System.Drawing.Point(175, 424)
        Me.btnShowScript.Name = WinSSHTerm.Strings.Members.btnShowScript()
        Me.btnShowScript.Size = New System.Drawing.Size(99, 23)
        Me.btnShowScript.TabIndex = 10
        Me.btnShowScript.Text = WinSSHTerm.Strings.Members.___スクリプト表示___()
        Me.btnShowScript.UseVisualStyleBackColor = True
        '
        'LaunchToolInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 459)
        Me.Controls.Add(Me.btnShowScript)
        Me.Controls.Add(Me.btnDescURL)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rtbxContent)
        Me.Font = New System.Drawing.Font(WinSSHTerm.Strings.DisplayText.基本本文フォント(), 8.0!)
        Me.Name = WinSSHTerm.Strings.FormNames.LaunchToolInfoForm()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = WinSSHTerm.Strings.key_LaunchToolInfoForm_Text()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rtbxContent As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents btnDescURL As Button
    Friend WithEvents btnShowScript As Button
End Class
