''' <summary>
''' A protobuf-serializable record that pairs a script, a button and a script id, all held as
''' strings.
''' </summary>
<ProtoBuf.ProtoContract>
Public Class MultiInputScriptButton

    <ProtoBuf.ProtoMember(1)>
    Public Property Script As String

    <ProtoBuf.ProtoMember(2)>
    Public Property Button As String

    <ProtoBuf.ProtoMember(3)>
    Public Property ScriptId As String

    ''' <summary>
    ''' Each property gets its own GenerateString call, so none starts as Nothing.
    ''' </summary>
    Public Sub New()
        Script = MagicLibrary.MyGenerator.GenerateString
        Button = MagicLibrary.MyGenerator.GenerateString
        ScriptId = MagicLibrary.MyGenerator.GenerateString
    End Sub


End Class
