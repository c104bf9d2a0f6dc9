<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiInputScriptNewScriptForm
    Inherits WinSSHTerm.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.tbxScriptName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(83, 48)
        Me.btnCancel.Name = WinSSHTerm.Strings.Members.btnCancel()
        Me.btnCancel.Size = New System.Drawing.Size(54, 23)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = WinSSHTerm.Strings.Members.Cancel()
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(143, 48)
        Me.btnOk.Name = WinSSHTerm.Strings.Members.btnOk()
        Me.btnOk.Size = New System.Drawing.Size(54, 23)
        Me.btnOk.TabIndex = 56
        Me.btnOk.Text = WinSSHTerm.Strings.Members.OK()
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'tbxScriptName
        '
        Me.tbxScriptName.Location = New System.Drawing.Point(12, 14)
        Me.tbxScriptName.MaxLength = 200
        Me.tbxScriptName.Name = WinSSHTerm.Strings.Members.tbxScriptName()
        Me.tbxScriptName.Size = New System.Drawing.Size(185, 20)
        Me.tbxScriptName.TabIndex = 55
        '
        'MultiInputScriptNewScriptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 83)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tbxScriptName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = WinSSHTerm.Strings.FormNames.MultiInputScriptNewScriptForm()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = WinSSHTerm.Strings.key_MultiInputScriptNewScriptForm_Text()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents tbxScriptName As TextBox
End Class
