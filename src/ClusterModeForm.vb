Imports ProtoBuf

''' <summary>
''' The cluster-mode window, owned by the main form and opened by _MainForm.showClusterModeWindow,
''' optionally with the connections to open in it. Closing it ends cluster mode.
''' </summary>
Public Class ClusterModeForm

    Private clConInfoPairList As List(Of ConInfoPair)

    ''' <summary>
    ''' clConInfoPairList may be Nothing.
    ''' </summary>
    Public Sub New(clConInfoPairList As List(Of ConInfoPair))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.clConInfoPairList = clConInfoPairList
    End Sub

    ''' <summary>
    ''' Laying out and opening the cluster's connections belongs to issue 6 (cluster mode).
    ''' </summary>
    Private Sub ClusterModeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' One connection of the tree, found again by its group path and its name. GroupConnectorForm
    ''' lists these (ValueMember "name", DisplayMember "CIPName") and ConGroup keeps them. The
    ''' ProtoMember numbers are the serialized field tags.
    ''' </summary>
    <ProtoContract()>
    Public Class ConInfoPair

        <ProtoMember(1)>
        Public Property id As Integer

        ''' <summary>
        ''' The connection's name.
        ''' </summary>
        <ProtoMember(2)>
        Public Property name As String

        ''' <summary>
        ''' The names of the enclosing groups, outermost first; empty for a top-level connection.
        ''' </summary>
        <ProtoMember(3)>
        Private Property groupList As New List(Of String)

        ''' <summary>
        ''' The group path and the name, joined with "/", e.g. "Servers/Web/www1".
        ''' </summary>
        Public ReadOnly Property CIPName As String
            Get
                Return String.Join("/", groupList.Concat({name}))
            End Get
        End Property

        ''' <summary>
        ''' The second argument is False at every caller; nothing here reads it.
        ''' </summary>
        Public Sub addConnectionName(name As String, b As Boolean)
            Me.name = name
        End Sub

        ''' <summary>
        ''' Keeps a copy, because the caller goes on changing its list. The second argument is
        ''' False at every caller; nothing here reads it.
        ''' </summary>
        Public Sub saveList(groupList As List(Of String), b As Boolean)
            Me.groupList = New List(Of String)(groupList)
        End Sub

        ''' <summary>
        ''' The connection in the current tree with this group path and name, or Nothing when it
        ''' is gone. Belongs to issue 6 (groups).
        ''' </summary>
        Public Function getConInfo() As Core.ConnectionInfo
            Throw New NotImplementedException()
        End Function

    End Class

End Class
