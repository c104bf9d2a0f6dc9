' Docked window that shows the info object of the selected tree item in a property grid.
' SetPropertyGridObject picks what the grid displays. When the name property is edited in the
' grid, the new value is copied to the selected tree node's text. The window paints composited and
' swallows Escape inside the grid, and ExPropertyGrid makes Tab step between grid rows.
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools
Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	Public Class Config

		''' <summary>
		''' Reads always give True and writes are discarded, so SetPropertyGridObject always shows a
		''' non-container connection.
		''' </summary>
		Public Property PropertiesVisible As Boolean
			Set
				'empty Setter
			End Set
			Get
				Return True
			End Get
		End Property

		''' <summary>
		''' Reads always give False, and writes are discarded.
		''' </summary>
		Public Property DefaultPropertiesVisible As Boolean
			Set
				'empty Setter
			End Set
			Get
				Return False
			End Get
		End Property

		Protected Overrides ReadOnly Property CreateParams As CreateParams
			Get
				Dim myCP As CreateParams = MyBase.CreateParams
				' Composited painting double-buffers the window and its children, which reduces
				' flicker while the grid redraws.
				myCP.ExStyle = myCP.ExStyle Or &H2000000
				'WS_EX_COMPOSITED
				Return myCP
			End Get
		End Property

		Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
			' Escape is consumed while focus is inside the grid, so it goes no further than this
			' window.
			If keyData = Keys.Escape AndAlso pGrid.ContainsFocus Then
				Return True
			End If

			Return MyBase.ProcessCmdKey(msg, keyData)
		End Function

		Private WasDragged As Boolean = False

		''' <summary>
		''' WindowType and DockPnl are set before InitializeComponent builds the controls.
		''' </summary>
		Public Sub New(Panel As DockContent)
			WindowType = WindowsType.Config
			DockPnl = Panel
			InitializeComponent()
		End Sub

		''' <summary>
		''' Non-container connections go straight to the grid. For a container, the grid shows the
		''' ContainerInfo read by late binding from the property named by abx.adn.oe(); TryCast
		''' gives Nothing if that value is another type. Root info is shown as it is. Any other
		''' object leaves the current selection unchanged, but the grid is refreshed in every case.
		''' </summary>
		Public Sub SetPropertyGridObject(Obj As Object)
			Try
				If TypeOf Obj Is ConnectionInfo Then
					If Not CType(Obj, ConnectionInfo).IsContainer Then
						If PropertiesVisible Then
							pGrid.SelectedObject = Obj
						ElseIf DefaultPropertiesVisible Then
							pGrid.SelectedObject = Obj
							PropertiesVisible = True
						End If
					Else
						If CType(Obj, ConnectionInfo).IsContainer Then
							Dim ci As ContainerInfo = TryCast(CallByName(Obj, abx.adn.oe(), CallType.Get), ContainerInfo)
							pGrid.SelectedObject = ci
							PropertiesVisible = True
							DefaultPropertiesVisible = False
						End If
					End If
				ElseIf TypeOf Obj Is RootInfo Then
					Dim ci As RootInfo = CType(Obj, RootInfo)
					PropertiesVisible = True
					DefaultPropertiesVisible = False
					pGrid.SelectedObject = Obj
				End If
				pGrid.Refresh()
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.aAs() & ex.Message, True)
			End Try
		End Sub

		Sub pGrid_SelectedObjectChanged()
			pGrid.Refresh()
		End Sub

		Private Sub OptionsDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
			Me.Text = abx.adn.aAS()
			Me.TabText = abx.adn.aAS()
		End Sub

		''' <summary>
		''' Matching is on the changed item's Label. When it equals the name property, the new value
		''' is copied to the selected tree node's Text, the reverse of FinishRenameSelectedNode in
		''' Tree.Node.
		''' </summary>
		Private Sub pGrid_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles pGrid.PropertyValueChanged
			Try
				If TypeOf pGrid.SelectedObject Is ConnectionInfo Then
					Dim propertyName As String = e.ChangedItem.Label

					Select Case propertyName
						Case abx.adn.CN()
							Windows.treeForm.tvConnections.SelectedNode.Text = CStr(CallByName(pGrid.SelectedObject, abx.adn.CN(), CallType.Get))
					End Select
				End If

				pGrid.Refresh()
			Catch ex As Exception
				MessageCollector.AddMessage(MsgClass.ErrorMsg, abx.adn.aAT() & ex.Message, True)
			End Try
		End Sub
	End Class

	''' <summary>
	''' Makes Tab and Shift+Tab step through the grid's rows instead of leaving the grid.
	''' </summary>
	Public Class ExPropertyGrid
		Inherits PropertyGrid

        Protected Overrides Function ProcessTabKey _
         (ByVal forward As Boolean) As Boolean

            ' Takes the third child control as the grid view, then reads its private field named
            ' by abx.adn.kI() through reflection as the list of grid entries.
            Dim view As Control = Me.Controls(2)

            Dim entries As List(Of GridItem) =
                TryCast(view.GetType.GetField(abx.adn.kI(),
                Reflection.BindingFlags.Instance Or
                Reflection.BindingFlags.NonPublic).GetValue(view),
                System.Collections.IEnumerable).Cast(Of GridItem).ToList

            Dim index As Integer = entries.IndexOf(
                Me.SelectedGridItem)

            ' If the selected item is not in the list, index is -1, so Tab selects entry 0 and
            ' Shift+Tab falls to the base handling. At the last entry (index 4 of 5), Tab also
            ' falls to the base handling.
            If forward AndAlso (index < entries.Count - 1) Then
                entries.Item(index + 1).Select()
                Return True
            ElseIf Not forward AndAlso (index > 0) Then
                entries.Item(index - 1).Select()
                Return True
            Else
                Return MyBase.ProcessTabKey(forward)
            End If
        End Function

    End Class
End Namespace
