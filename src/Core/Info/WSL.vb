' Fixed values for the WSL starter feature: default port and listen address, element and attribute
' names of its configuration, the launcher path, and two XSD schemas for its settings rows. Both
' schemas use the same namespace and a root element named from resources, and they differ only in
' the Row content.
Namespace Core.Info
Public Class WSL
    Public Const defaultXml As String = ""
    ''' <summary>
    ''' The port is kept as text, "2222", not as a number.
    ''' </summary>
    Public Const defaultPort As String = "2222"
    Public Const defaultListenAddress As String = "localhost"

    Public Const GithubUrl As String = "https://code.example/tools/wsl-starter"

    ''' <summary>
    ''' Names of the WSL starter configuration: root element, its version attribute, the three
    ''' sections, their script element and its "on" (platform) attribute.
    ''' </summary>
    Public Const ConfigRootTagName As String = "configuration"
    Public Const XsdSchemaAttributeConfigVersion As String = "version"
    Public Const Autostart1_2 As String = "autostart"
    Public Const Setup1_2 As String = "setup"
    Public Const Install2_2 As String = "install"
    Public Const Script1_2 As String = "script"
    Public Const XsdSchemaAttributeOn As String = "on"

    ''' <summary>
    ''' The WSL launcher, in the system folder. Where the run time has no system folder (Mono
    ''' gives ""), the bare name is looked up from the working folder.
    ''' </summary>
    Public Shared ReadOnly WslExePath As String = IO.Path.Combine(Environment.SystemDirectory, "wsl.exe")

    ''' <summary>
    ''' In this schema the three section elements and Enabled, ShowSystrayIcon,
    ''' OpenPuttyTTYAutomatically and AppendToPuttyCommand have no minOccurs, so each Row must
    ''' contain them; only RegisterShellActionName and XML may be left out.
    ''' </summary>
    Public Shared ReadOnly XsdSchemaString_v2 As String =
        "<xs:schema targetNamespace=""" & My.Resources.MsNamespace & """ elementFormDefault=""qualified"" xmlns=""" & My.Resources.MsNamespace & """ xmlns:mstns=""" & My.Resources.MsNamespace & """ xmlns:xs=""" & My.Resources.W3Namespace & """>" &
        "<xs:element name=""" & My.Resources.Ck & """>" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element maxOccurs=""unbounded"" name=""Row"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element minOccurs=""0"" name=""RegisterShellActionName"" type=""xs:string"" />" &
        "<xs:element name=""ActionSection"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element name=""Enabled"" type=""xs:boolean"" />" &
        "<xs:element minOccurs=""0"" name=""XML"" type=""xs:string"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "<xs:element name=""TrayOptionsSection"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element name=""ShowSystrayIcon"" type=""xs:boolean"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "<xs:element name=""TerminalSection"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element name=""OpenPuttyTTYAutomatically"" type=""xs:boolean"" />" &
        "<xs:element name=""AppendToPuttyCommand"" type=""xs:string"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:schema>"

    ''' <summary>
    ''' Here HideMenus and OpenDefaultPuttyConnectionAutomatically are required,
    ''' AppendToPuttyCommand may appear once or not at all, and nothing is nested. A Row valid under
    ''' one of the two schemas does not match the other, since their required elements differ.
    ''' </summary>
    Public Shared ReadOnly XsdSchemaString As String =
        "<xs:schema targetNamespace=""" & My.Resources.MsNamespace & """ elementFormDefault=""qualified"" xmlns=""" & My.Resources.MsNamespace & """ xmlns:mstns=""" & My.Resources.MsNamespace & """ xmlns:xs=""" & My.Resources.W3Namespace & """>" &
        "<xs:element name=""" & My.Resources.Ck & """>" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element maxOccurs=""unbounded"" name=""Row"">" &
        "<xs:complexType>" &
        "<xs:sequence>" &
        "<xs:element name=""HideMenus"" type=""xs:boolean"" />" &
        "<xs:element name=""OpenDefaultPuttyConnectionAutomatically"" type=""xs:boolean"" />" &
        "<xs:element name=""AppendToPuttyCommand"" type=""xs:string"" minOccurs=""0"" maxOccurs=""1"" />" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:sequence>" &
        "</xs:complexType>" &
        "</xs:element>" &
        "</xs:schema>"
End Class
End Namespace
