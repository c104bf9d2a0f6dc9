Namespace Core
Public Class ConnectionList
    Inherits CollectionBase

    Default Public ReadOnly Property Items(Index As Object) As ConnectionInfo
        Get
            ' A ConnectionInfo key is returned as is, without checking that the list holds it. Any
            ' other key goes through CInt as an index.
            If TypeOf Index Is ConnectionInfo Then
                Return CType(Index, ConnectionInfo)
            Else
                Return CType(List(CInt(Index)), ConnectionInfo)
            End If
        End Get
    End Property

    Public Function Add(cInfo As ConnectionInfo) As ConnectionInfo
        List.Add(cInfo)
        Return cInfo
    End Function
End Class
End Namespace
