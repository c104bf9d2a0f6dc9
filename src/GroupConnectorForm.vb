' Lets the user build named connection groups from the connections in the connection tree. On
' load, the tree is flattened into a pickable list of connection entries, each carrying its group
' path, and four editable target lists are bound to list boxes. Selected entries are appended to
' one of the four lists, where they can be reordered or removed. Save writes all four lists into
' the selected group of Runtime.ConGroupsList, and Load reads them back. Group actions wait until
' a group is selected, and the groups are persisted through Runtime.SaveConGroups when the form
' closes.
Imports System.ComponentModel
Imports WinSSHTerm.Core

Public Class GroupConnectorForm
    ''' <summary>
    ''' Every connection found in the tree on load, in depth-first order. It is the source list for
    ''' the four target lists and is only filled during Load.
    ''' </summary>
    Private conInfoPairs As List(Of ClusterModeForm.ConInfoPair)
    ''' <summary>
    ''' Working lists for the group being edited. BindingList makes adds, removes and swaps show up
    ''' at once in the bound list boxes. ConInfoPair is a reference type, so these lists,
    ''' conInfoPairs and the saved groups all share the same entry objects.
    ''' </summary>
    Private gCIL, gsCIL, aCIL, asCIL As BindingList(Of ClusterModeForm.ConInfoPair)

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Keeps every style bit from the base parameters and adds one more extended style bit.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub GroupConnectorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only root nodes are visited here. A connection at the root gets no group path. A root
        ' group starts a path list with its own name and is descended by addGroupDownNodes.
        conInfoPairs = New List(Of ClusterModeForm.ConInfoPair)
        For Each tn As TreeNode In Runtime.Windows.treeForm.tvConnections.Nodes
            If Tree.Node.GetNodeType(tn) = Tree.NodeType.connectionInfo Then
                Dim ci As ConnectionInfo = TryCast(tn.Tag, ConnectionInfo)
                Dim cip As New ClusterModeForm.ConInfoPair
                ' Ids are 1-based and follow traversal order, so the third connection found gets
                ' id 3, whatever its depth.
                cip.id = Me.conInfoPairs.Count + 1
                cip.addConnectionName(ci.Name.ToString, False)
                conInfoPairs.Add(cip)
            ElseIf Tree.Node.GetNodeType(tn) = Tree.NodeType.Group Then
                Dim nl As New List(Of String)
                nl.Add(tn.Tag.Name)
                Me.addGroupDownNodes(tn, nl)
                ' Pops the root name so the path list is balanced, matching the push and pop that
                ' addGroupDownNodes does at each deeper level.
                nl.RemoveAt(nl.Count - 1)
            End If
        Next

        Me.lbxGroups.DataSource = Runtime.ConGroupsList
        Me.lbxGroups.ValueMember = "GroupName"
        Me.lbxGroups.DisplayMember = "GroupName"
        Me.lbxGroups.SelectionMode = SelectionMode.One
        Me.lbxGroups.HorizontalScrollbar = True
        ' Starts with no group selected. Save, Load, Delete and reordering all exit on
        ' SelectedIndex < 0, so nothing happens to a group until the user picks one.
        If Runtime.ConGroupsList.Count > 0 Then Me.lbxGroups.ClearSelected()

        Me.lbxConnections.DataSource = Me.conInfoPairs
        Me.lbxConnections.ValueMember = "name"
        ' The list shows CIPName for each entry, while name is used as the value.
        Me.lbxConnections.DisplayMember = "CIPName"
        Me.lbxConnections.SelectionMode = SelectionMode.MultiExtended
        Me.lbxConnections.HorizontalScrollbar = True

        ' Each target list box gets its own BindingList, which stays bound for the life of the
        ' form; Load, Save and Delete only clear and refill it.
        Me.gCIL = New BindingList(Of ClusterModeForm.ConInfoPair)
        Me.lbxGeneral.DataSource = Me.gCIL
        Me.lbxGeneral.ValueMember = "name"
        Me.lbxGeneral.DisplayMember = "CIPName"
        Me.lbxGeneral.SelectionMode = SelectionMode.One
        Me.lbxGeneral.HorizontalScrollbar = True

        Me.gsCIL = New BindingList(Of ClusterModeForm.ConInfoPair)
        Me.lbxAdmiral.DataSource = Me.gsCIL
        Me.lbxAdmiral.ValueMember = "name"
        Me.lbxAdmiral.DisplayMember = "CIPName"
        Me.lbxAdmiral.SelectionMode = SelectionMode.One
        Me.lbxAdmiral.HorizontalScrollbar = True

        Me.aCIL = New BindingList(Of ClusterModeForm.ConInfoPair)
        Me.lbxAdmiralSon.DataSource = Me.aCIL
        Me.lbxAdmiralSon.ValueMember = "name"
        Me.lbxAdmiralSon.DisplayMember = "CIPName"
        Me.lbxAdmiralSon.SelectionMode = SelectionMode.One
        Me.lbxAdmiralSon.HorizontalScrollbar = True

        Me.asCIL = New BindingList(Of ClusterModeForm.ConInfoPair)
        Me.lbxGeneralSon.DataSource = Me.asCIL
        Me.lbxGeneralSon.ValueMember = "name"
        Me.lbxGeneralSon.DisplayMember = "CIPName"
        Me.lbxGeneralSon.SelectionMode = SelectionMode.One
        Me.lbxGeneralSon.HorizontalScrollbar = True

        Me.cbCloseOpenConnections.Checked = My.Settings.ConGroupsCloseConnectionsOnOpen
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The groups are kept in the settings when the editor closes.
    ''' </summary>
    Private Sub GroupConnectorForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Runtime.SaveConGroups()
    End Sub

    Private Sub btnGeneralSelect_Click(sender As Object, e As EventArgs) Handles btnGeneralSelect.Click
        ' Each Select button appends the current connection selection to the list behind its own
        ' box.
        Me.moveListToList(Me.gCIL)
    End Sub

    Private Sub btnAdmiralSelect_Click(sender As Object, e As EventArgs) Handles btnAdmiralSelect.Click
        Me.moveListToList(Me.gsCIL)
    End Sub

    Private Sub btnAdmiralSonSelect_Click(sender As Object, e As EventArgs) Handles btnAdmiralSonSelect.Click
        Me.moveListToList(Me.aCIL)
    End Sub

    Private Sub btnGeneralSonSelect_Click(sender As Object, e As EventArgs) Handles btnGeneralSonSelect.Click
        Me.moveListToList(Me.asCIL)
    End Sub

    Private Sub btnGeneralRemove_Click(sender As Object, e As EventArgs) Handles btnGeneralRemove.Click
        Me.removeConInfoPair(Me.lbxGeneral, Me.gCIL)
    End Sub

    Private Sub btnAdmiralRemove_Click(sender As Object, e As EventArgs) Handles btnAdmiralRemove.Click
        Me.removeConInfoPair(Me.lbxAdmiral, Me.gsCIL)
    End Sub

    Private Sub btnAdmiralSonRemove_Click(sender As Object, e As EventArgs) Handles btnAdmiralSonRemove.Click
        Me.removeConInfoPair(Me.lbxAdmiralSon, Me.aCIL)
    End Sub

    Private Sub btnGeneralSonRemove_Click(sender As Object, e As EventArgs) Handles btnGeneralSonRemove.Click
        Me.removeConInfoPair(Me.lbxGeneralSon, Me.asCIL)
    End Sub

    Private Sub btnGeneralUp_Click(sender As Object, e As EventArgs) Handles btnGeneralUp.Click
        Me.moveConInfoPair(Me.lbxGeneral, Me.gCIL)
    End Sub

    Private Sub btnAdmiralUp_Click(sender As Object, e As EventArgs) Handles btnAdmiralUp.Click
        Me.moveConInfoPair(Me.lbxAdmiral, Me.gsCIL)
    End Sub

    Private Sub btnAdmiralSonUp_Click(sender As Object, e As EventArgs) Handles btnAdmiralSonUp.Click
        Me.moveConInfoPair(Me.lbxAdmiralSon, Me.aCIL)
    End Sub

    Private Sub btnGeneralSonUp_Click(sender As Object, e As EventArgs) Handles btnGeneralSonUp.Click
        Me.moveConInfoPair(Me.lbxGeneralSon, Me.asCIL)
    End Sub

    Private Sub btnGeneralDown_Click(sender As Object, e As EventArgs) Handles btnGeneralDown.Click
        Me.moveConInfoPair(Me.lbxGeneral, Me.gCIL, False)
    End Sub

    Private Sub btnAdmiralDown_Click(sender As Object, e As EventArgs) Handles btnAdmiralDown.Click
        Me.moveConInfoPair(Me.lbxAdmiral, Me.gsCIL, False)
    End Sub

    Private Sub btnAdmiralSonDown_Click(sender As Object, e As EventArgs) Handles btnAdmiralSonDown.Click
        Me.moveConInfoPair(Me.lbxAdmiralSon, Me.aCIL, False)
    End Sub

    Private Sub btnGeneralSonDown_Click(sender As Object, e As EventArgs) Handles btnGeneralSonDown.Click
        Me.moveConInfoPair(Me.lbxGeneralSon, Me.asCIL, False)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnGroupsSave.Click
        ' Replaces the first selected group's four lists with the form's lists. Selection mode One
        ' means at most one group is selected anyway.
        If Me.lbxGroups.Items.Count = 0 OrElse Me.lbxGroups.SelectedIndex < 0 Then Exit Sub
        For i As Integer = 0 To Me.lbxGroups.Items.Count - 1
            If Me.lbxGroups.GetSelected(i) Then
                Dim g As ConGroup = TryCast(Me.lbxGroups.Items(i), ConGroup)
                ' Clearing first makes Save overwrite the group's entries instead of appending to
                ' them.
                g.gCIL.Clear()
                g.gsCIL.Clear()
                g.aCIL.Clear()
                g.asCIL.Clear()
                For Each cv2 As ClusterModeForm.ConInfoPair In Me.gCIL
                    g.gCIL.Add(cv2)
                Next
                ' The form's lists map to the group's lists as gCIL to gCIL, asCIL to gsCIL, gsCIL
                ' to aCIL and aCIL to asCIL. loadGroup applies the reverse mapping, so a save and
                ' load round trip puts each entry back in the same box.
                For Each cv2 As ClusterModeForm.ConInfoPair In Me.asCIL
                    g.gsCIL.Add(cv2)
                Next
                For Each cv2 As ClusterModeForm.ConInfoPair In Me.gsCIL
                    g.aCIL.Add(cv2)
                Next
                For Each cv2 As ClusterModeForm.ConInfoPair In Me.aCIL
                    g.asCIL.Add(cv2)
                Next
                ' Only the first selected group is written.
                Exit For
            End If
        Next
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnGroupsLoad.Click
        Me.loadGroup()
    End Sub

    Private Sub lbxGroups_DoubleClick(sender As Object, e As EventArgs) Handles lbxGroups.DoubleClick
        Me.loadGroup()
    End Sub

    Private Sub btnGroupsNew_Click(sender As Object, e As EventArgs) Handles btnGroupsNew.Click
        Using f As New GroupConnectorNewGroupForm
            If f.ShowDialog() = DialogResult.OK Then
                Dim g As New ConGroup
                g.GroupName = f.getGroupName()
                Dim exists As Boolean = False
                For Each cg As ConGroup In Runtime.ConGroupsList
                    ' The new name is trimmed but the stored names are not, and the comparison is
                    ' case-sensitive. For example, " web " matches an existing "web", but "Web"
                    ' does not. On a match, the group is silently not added.
                    If g.GroupName.Trim().Equals(cg.GroupName) Then exists = True : Exit For
                Next
                If exists = False Then
                    Runtime.ConGroupsList.Add(g)
                    ' Selects the newly added group so it is ready for Save.
                    Me.lbxGroups.SetSelected(Me.lbxGroups.Items.IndexOf(g), True)
                End If
            End If
        End Using
    End Sub

    Private Sub btnGroupsDelete_Click(sender As Object, e As EventArgs) Handles btnGroupsDelete.Click
        If Me.lbxGroups.Items.Count = 0 OrElse Me.lbxGroups.SelectedIndex < 0 Then Exit Sub
        If MsgBox(String.Format(Language.Confirmation.ConGroupDeleteConfirmation), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Language.Confirmation.General) = MsgBoxResult.Yes Then
            Dim oldFirstVisibleIndex As Integer = 0
            For i As Integer = 0 To Me.lbxGroups.Items.Count - 1
                If Me.lbxGroups.GetSelected(i) Then
                    ' Index i from the list box is valid in Runtime.ConGroupsList because that
                    ' list is the box's DataSource.
                    Runtime.ConGroupsList.RemoveAt(i)
                    oldFirstVisibleIndex = i
                    Exit For
                End If
            Next
            ' Empties the editor lists so they no longer show entries of the deleted group.
            Me.gCIL.Clear()
            Me.asCIL.Clear()
            Me.gsCIL.Clear()
            Me.aCIL.Clear()
            ' Keeps the selection at the same position, or moves it to the new last group. With
            ' three groups, deleting index 2 leaves two and selects index 1. Deleting the only
            ' group sets the index to -1, which clears the selection.
            If oldFirstVisibleIndex > Runtime.ConGroupsList.Count - 1 Then
                Me.lbxGroups.SelectedIndex = Runtime.ConGroupsList.Count - 1
            Else
                Me.lbxGroups.SelectedIndex = oldFirstVisibleIndex
            End If
        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        Me.changeGroupOrder(True)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        Me.changeGroupOrder(False)
    End Sub

    Private Sub loadGroup()
        ' Clears all four editor lists, then fills them from the first selected group in the same
        ' order as stored.
        If Me.lbxGroups.Items.Count = 0 OrElse Me.lbxGroups.SelectedIndex < 0 Then Exit Sub
        Me.gCIL.Clear()
        Me.asCIL.Clear()
        Me.gsCIL.Clear()
        Me.aCIL.Clear()
        For i As Integer = 0 To Me.lbxGroups.Items.Count - 1
            If Me.lbxGroups.GetSelected(i) Then
                Dim g As ConGroup = TryCast(Me.lbxGroups.Items(i), ConGroup)
                For Each cv As ClusterModeForm.ConInfoPair In g.gCIL
                    Me.gCIL.Add(cv)
                Next
                ' The group's lists map to the form's lists as gsCIL to asCIL, aCIL to gsCIL and
                ' asCIL to aCIL, which is the inverse of Save.
                For Each cv As ClusterModeForm.ConInfoPair In g.gsCIL
                    Me.asCIL.Add(cv)
                Next
                For Each cv As ClusterModeForm.ConInfoPair In g.aCIL
                    Me.gsCIL.Add(cv)
                Next
                For Each cv As ClusterModeForm.ConInfoPair In g.asCIL
                    Me.aCIL.Add(cv)
                Next
                Exit For
            End If
        Next
    End Sub

    Private Sub moveListToList(ByRef list As BindingList(Of ClusterModeForm.ConInfoPair))
        ' Adds entries in list order with no duplicate check. The same connection can therefore
        ' appear twice in one list or in several lists.
        If Me.lbxConnections.Items.Count = 0 Then Exit Sub
        For i As Integer = 0 To Me.lbxConnections.Items.Count - 1
            If Me.lbxConnections.GetSelected(i) Then
                Dim c As ClusterModeForm.ConInfoPair = TryCast(Me.lbxConnections.Items(i), ClusterModeForm.ConInfoPair)
                list.Add(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the first selected entry, then moves the selection to the same position, or to the
    ''' new last entry when the removed one was last. With three entries, removing index 2 selects
    ''' index 1.
    ''' </summary>
    Private Sub removeConInfoPair(ByRef list As ListBox, ByRef cl As BindingList(Of ClusterModeForm.ConInfoPair))
        Dim oldFirstVisibleIndex As Integer = 0
        For i As Integer = 0 To list.Items.Count - 1
            If list.GetSelected(i) Then
                cl.RemoveAt(i)
                oldFirstVisibleIndex = i
                Exit For
            End If
        Next
        ' When the list becomes empty, Count - 1 is -1, which clears the selection.
        If oldFirstVisibleIndex > cl.Count - 1 Then
            list.SelectedIndex = cl.Count - 1
        Else
            list.SelectedIndex = oldFirstVisibleIndex
        End If
    End Sub

    Private Sub moveConInfoPair(ByRef list As ListBox, ByRef cl As BindingList(Of ClusterModeForm.ConInfoPair), Optional up As Boolean = True)
        If list.Items.Count = 0 Then Exit Sub
        Dim oldIndex As Integer = 0
        For i As Integer = 0 To list.Items.Count - 1
            If list.GetSelected(i) Then
                oldIndex = i
                Exit For
            End If
        Next
        ' Clamps the target index so the ends never overflow. Moving index 3 up swaps it with 2,
        ' while moving index 0 up targets 0 itself, so the swap changes nothing.
        Dim newIndex As Integer
        If up Then
            newIndex = 0
            If oldIndex > 0 Then newIndex = oldIndex - 1
        Else
            newIndex = list.Items.Count - 1
            If oldIndex < list.Items.Count - 1 Then newIndex = oldIndex + 1
        End If
        ' Swaps through the BindingList so the list box redraws both rows, then reselects the
        ' moved entry so repeated clicks keep moving the same item.
        Dim tmp As ClusterModeForm.ConInfoPair = cl.Item(oldIndex)
        cl.Item(oldIndex) = cl.Item(newIndex)
        cl.Item(newIndex) = tmp
        list.SelectedIndex = newIndex
    End Sub

    ''' <summary>
    ''' Recursively collects every connection below tn. groupList holds the names of the groups on
    ''' the path from the root down to the current node.
    ''' </summary>
    Private Sub addGroupDownNodes(tn As TreeNode, groupList As List(Of String))
        For Each tnc As TreeNode In tn.Nodes
            If Tree.Node.GetNodeType(tnc) = Tree.NodeType.connectionInfo Then
                ' Connection nodes without a Tag are skipped, so they never enter the pickable
                ' list.
                If Not tnc.Tag Is Nothing Then
                    Dim ci As ConnectionInfo = TryCast(tnc.Tag, ConnectionInfo)
                    Dim cip As New ClusterModeForm.ConInfoPair
                    cip.id = Me.conInfoPairs.Count + 1
                    ' Each entry is given the current path list before its connection name is
                    ' added. The same list object is then changed as the walk goes on.
                    cip.saveList(groupList, False)
                    cip.addConnectionName(ci.Name, False)
                    Me.conInfoPairs.Add(cip)
                End If
            ElseIf Tree.Node.GetNodeType(tnc) = Tree.NodeType.Group Then
                ' Pushes the subgroup name, recurses, then pops it, so sibling nodes see only
                ' their own path.
                groupList.Add(tnc.Tag.Name)
                Me.addGroupDownNodes(tnc, groupList)
                groupList.RemoveAt(groupList.Count - 1)
            End If
        Next
    End Sub

    Private Sub changeGroupOrder(up As Boolean)
        If Me.lbxGroups.Items.Count = 0 OrElse Me.lbxGroups.SelectedIndex < 0 Then Exit Sub

        Dim oldIndex As Integer = 0
        For i As Integer = 0 To Me.lbxGroups.Items.Count - 1
            If Me.lbxGroups.GetSelected(i) Then
                oldIndex = i
                Exit For
            End If
        Next
        Dim newIndex As Integer
        If up Then
            newIndex = 0
            If oldIndex > 0 Then newIndex = oldIndex - 1
        Else
            newIndex = Me.lbxGroups.Items.Count - 1
            If oldIndex < Me.lbxGroups.Items.Count - 1 Then newIndex = oldIndex + 1
        End If
        ' Swaps groups in Runtime.ConGroupsList itself. The new order is what
        ' Runtime.SaveConGroups receives when the form closes.
        Dim tmp As ConGroup = Runtime.ConGroupsList.Item(oldIndex)
        Runtime.ConGroupsList.Item(oldIndex) = Runtime.ConGroupsList.Item(newIndex)
        Runtime.ConGroupsList.Item(newIndex) = tmp
        Me.lbxGroups.SelectedIndex = newIndex
    End Sub

    Private Sub cbCloseOpenConnections_CheckedChanged(sender As Object, e As EventArgs) Handles cbCloseOpenConnections.CheckedChanged
        ' The setting is updated on every toggle, not only when the form closes.
        My.Settings.ConGroupsCloseConnectionsOnOpen = Me.cbCloseOpenConnections.Checked
    End Sub
End Class
