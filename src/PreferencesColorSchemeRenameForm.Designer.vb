<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreferencesColorSchemeRenameForm
    Inherits BaseForm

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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.tbxColorSchemeName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(83, 46)
        Me.btnCancel.Name = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_119
        Me.btnCancel.Size = New System.Drawing.Size(54, 23)
        Me.btnCancel.TabIndex = 61
        Me.btnCancel.Text = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_105
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(143, 46)
        Me.btnOk.Name = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_120
        Me.btnOk.Size = New System.Drawing.Size(54, 23)
        Me.btnOk.TabIndex = 60
        Me.btnOk.Text = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_106
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'tbxColorSchemeName
        '
        Me.tbxColorSchemeName.Location = New System.Drawing.Point(12, 12)
        Me.tbxColorSchemeName.MaxLength = 200
        Me.tbxColorSchemeName.Name = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_171
        Me.tbxColorSchemeName.Size = New System.Drawing.Size(185, 20)
        Me.tbxColorSchemeName.TabIndex = 59
        '
        'PreferencesColorSchemeRenameForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 83)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tbxColorSchemeName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_338
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.FormStrings.PreferencesColorSchemeRenameForm_Resw_368
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents tbxColorSchemeName As TextBox
End Class
