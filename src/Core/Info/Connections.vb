' Holds shared lookup data for connection settings: default file names and paths, option lists of
' display strings, and an XSD for an older connections table. The values come from resources and
' are fixed when the class is first used. DefaultConnectionsPath reads Settings.SettingsPath, so
' the first use of this class also initializes Settings and, through it, General.HomePath.
Namespace Core.Info
''' <summary>
''' The older table schema repeats Row elements whose id field carries a unique constraint marked
''' msdata:PrimaryKey, so a DataSet reading it treats that field as the key and rejects two rows
''' with the same id. Element names come from resources, so XML checked against it must use the same
''' resource text.
''' </summary>
Public Class Connections

    ''' <summary>
    ''' The default path for all config files stored outside of the program path
    ''' </summary>
    Public Shared ReadOnly DefaultConnectionsPath As String = Settings.SettingsPath
    ''' <summary>
    ''' The default config filename
    ''' </summary>
    Public Shared ReadOnly DefaultConnectionsFileName As String = My.Resources.connections
    ''' <summary>
    ''' The default config filename extension
    ''' </summary>
    Public Shared ReadOnly DefaultConnectionsFileExt As String = My.Resources._xml

    ''' <summary>
    ''' The filename used for storing the cached connections data from the web
    ''' </summary>
    Public Shared ReadOnly CachedSharedConnectionsFileFromWeb As String = My.Resources.webconnections

    ''' <summary>
    ''' The filename used for storing the cached connections data from the file system
    ''' </summary>
    Public Shared ReadOnly CachedSharedConnectionsFileFromFileSytem As String = My.Resources.fsconnections

#Region "AllowAgentForwarding"
    ''' <summary>
    ''' ReadOnly fixes only the array reference; its elements can still be overwritten by any
    ''' caller. This list and several below start with an empty-text entry ahead of the real
    ''' choices, so No and Yes sit at positions 1 and 2.
    ''' </summary>
    Public Shared ReadOnly AllowAgentForwardingStringArray As String() = {
        My.Resources.MultipleOccurrences_Empty,
        My.Resources.AllowAgentForwardingStringArray_No,
        My.Resources.AllowAgentForwardingStringArray_Yes}
#End Region

#Region "CopyFilesProtocol"
    ''' <summary>
    ''' Empty entry first, then the two protocols at positions 1 and 2.
    ''' </summary>
    Public Shared ReadOnly CopyFilesProtocolStringArray As String() = {
        My.Resources.MultipleOccurrences_Empty,
        My.Resources.CopyFilesProtocolStringArray_SFTP,
        My.Resources.CopyFilesProtocolStringArray_SCP}
#End Region

#Region "CopyFilesLogLevel"
    ''' <summary>
    ''' Empty entry first, then four log levels from Nothing at position 1 to Information at
    ''' position 4.
    ''' </summary>
    Public Shared ReadOnly CopyFilesLogLevelStringArray As String() = {
        My.Resources.MultipleOccurrences_Empty,
        My.Resources.CopyFilesLogLevelStringArray_Nothing,
        My.Resources.CopyFilesLogLevelStringArray_Errors,
        My.Resources.CopyFilesLogLevelStringArray_Warnings,
        My.Resources.CopyFilesLogLevelStringArray_Information}
#End Region

#Region "PSshProxy"
    ''' <summary>
    ''' Unlike most lists here, this one has no leading empty entry, so its first real choice is at
    ''' position 0.
    ''' </summary>
    Public Shared ReadOnly PSshProxyStringArray As String() = {
        My.Resources.PSshProxyStringArray_AuthenticationProfile,
        My.Resources.PSshProxyStringArray_OveridingAuthenticationProfile}
#End Region

#Region "PType"
    ''' <summary>
    ''' Also without an empty entry: five protocol choices at positions 0 to 4.
    ''' </summary>
    Public Shared ReadOnly PTypeStringArray As String() = {
        My.Resources.PTypeStringArray_OpenSSHursCopora,
        My.Resources.PTypeStringArray_SSHCom2,
        My.Resources.PTypeStringArray_SSHCom1,
        My.Resources.PTypeStringArray_SSH1Only,
        My.Resources.PTypeStringArray_SSH2Only}
#End Region

#Region "TCPKeepAlive"
    Public Shared ReadOnly TCPKeepAliveStringArray As String() = {
        My.Resources.MultipleOccurrences_Empty,
        My.Resources.TCPKeepAliveStringArray_No,
        My.Resources.TCPKeepAliveStringArray_Yes}
#End Region
#Region "X11Forward"
    ''' <summary>
    ''' Only two entries, an empty entry and No, with no Yes choice.
    ''' </summary>
    Public Shared ReadOnly X11ForwardStringArray As String() = {
        My.Resources.X11ForwardStringsArray_Empty,
        My.Resources.X11ForwardStringArray_No}
#End Region

#Region "TerminalType"
    ''' <summary>
    ''' Empty entry, then Automatic at position 1 and the four emulations at positions 2 to 5.
    ''' </summary>
    Public Shared ReadOnly TerminalTypeStringArray As String() = {
        My.Resources.MultipleOccurrences_Empty,
        My.Resources.TerminalTypeStringArray_Automatic,
        My.Resources.TerminalTypeStringArray_Emulation_Linux,
        My.Resources.TerminalTypeStringArray_Emulation_VT100,
        My.Resources.TerminalTypeStringArray_Emulation_VT220,
        My.Resources.TerminalTypeStringArray_Emulation_Xterm}
#End Region

#Region "LogType"
    ''' <summary>
    ''' This list and the two after it start with the X11 empty resource rather than the shared
    ''' empty resource used above, so their first entry follows that resource's text.
    ''' </summary>
    Public Shared ReadOnly LogTypeStringArray As String() = {
        My.Resources.X11ForwardStringsArray_Empty,
        My.Resources.LogTypeStringArray_None,
        My.Resources.LogTypeStringArray_PrintableOutput,
        My.Resources.LogTypeStringArray_AllSessionOutput}
#End Region

#Region "Scrollbar"
    Public Shared ReadOnly ScrollbarStringArray As String() = {
        My.Resources.X11ForwardStringsArray_Empty,
        My.Resources.ScrollbarStringArray_None,
        My.Resources.ScrollbarStringArray_Rigth}
#End Region

#Region "ConnectionSharing"
    Public Shared ReadOnly ConnectionSharingStringArray As String() = {
        My.Resources.X11ForwardStringsArray_Empty,
        My.Resources.ConnectionSharing_No,
        My.Resources.ConnectionSharing_Yes}
#End Region

    ''' <summary>
    ''' The XSD schema of the old connectionstable xml structure (before version 2.2)
    ''' </summary>
    Public Shared ReadOnly XsdSchemaString As String =
        "<xs:schema targetNamespace=""" & My.Resources.MsNamespace & """ elementFormDefault=""qualified"" xmlns=""" & My.Resources.MsNamespace & """ xmlns:mstns=""" & My.Resources.MsNamespace & """ xmlns:xs=""" & My.Resources.W3Namespace & """ xmlns:msdata=""urn:schemas-microsoft-com:xml-msdata"">" &
        "<xs:element name=""" & My.Resources.connections & """>" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element maxOccurs=""unbounded"" name=""Row"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element name=""" & My.Resources.Connections_ConnectionId_Text & """ type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""" & My.Resources.Name & """ type=""xs:string"" />" &
        "<xs:element name=""" & My.Resources.Connections_CreateBackupEveryXSeconds_Text & """ type=""xs:long"" />" &
        "<xs:element minOccurs=""0"" name=""" & My.Resources.Connections_Folder_Text & """ type=""xs:string"" />" &
        "<xs:element name=""" & My.Resources.Connections_PasteToSession & """ type=""xs:string"" />" &
        "<xs:element name=""" & My.Resources.Connections_CloseConnectionAfterSessionExit_Text & """ type=""xs:string"" />" &
        "<xs:element name=""" & My.Resources.Connections_ExitWatcherPid & """ type=""xs:int"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "<xs:unique msdata:PrimaryKey=""true"" name=""Constraint1"">" &
        "<xs:selector xpath=""" & My.Resources.xsd_selector_xpath_Row & """ />" &
        "<xs:field xpath=""" & My.Resources.Connections_ConnectionId_Text & """ />" &
        "</xs:unique>" &
        "</xs:element>" &
        "</xs:schema>"
End Class
End Namespace
