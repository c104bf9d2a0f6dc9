' Stand-in for the Crownwood.Magic tab library (TabControl, TabPage, TabPageCollection), which is not to be had here.
' Only what the program calls: TabControl.SelectedTab, SelectedIndex, TabPages and Focus; TabPage.Title, Tag and
' Selected; TabPageCollection enumerated as TabPage, Count, Add, Remove and Contains (the connection windows add and
' move their tabs). Plain Windows Forms tabs do the work.
Namespace Crownwood.Magic.Controls

    ''' <summary>
    ''' A plain Windows Forms tab control whose pages are the TabPage below. SelectedIndex and Focus
    ''' are the base control's own.
    ''' </summary>
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Public Shadows ReadOnly Property TabPages As Crownwood.Magic.Collections.TabPageCollection
            Get
                Return New Crownwood.Magic.Collections.TabPageCollection(MyBase.TabPages)
            End Get
        End Property

        ''' <summary>
        ''' Nothing when no tab is selected.
        ''' </summary>
        Public Shadows Property SelectedTab As TabPage
            Get
                Return TryCast(MyBase.SelectedTab, TabPage)
            End Get
            Set(value As TabPage)
                MyBase.SelectedTab = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A plain Windows Forms tab page. Title is the text shown on the tab.
    ''' </summary>
    Public Class TabPage
        Inherits System.Windows.Forms.TabPage

        Public Property Title As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' True when this page is the selected tab of the tab control holding it.
        ''' </summary>
        Public ReadOnly Property Selected As Boolean
            Get
                Dim owner As System.Windows.Forms.TabControl = TryCast(Parent, System.Windows.Forms.TabControl)
                Return owner IsNot Nothing AndAlso owner.SelectedTab Is Me
            End Get
        End Property

    End Class

End Namespace

Namespace Crownwood.Magic.Collections

    ''' <summary>
    ''' The pages of a Crownwood.Magic.Controls.TabControl, in tab order.
    ''' </summary>
    Public Class TabPageCollection
        Implements IEnumerable(Of Crownwood.Magic.Controls.TabPage)

        Private ReadOnly pages As System.Windows.Forms.TabControl.TabPageCollection

        Public Sub New(pages As System.Windows.Forms.TabControl.TabPageCollection)
            Me.pages = pages
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return pages.Count
            End Get
        End Property

        Public Sub Add(page As Crownwood.Magic.Controls.TabPage)
            pages.Add(page)
        End Sub

        Public Sub Remove(page As Crownwood.Magic.Controls.TabPage)
            pages.Remove(page)
        End Sub

        Public Function Contains(page As Crownwood.Magic.Controls.TabPage) As Boolean
            Return pages.Contains(page)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Crownwood.Magic.Controls.TabPage) Implements IEnumerable(Of Crownwood.Magic.Controls.TabPage).GetEnumerator
            Return pages.OfType(Of Crownwood.Magic.Controls.TabPage)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

    End Class

End Namespace
