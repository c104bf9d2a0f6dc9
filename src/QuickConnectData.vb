' Holds the settings of one connection entry as 44 properties, each a plain get and set over its
' own private field, and makes them serializable with protobuf-net. Every property carries a
' ProtoMember tag from 1 to 44. Those numbers, not the property names, identify the values in the
' binary form, so stored data stays readable after a rename but not after a tag change. No
' property validates, converts or refers to another. Three are Boolean and the rest are String, so
' ports and most option values stay as text, and the code that reads them must interpret them. The
' empty constructor gives the serializer an instance to fill.
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports WeifenLuo.WinFormsUI.Docking
Imports ProtoBuf

''' <summary>
''' ProtoContract makes the class readable and writable by protobuf-net. Only members with a
''' ProtoMember tag take part, so the private backing fields are reached solely through their tagged
''' properties.
''' </summary>
<ProtoContract()>
Public Class QuickConnectData

    ''' <summary>
    ''' Each property below wraps one private field with no checks. Whatever is assigned, including
    ''' Nothing or an empty string, is stored and serialized unchanged.
    ''' </summary>
    Dim _name As String
    ''' <summary>
    ''' Tag 1 ties stored data to Name. Once data has been written, the tag must stay fixed; the
    ''' property itself can be renamed freely.
    ''' </summary>
    <ProtoMember(1)>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    Dim _hostname As String
    <ProtoMember(2)>
    Public Property Hostname() As String
        Get
            Return _hostname
        End Get
        Set(ByVal Value As String)
            _hostname = Value
        End Set
    End Property

    ''' <summary>
    ''' Port is kept as text. A value such as "22" round-trips as the string "22", and non-numeric
    ''' text is accepted too, so any conversion to a number happens where the value is used.
    ''' </summary>
    Dim _port As String
    <ProtoMember(3)>
    Public Property Port() As String
        Get
            Return _port
        End Get
        Set(ByVal Value As String)
            _port = Value
        End Set
    End Property

    Dim _username As String
    <ProtoMember(4)>
    Public Property Username() As String
        Get
            Return _username
        End Get
        Set(ByVal Value As String)
            _username = Value
        End Set
    End Property

    ''' <summary>
    ''' Password holds whatever text is assigned and is serialized as that same text. This class
    ''' adds no encoding of its own, and PPassword at tag 16 behaves the same way.
    ''' </summary>
    Dim _pw As String
    <ProtoMember(5)>
    Public Property Password() As String
        Get
            Return _pw
        End Get
        Set(ByVal Value As String)
            _pw = Value
        End Set
    End Property

    Dim _privkey As String
    <ProtoMember(6)>
    Public Property PrivateKey() As String
        Get
            Return _privkey
        End Get
        Set(ByVal Value As String)
            _privkey = Value
        End Set
    End Property

    Dim _ldir As String
    <ProtoMember(7)>
    Public Property LoginDir() As String
        Get
            Return _ldir
        End Get
        Set(ByVal Value As String)
            _ldir = Value
        End Set
    End Property

    Dim _login As String
    <ProtoMember(8)>
    Public Property LoginCommands() As String
        Get
            Return _login
        End Get
        Set(ByVal Value As String)
            _login = Value
        End Set
    End Property

    Dim _lcmd As String
    <ProtoMember(9)>
    Public Property LoginCmdLine() As String
        Get
            Return _lcmd
        End Get
        Set(ByVal Value As String)
            _lcmd = Value
        End Set
    End Property

    Dim _color As String
    <ProtoMember(10)>
    Public Property EnvironmentColor() As String
        Get
            Return _color
        End Get
        Set(ByVal Value As String)
            _color = Value
        End Set
    End Property

    Dim _desc As String
    <ProtoMember(11)>
    Public Property Description() As String
        Get
            Return _desc
        End Get
        Set(ByVal Value As String)
            _desc = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean members default to False. When a message lacks tag 12, deserialization leaves this
    ''' field False, whereas a missing String tag leaves its field Nothing.
    ''' </summary>
    Dim _proxyenabled As Boolean
    <ProtoMember(12)>
    Public Property PSshProxyEnabled() As Boolean
        Get
            Return _proxyenabled
        End Get
        Set(ByVal Value As Boolean)
            _proxyenabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Tags 13 to 17 share the P prefix and follow the Boolean at tag 12. Nothing in this class
    ''' ties their values to PSshProxyEnabled, so any consistency between them is up to the code
    ''' that sets and reads them.
    ''' </summary>
    Dim _phost As String
    <ProtoMember(13)>
    Public Property PHost() As String
        Get
            Return _phost
        End Get
        Set(ByVal Value As String)
            _phost = Value
        End Set
    End Property

    Dim _pport As String
    <ProtoMember(14)>
    Public Property PPort() As String
        Get
            Return _pport
        End Get
        Set(ByVal Value As String)
            _pport = Value
        End Set
    End Property

    Dim _puser As String
    <ProtoMember(15)>
    Public Property PUser() As String
        Get
            Return _puser
        End Get
        Set(ByVal Value As String)
            _puser = Value
        End Set
    End Property

    Dim _ppw As String
    <ProtoMember(16)>
    Public Property PPassword() As String
        Get
            Return _ppw
        End Get
        Set(ByVal Value As String)
            _ppw = Value
        End Set
    End Property

    Dim _pprivkey As String
    <ProtoMember(17)>
    Public Property PPrivKey() As String
        Get
            Return _pprivkey
        End Get
        Set(ByVal Value As String)
            _pprivkey = Value
        End Set
    End Property

    ''' <summary>
    ''' SAllowAgentForwarding and the other S-prefixed members at tags 18 to 26 are all Strings.
    ''' Their meaning and accepted values are therefore defined by the code that uses them, not by
    ''' this type.
    ''' </summary>
    Dim _allowagent As String
    <ProtoMember(18)>
    Public Property SAllowAgentForwarding() As String
        Get
            Return _allowagent
        End Get
        Set(ByVal Value As String)
            _allowagent = Value
        End Set
    End Property

    Dim _termtype As String
    <ProtoMember(19)>
    Public Property STerminalType() As String
        Get
            Return _termtype
        End Get
        Set(ByVal Value As String)
            _termtype = Value
        End Set
    End Property

    Dim _logtype As String
    <ProtoMember(20)>
    Public Property SLogType() As String
        Get
            Return _logtype
        End Get
        Set(ByVal Value As String)
            _logtype = Value
        End Set
    End Property

    Dim _logfilename As String
    <ProtoMember(21)>
    Public Property SLogFileName() As String
        Get
            Return _logfilename
        End Get
        Set(ByVal Value As String)
            _logfilename = Value
        End Set
    End Property

    Dim _tcpkeepalive As String
    <ProtoMember(22)>
    Public Property sTCPKeepAlive() As String
        Get
            Return _tcpkeepalive
        End Get
        Set(ByVal Value As String)
            _tcpkeepalive = Value
        End Set
    End Property

    Dim _x11forward As String
    <ProtoMember(23)>
    Public Property SX11Forward() As String
        Get
            Return _x11forward
        End Get
        Set(ByVal Value As String)
            _x11forward = Value
        End Set
    End Property

    Dim _scrollbar As String
    <ProtoMember(24)>
    Public Property SScrollbar() As String
        Get
            Return _scrollbar
        End Get
        Set(ByVal Value As String)
            _scrollbar = Value
        End Set
    End Property

    Dim _sCustomSession As String
    <ProtoMember(25)>
    Public Property sCustomSession() As String
        Get
            Return _sCustomSession
        End Get
        Set(ByVal Value As String)
            _sCustomSession = Value
        End Set
    End Property

    Dim _connsharing As String
    <ProtoMember(26)>
    Public Property SConnectionSharing() As String
        Get
            Return _connsharing
        End Get
        Set(ByVal Value As String)
            _connsharing = Value
        End Set
    End Property

    ''' <summary>
    ''' The cf-prefixed members use tags 27 to 29 and 34. Tag numbers need not be contiguous within
    ''' a group; they only have to be unique across the class.
    ''' </summary>
    Dim _cfProtocol As String
    <ProtoMember(27)>
    Public Property cfProtocol() As String
        Get
            Return _cfProtocol
        End Get
        Set(ByVal Value As String)
            _cfProtocol = Value
        End Set
    End Property

    Dim _cflogtofile As String
    <ProtoMember(28)>
    Public Property cfLogToFile() As String
        Get
            Return _cflogtofile
        End Get
        Set(ByVal Value As String)
            _cflogtofile = Value
        End Set
    End Property

    Dim _cfloglevel As String
    <ProtoMember(29)>
    Public Property cfLogLevel() As String
        Get
            Return _cfloglevel
        End Get
        Set(ByVal Value As String)
            _cfloglevel = Value
        End Set
    End Property

    ''' <summary>
    ''' UseHostAsName is stored independently of Name and Hostname. Nothing here derives one from
    ''' the other, so any use of Hostname in place of Name happens in the code that reads this flag.
    ''' </summary>
    Dim _useHostAsName As Boolean
    <ProtoMember(30)>
    Public Property UseHostAsName() As Boolean
        Get
            Return _useHostAsName
        End Get
        Set(ByVal Value As Boolean)
            _useHostAsName = Value
        End Set
    End Property

    ''' <summary>
    ''' ReservedString1 and ReservedBoolean1 hold tags 31 and 32 like any other member. Because they
    ''' are serialized, values put in them persist through save and load.
    ''' </summary>
    Dim _reservedString1 As String
    <ProtoMember(31)>
    Public Property ReservedString1() As String
        Get
            Return _reservedString1
        End Get
        Set(ByVal Value As String)
            _reservedString1 = Value
        End Set
    End Property

    Dim _reservedBoolean1 As Boolean
    <ProtoMember(32)>
    Public Property ReservedBoolean1() As Boolean
        Get
            Return _reservedBoolean1
        End Get
        Set(ByVal Value As Boolean)
            _reservedBoolean1 = Value
        End Set
    End Property

    Dim _customid As String
    <ProtoMember(33)>
    Public Property CustomId() As String
        Get
            Return _customid
        End Get
        Set(ByVal Value As String)
            _customid = Value
        End Set
    End Property

    Dim _cfsftpport As String
    <ProtoMember(34)>
    Public Property cfSftpPort() As String
        Get
            Return _cfsftpport
        End Get
        Set(ByVal Value As String)
            _cfsftpport = Value
        End Set
    End Property

    Dim _customType As String
    <ProtoMember(35)>
    Public Property CustomType() As String
        Get
            Return _customType
        End Get
        Set(ByVal Value As String)
            _customType = Value
        End Set
    End Property

    ''' <summary>
    ''' Certificate and PCert, at tags 36 and 37, are plain strings as well. The class does not
    ''' parse or check their content.
    ''' </summary>
    Dim _certificate As String
    <ProtoMember(36)>
    Public Property Certificate() As String
        Get
            Return _certificate
        End Get
        Set(ByVal Value As String)
            _certificate = Value
        End Set
    End Property

    Dim _pcert As String
    <ProtoMember(37)>
    Public Property PCert() As String
        Get
            Return _pcert
        End Get
        Set(ByVal Value As String)
            _pcert = Value
        End Set
    End Property

    Dim _ptelnetcmd As String
    <ProtoMember(38)>
    Public Property PTelnetCmd() As String
        Get
            Return _ptelnetcmd
        End Get
        Set(ByVal Value As String)
            _ptelnetcmd = Value
        End Set
    End Property

    Dim _sLaunchTool As String
    <ProtoMember(39)>
    Public Property SLaunchTool() As String
        Get
            Return _sLaunchTool
        End Get
        Set(ByVal Value As String)
            _sLaunchTool = Value
        End Set
    End Property

    ''' <summary>
    ''' SLaunchToolB64 is a separate member from SLaunchTool, and setting one leaves the other
    ''' untouched.
    ''' </summary>
    Dim _sLaunchToolB64 As String
    <ProtoMember(40)>
    Public Property SLaunchToolB64() As String
        Get
            Return _sLaunchToolB64
        End Get
        Set(ByVal Value As String)
            _sLaunchToolB64 = Value
        End Set
    End Property

    Dim _sLaunchToolVars As String
    <ProtoMember(41)>
    Public Property SLaunchToolVars() As String
        Get
            Return _sLaunchToolVars
        End Get
        Set(ByVal Value As String)
            _sLaunchToolVars = Value
        End Set
    End Property

    Dim _logicalHost As String
    <ProtoMember(42)>
    Public Property LogicalHost() As String
        Get
            Return _logicalHost
        End Get
        Set(ByVal Value As String)
            _logicalHost = Value
        End Set
    End Property

    ''' <summary>
    ''' The backing field's name differs from the property name LaunchToolInternal. Only the
    ''' property, at tag 43, is seen by the serializer.
    ''' </summary>
    Dim _s_launchtoolinternal As String
    <ProtoMember(43)>
    Public Property LaunchToolInternal() As String
        Get
            Return _s_launchtoolinternal
        End Get
        Set(ByVal Value As String)
            _s_launchtoolinternal = Value
        End Set
    End Property

    ''' <summary>
    ''' Tag 44 is the highest in use. A new member needs an untaken tag such as 45, because reusing
    ''' a number would load older data into the wrong property.
    ''' </summary>
    Dim _slaunchtoolopts As String
    <ProtoMember(44)>
    Public Property SLaunchToolOpts() As String
        Get
            Return _slaunchtoolopts
        End Get
        Set(ByVal Value As String)
            _slaunchtoolopts = Value
        End Set
    End Property

    ''' <summary>
    ''' The public parameterless constructor gives protobuf-net a way to create an empty instance
    ''' before filling it from tags. Each field starts at Nothing or False until it is set.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
