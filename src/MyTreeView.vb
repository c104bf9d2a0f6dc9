''' <summary>
''' The tree view that holds the connections tree (Tree.Node.TreeView and the tree window's
''' tvConnections).
''' </summary>
Public Class MyTreeView
	Inherits TreeView

	Public Sub New()
		MyBase.New()
	End Sub
End Class
