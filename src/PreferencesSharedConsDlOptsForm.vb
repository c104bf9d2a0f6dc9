''' <summary>
''' Dialog that loads the web-request connection options from My.Settings into its controls when it
''' is built, and writes them back when the form closes. The constructor shows a label for each
''' SSL/TLS protocol only when Core.Runtime reports that protocol as supported. The basic-auth
''' password is kept encrypted in settings through Tools.AesCrypt and decrypted only for display.
''' The user and password boxes are enabled only while the basic-auth checkbox is checked.
''' </summary>
Public Class PreferencesSharedConsDlOptsForm
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' All protocol labels are hidden first, so only those reported as supported become visible
        ' below.
        lblSSLv3.Visible = False
        lblTLSv10.Visible = False
        lblTLSv11.Visible = False
        lblTLSv12.Visible = False
        lblTLSv13.Visible = False

        If Core.Runtime.ProtSSLv3Supported Then lblSSLv3.Visible = True
        If Core.Runtime.ProtTLSv10Supported Then lblTLSv10.Visible = True
        If Core.Runtime.ProtTLSv11Supported Then lblTLSv11.Visible = True
        If Core.Runtime.ProtTLSv12Supported Then lblTLSv12.Visible = True
        If Core.Runtime.ProtTLSv13Supported Then lblTLSv13.Visible = True

        cbxValidateCerts.Checked = My.Settings.ConnectionsWebRequestValidateCerts
        cbxShowErrorDetails.Checked = My.Settings.ConnectionsWebRequestShowErrorDetails
        cbxEnableHttpBasicAuth.Checked = My.Settings.ConnectionsWebRequestEnableHttpBasicAuth
        tbxHttpBasicAuthUser.Text = My.Settings.ConnectionWebRequestHttpBasicAuthUser
        tbxHttpBasicAuthPassword.Text = Tools.AesCrypt.DecryptCached(My.Settings.ConnectionWebRequestHttpBasicAuthPassword)
        ' Runs after the checkbox is loaded, so the auth fields start enabled or disabled to match
        ' the stored setting.
        ValidateFormItemStates()
    End Sub

    Private Sub PreferencesSharedConsDlOptsForm_FormClosing(sender As Object, e As FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Settings are written on every close, including through Button1, so edits are kept
        ' however the dialog is dismissed.
        My.Settings.ConnectionsWebRequestValidateCerts = cbxValidateCerts.Checked
        My.Settings.ConnectionsWebRequestShowErrorDetails = cbxShowErrorDetails.Checked
        My.Settings.ConnectionsWebRequestEnableHttpBasicAuth = cbxEnableHttpBasicAuth.Checked
        My.Settings.ConnectionWebRequestHttpBasicAuthUser = tbxHttpBasicAuthUser.Text
        ' The password is trimmed before it is encrypted, so leading and trailing spaces are
        ' dropped. The user name is saved untrimmed.
        My.Settings.ConnectionWebRequestHttpBasicAuthPassword = Tools.AesCrypt.EncryptCached(tbxHttpBasicAuthPassword.Text.Trim())
    End Sub

    ''' <summary>
    ''' Toggles password masking. The button caption always names the next action.
    ''' </summary>
    Private Function SwitchHttpBasicAuthShow() As Boolean
        If tbxHttpBasicAuthPassword.UseSystemPasswordChar Then
            tbxHttpBasicAuthPassword.UseSystemPasswordChar = False
            btnHttpBasicAuthShow.Text = "&Hide"
        Else
            tbxHttpBasicAuthPassword.UseSystemPasswordChar = True
            btnHttpBasicAuthShow.Text = "&Show"
        End If
    End Function

    ''' <summary>
    ''' Disabled boxes keep their text, and that text is still saved on close.
    ''' </summary>
    Private Function ValidateFormItemStates() As Boolean
        If cbxEnableHttpBasicAuth.Checked Then
            tbxHttpBasicAuthUser.Enabled = True
            tbxHttpBasicAuthPassword.Enabled = True
        Else
            tbxHttpBasicAuthUser.Enabled = False
            tbxHttpBasicAuthPassword.Enabled = False
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub cbxEnableHttpBasicAuth_CheckedChanged(sender As Object, e As EventArgs) Handles cbxEnableHttpBasicAuth.CheckedChanged
        ValidateFormItemStates()
    End Sub

    Private Sub btnHttpBasicAuthShow_Click(sender As Object, e As EventArgs) Handles btnHttpBasicAuthShow.Click
        SwitchHttpBasicAuthShow()
    End Sub
End Class
