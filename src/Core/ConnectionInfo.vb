' Holds every setting of one saved connection and shows them in a PropertyGrid, where attributes
' decide each value's grouping, display name, masking and editor. The StringConverter subclasses
' turn free-text String properties into fixed drop-down lists read from Info.Connections or
' Info.LaunchTool arrays. The FileNameEditor subclasses preset the open-file dialog for keys,
' certificates, launch tools and logs. PasswordEditor reveals a stored password only after the
' master password is entered again, and never changes the value. Constructors call SetDefaults so
' both port properties are filled after their initializers run, and Copy yields a copy with its
' own empty OpenConnections list.
Imports System.ComponentModel
Imports WinSSHTerm.Core.Protocol
Imports WinSSHTerm.Tools

Namespace Core

    ''' <summary>
    ''' DefaultProperty makes the grid select Name first when an instance is shown.
    ''' </summary>
    <DefaultProperty("Name")>
    Public Class ConnectionInfo

        ''' <summary>
        ''' The grid sorts categories by name and a tab sorts before any letter, so the count of
        ''' leading tabs sets the order: Connection (four tabs) first, then Launch Tool Custom
        ''' (three), Copy Files (two), Session (one), and Jump Server / Proxy (none) last. A new
        ''' category needs the matching tab count to land in the intended place.
        ''' </summary>
        <Category(vbTab & "Session")>
        <DisplayName("Agent forward")>
        <Description("")>
        <TypeConverter(GetType(AllowAgentForwardingStringConverter))>
        Public Overridable Property SAllowAgentForwarding As String = abx.adn.Ck()

        <Category(vbTab & "Session")>
        <DisplayName("Terminal Type")>
        <Description("")>
        <TypeConverter(GetType(TerminalTypeStringConverter))>
        Public Overridable Property STerminalType As String = abx.adn.Ck()

        <Category(vbTab & "Session")>
        <DisplayName("Logging")>
        <Description("")>
        <TypeConverter(GetType(LogTypeStringConverter))>
        Public Overridable Property SLogType As String = abx.adn.Ck()

        ''' <summary>
        ''' Starts empty rather than Nothing, so the getter's Trim has a string to work on before
        ''' any assignment.
        ''' </summary>
        Private _SLogFileName As String = String.Empty

        <Category(vbTab & "Session")>
        <DisplayName("Log file name")>
        <Editor(GetType(LogFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        <Description("")>
        Public Overridable Property SLogFileName As String
            Get
                ' Trimmed on read as well as on write; the setter calls Trim on its argument, so
                ' assigning Nothing raises NullReferenceException, unlike Hostname.
                Return Me._SLogFileName.Trim()
            End Get
            Set(value As String)
                Me._SLogFileName = value.Trim()
            End Set
        End Property

        <Category(vbTab & "Session")>
        <DisplayName("TCPKeepAlive")>
        <Description("")>
        <TypeConverter(GetType(TCPKeepAliveStringConverter))>
        Public Overridable Property STCPKeepAlive As String = abx.adn.Ck()

        <Category(vbTab & "Session")>
        <DisplayName("X11 forward")>
        <Description("")>
        <TypeConverter(GetType(X11ForwardStringConverter))>
        Public Overridable Property SX11Forward As String = abx.adn.Ck()

        <Category(vbTab & "Session")>
        <DisplayName("Scrollbar")>
        <Description("")>
        <TypeConverter(GetType(ScrollbarStringConverter))>
        Public Overridable Property SScrollbar As String = abx.adn.Ck()

        ''' <summary>
        ''' Unlike SLogFileName, the getter returns the field as stored and relies on the setter
        ''' alone for trimming, e.g. assigning "  cmd  " stores and later returns "cmd".
        ''' </summary>
        Private _SCustomSession As String = String.Empty

        <Category(vbTab & "Session")>
        <DisplayName("Custom (beta)")>
        <Description("")>
        Public Overridable Property SCustomSession As String
            Get
                Return Me._SCustomSession
            End Get
            Set(value As String)
                Me._SCustomSession = value.Trim()
            End Set
        End Property

        ''' <summary>
        ''' Chosen from a drop-down yet still trimmed on store; like the other trimming setters it
        ''' needs a non-Nothing value.
        ''' </summary>
        Private _SConnectionSharing As String = String.Empty

        <Category(vbTab & "Session")>
        <DisplayName("Connection")>
        <Description("")>
        <TypeConverter(GetType(ConnectionSharingStringConverter))>
        Public Overridable Property SConnectionSharing As String
            Get
                Return Me._SConnectionSharing
            End Get
            Set(value As String)
                Me._SConnectionSharing = value.Trim()
            End Set
        End Property

        ''' <summary>
        ''' The two proxy choices take their initial values from abx.adn.Dx() and abx.adn.DY(), not
        ''' from the abx.adn.Ck() used by most other settings.
        ''' </summary>
        <Category("Jump Server / Proxy")>
        <DisplayName("Proxy")>
        <Description("")>
        <TypeConverter(GetType(PSshProxyStringConverter))>
        Public Overridable Property PSshProxy As String = abx.adn.Dx()

        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyType")>
        <Description("")>
        <TypeConverter(GetType(PTypeStringConverter))>
        Public Overridable Property PType As String = abx.adn.DY()

        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyHost/IP")>
        <Description("")>
        Public Overridable Property PHost As String = abx.adn.Ck()

        ''' <summary>
        ''' PPort gets its first value here; SetDefaults later replaces it only if it is Nothing or
        ''' empty at that point.
        ''' </summary>
        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyPort")>
        <Description("")>
        Public Overridable Property PPort As String = abx.adn.Ck()

        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyUser")>
        <Description("")>
        Public Overridable Property PUser As String = abx.adn.Ck()

        ''' <summary>
        ''' PasswordPropertyText masks the value in the grid, and PasswordEditor adds the drop-down
        ''' that reveals it after the master password is re-entered.
        ''' </summary>
        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyPassword")>
        <Description("")>
        <Editor(GetType(PasswordEditor), GetType(Drawing.Design.UITypeEditor))>
        <PasswordPropertyText(True)>
        Public Overridable Property PPassword As String = String.Empty

        ''' <summary>
        ''' These file editors open a single-file dialog with a filter preset by the editor class,
        ''' and the chosen file's full path becomes the property value.
        ''' </summary>
        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyPrivKey")>
        <Description("")>
        <Editor(GetType(PrivateKeyFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overridable Property PPrivKey As String = String.Empty

        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyCertificate")>
        <Description("")>
        <Editor(GetType(CertificateFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overridable Property PCert As String = String.Empty

        <Category("Jump Server / Proxy")>
        <DisplayName("ProxyTelnetCmd")>
        <Description("")>
        Public Overridable Property PTelnetCmd As String = abx.adn.Ck()

        ''' <summary>
        ''' Two leading tabs place Copy Files above Session and below Launch Tool Custom.
        ''' </summary>
        <Category(vbTab & vbTab & "Copy Files")>
        <DisplayName("Protocol")>
        <Description("")>
        <TypeConverter(GetType(CopyFilesProtocolStringConverter))>
        Public Overridable Property CFProtocol As String = abx.adn.Ck()

        <Category(vbTab & vbTab & "Copy Files")>
        <DisplayName("Port (sftp)")>
        <Description("")>
        Public Overridable Property CfSftpPort As String = abx.adn.Ck()

        ''' <summary>
        ''' CfLogToFile reuses LogFileNameEditor, whose dialog does not require the file to exist,
        ''' so a new log name can be chosen.
        ''' </summary>
        <Category(vbTab & vbTab & "Copy Files")>
        <DisplayName("Log file")>
        <Description("")>
        <Editor(GetType(LogFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        Public Overridable Property CfLogToFile As String = abx.adn.Ck()

        <Category(vbTab & vbTab & "Copy Files")>
        <DisplayName("Log level")>
        <Description("")>
        <TypeConverter(GetType(CopyFilesLogLevelStringConverter))>
        Public Overridable Property CfLogLevel As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & "Launch Tool Custom")>
        <DisplayName("L-Tool File")>
        <Editor(GetType(LaunchToolFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        <Description("")>
        Public Overridable Property LaunchTool As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & "Launch Tool Custom")>
        <DisplayName("L-Tool Base64")>
        <Description("")>
        Public Overridable Property LaunchToolB64 As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & "Launch Tool Custom")>
        <DisplayName("L-Tool Params")>
        <Description("")>
        Public Overridable Property LaunchToolVars As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & "Launch Tool Custom")>
        <DisplayName("L-Tool Options")>
        <Description("")>
        Public Overridable Property LaunchToolOpts As String = abx.adn.Ck()

        ''' <summary>
        ''' Name starts from abx.adn.eS() and is also the grid's default property.
        ''' </summary>
        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Name")>
        <Description("")>
        Public Overridable Property Name As String = abx.adn.eS()

        ''' <summary>
        ''' Hostname is the only property here whose setter accepts Nothing and turns it into an
        ''' empty string.
        ''' </summary>
        Private _Hostname As String = String.Empty

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Host/IP")>
        <Description("")>
        Public Overridable Property Hostname As String
            Get
                Return Me._Hostname.Trim()
            End Get
            Set(value As String)
                ' Examples: Nothing or "" is stored as "", and "  srv1 " is stored as "srv1"; the
                ' getter trims once more on read.
                If String.IsNullOrEmpty(value) Then
                    Me._Hostname = String.Empty
                Else
                    Me._Hostname = value.Trim()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Port has no initializer, so it is Nothing until a constructor runs SetDefaults.
        ''' </summary>
        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Port")>
        <Description("")>
        Public Overridable Property Port As String

        ''' <summary>
        ''' Username's getter returns the field unchanged; trimming happens only in the setter,
        ''' which needs a non-Nothing value.
        ''' </summary>
        Private _Username As String = String.Empty

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("User")>
        <Description("")>
        Public Overridable Property Username As String
            Get
                Return Me._Username
            End Get
            Set(value As String)
                Me._Username = value.Trim()
            End Set
        End Property

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Password")>
        <Description("")>
        <Editor(GetType(PasswordEditor), GetType(Drawing.Design.UITypeEditor))>
        <PasswordPropertyText(True)>
        Public Overridable Property Password As String = String.Empty

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Launch Tool")>
        <Description("")>
        <TypeConverter(GetType(LaunchToolInternalStringConverter))>
        Public Overridable Property LaunchToolInternal As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Logical Host")>
        <Description("")>
        Public Overridable Property LogicalHost As String = abx.adn.Ck()

        ''' <summary>
        ''' Backing fields for PrivateKey and Certificate start empty so their trimming getters work
        ''' before any assignment.
        ''' </summary>
        Private _pKey As String = String.Empty
        Private _cert As String = String.Empty

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Private Key")>
        <Editor(GetType(PrivateKeyFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        <Description("")>
        Public Overridable Property PrivateKey As String
            Get
                Return Me._pKey.Trim()
            End Get
            Set(value As String)
                Me._pKey = value.Trim()
            End Set
        End Property

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Certificate")>
        <Editor(GetType(CertificateFileNameEditor), GetType(Drawing.Design.UITypeEditor))>
        <Description("")>
        Public Overridable Property Certificate As String
            Get
                Return Me._cert.Trim()
            End Get
            Set(value As String)
                Me._cert = value.Trim()
            End Set
        End Property

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Login Dir")>
        <Description("")>
        Public Overridable Property LoginDir As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Login Cmds")>
        <Description("")>
        Public Overridable Property LoginCommands As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Cmd-line Args")>
        <Description("")>
        Public Overridable Property CmdLine As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Env Color")>
        <Description("")>
        Public Overridable Property EnvironmentColor As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Custom Id")>
        <Description("")>
        Public Overridable Property CustomId As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Custom Type")>
        <Description("")>
        Public Overridable Property CustomType As String = abx.adn.Ck()

        <Category(vbTab & vbTab & vbTab & vbTab & "Connection")>
        <DisplayName("Description")>
        <Description("")>
        Public Overridable Property Description As String = abx.adn.Ck()

        ''' <summary>
        ''' Browsable(False) keeps this and the following runtime state out of the grid; each
        ''' instance gets its own list, and Copy gives the copy a fresh one.
        ''' </summary>
        <Browsable(False)>
        Public Property OpenConnections As ConnectionList = New ConnectionList

        ''' <summary>
        ''' Set True only by the constructor that takes a parent ContainerInfo.
        ''' </summary>
        <Browsable(False)>
        Public Property IsContainer As Boolean = False

        <Browsable(False)>
        Public Property IsSharedConnection As Boolean = False

        <Browsable(False)>
        Public Property IsCustomConnection As Boolean = False

        <Browsable(False)>
        Public Property IsDefault As Boolean = False

        <Browsable(False)>
        Public Property Parent As ContainerInfo

        <Browsable(False)>
        Public Property TreeNode As Windows.Forms.TreeNode

        <Browsable(False)>
        Public Property LaunchToolFrm As LaunchToolForm

        ''' <summary>
        ''' Stays IntPtr.Zero until something assigns a handle.
        ''' </summary>
        <Browsable(False)>
        Public Property LaunchToolJobHandle As IntPtr

        <Browsable(False)>
        Public Property LaunchToolRetVarsDict As Dictionary(Of String, String)

        <Browsable(False)>
        Public Property LaunchToolFinishedWithSuccess As Boolean = False

        ''' <summary>
        ''' Property initializers run before this body, so SetDefaults sees their values and only
        ''' fills the ports still empty.
        ''' </summary>
        Public Sub New()
            Me.SetDefaults()
        End Sub

        ''' <summary>
        ''' Builds an entry marked as a container under the given parent, with the same port
        ''' defaults applied first.
        ''' </summary>
        Public Sub New(parent As ContainerInfo)
            Me.SetDefaults()
            Me.IsContainer = True
            Me.Parent = parent
        End Sub

        Public Function Copy() As ConnectionInfo
            ' MemberwiseClone copies every field shallowly: strings are immutable, so editing a
            ' copy's string property leaves the original alone, but reference fields such as
            ' Parent, TreeNode, LaunchToolFrm and LaunchToolRetVarsDict keep pointing at the same
            ' objects.
            Dim c As ConnectionInfo = DirectCast(MemberwiseClone(), ConnectionInfo)
            ' Replacing the list stops the copy from sharing, and adding to, the original's
            ' open-connection list; the copy starts with none.
            c.OpenConnections = New ConnectionList()
            Return c
        End Function

        ''' <summary>
        ''' Fills Port and PPort only when they are Nothing or empty, so calling it again, or after
        ''' saved values are loaded, keeps any port already set.
        ''' </summary>
        Public Sub SetDefaults()
            If String.IsNullOrEmpty(Port) Then
                Port = abx.adn.es()
            End If
            If String.IsNullOrEmpty(PPort) Then
                PPort = abx.adn.es()
            End If
        End Sub

        ''' <summary>
        ''' Returns the same abx.adn.es() value that SetDefaults assigns to the ports.
        ''' </summary>
        Private Shared Function DefaultInterval() As String
            Return abx.adn.es()
        End Function
    End Class

    ''' <summary>
    ''' Lets the grid show a stored password in clear text only to someone who re-enters the master
    ''' password; it never edits the value.
    ''' </summary>
    Public Class PasswordEditor
        Inherits Drawing.Design.UITypeEditor
        Private editorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As Drawing.Design.UITypeEditorEditStyle
            ' Without a master password the base style (None) is returned, so the grid shows no
            ' drop-down button and the value stays masked.
            If AesCrypt.MasterPasswordIsSet() Then
                Return Drawing.Design.UITypeEditorEditStyle.DropDown
            End If
            Return MyBase.GetEditStyle(context)
        End Function

        ''' <summary>
        ''' With a master password set and a non-blank value, a modal dialog asks for the master
        ''' password. On OK, the entry is compared with Runtime.MasterPasswordSecureString: a match
        ''' shows the real password in a read-only drop-down text box, and a mismatch shows
        ''' abx.adn.eT() instead. Cancel shows nothing. Every path ends at the base call, which
        ''' hands back the original value.
        ''' </summary>
        Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            If AesCrypt.MasterPasswordIsSet() Then
                ' The service is fetched from the provider on each edit; if the host supplies
                ' none, nothing is shown.
                editorService = DirectCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
                If editorService IsNot Nothing Then
                    Dim ss As String = CStr(value)
                    ' A blank or whitespace-only password skips the dialog, since there is nothing
                    ' to reveal.
                    If Not String.IsNullOrWhiteSpace(ss) Then
                        Dim textBox As New TextBox()
                        ' Read-only so the drop-down only displays the text; edits there would not
                        ' reach the property anyway.
                        textBox.ReadOnly = True
                        ' Using disposes the dialog after it closes, whether or not the entered
                        ' password matched.
                        Using t As New AskMasterPasswordAfterAppLaunch()
                            If editorService.ShowDialog(t) = DialogResult.OK Then
                                If AesCrypt.SecureStringEqualsSecureString(Runtime.MasterPasswordSecureString, t.EnteredPassword) Then
                                    textBox.Text = ss
                                Else
                                    textBox.Text = abx.adn.eT()
                                End If
                                editorService.DropDownControl(textBox)
                            End If
                        End Using
                    End If
                End If
            End If
            ' UITypeEditor.EditValue returns the value it was given, so the property keeps its
            ' stored password.
            Return MyBase.EditValue(context, provider, value)
        End Function

    End Class

    ''' <summary>
    ''' FileNameEditor calls InitializeDialog before showing the dialog; the base call runs first so
    ''' the settings after it override its defaults, here single selection and the filter from
    ''' abx.adn.et().
    ''' </summary>
    Public Class PrivateKeyFileNameEditor
        Inherits Windows.Forms.Design.FileNameEditor

        Protected Overrides Sub InitializeDialog(ByVal openFileDialog As System.Windows.Forms.OpenFileDialog)
            MyBase.InitializeDialog(openFileDialog)
            openFileDialog.Multiselect = False
            openFileDialog.Filter = abx.adn.et()
        End Sub

    End Class

    ''' <summary>
    ''' Same setup as PrivateKeyFileNameEditor, with the certificate filter from abx.adn.eU().
    ''' </summary>
    Public Class CertificateFileNameEditor
        Inherits Windows.Forms.Design.FileNameEditor

        Protected Overrides Sub InitializeDialog(ByVal openFileDialog As System.Windows.Forms.OpenFileDialog)
            MyBase.InitializeDialog(openFileDialog)
            openFileDialog.Multiselect = False
            openFileDialog.Filter = abx.adn.eU()
        End Sub

    End Class

    ''' <summary>
    ''' Same single-file setup, with the launch tool filter from abx.adn.eu().
    ''' </summary>
    Public Class LaunchToolFileNameEditor
        Inherits Windows.Forms.Design.FileNameEditor

        Protected Overrides Sub InitializeDialog(ByVal openFileDialog As System.Windows.Forms.OpenFileDialog)
            MyBase.InitializeDialog(openFileDialog)
            openFileDialog.Multiselect = False
            openFileDialog.Filter = abx.adn.eu()
        End Sub

    End Class

    ''' <summary>
    ''' Shared by SLogFileName and CfLogToFile; the title and filter come from abx.adn.eV() and
    ''' abx.adn.ev().
    ''' </summary>
    Public Class LogFileNameEditor
        Inherits Windows.Forms.Design.FileNameEditor

        Protected Overrides Sub InitializeDialog(ByVal openFileDialog As System.Windows.Forms.OpenFileDialog)
            MyBase.InitializeDialog(openFileDialog)
            openFileDialog.Title = abx.adn.eV()
            ' Off so a log file that does not exist yet can be named.
            openFileDialog.CheckFileExists = False
            openFileDialog.Multiselect = False
            openFileDialog.Filter = abx.adn.ev()
        End Sub

    End Class

    ''' <summary>
    ''' Each converter here follows one pattern: Supported True gives the grid a drop-down,
    ''' Exclusive True forbids typed values, and GetStandardValues wraps the current array on every
    ''' request, so changes to the array show the next time the list opens.
    ''' </summary>
    Public Class AllowAgentForwardingStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.AllowAgentForwardingStringArray)
        End Function
    End Class

    Public Class CopyFilesProtocolStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            ' The copy-files protocol choices come from
            ' Info.Connections.CopyFilesProtocolStringArray.
            Return New StandardValuesCollection(Info.Connections.CopyFilesProtocolStringArray)
        End Function
    End Class

    Public Class LaunchToolInternalStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            ' This converter alone reads Info.LaunchTool rather than Info.Connections.
            Return New StandardValuesCollection(Info.LaunchTool.LaunchToolsInternalStringArray)
        End Function
    End Class

    Public Class TerminalTypeStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.TerminalTypeStringArray)
        End Function
    End Class

    Public Class LogTypeStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.LogTypeStringArray)
        End Function
    End Class

    Public Class TCPKeepAliveStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.TCPKeepAliveStringArray)
        End Function
    End Class

    Public Class X11ForwardStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.X11ForwardStringArray)
        End Function
    End Class

    Public Class ScrollbarStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.ScrollbarStringArray)
        End Function
    End Class

    Public Class ConnectionSharingStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.ConnectionSharingStringArray)
        End Function
    End Class

    Public Class PSshProxyStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return New StandardValuesCollection(Info.Connections.PSshProxyStringArray)
        End Function
    End Class

    Public Class PTypeStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            ' PType's initial value from abx.adn.DY() does not pass through this list.
            Return New StandardValuesCollection(Info.Connections.PTypeStringArray)
        End Function
    End Class

    Public Class CopyFilesLogLevelStringConverter
        Inherits StringConverter

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            ' CfLogLevel accepts only entries of CopyFilesLogLevelStringArray when edited in the
            ' grid.
            Return New StandardValuesCollection(Info.Connections.CopyFilesLogLevelStringArray)
        End Function
    End Class

End Namespace
