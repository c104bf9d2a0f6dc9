Imports WinSSHTerm.Tools

Public Class AskMasterPasswordAfterAppLaunch

    ''' <summary>
    ''' Set only by btnOk_Click, so it stays Nothing when the dialog is closed with Cancel.
    ''' </summary>
    Public Property EnteredPassword As Security.SecureString

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        tbxPassword.UseSystemPasswordChar = True

        ' If we click ok, we want to assume this returnCode for the Master Password 
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' The text is trimmed and read before DeleteTextbox is called on the box.
        Me.EnteredPassword = AesCrypt.ConvertStringToSecureString(tbxPassword.Text.Trim)
        AesCrypt.DeleteTextbox(Me.tbxPassword)
    End Sub

    Private Sub tbxPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick runs btnOk_Click, and btnOk.DialogResult then closes the dialog with
            ' OK.
            btnOk.PerformClick()
            ' Stops the Enter keystroke from being passed on to the text box.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub CancelButtonText_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click
        If tbxPassword.UseSystemPasswordChar Then
            tbxPassword.UseSystemPasswordChar = False
            btnShow.Text = ResStrings.btnHide
        Else
            tbxPassword.UseSystemPasswordChar = True
            btnShow.Text = ResStrings.btnShow
        End If
    End Sub
End Class
