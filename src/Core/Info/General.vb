' Collects application-wide constants and shared fields: fonts, tool paths built from the program
' folder, a tool command template, version numbers, registry session names and paths, timer values
' and two XSD schemas. Shared fields initialize in declaration order on first use, so a field
' built from another must come after it. Most fields are ReadOnly; the session names and paths and
' KeyFileSecString are plain Shared and can be reassigned at run time. The backup schema makes
' every Row field optional, and the launch tool schema holds three optional strings.
Imports WinSSHTerm.Core.Info
Namespace Core.Info
Public Class General
    Public Shared ReadOnly appBuildTime As String = My.Resources.AppBuildTime
    ''' <summary>
    ''' One Font instance for 8 points and one for 9 points, each shared by every user of the field;
    ''' disposing either would affect all of them.
    ''' </summary>
    Public Shared ReadOnly baseFont As New Font(My.Resources.BaseFontName,
                                                8)
    Public Shared ReadOnly baseFont9 As New Font(My.Resources.BaseFontName,
                                                 9)

    Public Shared ReadOnly URLHome As String = My.Resources.URLHome
    Public Shared ReadOnly URLFaq As String = My.Resources.URLFaq
    Public Shared ReadOnly URLSupport As String = My.Resources.URLSupport
    Public Shared ReadOnly URLPuttyWstProject As String = My.Resources.URLPuttyWstProject
    Public Shared ReadOnly URLWslStarterProject As String = My.Resources.URLWslStarterProject
    Public Shared ReadOnly URLPuTTY As String = My.Resources.URLPuTTY
    Public Shared ReadOnly URLPuTTYWST As String = My.Resources.URLPuTTYWST
    Public Shared ReadOnly URLPageant As String = My.Resources.URLPageant
    Public Shared ReadOnly URLPuttygen As String = My.Resources.URLPuttygen
    Public Shared ReadOnly URLPlink As String = My.Resources.URLPlink
    Public Shared ReadOnly URLXServer As String = My.Resources.URLXServer
    Public Shared ReadOnly URLWinSCP As String = My.Resources.URLWinSCP
    Public Shared ReadOnly URLDonate As String = My.Resources.URLDonate

    ''' Path of the startup folder
    Public Shared ReadOnly HomePath As String = My.Application.Info.DirectoryPath
    Public Shared ReadOnly mmfName As String = My.Resources.mmfName
    ''' <summary>
    ''' Paths are joined by plain string concatenation, not Path.Combine, so each resource text must
    ''' carry its own separator, since Application.Info.DirectoryPath has no trailing one. If
    ''' ToolsPath were declared above HomePath, HomePath would still be Nothing at that moment and
    ''' ToolsPath would hold only the resource text.
    ''' </summary>
    Public Shared ReadOnly ToolsPath As String = HomePath & My.Resources.ToolsPath

    ''' <summary>
    ''' Each tool path extends ToolsPath, so ToolsPath must stay declared above these lines.
    ''' </summary>
    Public Shared ReadOnly PuttyToolsPath As String = ToolsPath & My.Resources.tools_putty
    Public Shared ReadOnly PuttyPlinkToolsPath As String = ToolsPath & My.Resources.tools_putty_plink
    Public Shared ReadOnly PageantToolsPath As String = ToolsPath & My.Resources.tools_putty_pageant
    Public Shared ReadOnly PuttygenToolsPath As String = ToolsPath & My.Resources.tools_putty_puttygen
    Public Shared ReadOnly WinSCPToolsPath As String = ToolsPath & My.Resources.tools_winscp



    ''' <summary>
    ''' Const, so the value is fixed at compile time. The {{CON.NAME}}, {{CON.USER}} and
    ''' {{CON.RHOST}} tokens are plain text here, and the doubled quotes put literal quote marks
    ''' around the session name argument.
    ''' </summary>
    Public Const WinSCPDefaultParameters As String = "/rawsettings SendBuf=0 SshSimple=0 utf=1 /sessionname=""{{CON.NAME}} ({{CON.USER}}@{{CON.RHOST}})"" /newinstance"
    Public Shared ReadOnly XServerToolsPath As String = ToolsPath & My.Resources.tools_xserver
    Public Shared ReadOnly XServerDefaultArguments As String = My.Resources.XServerDefaultArguments
    ''' <summary>
    ''' Versions are split into major and minor integers, for example 0 and 77 for this pair and 6
    ''' and 0 for the next.
    ''' </summary>
    Public Shared ReadOnly PuttyCurrentMajorVersion As Integer = 0
    Public Shared ReadOnly PuttyCurrentMinorVersion As Integer = 77 'standard PuTTY release
    Public Shared ReadOnly WinscpCurrentMajorVersion As Integer = 6
    Public Shared ReadOnly WinscpCurrentMinorVersion As Integer = 0
    Public Const CustomPuTTYWindowTitle As String = "PuTTY - {{CON.USER}}@{{CON.RHOST}}"

    ''' <summary>
    ''' A second set of pairs, for example 0 and 81 here; only the last tool adds a build number, so
    ''' its set has three parts: 6, 3 and 3.
    ''' </summary>
    Public Shared ReadOnly PuttyCurrentSecureMajorVersion As Integer = 0
    Public Shared ReadOnly PuttyCurrentSecureMinorVersion As Integer = 81
    Public Shared ReadOnly WinscpCurrentSecureMajorVersion As Integer = 6
    Public Shared ReadOnly WinscpCurrentSecureMinorVersion As Integer = 3
    Public Shared ReadOnly WinscpCurrentSecureBuildVersion As Integer = 3


    Public Shared ReadOnly RootDirectoryNameForTempFilesPrefix As String = My.Resources.WinSSHTerm_WinSCP_pw
    Public Shared ReadOnly TimerInSecsAfterDeletingPwFile As Integer = 2

    Public Shared ReadOnly PuttyRegistrySessionsBasePath As String = My.Resources.RegistrySessionsBasePath
    Public Shared ReadOnly PuttyRegistrySshHostCAsBasePath As String = My.Resources.RegistrySshHostCAsBasePath
    ''' <summary>
    ''' Name and path are computed together at type initialization; assigning a new PuttySessionName
    ''' later leaves PuttySessionPath on the old name unless the path is set as well. The static
    ''' pair below is ReadOnly and keeps the start-up value.
    ''' </summary>
    Public Shared PuttySessionName As String = My.Resources.globalSessionName
    Public Shared PuttySessionPath As String = PuttyRegistrySessionsBasePath & PuttySessionName
    Public Shared ReadOnly staticPuttySessionName As String = My.Resources.globalSessionName
    Public Shared ReadOnly staticPuttySessionPath As String = PuttyRegistrySessionsBasePath & staticPuttySessionName
    Public Shared PuttyProxySessionName As String = My.Resources.globalProxySessionName
    Public Shared PuttyProxySessionPath As String = PuttyRegistrySessionsBasePath & PuttyProxySessionName

    ''' <summary>
    ''' Same pattern: each path is the sessions base path followed directly by the name, with no
    ''' separator added here.
    ''' </summary>
    Public Shared ScriptRunnerPuttySessionName As String = My.Resources.globalSessionName_ScriptRunner
    Public Shared ScriptRunnerPuttySessionPath As String = PuttyRegistrySessionsBasePath & ScriptRunnerPuttySessionName
    Public Shared ScriptRunnerPuttyProxySessionName As String = My.Resources.globalProxySessionName_ScriptRunner
    Public Shared ScriptRunnerPuttyProxySessionPath As String = PuttyRegistrySessionsBasePath & ScriptRunnerPuttyProxySessionName

    Public Shared WinsshtermSessionName As String = My.Resources.globalSessionName_WST
    Public Shared WinsshtermSessionPath As String = PuttyRegistrySessionsBasePath & WinsshtermSessionName

    Public Shared KeyFileSecString As String = My.Resources.key_begin

    Public Shared ReadOnly IssueDetectedTitleText As String = My.Resources.IssueDetectedTitleText

    Public Shared ReadOnly preferencesTerminalEmptyFontsListDefaultText As String = My.Resources.Preferences_TerminalEmptyFontsListDefaultText


    ''' <summary>
    ''' 25000 milliseconds, that is 25 seconds between refreshes.
    ''' </summary>
    Public Shared ReadOnly PreventSleepModeRefreshTimerIntervalInMillis As Integer = 25000

    Public Shared ReadOnly ConfigRestoreFilesAppendix As String = My.Resources.ConfigRestoreFilesAppendix

    ''' <summary>
    ''' The XSD schema for the backup data xml structure
    ''' </summary>
    Public Shared ReadOnly XsdSchemaForBackupXMLString As String =
        "<xs:schema targetNamespace=""" & My.Resources.MsNamespace & """ elementFormDefault=""qualified"" xmlns=""" & My.Resources.MsNamespace & """ xmlns:mstns=""" & My.Resources.MsNamespace & """ xmlns:xs=""" & My.Resources.W3Namespace & """>" &
        "<xs:element name=""" & My.Resources.Ck & """>" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element maxOccurs=""unbounded"" name=""Row"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element minOccurs=""0"" name=""ConfFile"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ConfFileBinContent"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""Done"" type=""xs:boolean"" />" &
        "<xs:element minOccurs=""0"" name=""ItemTimeStamp"" type=""xs:dateTime"" />" &
        "<xs:element minOccurs=""0"" name=""RestoreCheckState"" type=""xs:boolean"" />" &
        "<xs:element minOccurs=""0"" name=""RestoreFileCheckState"" type=""xs:boolean"" />" &
        "<xs:element minOccurs=""0"" name=""ToolArguments"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ToolExeFile"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ToolName"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ToolType"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""TotalCount"" type=""xs:int"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:schema>"

    ''' <summary>
    ''' The XSD schema for the launch tool xml structure
    ''' </summary>
    Public Shared ReadOnly XsdSchemaForLaunchToolString As String =
        "<xs:schema targetNamespace=""" & My.Resources.MsNamespace & """ elementFormDefault=""qualified"" xmlns=""" & My.Resources.MsNamespace & """ xmlns:mstns=""" & My.Resources.MsNamespace & """ xmlns:xs=""" & My.Resources.W3Namespace & """>" &
        "<xs:element name=""" & My.Resources.Ck & """>" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element maxOccurs=""unbounded"" name=""Row"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element minOccurs=""0"" name=""ToolArguments"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ToolExeFile"" type=""xs:string"" />" &
        "<xs:element minOccurs=""0"" name=""ToolWorkingDir"" type=""xs:string"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:schema>"

End Class
End Namespace
