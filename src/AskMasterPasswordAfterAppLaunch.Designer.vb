<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AskMasterPasswordAfterAppLaunch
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.tbxPassword = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(77, 46)
        Me.btnCancel.Name = ResStrings.CancelButtonText
        Me.btnCancel.Size = New System.Drawing.Size(59, 23)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = ResStrings.btnCancel
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(12, 46)
        Me.btnShow.Name = ResStrings.masterPwHelp
        Me.btnShow.Size = New System.Drawing.Size(59, 23)
        Me.btnShow.TabIndex = 57
        Me.btnShow.Text = ResStrings.btnShow
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(310, 46)
        Me.btnOk.Name = ResStrings.btnOk
        Me.btnOk.Size = New System.Drawing.Size(73, 23)
        Me.btnOk.TabIndex = 56
        Me.btnOk.Text = ResStrings.btnOk1
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'tbxPassword
        '
        Me.tbxPassword.Location = New System.Drawing.Point(12, 12)
        Me.tbxPassword.Name = ResStrings.tbxPassword
        Me.tbxPassword.Size = New System.Drawing.Size(371, 20)
        Me.tbxPassword.TabIndex = 55
        '
        'AskMasterPasswordAfterAppLaunch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 83)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnShow)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.tbxPassword)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = ResStrings.MainForm
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResStrings.EnterMasterPassword
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnShow As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents tbxPassword As TextBox
End Class
