''' <summary>
''' The connection search dialog, shown modally by Core.Runtime.Windows.Show for
''' WindowType.Connection_Search (see _MainForm.ActivateSearchForm). The session picked in it is
''' handed over in Core.Runtime.SearchSwitchToIfc, which the caller reads when Show returns.
''' </summary>
Public Class SearchForm

    Private lastConIFC As Core.ConnectionInterfaceControl

    ''' <summary>
    ''' currentIfc, the session focused when the search was opened, may be Nothing.
    ''' </summary>
    Public Sub New(currentIfc As Core.ConnectionInterfaceControl)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lastConIFC = currentIfc
    End Sub

    ''' <summary>
    ''' Searching and picking a connection belongs to issue 5 (search).
    ''' </summary>
    Private Sub SearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Throw New NotImplementedException()
    End Sub

End Class
