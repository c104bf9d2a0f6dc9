Namespace Core
    ''' <summary>
    ''' Message texts of the core layer, read as Core.Message.X. Message is a member of a module rather
    ''' than a class of namespace Core, so that files importing WinSSHTerm.Core still get
    ''' System.Windows.Forms.Message for "As Message" (a module member is no type).
    ''' </summary>
    Public Module CoreTexts
        Public ReadOnly Message As New CoreMessageTexts
    End Module

    Public NotInheritable Class CoreMessageTexts
        ''' <summary>{0},{1},{3},{4} are line breaks, {2} the path of the settings file.</summary>
        Public ReadOnly Property IncorrectWithPath As String
            Get
                Return "The settings file is not valid XML.{0}{1}{2}{3}{4}Correct or delete it and start again."
            End Get
        End Property
    End Class
End Namespace
