' Protocol Buffers contract of four strings under field numbers 1 to 4; changing a number breaks
' reading data already serialized.
Imports ProtoBuf

Namespace Config
    <ProtoBuf.ProtoContract()>
    Public Class BackupPb

        <ProtoBuf.ProtoMember(1)>
        Public Property cS As String

        <ProtoBuf.ProtoMember(2)>
        Public Property pS As String

        <ProtoBuf.ProtoMember(3)>
        Public Property kS As String

        <ProtoBuf.ProtoMember(4)>
        Public Property lS As String

    End Class
End Namespace
