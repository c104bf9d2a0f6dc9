Imports WeifenLuo.WinFormsUI.Docking

Namespace UI.Window
	''' <summary>
	''' The dock windows of the main window (connections tree, config panel, empty help window)
	''' share this base: which kind of window it is, and the dock content it was created for.
	''' </summary>
	Public Class Base
		Inherits DockContent

		Public Property WindowType As WindowsType

		Public Property DockPnl As DockContent
	End Class

	''' <summary>
	''' The kinds of dock window built on Base.
	''' </summary>
	Public Enum WindowsType
		Tree
		Config
		EmptyHelp
	End Enum
End Namespace
