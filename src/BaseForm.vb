Imports System.Windows.Forms
Imports WinSSHTerm.Tools

Public Class BaseForm
    Inherits Form

    ''' <summary>
    ''' Palette copied from Core.Runtime on each load; these fields stay unset when dark mode is
    ''' disabled.
    ''' </summary>
    Private darkBackColor As Color
    Private darkForeColor As Color
    Private darkSelBackColor As Color

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' Set before the dark mode check, so the font applies in both modes.
        Font = Core.Info.General.baseFont

        ' Let's grab all the UI elements on this form to apply the dark theme
        If Core.Runtime.DarkModeDisabled Then
            ' The base OnLoad is still called so the Load event is raised for subscribers even
            ' without theming.
            MyBase.OnLoad(e)
            Return
        End If

        darkBackColor = Core.Runtime.DarkBackColor
        darkSelBackColor = Core.Runtime.DarkSelBackColor
        darkForeColor = Core.Runtime.DarkForeColor

        BackColor = darkBackColor

        'Start with the form's controls and add all their children
        'to the queue for processing.
        Dim elements As New Queue(Of Control)()
        ' Seeds the queue with top-level controls; the loop below then reaches every descendant
        ' breadth-first without recursion.
        For Each c As Control In Controls
            elements.Enqueue(c)
        Next
        While elements.Count > 0
            Dim c As Control = elements.Dequeue()
            ' Children are queued before this control is themed, so controls nested inside
            ' containers are also visited.
            For Each d As Control In c.Controls
                elements.Enqueue(d)
            Next

            ' Writes the type name of each visited control to console output.
            Console.WriteLine("FQ" + c.GetType().ToString())

            ' Is this a Menu?
            If TypeOf c Is MenuStrip Then
                ' The TypeOf check above guarantees this cast succeeds, so ms is never Nothing
                ' here.
                Dim ms As MenuStrip = TryCast(c, MenuStrip)
                ms.BackColor = darkBackColor
                ms.Renderer = New MyMenuStripRenderer(darkBackColor, darkSelBackColor, darkForeColor)

                ' Only ToolStripMenuItem entries are queued; separators and other item types keep
                ' their colors.
                Dim menuStripItems As Queue(Of ToolStripMenuItem) = New Queue(Of ToolStripMenuItem)()
                For Each tsi As ToolStripItem In ms.Items
                    If TypeOf tsi Is ToolStripMenuItem Then
                        menuStripItems.Enqueue(CType(tsi, ToolStripMenuItem))
                    End If
                Next
                ' Drains the queue while adding each item's DropDownItems, so menu items at every
                ' submenu depth get the foreground color.
                While menuStripItems.Count > 0
                    ' Check for submenus as well
                    Dim tsmi = menuStripItems.Dequeue()
                    For Each tsi As ToolStripItem In tsmi.DropDownItems
                        If TypeOf tsi Is ToolStripMenuItem Then
                            menuStripItems.Enqueue(CType(tsi, ToolStripMenuItem))
                        End If
                    Next
                    tsmi.ForeColor = darkForeColor
                End While
            End If

            ' Toolstrips as well
            If TypeOf c Is MyToolStrip Then
                ' The preceding TypeOf check guarantees the cast succeeds.
                Dim ts As MyToolStrip = TryCast(c, MyToolStrip)

                ' Set a renderer with our custom ColorTable( for borders of the buttons / menus)
                ts.Renderer = New MyToolStripRenderer(darkBackColor, darkSelBackColor, darkForeColor)
                ts.BackColor = darkBackColor

                ' Toolstrip buttons
                For Each tsb As ToolStripItem In ts.Items
                    ' Only ToolStripButton items are recolored; other item types on the toolstrip
                    ' keep their foreground color.
                    If TypeOf tsb Is ToolStripButton Then
                        tsb.ForeColor = darkForeColor
                    End If
                Next
            End If
        End While

        ' Called last so Load handlers run after the controls are themed.
        MyBase.OnLoad(e)
    End Sub


    ''' <summary>
    ''' A class to define our theme-based rendering 
    ''' </summary>
    ''' <remarks></remarks>
    Private Class MyToolStripRenderer
        Inherits ToolStripProfessionalRenderer
        Private ReadOnly darkBackColor As Color

        ' Selected Button
        Private ReadOnly darkSelBackColor As Color
        Private ReadOnly darkFore As Color

        ''' <summary>
        ''' The same three colors go to the color table for parts the base renderer draws, and to
        ''' fields for the overridden paint methods.
        ''' </summary>
        Public Sub New(back As Color, selectedBack As Color, fore As Color)
            MyBase.New(New MyProfessionalColorTable(back, selectedBack, fore))
            darkBackColor = back
            darkSelBackColor = selectedBack
            darkFore = fore
        End Sub

        ''' <summary>
        ''' Item graphics are item-relative, so a rectangle from Point.Empty with the item's size
        ''' covers the whole button; a selected (hovered) button gets the selected color.
        ''' </summary>
        Protected Overrides Sub OnRenderButtonBackground(e As ToolStripItemRenderEventArgs)
            Dim bounds As New Rectangle(Point.Empty, e.Item.Size)
            Dim brushColor As Color

            If e.Item.Selected Then
                brushColor = darkSelBackColor
            Else
                brushColor = darkBackColor
            End If
            Using brush As New SolidBrush(brushColor)
                e.Graphics.FillRectangle(brush, bounds)
            End Using
        End Sub
        ''' <summary>
        ''' Only a selected overflow button is cleared here; otherwise its background comes from the
        ''' color table's overflow gradient, which is a single back color.
        ''' </summary>
        Protected Overrides Sub OnRenderOverflowButtonBackground(e As ToolStripItemRenderEventArgs)
            ' Apply custom background
            If e.Item.Selected Then
                e.Graphics.Clear(darkSelBackColor)
            End If

            Dim arrowRect As Rectangle = Rectangle.Empty
            ' Anchors a 9x5 arrow area near the bottom-right corner; for a 16x25 item it starts at
            ' x=4, y=9.
            arrowRect = New Rectangle(e.Item.Width - 12, e.Item.Height - 16, 9, 5)

            ' Render the dropdown arrow
            DrawArrow(New ToolStripArrowRenderEventArgs(e.Graphics, e.Item, arrowRect,
                                                        darkFore, ArrowDirection.Down))

            ' ... but custom up-arrow          
            Using myoverflowarrow_brush As New SolidBrush(darkFore)
                ' Draws a short bar two pixels above the arrow area; for the 16x25 example it runs
                ' from x=6 to x=10 at y=7.
                Using myoverflowarrow_pen As Pen = New Pen(myoverflowarrow_brush)

                    ' Arrow Top
                    e.Graphics.DrawLine(myoverflowarrow_pen, Fix(arrowRect.Right - 7), Fix(arrowRect.Y - 2), Fix(arrowRect.Right - 3), Fix(arrowRect.Y - 2))
                End Using
            End Using
        End Sub

        Protected Overrides Sub OnRenderArrow(ByVal e As System.Windows.Forms.ToolStripArrowRenderEventArgs)
            ' Every arrow on the toolstrip is drawn in the foreground color before base rendering.
            e.ArrowColor = darkFore
            MyBase.OnRenderArrow(e)
        End Sub
    End Class

    ''' <summary>
    ''' A class to define our theme-based rendering of the Toolstrip
    ''' </summary>
    ''' <remarks></remarks>
    Private Class MyProfessionalColorTable
        Inherits ProfessionalColorTable
        Private ReadOnly darkBackColor As Color
        ''' <summary>
        ''' Holds the selected color passed to the constructor; used for the dark separator line and
        ''' the menu border.
        ''' </summary>
        Private ReadOnly darkBorder As Color
        Private ReadOnly darkfore As Color

        Public Sub New(back As Color, selectedBack As Color, fore As Color)
            darkBackColor = back
            darkfore = fore
            darkBorder = selectedBack
        End Sub

        ''' <summary>
        ''' The light separator line blends into the background, so only the dark line drawn in the
        ''' selection color shows.
        ''' </summary>
        Public Overrides ReadOnly Property SeparatorLight() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        Public Overrides ReadOnly Property SeparatorDark() As Color
            Get
                Return darkBorder
            End Get
        End Property

        Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        ''' <summary>
        ''' All three overflow gradient stops are the same color, which gives a solid fill.
        ''' </summary>
        Public Overrides ReadOnly Property OverflowButtonGradientBegin() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        Public Overrides ReadOnly Property OverflowButtonGradientMiddle() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        Public Overrides ReadOnly Property OverflowButtonGradientEnd() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        ''' <summary>
        ''' Matching the background hides the toolstrip border.
        ''' </summary>
        Public Overrides ReadOnly Property ToolStripBorder() As Color
            Get
                Return darkBackColor
            End Get
        End Property

        Public Overrides ReadOnly Property MenuBorder() As Color
            Get
                Return darkBorder
            End Get
        End Property
    End Class

    Private Class MyMenuStripRenderer
        Inherits ToolStripProfessionalRenderer

        Private ReadOnly backColor As Color
        Private ReadOnly borderColor As Color
        Private ReadOnly fore As Color

        ''' <summary>
        ''' The selected color serves as both the hover fill and the border color of the color
        ''' table.
        ''' </summary>
        Public Sub New(back As Color, selected As Color, fore As Color)
            MyBase.New(New MyProfessionalColorTable1(back, selected, fore))
            backColor = back
            borderColor = selected
            Me.fore = fore
        End Sub

        ''' <summary>
        ''' Fills the full item area; a selected menu item gets the selected color, others the
        ''' background.
        ''' </summary>
        Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As System.Windows.Forms.ToolStripItemRenderEventArgs)
            Dim brushColor As Color
            Dim bounds As New Rectangle(Point.Empty, e.Item.Size)
            If e.Item.Selected Then
                brushColor = borderColor
            Else
                brushColor = backColor
            End If
            Using b As New SolidBrush(brushColor)
                e.Graphics.FillRectangle(b, bounds)
            End Using
        End Sub

        Protected Overrides Sub OnRenderArrow(ByVal e As System.Windows.Forms.ToolStripArrowRenderEventArgs)
            ' Only arrows on menu items, such as submenu indicators, get the foreground color;
            ' other arrows keep the base color.
            If TypeOf e.Item Is ToolStripMenuItem Then
                e.ArrowColor = fore
            End If
            MyBase.OnRenderArrow(e)
        End Sub
    End Class

    Private Class MyProfessionalColorTable1
        Inherits ProfessionalColorTable
        Private ReadOnly backColor As Color
        Private ReadOnly borderColor As Color
        Private ReadOnly fore As Color

        ''' <summary>
        ''' The middle argument is used for separators and menu borders.
        ''' </summary>
        Public Sub New(ByVal back As Color, ByVal borderColor As Color, ByVal foreColor As Color)
            Me.backColor = back
            Me.fore = foreColor
            Me.borderColor = borderColor
        End Sub

        ''' <summary>
        ''' Drop-down menus use the same background as the menu strip.
        ''' </summary>
        Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
            Get
                Return backColor
            End Get
        End Property

        Public Overrides ReadOnly Property SeparatorLight() As Color
            Get
                Return backColor
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorDark() As Color
            Get
                Return borderColor
            End Get
        End Property

        Public Overrides ReadOnly Property MenuBorder() As Color
            Get
                Return borderColor
            End Get
        End Property

        ''' <summary>
        ''' All three image margin stops use the background, so the icon column of drop-downs shows
        ''' no gradient.
        ''' </summary>
        Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
            Get
                Return backColor
            End Get
        End Property

        Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
            Get
                Return backColor
            End Get
        End Property

        Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
            Get
                Return backColor
            End Get
        End Property

    End Class
End Class
