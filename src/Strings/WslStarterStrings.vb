Namespace mylang
    ''' <summary>
    ''' Control names and texts of the WSL starter window (WslStarterForm.Designer.vb).
    ''' </summary>
    Public NotInheritable Class Lang1
        ''' <summary>
        ''' One shared instance is created with the class; the functions are instance members, so
        ''' callers reach them through it, e.g. Lang1.LanguageInstance.WslStarterForm_Name().
        ''' </summary>
        Public Shared ReadOnly Property LanguageInstance As New Lang1

        Public Function Settings_CopyQDir() As String
            Return "Consolas"
        End Function
        Public Function Settings_CopyWslStarterXml() As String
            Return "tbxOutput"
        End Function
        ''' <summary>
        ''' Go by the returned text rather than the suffix: _Name functions and several _Text
        ''' functions, such as WslStarterForm_tbxPort_Text, return control names, while the others
        ''' return captions.
        ''' </summary>
        Public Function WslStarterForm_Name() As String
            Return "WslStarterForm"
        End Function
        Public Function WslStarterForm_Label1_Name() As String
            Return "Label1"
        End Function
        ''' <summary>
        ''' Captions are literal English texts, not resources, so they do not change with the
        ''' resource culture.
        ''' </summary>
        Public Function WslStarterForm_Label1_Text() As String
            Return "Listen address:"
        End Function
        Public Function WslStarterForm_Label2_Name() As String
            Return "Label2"
        End Function
        Public Function StartupLogForm_Label2_Text() As String
            Return "Port:"
        End Function
        Public Function WslStarterForm_tbxListenAddress_Text() As String
            Return "tbxListenAddress"
        End Function
        Public Function WslStarterForm_tbxPort_Text() As String
            Return "tbxPort"
        End Function
        Public Function WslStarterForm_tbxUsername_Text() As String
            Return "tbxUsername"
        End Function
        Public Function Label3_Text() As String
            Return "Label3"
        End Function
        Public Function PasswordForm_lblPassword_Text() As String
            Return "Password:"
        End Function
        Public Function WslStarterForm_tbxPassword_Text() As String
            Return "tbxPassword"
        End Function
        Public Function Label4_Name() As String
            Return "Label4"
        End Function
        Public Function Label4_Text() As String
            Return "Username:"
        End Function
        Public Function WslStarterForm_btnRunStartup_Name() As String
            Return "btnRunStartup"
        End Function
        Public Function WslStarterForm_btnRunStartup_Text() As String
            Return "Run startup"
        End Function
        Public Function WslStarterForm_btnInstallInWSL_Text() As String
            Return "cbxRunOnStartup"
        End Function
        Public Function WslStarterForm_cbxRunOnStartup_Text() As String
            Return "Run on startup"
        End Function
        Public Function WslStarterForm_btnRunSetup_Name() As String
            Return "btnRunSetup"
        End Function
        Public Function WslStarterForm_btnRunSetup_Text() As String
            Return "Run setup"
        End Function
        Public Function WslStarterForm_btnClose_Name() As String
            Return "btnClose"
        End Function
        ''' <summary>
        ''' Taken from Strings.Members.Close, so changing that caption changes this button as well.
        ''' </summary>
        Public Function WslStarterForm_btnClose_Text() As String
            Return Global.WinSSHTerm.Strings.Members.Close()
        End Function
        Public Function WslStarterForm_btnOpenGithubUrl_Name() As String
            Return "btnOpenGithubUrl"
        End Function
        Public Function WslStarterForm_btnOpenGithubUrl_Text() As String
            Return "Project page"
        End Function
        Public Function WslStarterForm_cbxAutoCloseStartupWindow_Name() As String
            Return "cbxAutoCloseStartupWindow"
        End Function
        Public Function WslStarterForm_cbxAutoCloseStartupWindow_Text() As String
            Return "Close the startup window when done"
        End Function
        Public Function WslStarterForm_btnValidateXml_Name() As String
            Return "btnValidateXml"
        End Function
        Public Function WslStarterForm_btnValidateXml_Text() As String
            Return "Validate XML"
        End Function
        ''' <summary>
        ''' Both come from Language, the same members that Strings.Members.btnCancel and Cancel
        ''' return, so this form and the small dialogs share them.
        ''' </summary>
        Public Function WslStarterForm_btnCancel_Name() As String
            Return Language.btnCancel
        End Function
        Public Function WslStarterForm_btnCancel_Text() As String
            Return Language.TextCancel
        End Function
        Public Function WslStarterForm_btnRunInstall_Name() As String
            Return "btnRunInstall"
        End Function
        Public Function WslStarterForm_btnRunInstall_Text() As String
            Return "Run install"
        End Function
    End Class
End Namespace

Namespace My
    ''' <summary>
    ''' Messages of the WSL starter window (WslStarterForm.vb).
    ''' </summary>
    Friend NotInheritable Class MlangStr
        ''' <summary>
        ''' These are constants of a Friend class, visible only inside this assembly; each use gets
        ''' the text copied in at compile time.
        ''' </summary>
        Public Const WslstarterForm As String = "WSL starter"
        Public Const WslstarterFormBaseConfig As String = "No configuration is stored yet. Enter the XML configuration, validate it and save it."
        ''' <summary>
        ''' Initialised from Core.Info.WSL.GithubUrl, which a Const can only take if that is itself
        ''' a constant; changing it takes effect here only after a rebuild.
        ''' </summary>
        Public Const WslstarterFormGithub As String = Global.WinSSHTerm.Core.Info.WSL.GithubUrl
        ''' <summary>
        ''' Ends in a colon and space, so the validation detail can be appended directly.
        ''' </summary>
        Public Const WslstarterFormInvalidXml As String = "The XML configuration is not valid: "
        Public Const WslstarterFormValidXml As String = "The XML configuration is valid."
        ''' <summary>
        ''' Worded as a question, so it is answered yes or no.
        ''' </summary>
        Public Const WslstarterFormOldxmlconvert As String = "The configuration has the old format. Convert it to the new format?"
        ''' <summary>The window key passed to Runtime.Windows.Show (and the help keyword).</summary>
        Public Const WslstarterFormKeyword As String = "WslStarter"
        ''' <summary>
        ''' Both texts end in Continue?, so they are worded for a yes or no answer.
        ''' </summary>
        Public Const WslstarterFormSetupinfo1 As String = "The setup runs in a new window. Continue?"
        Public Const WslstarterInstallinfo As String = "The install runs in a new window. Continue?"
    End Class
End Namespace
