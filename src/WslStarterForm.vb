' Edits, validates and stores an XML script configuration for WSL, plus listen address, port,
' user, password and two startup options, and opens a separate window to run it. The constructor
' restores the XML from a compressed application setting and the other fields from plain settings,
' and saveSettings writes them all back. Each run button first calls validateXml, which checks the
' text against the version-2 schema, offers to convert version-1 text, and pretty-prints valid
' XML. It then saves and opens the WslStarter window with a mode number. Closing also saves,
' unless the Cancel button set mWslInstallationRequested.
Imports System.IO.Compression
Imports WinSSHTerm.Core

Public Class WslStarterForm : Inherits WinSSHTerm.BaseForm
    'Required prevents flickering
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs the extra extended style onto the base value, so styles already set by the base
            ' form are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.DoubleBuffered = True
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False
        Me.tbxPassword.PasswordChar = "*"
        mWslInstallationRequested = False
        ' The XML is stored as base64 of a gzip stream holding one protobuf-serialized string, and
        ' this block reverses saveSettings. When the setting is empty, a message box is shown
        ' whose help button points at the WslstarterFormGithub string.
        If String.IsNullOrEmpty(My.Settings.WslStarterXml) = False Then
            Try
                Dim o As String
                Dim ms = New System.IO.MemoryStream(System.Convert.FromBase64String(My.Settings.WslStarterXml))
                Dim ds As New GZipStream(ms, CompressionMode.Decompress)
                o = ProtoBuf.Serializer.Deserialize(Of String)(ds)
                ds.Close()
                ms.Close()
                Me.tbxOutput.Text = o
                ' Puts the caret at the start with nothing selected, so the loaded text isn't
                ' shown highlighted.
                Me.tbxOutput.Select(0, 0)
            Catch ex As Exception
                ' A corrupt setting only logs a message; the output box stays empty and the other
                ' fields still load.
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error loading WSL starter configuration: " & ex.Message, False)
            End Try
        Else
            MessageBox.Show(My.MlangStr.WslstarterFormBaseConfig, My.MlangStr.WslstarterForm, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, 0, My.MlangStr.WslstarterFormGithub, My.MlangStr.WslstarterFormKeyword)
        End If
        Me.tbxListenAddress.Text = My.Settings.WslStarterListenAddress
        Me.tbxPort.Text = My.Settings.WslStarterPort
        Me.tbxUsername.Text = My.Settings.WslStarterUser
        ' The password is kept encrypted in settings and decrypted for display; saveSettings
        ' encrypts it again.
        Me.tbxPassword.Text = Tools.AesCrypt.DecryptCached(My.Settings.WslStarterPassword)
        Me.cbxRunOnStartup.Checked = My.Settings.WslStarterAutostart
        Me.cbxAutoCloseStartupWindow.Checked = My.Settings.WslStarterAutoCloseWindow
    End Sub

    ''' <summary>
    ''' Writes every field back to My.Settings. Blank XML text is not written, so the previously
    ''' stored configuration stays. A failure while encoding the XML is logged and the remaining
    ''' fields are still saved. Text fields are trimmed, the password is not.
    ''' </summary>
    Private Sub saveSettings()
        Try
            If String.IsNullOrWhiteSpace(Me.tbxOutput.Text) = False Then
                Dim ms = New System.IO.MemoryStream()
                Dim ds As New GZipStream(ms, CompressionMode.Compress)
                ProtoBuf.Serializer.Serialize(Of String)(ds, Me.tbxOutput.Text)
                ' The gzip stream must be closed before ToArray so its remaining compressed data
                ' and footer reach the memory stream; reading earlier gives truncated data.
                ds.Close()
                Dim b = Convert.ToBase64String(ms.ToArray())
                ms.Close()
                My.Settings.WslStarterXml = b
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error saving WSL starter configuration: " & ex.Message, False)
        End Try
        My.Settings.WslStarterListenAddress = Me.tbxListenAddress.Text.Trim()
        My.Settings.WslStarterPort = Me.tbxPort.Text.Trim()
        My.Settings.WslStarterUser = Me.tbxUsername.Text.Trim()
        My.Settings.WslStarterPassword = Tools.AesCrypt.EncryptCached(Me.tbxPassword.Text)
        My.Settings.WslStarterAutoCloseWindow = Me.cbxAutoCloseStartupWindow.Checked
        My.Settings.WslStarterAutostart = Me.cbxRunOnStartup.Checked
    End Sub

    ''' <summary>
    ''' Returns True for valid version-2 XML, or for valid version-1 XML the user agreed to convert.
    ''' Quiet suppresses only the success message; error messages are always shown. Valid text is
    ''' replaced by its pretty-printed form, so a call also changes the box contents.
    ''' </summary>
    Private Function validateXml(ByVal quiet As Boolean) As Boolean
        Try
            Dim msg As String = Tools.Misc.validateXmlWithXsdSchema(Me.tbxOutput.Text, Core.Info.WSL.XsdSchemaString_v2)
            ' A non-Nothing message means validation failed, and the same text is then checked
            ' against the older schema.
            If msg IsNot Nothing Then
                'try falling back to old format
                Dim msg2 As String = Tools.Misc.validateXmlWithXsdSchema(Me.tbxOutput.Text, Core.Info.WSL.XsdSchemaString)
                If msg2 IsNot Nothing Then
                    MsgBox(My.MlangStr.WslstarterFormInvalidXml + msg, MsgBoxStyle.Critical, My.MlangStr.WslstarterForm)
                    Return False
                Else
                    If MsgBoxResult.Ok <> MsgBox(My.MlangStr.WslstarterFormOldxmlconvert, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, My.MlangStr.WslstarterForm) Then
                        Return False
                    End If
                    ' The converted text replaces the box and True is returned without a version-2
                    ' schema check; the conversion already pretty-prints it.
                    Me.tbxOutput.Text = inplaceConvertFromV1ToV2_prepareXml(Me.tbxOutput.Text)
                    Return True
                End If
            End If
            If quiet = False Then
                MsgBox(My.MlangStr.WslstarterFormValidXml, MsgBoxStyle.Information, My.MlangStr.WslstarterForm)
            End If
            Dim doc As New Xml.XmlDocument()
            doc.LoadXml(Me.tbxOutput.Text)
            Me.tbxOutput.Text = Tools.Misc.prettyPrintXml(doc)
            Return True
        Catch ex As Exception
            ' Any exception, such as a parse error from LoadXml, is reported with its full text
            ' and yields False.
            MsgBox(My.MlangStr.WslstarterFormInvalidXml + ex.ToString(), MsgBoxStyle.Critical, My.MlangStr.WslstarterForm)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Builds a new document with an XML declaration and a root marked config version 2. It then
    ''' copies the three known sections from the old text in a fixed order: Autostart1_2, Setup1_2,
    ''' Install2_2. Sections absent from the old text are left out.
    ''' </summary>
    Private Function inplaceConvertFromV1ToV2_prepareXml(ByVal xmlString As String) As String
        Dim doc As New Xml.XmlDocument()
        doc.LoadXml(xmlString)
        Dim newCfgXml As New Xml.XmlDocument()
        Dim decl As Xml.XmlDeclaration = newCfgXml.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
        newCfgXml.AppendChild(decl)
        Dim parentNode As Xml.XmlElement = newCfgXml.CreateElement(Info.WSL.ConfigRootTagName)
        newCfgXml.AppendChild(parentNode)
        parentNode.SetAttribute(Info.WSL.XsdSchemaAttributeConfigVersion, "2")
        inplaceConvertFromV1ToV2_prepareXml_section(doc, newCfgXml, Info.WSL.Autostart1_2)
        inplaceConvertFromV1ToV2_prepareXml_section(doc, newCfgXml, Info.WSL.Setup1_2)
        inplaceConvertFromV1ToV2_prepareXml_section(doc, newCfgXml, Info.WSL.Install2_2)
        Return Tools.Misc.prettyPrintXml(newCfgXml)
    End Function

    Private Sub inplaceConvertFromV1ToV2_prepareXml_section(ByVal doc As Xml.XmlDocument, newCfgXml As Xml.XmlDocument, ByVal searchTerm As String)
        ' Only the first matching element directly under a root named configuration is used; other
        ' root names match nothing.
        Dim exampleStartupNode As Xml.XmlNode = doc.SelectSingleNode(String.Format("configuration/{0}", searchTerm))
        If exampleStartupNode Is Nothing = False Then
            Dim newCfgXmlNode As Xml.XmlElement = newCfgXml.CreateElement(searchTerm)
            newCfgXml.DocumentElement.AppendChild(newCfgXmlNode)
            Dim currentPlatform As String = exampleStartupNode.Attributes(Info.WSL.XsdSchemaAttributeOn).Value
            ' Only a CDATA first child is copied, trimmed, into a new Script1_2 element carrying
            ' the old 'on' value; otherwise the section is created empty. For example, CDATA '
            ' echo hi ' becomes one script element with CDATA 'echo hi'.
            If exampleStartupNode.FirstChild.NodeType = System.Xml.XmlNodeType.CDATA Then
                Dim content As String = exampleStartupNode.FirstChild.Value
                Dim newOsXmlNode As Xml.XmlElement = newCfgXml.CreateElement(Info.WSL.Script1_2)
                newOsXmlNode.SetAttribute(Info.WSL.XsdSchemaAttributeOn, currentPlatform)
                Dim tempCdataSection As Xml.XmlCDataSection = newCfgXml.CreateCDataSection(content.Trim())
                newOsXmlNode.AppendChild(tempCdataSection)
                newCfgXmlNode.AppendChild(newOsXmlNode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validation runs before saving, so invalid XML is neither stored nor run. The three run
    ''' buttons differ only in an optional confirmation and in the number passed to Windows.Show: 0
    ''' here, 1 for setup, 2 for install.
    ''' </summary>
    Private Sub btnRunStartup_Click(sender As Object, e As EventArgs) Handles btnRunStartup.Click
        If validateXml(True) = False Then
            Exit Sub
        End If
        saveSettings()
        Core.Runtime.Windows.Show(WindowType.WslStarter, False, Nothing, Nothing, False, False, 0, False, -1, My.MlangStr.WslstarterFormKeyword)
    End Sub

    Private Sub btnRunSetup_Click(sender As Object, e As EventArgs) Handles btnRunSetup.Click
        If validateXml(True) = False Then
            Exit Sub
        End If
        ' The setup run needs the user's confirmation first, and Cancel leaves the settings
        ' unsaved.
        Dim m As MsgBoxResult = MsgBox(My.MlangStr.WslstarterFormSetupinfo1, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        If m = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        saveSettings()
        Core.Runtime.Windows.Show(WindowType.WslStarter, False, Nothing, Nothing, False, False, 1, False, -1, My.MlangStr.WslstarterFormKeyword)
    End Sub

    Private Sub btnRunInstall_Click(sender As Object, e As EventArgs) Handles btnRunInstall.Click
        If validateXml(True) = False Then
            Exit Sub
        End If
        Dim m As MsgBoxResult = MsgBox(My.MlangStr.WslstarterInstallinfo, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        If m = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        saveSettings()
        Core.Runtime.Windows.Show(WindowType.WslStarter, False, Nothing, Nothing, False, False, 2, False, -1, My.MlangStr.WslstarterFormKeyword)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The check uses the stored WslStarterAutostart value from the last save or load, not the
    ''' current checkbox. When it is set, invalid XML cancels the close and the form stays open.
    ''' Otherwise the form saves whatever it holds. When mWslInstallationRequested is True, nothing
    ''' is validated or saved.
    ''' </summary>
    Private Sub WslStarterForm_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If mWslInstallationRequested = False Then
            If My.Settings.WslStarterAutostart Then
                If validateXml(True) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            saveSettings()
        End If
    End Sub

    Private Sub btnOpenGithubUrl_Click(sender As Object, e As EventArgs) Handles btnOpenGithubUrl.Click
        ' Opens, through the shell, the same localized string the constructor uses as its help
        ' path.
        Process.Start(My.MlangStr.WslstarterFormGithub)
    End Sub

    Private Sub btnValidateXml_Click(sender As Object, e As EventArgs) Handles btnValidateXml.Click
        validateXml(False)
    End Sub

    ''' <summary>
    ''' Set only by btnCancel_Click. It makes the FormClosing handler skip saving, so edits not
    ''' already saved by a run button are discarded.
    ''' </summary>
    Private mWslInstallationRequested As Boolean
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mWslInstallationRequested = True
        Close()
    End Sub
End Class
