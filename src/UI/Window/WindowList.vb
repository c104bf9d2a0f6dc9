Namespace UI.Window
	''' <summary>
	''' The open connection windows (Core.Runtime.WindowList). A window is found by its Text, the
	''' window name.
	''' </summary>
	Public Class WindowList
		Inherits List(Of Connection)

		''' <summary>
		''' The first window whose Text equals name, or Nothing when there is none.
		''' </summary>
		Public Function FromString(name As String) As Connection
			For Each window As Connection In Me
				If window.Text = name Then
					Return window
				End If
			Next
			Return Nothing
		End Function
	End Class
End Namespace
