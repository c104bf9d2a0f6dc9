''' <summary>
''' Element and attribute names of the connections file, and the texts of its loader. The writer
''' (Config/Connections/Save.vb) reads them as [Property].X, the reader (Load.vb) as
''' StringTable.X(): one table under two names, so both sides always agree.
''' </summary>
Public NotInheritable Class [Property]
    ''' <summary>Element names (NODE is the tree node element; the others only occur in the diff check).</summary>
    Public Const NODE As String = "Node"
    ''' <summary>
    ''' CONNECTION and CONTAINERCONNECTION are matched as text against diff entry names, so changing
    ''' either constant's text changes what that check recognises.
    ''' </summary>
    Public Const CONNECTION As String = "Connection"
    Public Const CONTAINERCONNECTION As String = "ContainerConnection"
    ''' <summary>The attribute marker of a diff entry, removed before comparing with an attribute name.</summary>
    Public Const ROOT As String = "@"
    ''' <summary>Time stamp of the temporary copy; safe in a file name.</summary>
    Public Const DatumFormat As String = "yyyyMMdd-HHmmss-fff"

    ''' <summary>
    ''' The empty namespace of every attribute and the blank password placeholder of an export.
    ''' </summary>
    Public Shared ReadOnly Property CONNECTIONVERSION As String
        Get
            ' Read from My.Resources on each access; this one property serves as the attribute
            ' namespace and as the export's password placeholder, so changing that resource
            ' changes both at once.
            Return My.Resources.EmptyString
        End Get
    End Property

    ''' <summary>Root attributes: membership number (must read back as 1) and the membership key.</summary>
    Public Const VERSION As String = "Version"
    Public Const PROGVERSION As String = "1"
    ''' <summary>
    ''' mp names the root attribute that holds DefaultMasterPasswordString encrypted; the loader
    ''' finds it through AttrMembershipKey and compares the decrypted text with MembershipPlainText.
    ''' </summary>
    Public Const mp As String = "MembershipKey"
    ''' <summary>Stored encrypted with the key-file key; the loader checks that it decrypts to this text.</summary>
    Public Const DefaultMasterPasswordString As String = "Membership"

    ' node attributes
    Public Const NAME As String = "Name"
    ''' <summary>
    ''' Each node attribute name has a StringTable.AttrX function returning it; a new attribute
    ''' needs both a constant here and that function, or the loader cannot ask for it by the shared
    ''' name.
    ''' </summary>
    Public Const TYPE As String = "Type"
    Public Const EXPANDED As String = "Expanded"
    Public Const TabPrefix As String = "TabPrefix"
    Public Const DESCRIPTION As String = "Description"
    Public Const HOSTNAME As String = "Hostname"
    Public Const USERNAME As String = "Username"
    Public Const PASSWORD As String = "Password"
    Public Const PORT As String = "Port"
    Public Const PRIVATEKEY As String = "PrivateKey"
    Public Const CERTIFICATE As String = "Certificate"
    Public Const LOGINDIR As String = "LoginDir"
    Public Const LOGINCOMMANDS As String = "LoginCommands"
    ''' <summary>
    ''' The texts keep their own capitalisation, which is what files contain; the constant names use
    ''' mixed styles and need not match it.
    ''' </summary>
    Public Const CMDLINE As String = "CmdLine"
    Public Const EnvironmentColor As String = "EnvironmentColor"
    Public Const LogicalHost As String = "LogicalHost"
    Public Const CustomId As String = "CustomId"
    Public Const CustomType As String = "CustomType"
    Public Const LaunchToolInternal As String = "LaunchToolInternal"
    Public Const LaunchTool As String = "LaunchTool"
    Public Const LaunchToolVars As String = "LaunchToolVars"
    Public Const LaunchToolOpts As String = "LaunchToolOpts"
    Public Const LaunchToolB64 As String = "LaunchToolB64"
    ''' <summary>
    ''' Attributes with the Cf prefix form one group and those with S the next; the reader keeps the
    ''' prefixes in its function names, as in AttrCfLogLevel and AttrSX11Forward.
    ''' </summary>
    Public Const CFProtocol As String = "CFProtocol"
    Public Const CfLogToFile As String = "CfLogToFile"
    Public Const CfLogLevel As String = "CfLogLevel"
    Public Const CfSftpPort As String = "CfSftpPort"
    Public Const SAllowAgentForwarding As String = "SAllowAgentForwarding"
    Public Const STerminalType As String = "STerminalType"
    Public Const SLogType As String = "SLogType"
    ''' <summary>
    ''' Three reader names differ from their constants: AttrSLogFileName returns SLogFile,
    ''' AttrPPassword returns PPass and AttrPPrivKey returns PPrivkey, so trace a stored attribute
    ''' by its text.
    ''' </summary>
    Public Const SLogFile As String = "SLogFile"
    Public Const STCPKeepAlive As String = "STCPKeepAlive"
    Public Const SX11Forward As String = "SX11Forward"
    Public Const SScrollbar As String = "SScrollbar"
    Public Const SCustomSession As String = "SCustomSession"
    Public Const SConnectionSharing As String = "SConnectionSharing"
    Public Const PSshProxy As String = "PSshProxy"
    Public Const PType As String = "PType"
    Public Const PHost As String = "PHost"
    Public Const PPort As String = "PPort"
    Public Const PUser As String = "PUser"
    Public Const PPass As String = "PPass"
    Public Const PPrivkey As String = "PPrivkey"
    Public Const PCert As String = "PCert"
    ''' <summary>
    ''' The text is PTelnetCmd; XML names are case sensitive, so files hold this exact spelling, not
    ''' the constant's upper case.
    ''' </summary>
    Public Const PTELNETCMD As String = "PTelnetCmd"
End Class

''' <summary>
''' The reader's names for the table above (see [Property]), plus the loader's own texts.
''' </summary>
Public NotInheritable Class StringTable

    ''' <summary>
    ''' Returns the same resource read as CONNECTIONVERSION, so the reader's empty value and the
    ''' writer's namespace and placeholder come from one place.
    ''' </summary>
    Public Shared Function EmptyValue() As String
        Return [Property].CONNECTIONVERSION
    End Function
    ''' <summary>Expanded is written as CStr(Boolean).</summary>
    Public Shared Function ValueTrue() As String
        ' Read from the resource on each call; ValueTrueAlternative supplies the digit form 1 as a
        ' second text for true.
        Return My.Resources.stringTrue
    End Function
    Public Shared Function ValueTrueAlternative() As String
        ' Returned as a literal, not from resources, so it stays the same under any resource
        ' culture.
        Return "1"
    End Function
    ''' <summary>Matches the 2-character header of an encrypted shared file (My.Resources.strExportConnectionString).</summary>
    Public Shared Function SharedFileHeaderPattern() As String
        ' Escaping turns any regex metacharacter in the header into a literal, and the ^ and $
        ' anchors make the whole text match rather than a part; with a header such as a.b the
        ' pattern is ^a\.b$, which rejects axb and xa.b.
        Return "^" & Text.RegularExpressions.Regex.Escape(My.Resources.strExportConnectionString) & "$"
    End Function

    ''' <summary>
    ''' These are the membership names for the loader: the number and key attribute names and the
    ''' text a correctly decrypted key must equal, all taken from [Property].
    ''' </summary>
    Public Shared Function AttrMembershipNumber() As String
        Return [Property].VERSION
    End Function
    Public Shared Function AttrMembershipKey() As String
        Return [Property].mp
    End Function
    Public Shared Function MembershipPlainText() As String
        Return [Property].DefaultMasterPasswordString
    End Function

    ''' <summary>
    ''' These are functions rather than constants, so a call resolves at run time, while the
    ''' writer's [Property].X is copied into its code at compile time; the values are still the same
    ''' constant text.
    ''' </summary>
    Public Shared Function AttrName() As String
        Return [Property].NAME
    End Function
    Public Shared Function AttrType() As String
        Return [Property].TYPE
    End Function
    Public Shared Function AttrExpanded() As String
        Return [Property].EXPANDED
    End Function
    Public Shared Function AttrTabPrefix() As String
        Return [Property].TabPrefix
    End Function
    Public Shared Function AttrDescription() As String
        Return [Property].DESCRIPTION
    End Function
    Public Shared Function AttrHostname() As String
        Return [Property].HOSTNAME
    End Function
    Public Shared Function AttrUsername() As String
        Return [Property].USERNAME
    End Function
    Public Shared Function AttrPassword() As String
        Return [Property].PASSWORD
    End Function
    Public Shared Function AttrPort() As String
        Return [Property].PORT
    End Function
    Public Shared Function AttrPrivateKey() As String
        Return [Property].PRIVATEKEY
    End Function
    Public Shared Function AttrCertificate() As String
        Return [Property].CERTIFICATE
    End Function
    Public Shared Function AttrLoginDir() As String
        Return [Property].LOGINDIR
    End Function
    Public Shared Function AttrLoginCommands() As String
        Return [Property].LOGINCOMMANDS
    End Function
    Public Shared Function AttrCmdLine() As String
        Return [Property].CMDLINE
    End Function
    Public Shared Function AttrEnvironmentColor() As String
        Return [Property].EnvironmentColor
    End Function
    Public Shared Function AttrLogicalHost() As String
        Return [Property].LogicalHost
    End Function
    Public Shared Function AttrCustomId() As String
        Return [Property].CustomId
    End Function
    Public Shared Function AttrCustomType() As String
        Return [Property].CustomType
    End Function
    Public Shared Function AttrLaunchToolInternal() As String
        Return [Property].LaunchToolInternal
    End Function
    Public Shared Function AttrLaunchTool() As String
        Return [Property].LaunchTool
    End Function
    Public Shared Function AttrLaunchToolVars() As String
        Return [Property].LaunchToolVars
    End Function
    Public Shared Function AttrLaunchToolOpts() As String
        Return [Property].LaunchToolOpts
    End Function
    Public Shared Function AttrLaunchToolB64() As String
        Return [Property].LaunchToolB64
    End Function
    Public Shared Function AttrCFProtocol() As String
        Return [Property].CFProtocol
    End Function
    Public Shared Function AttrCfLogToFile() As String
        Return [Property].CfLogToFile
    End Function
    Public Shared Function AttrCfLogLevel() As String
        Return [Property].CfLogLevel
    End Function
    Public Shared Function AttrCfSftpPort() As String
        Return [Property].CfSftpPort
    End Function
    Public Shared Function AttrSAllowAgentForwarding() As String
        Return [Property].SAllowAgentForwarding
    End Function
    Public Shared Function AttrSTerminalType() As String
        Return [Property].STerminalType
    End Function
    Public Shared Function AttrSLogType() As String
        Return [Property].SLogType
    End Function
    Public Shared Function AttrSLogFileName() As String
        Return [Property].SLogFile
    End Function
    Public Shared Function AttrSTCPKeepAlive() As String
        Return [Property].STCPKeepAlive
    End Function
    Public Shared Function AttrSX11Forward() As String
        Return [Property].SX11Forward
    End Function
    Public Shared Function AttrSScrollbar() As String
        Return [Property].SScrollbar
    End Function
    Public Shared Function AttrSCustomSession() As String
        Return [Property].SCustomSession
    End Function
    Public Shared Function AttrSConnectionSharing() As String
        Return [Property].SConnectionSharing
    End Function
    ''' <summary>
    ''' The proxy attributes carry the P prefix, and each function maps one to one to a [Property]
    ''' constant in declaration order.
    ''' </summary>
    Public Shared Function AttrPSshProxy() As String
        Return [Property].PSshProxy
    End Function
    Public Shared Function AttrPType() As String
        Return [Property].PType
    End Function
    Public Shared Function AttrPHost() As String
        Return [Property].PHost
    End Function
    Public Shared Function AttrPPort() As String
        Return [Property].PPort
    End Function
    Public Shared Function AttrPUser() As String
        Return [Property].PUser
    End Function
    Public Shared Function AttrPPassword() As String
        Return [Property].PPass
    End Function
    Public Shared Function AttrPPrivKey() As String
        Return [Property].PPrivkey
    End Function
    Public Shared Function AttrPCert() As String
        Return [Property].PCert
    End Function
    ''' <summary>
    ''' AttrPTelnetCmd closes the attribute functions; each one in this class is a single return of
    ''' one [Property] constant.
    ''' </summary>
    Public Shared Function AttrPTelnetCmd() As String
        Return [Property].PTELNETCMD
    End Function

    ' messages of the loader
    Public Shared Function MsgNoSharedFilePassword() As String
        ' Loader messages are fixed English texts, not resources, so they do not change with the
        ' resource culture.
        Return "The shared connections file is encrypted, but no password for shared files is set."
    End Function
    Public Shared Function MsgSharedFileHashMismatch() As String
        Return "The checksum of the shared connections file does not match."
    End Function
    Public Shared Function MsgSharedFileDecryptFailed() As String
        Return "The shared connections file could not be decrypted. Check the password for shared files."
    End Function
    Public Shared Function MsgInvalidConnectionsXml() As String
        ' Ends in a colon and space, so a detail text can be appended directly.
        Return "The connections file is not valid: "
    End Function
    Public Shared Function MsgMembershipMismatch() As String
        ' Worded as a question, so it expects a yes or no answer rather than only an
        ' acknowledgement.
        Return "The connections file was saved with another key file. Its passwords can't be read. Continue?"
    End Function
    Public Shared Function MsgInvalidMembership() As String
        Return "The connections file is not valid."
    End Function
    Public Shared Function MsgConnectionsResavedStart() As String
        ' The three resave parts form one sentence when a location follows Start and the key file
        ' name follows Middle, e.g. Start & folder & Middle & keyName & End; each part carries its
        ' own spaces and full stop.
        Return "The connections were saved again in the current format in "
    End Function
    Public Shared Function MsgConnectionsResavedMiddle() As String
        Return ". Keep a copy of the key file "
    End Function
    Public Shared Function MsgConnectionsResavedEnd() As String
        Return " with them."
    End Function
End Class
