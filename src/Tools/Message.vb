Namespace Tools
Partial Public Class MsgCollector
    ''' <summary>
    ''' One message handed to AddMessage: its class, text and the time it was added. Nested here,
    ''' so files that import Tools still see Windows Forms' Message under that name.
    ''' </summary>
    Public Class Message
        Public Property MsgClass As MsgClass
        Public Property MsgText As String
        Public Property MsgDate As Date
    End Class
End Class
End Namespace
