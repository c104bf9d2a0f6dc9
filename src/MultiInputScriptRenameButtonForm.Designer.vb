<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiInputScriptRenameButtonForm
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
        Me.tbxScriptOrButtonName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(83, 46)
        Me.btnCancel.Name = WinSSHTerm.Strings.Members.btnCancel()
        Me.btnCancel.Size = New System.Drawing.Size(54, 23)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = WinSSHTerm.Strings.Members.Cancel()
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(143, 46)
        Me.btnOk.Name = WinSSHTerm.Strings.Members.btnOk()
        Me.btnOk.Size = New System.Drawing.Size(54, 23)
        Me.btnOk.TabIndex = 56
        Me.btnOk.Text = WinSSHTerm.Strings.Members.OK()
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'tbxScriptOrButtonName
        '
        Me.tbxScriptOrButtonName.Location = New System.Drawing.Point(12, 12)
        Me.tbxScriptOrButtonName.MaxLength = 200
        Me.tbxScriptOrButtonName.Name = WinSSHTerm.Strings.Members.tbxScriptOrButtonName()
        Me.tbxScriptOrButtonName.Size = New System.Drawing.Size(185, 20)
        Me.tbxScriptOrButtonName.TabIndex = 55
        '
        'MultiInputScriptRenameButtonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 83)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tbxScriptOrButtonName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = WinSSHTerm.Strings.FormNames.MultiInputScriptRenameButtonForm()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = WinSSHTerm.Strings.key_MultiInputScriptRenameButtonForm_Text()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents tbxScriptOrButtonName As TextBox
End Class
