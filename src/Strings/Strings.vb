''' <summary>
''' Control names and texts of the small dialogs (group and script name dialogs, launch tool info).
''' </summary>
Public NotInheritable Class Strings

    ''' <summary>
    ''' Functions starting with btn, tbx or rtbx return control names and the others return
    ''' captions; the Cancel pair comes from Language and the OK pair from ResStrings, so these
    ''' dialogs share those texts with the password prompt.
    ''' </summary>
    Public NotInheritable Class Members
        Public Shared Function btnCancel() As String
            Return Language.btnCancel
        End Function
        Public Shared Function Cancel() As String
            Return Language.TextCancel
        End Function
        Public Shared Function btnOk() As String
            Return ResStrings.btnOk
        End Function
        Public Shared Function OK() As String
            Return ResStrings.btnOk1
        End Function
        Public Shared Function btnClose() As String
            ' btnClose and Close are literals here, and Lang1.WslStarterForm_btnClose_Text reads
            ' Close through Members.Close, so the WSL starter's close button shares this caption.
            Return "btnClose"
        End Function
        Public Shared Function Close() As String
            Return "Close"
        End Function
        Public Shared Function tbxGroupName() As String
            Return "tbxGroupName"
        End Function
        Public Shared Function tbxScriptName() As String
            Return "tbxScriptName"
        End Function
        Public Shared Function tbxScriptOrButtonName() As String
            Return "tbxScriptOrButtonName"
        End Function
        Public Shared Function rtbxContent() As String
            Return "rtbxContent"
        End Function
        Public Shared Function btnDescURL() As String
            Return "btnDescURL"
        End Function
        Public Shared Function btnShowScript() As String
            Return "btnShowScript"
        End Function
        ''' <summary>
        ''' The captions are literal English texts, not resources, so they stay the same under any
        ''' resource culture.
        ''' </summary>
        Public Shared Function ___LaunchToolsのGitHubページを開く___() As String
            Return "Open the tool's page"
        End Function
        Public Shared Function ___スクリプト表示___() As String
            Return "Show script"
        End Function
        ''' <summary>The initial text of a name box: empty.</summary>
        Public NotInheritable Class Groupコントロール
            ''' <summary>
            ''' Read from the resource on each access, so every name box starts with the same text.
            ''' </summary>
            Public Shared ReadOnly Property Text As String
                Get
                    Return My.Resources.EmptyString
                End Get
            End Property
        End Class
    End Class

    Public NotInheritable Class Labels
        Public Shared Function LaunchToolsのGitHubページに戻る() As String
            Return "Open the launch tools page"
        End Function
    End Class

    ''' <summary>
    ''' Each function returns its own name as the form's Name, so a form is found under the same
    ''' text it is called by here.
    ''' </summary>
    Public NotInheritable Class FormNames
        Public Shared Function GroupConnectorNewGroupForm() As String
            Return "GroupConnectorNewGroupForm"
        End Function
        Public Shared Function LaunchToolInfoForm() As String
            Return "LaunchToolInfoForm"
        End Function
        Public Shared Function MultiInputScriptNewScriptForm() As String
            Return "MultiInputScriptNewScriptForm"
        End Function
        Public Shared Function MultiInputScriptRenameButtonForm() As String
            Return "MultiInputScriptRenameButtonForm"
        End Function
    End Class

    Public NotInheritable Class DisplayText
        ''' <summary>
        ''' 基本文字フォント returns a fixed font name, while 基本本文フォント follows Language.FontName, so only
        ''' the second changes when Language changes.
        ''' </summary>
        Public Shared Function 基本文字フォント() As String
            Return "Consolas"
        End Function
        Public Shared Function 基本本文フォント() As String
            Return Language.FontName
        End Function
    End Class

    ''' <summary>
    ''' These are window captions, one per FormNames entry: key_X_Text belongs with FormNames.X, for
    ''' example key_LaunchToolInfoForm_Text with LaunchToolInfoForm.
    ''' </summary>
    Public Shared Function key_GroupConnectorNewGroupForm_Text() As String
        Return "New group"
    End Function
    Public Shared Function key_LaunchToolInfoForm_Text() As String
        Return "Launch tool"
    End Function
    Public Shared Function key_MultiInputScriptNewScriptForm_Text() As String
        Return "New script"
    End Function
    Public Shared Function key_MultiInputScriptRenameButtonForm_Text() As String
        Return "Rename"
    End Function
End Class
