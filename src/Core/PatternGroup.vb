' Declares a protobuf-net serializable pattern group whose properties are stored under fixed field
' numbers 1 to 7.
Imports ProtoBuf

Namespace Core
    <ProtoContract()> _
    Public Class PatternGroup

        ''' <summary>
        ''' The ProtoMember numbers identify each value in stored data, so renumbering breaks
        ''' reading data written earlier; id starts at -1.
        ''' </summary>
        <ProtoMember(1)>
        Public Property id As Integer = -1

        <ProtoMember(2)>
        Public Property dN As String

        <ProtoMember(3)>
        Public Property iP As String = abx.adn.Ck

        <ProtoMember(4)>
        Public Shadows Property eP As String = abx.adn.Ck

        <ProtoMember(5)>
        Public Shadows Property cS As Boolean = False

        <ProtoMember(6)>
        Public Shadows Property iPr As Boolean

        <ProtoMember(7)>
        Public Shadows Property rV As Boolean = False

        Public Sub New()
        End Sub

    End Class

End Namespace
