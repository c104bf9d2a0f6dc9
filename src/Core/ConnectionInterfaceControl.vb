Namespace Core
    ''' <summary>
    ''' One open session. It sits directly in a Crownwood TabPage (its Parent), and the page's Tag
    ''' points back at it. Core.Runtime.IntFaceConList holds every open one.
    ''' </summary>
    Public Class ConnectionInterfaceControl
        Inherits UserControl

        Public Property Info As ConnectionInfo

        Public Property Protocol As Core.Protocol.ConnectionPutty

        ''' <summary>
        ''' False once the session is lost; the tab title then carries the "(!)" sign.
        ''' </summary>
        Public Property ConnectedState As Boolean

        ''' <summary>
        ''' True while the tab is marked for multi-input; the tab title then carries the bullet sign.
        ''' </summary>
        Public Property MultiInputSelectedState As Boolean

        ''' <summary>
        ''' Stamped when the session is switched to; the history and the jump to the last used tab
        ''' sort by it.
        ''' </summary>
        Public Property LastAccessTime As Date

        ''' <summary>
        ''' The handle of the terminal window while it is detached from its tab, as an Integer.
        ''' </summary>
        Public Property DetachedPuttyHandle As Integer

    End Class
End Namespace
