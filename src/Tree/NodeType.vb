Namespace Tree
	''' <summary>
	''' The codes Node.GetNodeType returns. Group and connectionInfo are the names the group
	''' connector uses for the same codes as Container and Connection.
	''' </summary>
	Public Enum NodeType
		None = 0
		Root = 1
		Container = 2
		Connection = 3
		Group = Container
		connectionInfo = Connection
	End Enum
End Namespace
