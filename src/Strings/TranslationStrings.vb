''' <summary>
''' Names and texts of the main window's menus and script buttons (_MainForm.MultiInput.vb).
''' </summary>
Public NotInheritable Class TranslationStrings
    Public Shared ReadOnly Property Empty As String
        Get
            Return My.Resources.EmptyString
        End Get
    End Property
    ''' <summary>The first entry of the connections menu; clicking it rebuilds the menu.</summary>
    Public Const ProgramAdmin As String = "Refresh"

    ' keys and values of the dictionary that Misc.validateConnectionList returns (the same names as
    ' QuickConnectForm reads through My.Resources)
    Public Shared ReadOnly Property MultiConnectionHandlingInvalidWarning As String
        Get
            Return My.Resources.UniqueIdentifier
        End Get
    End Property
    Public Shared ReadOnly Property WARNING As String
        Get
            Return My.Resources.StatusValidationFailed
        End Get
    End Property
    Public Shared ReadOnly Property Message As String
        Get
            Return My.Resources.ValidationFailedProperty
        End Get
    End Property

    ''' <summary>The script buttons 1 to 25 as indexes 0 to 24 of the button list.</summary>
    Public Const MultiInputScriptButton1Id As String = "0"
    Public Const MultiInputScriptButton2Id As String = "1"
    Public Const MultiInputScriptButton3Id As String = "2"
    Public Const MultiInputScriptButton4Id As String = "3"
    Public Const MultiInputScriptButton5Id As String = "4"
    Public Const MultiInputScriptButton6Id As String = "5"
    Public Const MultiInputScriptButton7Id As String = "6"
    Public Const MultiInputScriptButton8Id As String = "7"
    Public Const MultiInputScriptButton9Id As String = "8"
    Public Const MultiInputScriptButton10Id As String = "9"
    Public Const MultiInputScriptButton11Id As String = "10"
    Public Const MultiInputScriptButton12Id As String = "11"
    Public Const MultiInputScriptButton13Id As String = "12"
    Public Const MultiInputScriptButton14Id As String = "13"
    Public Const MultiInputScriptButton15Id As String = "14"
    Public Const MultiInputScriptButton16Id As String = "15"
    Public Const MultiInputScriptButton17Id As String = "16"
    Public Const MultiInputScriptButton18Id As String = "17"
    Public Const MultiInputScriptButton19Id As String = "18"
    Public Const MultiInputScriptButton20Id As String = "19"
    Public Const MultiInputScriptButton21Id As String = "20"
    Public Const MultiInputScriptButton22Id As String = "21"
    Public Const MultiInputScriptButton23Id As String = "22"
    Public Const MultiInputScriptButton24Id As String = "23"
    Public Const MultiInputScriptButton25Id As String = "24"
End Class
