' Shows a dialog for editing jump-server connection settings (host, type, user, port, password,
' private key, certificate and Telnet command). The flag passed to the constructor picks one of
' two sources. One is the ConnectionInfo handed in. The other is the shared
' QuickConnectDataSerialize settings. The constructor loads the fields from that source, and
' FormClosing writes them back to the same source. Only the QuickConnectDataSerialize path
' decrypts the password on load and encrypts it on save. The type list must be filled before a
' type is selected.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools

Public Class QuickConnectJumpServerForm : Inherits BaseForm


#Region "Overrides"
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' WS_EX_COMPOSITED makes Windows paint the form and its child controls together with
            ' double buffering, which reduces flicker while the dialog redraws.
            cp.ExStyle = cp.ExStyle Or &H02000000 ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
#End Region


#Region "Variables & Fields"
    ''' <summary>
    ''' Set once in the constructor, this flag picks both where the fields are loaded from and where
    ''' FormClosing saves them.
    ''' </summary>
    Private mUseConDataFromSelectedTab As Boolean
    ''' <summary>
    ''' FormClosing writes the edited fields into this object only when mUseConDataFromSelectedTab
    ''' is True.
    ''' </summary>
    Private ConToCopy As ConnectionInfo
#End Region


#Region "Constructor"
    ''' <summary>
    ''' Creates a new QuickConnectJumpServerForm.
    ''' </summary>
    Public Sub New(ByVal conIcopy As ConnectionInfo, ByVal useConDataFromSelectedTab As Boolean)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        mUseConDataFromSelectedTab = useConDataFromSelectedTab
        ConToCopy = conIcopy
        tbxPassword.UseSystemPasswordChar = True
        ofdPrivateKey.Multiselect = False
        ofdPrivateKey.CheckFileExists = True
        ofdPrivateKey.FileName = abx.adn.Ck()
        ofdPrivateKey.Filter = abx.adn.uf()
        ofdPrivateKey.RestoreDirectory = True
        ofdCertificate.Multiselect = False
        ofdCertificate.CheckFileExists = True
        ofdCertificate.FileName = abx.adn.Ck()
        ofdCertificate.Filter = abx.adn.uG()
        ofdCertificate.RestoreDirectory = True
        ' The items are added before any Text assignment below, because a DropDownList combo box
        ' can only show text that matches one of its items.
        With cbxType
            .DropDownStyle = ComboBoxStyle.DropDownList
            PopulateComboBox(cbxType, Info.Connections.PTypeStringArray)
        End With

        If mUseConDataFromSelectedTab Then
            tbxHost.Text = conIcopy.PHost
            ' A missing type on the passed connection falls back to the value assigned in the Else
            ' branch.
            If Not String.IsNullOrEmpty(conIcopy.PType) Then
                cbxType.Text = conIcopy.PType
            Else
                cbxType.Text = abx.adn.Ck()
            End If
            tbxUser.Text = conIcopy.PUser
            tbxPort.Text = conIcopy.PPort
            tbxPassword.Text = conIcopy.PPassword
            tbxPrivateKey.Text = conIcopy.PPrivKey
            tbxCertificate.Text = conIcopy.PCert
            tbxTelnetCmd.Text = conIcopy.PTelnetCmd
        Else
            tbxHost.Text = QuickConnectDataSerialize.PHost
            If Not String.IsNullOrEmpty(QuickConnectDataSerialize.ReservedString1) Then
                cbxType.Text = QuickConnectDataSerialize.ReservedString1
            Else
                ' With no stored type, the first entry of PTypeStringArray is used, so that array
                ' needs at least one element.
                cbxType.Text = Info.Connections.PTypeStringArray(0)
            End If
            tbxUser.Text = QuickConnectDataSerialize.PUser
            tbxPort.Text = QuickConnectDataSerialize.PPort
            ' The stored password is kept encrypted and is decrypted only for display. It is
            ' encrypted again at save time in FormClosing.
            tbxPassword.Text = Tools.AesCrypt.DecryptCached(QuickConnectDataSerialize.PPassword)
            tbxPrivateKey.Text = QuickConnectDataSerialize.PPrivKey
            tbxCertificate.Text = QuickConnectDataSerialize.PCert
            tbxTelnetCmd.Text = QuickConnectDataSerialize.PTelnetCmd
        End If
    End Sub
#End Region


#Region "Events"
    ''' <summary>
    ''' This runs on every close, including the title-bar close button and btnClose, so the dialog
    ''' has no cancel path: whatever the fields hold at that moment is saved.
    ''' </summary>
    Private Sub QuickConnectJumpServerForm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        If mUseConDataFromSelectedTab Then
            ConToCopy.PHost = tbxHost.Text
            ConToCopy.PType = cbxType.Text
            ConToCopy.PUser = tbxUser.Text
            ConToCopy.PPort = tbxPort.Text
            ConToCopy.PPassword = tbxPassword.Text
            ConToCopy.PPrivKey = tbxPrivateKey.Text
            ConToCopy.PCert = tbxCertificate.Text
            ConToCopy.PTelnetCmd = tbxTelnetCmd.Text
        Else
            QuickConnectDataSerialize.PHost = tbxHost.Text
            ' The type is stored in ReservedString1, which is the field the constructor reads it
            ' back from.
            QuickConnectDataSerialize.ReservedString1 = cbxType.Text
            QuickConnectDataSerialize.PUser = tbxUser.Text
            QuickConnectDataSerialize.PPort = tbxPort.Text
            QuickConnectDataSerialize.PPassword = Tools.AesCrypt.EncryptCached(tbxPassword.Text)
            QuickConnectDataSerialize.PPrivKey = tbxPrivateKey.Text
            QuickConnectDataSerialize.PCert = tbxCertificate.Text
            QuickConnectDataSerialize.PTelnetCmd = tbxTelnetCmd.Text
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReset.Click
        Dim strConfirm As String = abx.adn.uh()
        ' If the user chooses Cancel, every field stays as it is. If they choose OK, the fields
        ' are reset but are only saved once the form closes.
        If MsgBox(strConfirm, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, Nothing) = MsgBoxResult.Cancel Then Return
        tbxHost.Text = abx.adn.Ck()
        ' The type resets to the first list entry, the same default the constructor uses for
        ' stored data.
        cbxType.Text = Info.Connections.PTypeStringArray(0)
        tbxPassword.Text = abx.adn.Ck()
        tbxUser.Text = abx.adn.Ck()
        tbxPort.Text = abx.adn.es()
        tbxPrivateKey.Text = abx.adn.Ck()
        tbxCertificate.Text = abx.adn.Ck()
        tbxTelnetCmd.Text = abx.adn.Ck()
        tbxHost.Focus()
    End Sub

    Private Sub btnOpenPrivateKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenPrivateKey.Click
        ' If the dialog is dismissed without OK, the current path in the text box is left
        ' unchanged.
        If ofdPrivateKey.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            ' If the path conversion throws, the error is reported through MessageCollector with
            ' the exception text, and the text box keeps its previous value.
            tbxPrivateKey.Text = Misc.getRelativeOrAbsolutePath(ofdPrivateKey.FileName)
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.uO() + ex.Message, True)
        End Try
    End Sub

    Private Sub btnOpenCertificate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenCertificate.Click
        If ofdCertificate.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            tbxCertificate.Text = Misc.getRelativeOrAbsolutePath(ofdCertificate.FileName)
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.uo() + ex.Message, True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Items are appended without clearing the list first. This relies on the method being called
    ''' only once, from the constructor.
    ''' </summary>
    Private Sub PopulateComboBox(ByVal cbxProtocol As ComboBox, ByVal listString As String())
        For Each Item As String In listString
            cbxProtocol.Items.Add(Item)
        Next
    End Sub
End Class
