''' <summary>
''' A protobuf-serializable script record with a name, content and a private short identifier.
''' </summary>
<ProtoBuf.ProtoContract>
Public Class MultiInputScript
    <ProtoBuf.ProtoMember(1)>
    Private Property Id As [String]
    <ProtoBuf.ProtoMember(2)>
    Public Property Name As [String]
    <ProtoBuf.ProtoMember(3)>
    Public Property ScriptContent As [String]

    Public Sub New()
        ' Id is the first eight characters of a new GUID string, so it is not guaranteed unique.
        Id = System.Guid.NewGuid().ToString().Substring(0, 8)
    End Sub

    ''' <summary>
    ''' Id is private, so this is the only way to read it from outside.
    ''' </summary>
    Public Function getId() As String
        Return Id
    End Function

End Class
