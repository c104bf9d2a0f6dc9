' Holds ContainerInfo objects in an untyped CollectionBase list, adding a typed Add and an indexer
' that takes a position or an item.
Namespace Core
Public Class ContainerList
    Inherits CollectionBase

    Default Public ReadOnly Property Items(Index As Object) As ContainerInfo
        Get
            ' A ContainerInfo argument is returned as is; anything else goes through CInt as a
            ' list position.
            If TypeOf Index Is ContainerInfo Then
                Return CType(Index, ContainerInfo)
            Else
                Return CType(List(CInt(Index)), ContainerInfo)
            End If
        End Get
    End Property

    Public Function Add(cInfo As ContainerInfo) As ContainerInfo
        List.Add(cInfo)
        Return cInfo
    End Function
End Class
End Namespace
