Imports ProtoBuf

''' <summary>
''' A named connection group (see GroupConnectorForm). Its four slot lists are opened with the
''' tags "g", "a", "as" and "gs" by _MainForm.openConnectionGroup. The ProtoMember numbers are the
''' serialized field tags.
''' </summary>
<ProtoContract()>
Public Class ConGroup

    <ProtoMember(1)>
    Public Property GroupName As String

    <ProtoMember(2)>
    Public Property gCIL As New List(Of ClusterModeForm.ConInfoPair)

    <ProtoMember(3)>
    Public Property aCIL As New List(Of ClusterModeForm.ConInfoPair)

    <ProtoMember(4)>
    Public Property asCIL As New List(Of ClusterModeForm.ConInfoPair)

    <ProtoMember(5)>
    Public Property gsCIL As New List(Of ClusterModeForm.ConInfoPair)

End Class
