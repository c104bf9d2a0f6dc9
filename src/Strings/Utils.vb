Namespace Utils

    ''' <summary>
    ''' Small shared texts of the install dialogs.
    ''' </summary>
    Public Module UtilsStrings

        Public Const whitespace As String = " "

    End Module

End Namespace
