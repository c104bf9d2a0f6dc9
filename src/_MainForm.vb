' Partial main window class holding the designer-created menu, toolbar, popup and
' background-worker fields, along with the form's runtime state: open-dialog flags, a connection
' debouncer, low-level keyboard hook bookkeeping, pending-connection data and handles for external
' processes. The constructor's only work is the InitializeComponent call. Field initializers run
' before that call, so the keyboard-hook delegate, the Ctrl-wheel timer and the Fullscreen helper
' already exist when it starts. Dispose releases the components container before handing off to
' the base form.
Imports WinSSHTerm.Tools.HelperFunctions
Imports WinSSHTerm.Tools

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class _MainForm
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in other parts of this partial class attach with Handles clauses,
    ''' so renaming any of these fields also means updating those clauses.
    ''' </summary>
    Friend WithEvents mnuFileSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem4Sub1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTool26 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool10 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Context menu whose items are the mnuPopupItem fields and XShellPopupMenuItem that follow.
    ''' </summary>
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPopupItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPopupItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XShellPopupMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so its handler must not touch
    ''' toolbar controls directly. Only the progress and completion events come back to the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents bgwConsToolStrip As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuMenu3Item3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu3Item4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem3Sub1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileItem3Sub2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTool28 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool27 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuQuick1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu2Item5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuick2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuQuick3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Item9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu4Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnTool11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTool23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuMenu2Item7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenu5Item4 As ToolStripMenuItem
    Friend WithEvents mnuMenu5Item5 As ToolStripMenuItem
    Friend WithEvents mnuMenu4Item7 As ToolStripMenuItem


    ''' <summary>
    ''' These three flags are public so other forms can read or set them while their dialogs are
    ''' open.
    ''' </summary>
    Public searchFormIsActive As Boolean = False
    Public moveToWindowIsActive As Boolean = False
    Public multiInputIsActive As Boolean = False
    ''' <summary>
    ''' Starts at -1 before any value has been stored.
    ''' </summary>
    Public taskbarState As Integer = -1

    ''' <summary>
    ''' Public counter starting at zero, declared as Int32, which is the same type as Integer.
    ''' </summary>
    Public amountOfConnectionNodes As Int32 = 0

    Public openConnectionInSearchDialogIsInProgress As Boolean = False

    Private internalCounter As Integer = 0
    ''' <summary>
    ''' Holds a window handle for reuse. It starts as IntPtr.Zero until something assigns it.
    ''' </summary>
    Private cachedWindowHandle As IntPtr

    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so its handler can work with controls without
    ''' marshalling.
    ''' </summary>
    Friend WithEvents ctrlMouseWheelFontSizeChangeKeyCheckTimer As New System.Windows.Forms.Timer()

    ''' <summary>
    ''' Delay in milliseconds for connectionDebouncer: 250 ms, a quarter of a second.
    ''' </summary>
    Private Const DebounceDelayMs As Integer = 250
    ''' <summary>
    ''' Generic debouncer keyed on connection controls. Nothing is assigned here, so it stays
    ''' Nothing until set elsewhere.
    ''' </summary>
    Private connectionDebouncer As WinSSHTerm.Tools.DebouncedActionManager(Of WinSSHTerm.Core.ConnectionInterfaceControl)

    'Low-level keyboard hook
    Private Const WH_KEYBOARD_LL As Integer = 13
    ''' <summary>
    ''' IntPtr.Zero marks that no hook handle is held.
    ''' </summary>
    Private keyboardHookHandle As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' Keeping the delegate in a field holds a reference for the form's lifetime. A delegate handed
    ''' to native code must stay referenced, or the garbage collector can reclaim it while the hook
    ''' is still registered.
    ''' </summary>
    Private keyboardHookProc As WinSSHTerm.Core.Native.LowLevelKeyboardProc = New WinSSHTerm.Core.Native.LowLevelKeyboardProc(AddressOf LowLevelKeyboardHookCallback)
    ''' <summary>
    ''' Modifier and Tab states tracked across hook callbacks, since each callback sees only one key
    ''' event.
    ''' </summary>
    Private ctrlKeyDown As Boolean = False
    Private altKeyDown As Boolean = False
    Private shiftKeyDown As Boolean = False
    Private tabKeyDown As Boolean = False

    'Virtual key codes
    Private Const VK_RMENU As Integer = 165
    ''' <summary>
    ''' Standard Windows virtual-key codes. VK_MENU is the generic Alt key and VK_LMENU/VK_RMENU are
    ''' the side-specific ones, so Alt and Ctrl can each arrive under more than one code.
    ''' </summary>
    Private Const VK_MENU As Integer = 18
    Private Const VK_CONTROL As Integer = 17
    Private Const VK_TAB As Integer = 9
    Private Const VK_LCONTROL As Integer = 162
    Private Const VK_RCONTROL As Integer = 163
    Private Const VK_LMENU As Integer = 164
    Private Const VK_SHIFT As Integer = 16

    ''' <summary>
    ''' The flag, name and info together describe one deferred connection. All start empty.
    ''' </summary>
    Private pendingFlag As Boolean = False
    Private pendingConnectionName As String = Nothing
    Private pendingConnectionInfo As WinSSHTerm.Core.ConnectionInfo = Nothing
    ''' <summary>
    ''' Process references start as Nothing, so check them before use.
    ''' </summary>
    Private externalProcess1 As System.Diagnostics.Process = Nothing
    Private externalProcess2 As System.Diagnostics.Process = Nothing
    Private externalProcess3 As System.Diagnostics.Process = Nothing

    ''' <summary>
    ''' Created with a reference to the form before InitializeComponent runs, so the form's controls
    ''' do not yet exist when the Fullscreen constructor executes.
    ''' </summary>
    Public Fullscreen As New Tools.Misc.Fullscreen(Me)

    Private stateFlag1 As Boolean = False
    Private stateFlag2 As Boolean = False
    Private stateFlag3 As Boolean = False
    Private stateFlag4 As Boolean = False
    Private stateFlag5 As Boolean = False
    Private stateFlag6 As Boolean = False
    Private stateFlag7 As Boolean = False
    Private stateFlag8 As Boolean = False

    ''' <summary>
    ''' Starts at -1, declared as Integer rather than IntPtr.
    ''' </summary>
    Public contextMenuPuTTYHandle As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, and managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
