Imports ProtoBuf

''' <summary>
''' Serialized with protobuf-net, where each ProtoMember number identifies its field on the wire, so
''' renumbering a tag makes stored data load into the wrong property or be dropped.
''' </summary>
<ProtoContract()>
Public Class ColorSchemeName
    <ProtoMember(1)> _
    Public Property Id() As String
        Get
            Return _Id
        End Get
        Set(ByVal value As String)
            _Id = value
        End Set
    End Property
    Private _Id As Integer
    <ProtoMember(2)> _
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String
    ''' <summary>
    ''' The empty constructor lets protobuf-net create the instance before filling its tagged
    ''' properties.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Only Name is set here, so Id keeps its default until assigned.
    ''' </summary>
    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub
End Class
<ProtoContract()>
Public Class ColorRGB
    <ProtoMember(1)> _
    Public Property Red() As Integer
        Get
            Return _Red
        End Get
        Set(ByVal value As Integer)
            _Red = value
        End Set
    End Property
    Private _Red As Integer
    <ProtoMember(2)> _
    Public Property Green() As Integer
        Get
            Return _Green
        End Get
        Set(ByVal value As Integer)
            _Green = value
        End Set
    End Property
    Private _Green As Integer
    <ProtoMember(3)> _
    Public Property Blue() As Integer
        Get
            Return _Blue
        End Get
        Set(ByVal value As Integer)
            _Blue = value
        End Set
    End Property
    Private _Blue As Integer

    Public Sub New()

    End Sub
    Public Sub New(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)
        Me.Red = r
        Me.Green = g
        Me.Blue = b
    End Sub
    ''' <summary>
    ''' FromArgb with three arguments gives a fully opaque color and throws ArgumentException unless
    ''' every channel is 0 to 255; the setters accept any Integer, so (300, 0, 0) is stored but
    ''' fails only here.
    ''' </summary>
    Public Function getColor() As Color
        Return Color.FromArgb(Me.Red, Me.Green, Me.Blue)
    End Function
    ''' <summary>
    ''' Performs the same assignments as the three-argument constructor, for updating an existing
    ''' instance.
    ''' </summary>
    Public Sub setColor(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer)
        Me.Red = r
        Me.Green = g
        Me.Blue = b
    End Sub
End Class
