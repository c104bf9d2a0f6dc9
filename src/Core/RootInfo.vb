' Root data object holding its tree node, hidden from property grids.
Imports System.ComponentModel

Namespace Core
<DefaultProperty("Name")>
Public Class RootInfo
    <Browsable(False)>
    Public Property TreeNode As TreeNode
End Class
End Namespace
