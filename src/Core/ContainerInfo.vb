Imports System.ComponentModel

Namespace Core
''' <summary>
''' The Tag of a folder node (node type 2). Its own ConnectionInfo holds the folder's connection
''' settings and has this container as its Parent.
''' </summary>
<DefaultProperty("Name")>
Public Class ContainerInfo
    Public Property Name As String

    Public Property TabPrefix As String

    ''' <summary>
    ''' Browsable(False) keeps the links out of the property grid.
    ''' </summary>
    <Browsable(False)>
    Public Property TreeNode As TreeNode

    <Browsable(False)>
    Public Property IsExpanded As Boolean

    <Browsable(False)>
    Public Property Parent As ContainerInfo

    <Browsable(False)>
    Public Property ConnectionInfo As ConnectionInfo

    ''' <summary>
    ''' The folder's path in the tree: the names of its parent folders and its own, outermost
    ''' first, separated by "/".
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property GetPathName As String
        Get
            If Parent Is Nothing Then Return Name
            Return Parent.GetPathName & "/" & Name
        End Get
    End Property

    Public Sub New()
    End Sub
End Class
End Namespace
