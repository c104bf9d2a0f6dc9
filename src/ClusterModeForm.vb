Imports ProtoBuf
Imports WinSSHTerm.Core
Imports TabPage = Crownwood.Magic.Controls.TabPage

''' <summary>
''' The cluster-mode window, owned by the main form and opened by _MainForm.showClusterModeWindow,
''' optionally with the connections to open in it. Closing it ends cluster mode.
''' </summary>
Public Class ClusterModeForm

    Private clConInfoPairList As List(Of ConInfoPair)

    ''' <summary>
    ''' Every connection of the tree, listed in lbxConnections.
    ''' </summary>
    Private conInfoPairs As New List(Of ConInfoPair)

    ''' <summary>
    ''' The sessions this cluster opened; they are marked for multi-input while cluster mode runs.
    ''' </summary>
    Private clusterIfcList As New List(Of ConnectionInterfaceControl)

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
    ''' Lists the tree's connections. With a list given (e.g. a group's connections), those are
    ''' selected and opened at once; else the user selects them and clicks Open.
    ''' </summary>
    Private Sub ClusterModeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            conInfoPairs = ConInfoPair.getTreeConInfoPairs()
            lbxConnections.DataSource = conInfoPairs
            lbxConnections.DisplayMember = "CIPName"
            lbxConnections.ValueMember = "name"
            lbxConnections.SelectionMode = SelectionMode.MultiExtended
            lbxConnections.ClearSelected()

            If clConInfoPairList IsNot Nothing Then
                For Each wanted As ConInfoPair In clConInfoPairList
                    For i As Integer = 0 To conInfoPairs.Count - 1
                        If conInfoPairs(i).CIPName = wanted.CIPName Then lbxConnections.SetSelected(i, True)
                    Next
                Next
                openCluster()
            End If
        Catch ex As Exception
            Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error starting cluster mode: " & ex.Message, False)
        End Try
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        openCluster()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the selected connections, marks the sessions they open for multi-input (which switches
    ''' multi-input on) and starts cluster mode. With ClusterModeHideWindowAfterOpen the window
    ''' hides; the Tools menu item shows it again.
    ''' </summary>
    Private Sub openCluster()
        Try
            If lbxConnections.SelectedIndices.Count = 0 Then Exit Sub

            Dim before As New List(Of ConnectionInterfaceControl)(Runtime.IntFaceConList)
            For Each pair As ConInfoPair In lbxConnections.SelectedItems
                Dim ci As ConnectionInfo = pair.getConInfo()
                If ci IsNot Nothing Then
                    Runtime.OpenConnection(ci, Nothing, True, "", Nothing)
                End If
            Next
            Runtime.IsClusterMode = True

            For Each ifc As ConnectionInterfaceControl In Runtime.IntFaceConList
                If Not before.Contains(ifc) And Not clusterIfcList.Contains(ifc) Then
                    clusterIfcList.Add(ifc)
                    ifc.MultiInputSelectedState = True
                    Dim conTabPage As TabPage = TryCast(ifc.Parent, TabPage)
                    If conTabPage IsNot Nothing Then My.Forms._MainForm.multiInputSelectTabs(conTabPage)
                End If
            Next

            If My.Settings.ClusterModeHideWindowAfterOpen Then
                Me.Hide()
            End If
        Catch ex As Exception
            Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error opening the cluster's connections: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ends cluster mode: the cluster's sessions are closed unless
    ''' ClusterModeDontCloseTabsAutomatically is set, in which case they stay open and marked.
    ''' </summary>
    Private Sub ClusterModeForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not My.Settings.ClusterModeDontCloseTabsAutomatically Then
                For Each ifc As ConnectionInterfaceControl In clusterIfcList
                    If Runtime.IntFaceConList.Contains(ifc) Then
                        ifc.Protocol.Close(False, False, False)
                    End If
                Next
            End If
            clusterIfcList.Clear()
        Catch ex As Exception
            Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error closing the cluster's connections: " & ex.Message, True)
        End Try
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
        ''' is gone. The first connection of that name in that group wins.
        ''' </summary>
        Public Function getConInfo() As Core.ConnectionInfo
            Try
                Dim nodes As TreeNodeCollection = Runtime.Windows.treeForm.tvConnections.Nodes
                For Each groupName As String In groupList
                    Dim groupNode As TreeNode = Nothing
                    For Each tn As TreeNode In nodes
                        If Tree.Node.GetNodeType(tn) = Tree.NodeType.Group AndAlso DirectCast(tn.Tag, ContainerInfo).Name = groupName Then
                            groupNode = tn
                            Exit For
                        End If
                    Next
                    If groupNode Is Nothing Then Return Nothing
                    nodes = groupNode.Nodes
                Next
                For Each tn As TreeNode In nodes
                    If Tree.Node.GetNodeType(tn) = Tree.NodeType.connectionInfo AndAlso DirectCast(tn.Tag, ConnectionInfo).Name = name Then
                        Return DirectCast(tn.Tag, ConnectionInfo)
                    End If
                Next
            Catch ex As Exception
                Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Error finding the connection " & CIPName & ": " & ex.Message, True)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' One pair for every connection of the current tree, in tree order, with its group path;
        ''' ids count from 1.
        ''' </summary>
        Public Shared Function getTreeConInfoPairs() As List(Of ConInfoPair)
            Dim pairs As New List(Of ConInfoPair)
            addTreeConInfoPairs(Runtime.Windows.treeForm.tvConnections.Nodes, New List(Of String), pairs)
            Return pairs
        End Function

        Private Shared Sub addTreeConInfoPairs(nodes As TreeNodeCollection, groupList As List(Of String), pairs As List(Of ConInfoPair))
            For Each tn As TreeNode In nodes
                If Tree.Node.GetNodeType(tn) = Tree.NodeType.connectionInfo Then
                    Dim cip As New ConInfoPair With {.id = pairs.Count + 1}
                    cip.saveList(groupList, False)
                    cip.addConnectionName(DirectCast(tn.Tag, ConnectionInfo).Name, False)
                    pairs.Add(cip)
                ElseIf Tree.Node.GetNodeType(tn) = Tree.NodeType.Group Then
                    groupList.Add(DirectCast(tn.Tag, ContainerInfo).Name)
                    addTreeConInfoPairs(tn.Nodes, groupList, pairs)
                    groupList.RemoveAt(groupList.Count - 1)
                End If
            Next
        End Sub

    End Class

End Class
