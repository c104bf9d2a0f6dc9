' Supplies a menu item that carries a Core.ConnectionInfo, and a renderer that paints menu item
' backgrounds. The renderer sets each item's text color and font from shared properties, so
' changing those properties restyles every menu drawn with it afterwards.
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Drawing
Namespace Tree
Public Class MyToolStripMenuItem
    Inherits ToolStripMenuItem
    Public conInfo As Core.ConnectionInfo
    Public Sub New(ci As Core.ConnectionInfo)
        Me.conInfo = ci
    End Sub

End Class

Public Class MyTSRenderer
    Inherits ToolStripProfessionalRenderer

    Public Shared Property highlightbackcolor As Color = Drawing.Color.Black
    Public Shared Property highlightforecolor As Color = Drawing.Color.White
    Public Shared Property nonhighlightbackcolor As Color = Drawing.Color.Beige
    Public Shared Property nonhighlightforecolor As Color = Drawing.Color.Black
    Public Shared Property menufont As Font = New Font("Verdana", 11)

    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        Dim r As New Rectangle(Point.Empty, e.Item.Size)
        ' IIf evaluates both colors and returns Object, which is converted back to Color here.
        Dim myBackColor As Color = IIf(e.Item.Selected, highlightbackcolor, nonhighlightbackcolor)
        Dim myForeColor As Color = IIf(e.Item.Selected, highlightforecolor, nonhighlightforecolor)

        Using b As New SolidBrush(myBackColor)
            e.Graphics.FillRectangle(b, r)
        End Using
        ' Text color and font are assigned while the background is painted, so every item drawn
        ' through this renderer takes the shared font and color.
        e.Item.ForeColor = myForeColor
        e.Item.Font = menufont
    End Sub

  
End Class
End Namespace
