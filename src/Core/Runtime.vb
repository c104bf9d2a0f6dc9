Imports System.ComponentModel
Imports System.IO
Imports System.Security
Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.Tools

Namespace Core
''' <summary>
''' The program's shared state and services while it runs: the message collector, the terminal
''' session settings, the connection and container lists, the open connections, the colour
''' schemes, the dock windows (Windows) and the creation of the panels (Startup).
''' </summary>
Partial Public Class Runtime

#Region "Instance and start"
    ''' <summary>
    ''' Held open for the whole run, so the named mutex exists while the program runs.
    ''' </summary>
    Public Shared MutexWinSSHTerm As Threading.Mutex
    ''' <summary>
    ''' True for the first running copy of the program.
    ''' </summary>
    Public Shared IsMasterInstance As Boolean
    Public Shared StandardTabLayoutEnabled As Boolean = True

    Public Shared MessageCollector As New MsgCollector()

    ''' <summary>
    ''' The terminal client's session settings in the registry.
    ''' </summary>
    Public Shared SessionConfig As Global.WinSSHTerm.Config.Session.Base = New Global.WinSSHTerm.Config.Session.PuTTY()

    ''' <summary>
    ''' The master password, when one is set.
    ''' </summary>
    Public Shared MasterPasswordSecureString As SecureString

    ''' <summary>
    ''' The quick connect dialog's last values.
    ''' </summary>
    Public Shared QuickConnectDataSerialize As New QuickConnectData()

    ''' <summary>
    ''' True when the program runs from an MSIX package (installed under WindowsApps).
    ''' </summary>
    Public Shared ReadOnly AppInstalledAsMsixPackage As Boolean =
        Info.General.HomePath.IndexOf("\WindowsApps\", StringComparison.OrdinalIgnoreCase) >= 0

    ''' <summary>
    ''' Which secure protocols this framework knows, for the shared-connections download options.
    ''' </summary>
    Public Shared ReadOnly ProtSSLv3Supported As Boolean = [Enum].IsDefined(GetType(Net.SecurityProtocolType), "Ssl3")
    Public Shared ReadOnly ProtTLSv10Supported As Boolean = [Enum].IsDefined(GetType(Net.SecurityProtocolType), "Tls")
    Public Shared ReadOnly ProtTLSv11Supported As Boolean = [Enum].IsDefined(GetType(Net.SecurityProtocolType), "Tls11")
    Public Shared ReadOnly ProtTLSv12Supported As Boolean = [Enum].IsDefined(GetType(Net.SecurityProtocolType), "Tls12")
    Public Shared ReadOnly ProtTLSv13Supported As Boolean = [Enum].IsDefined(GetType(Net.SecurityProtocolType), "Tls13")

    ''' <summary>
    ''' Set by checkBinaries from the configured terminal client's version.
    ''' </summary>
    Public Shared PuttyVersionIsGreaterOrEqual_0_77 As Boolean

    ''' <summary>
    ''' Reads the key of the local encryption (AesCrypt.PasswordKey and SaltKey) from the key file
    ''' in the connections folder. A missing key file is created first with a new random key and
    ''' salt. The file holds three lines: the key file marker, the key and the salt (Base64).
    ''' </summary>
    Public Shared Sub LoadKeyFile()
        Try
            Dim keyFilePath As String = Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Settings.KeyFileName
            If Not File.Exists(keyFilePath) Then
                File.WriteAllLines(keyFilePath, {Info.General.KeyFileSecString,
                                                 Convert.ToBase64String(AesCrypt.GenerateKey()),
                                                 Convert.ToBase64String(AesCrypt.GenerateKey())})
            End If
            Dim lines As String() = File.ReadAllLines(keyFilePath)
            AesCrypt.PasswordKey = Convert.FromBase64String(lines(1))
            AesCrypt.SaltKey = Convert.FromBase64String(lines(2))
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, False)
        End Try
    End Sub
#End Region

#Region "Connections tree"
    Public Shared ConnectionList As New ConnectionList()
    Public Shared ContainerList As New ContainerList()

    ''' <summary>
    ''' Saves the connections tree to the local connections file (never to a shared or cached
    ''' file). Returns what Config.Connections.Save returns (False when the user cancels); a save
    ''' other than the one on closing rebuilds the menu bar's connections list.
    ''' </summary>
    Public Shared Function SaveConnections(appIsClosing As Boolean, Optional forceSave As Boolean = False) As Boolean
        Try
            Dim conSave As New Global.WinSSHTerm.Config.Connections.Save()
            conSave.ConnectionFileName = Info.Connections.DefaultConnectionsPath & Path.DirectorySeparatorChar & Info.Connections.DefaultConnectionsFileName & Info.Connections.DefaultConnectionsFileExt
            conSave.ConnectionList = ConnectionList
            conSave.ContainerList = ContainerList
            conSave.export = 0
            Dim saved As Boolean = conSave.Save(appIsClosing, forceSave)
            If saved AndAlso Not appIsClosing Then My.Forms._MainForm.updateXShellPopupMenuItem()
            Return saved
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, ex.Message, False)
        End Try
        Return False
    End Function
#End Region

#Region "Open connections"
    Public Shared IntFaceConList As New List(Of ConnectionInterfaceControl)
    ''' <summary>
    ''' The connection that has the focus; set through setFocusedIntFaceCon.
    ''' </summary>
    Public Shared FocusedIntFaceCon As ConnectionInterfaceControl
    ''' <summary>
    ''' The connection chosen in the search and history windows; read by the caller after the
    ''' window closes.
    ''' </summary>
    Public Shared SearchSwitchToIfc As ConnectionInterfaceControl
    Public Shared HistorySwitchToIfc As ConnectionInterfaceControl

    ''' <summary>
    ''' Count of the program's own dialogs showing; 0 when none.
    ''' </summary>
    Public Shared ChildWindowIsVisible As Integer
    Public Shared MouseDoubleClickTime As Integer = SystemInformation.DoubleClickTime

    ''' <summary>
    ''' Window handles of the terminal windows: embedded, detached, and in task-switcher order.
    ''' </summary>
    Public Shared PuttyHandleList As New List(Of IntPtr)
    Public Shared DetachedPuttyHandleList As New List(Of IntPtr)
    Public Shared puttyHandleListTaskSwitcher As New List(Of Integer)

    ''' <summary>
    ''' The connection windows (dock contents), found by their title.
    ''' </summary>
    Public Shared WindowList As New UI.Window.WindowList()

    Public Shared Sub setFocusedIntFaceCon(ifc As ConnectionInterfaceControl)
        FocusedIntFaceCon = ifc
    End Sub

#End Region

#Region "Groups, cluster mode and multi-input"
    ''' <summary>
    ''' The groups, scripts and script buttons are read from the settings on first use, which comes
    ''' after MyApplication_Startup has put the settings provider in place; reading them while this
    ''' class initializes would load every setting before that.
    ''' </summary>
    Public Shared Property ConGroupsList As BindingList(Of ConGroup)
        Get
            If _conGroupsList Is Nothing Then _conGroupsList = LoadConGroups()
            Return _conGroupsList
        End Get
        Set(value As BindingList(Of ConGroup))
            _conGroupsList = value
        End Set
    End Property
    Private Shared _conGroupsList As BindingList(Of ConGroup)
    Public Shared IsClusterMode As Boolean
    Public Shared ClusterModefrm As ClusterModeForm
    Public Shared Property MultiInputScriptList As BindingList(Of MultiInputScript)
        Get
            If _multiInputScriptList Is Nothing Then _multiInputScriptList = LoadMultiInputScripts()
            Return _multiInputScriptList
        End Get
        Set(value As BindingList(Of MultiInputScript))
            _multiInputScriptList = value
        End Set
    End Property
    Private Shared _multiInputScriptList As BindingList(Of MultiInputScript)
    Public Shared Property MultiInputScriptButtonList As BindingList(Of MultiInputScriptButton)
        Get
            If _multiInputScriptButtonList Is Nothing Then _multiInputScriptButtonList = LoadMultiInputScriptButtons()
            Return _multiInputScriptButtonList
        End Get
        Set(value As BindingList(Of MultiInputScriptButton))
            _multiInputScriptButtonList = value
        End Set
    End Property
    Private Shared _multiInputScriptButtonList As BindingList(Of MultiInputScriptButton)
#End Region

#Region "Appearance"
    ''' <summary>
    ''' The dark theme of BaseForm; off unless switched on.
    ''' </summary>
    Public Shared DarkModeDisabled As Boolean = True
    Public Shared DarkBackColor As Color = Color.FromArgb(45, 45, 48)
    Public Shared DarkSelBackColor As Color = Color.FromArgb(62, 62, 64)
    Public Shared DarkForeColor As Color = Color.FromArgb(241, 241, 241)

    Public Shared MonospacedSystemFontsList As New List(Of String)

    ''' <summary>
    ''' Colour scheme names, the terminal colour schemes 0 to 6 (22 colours each) and their tab
    ''' colours (3 each). TabColorCurrentList is the tab colour list of the chosen scheme.
    ''' </summary>
    Public Shared ColorSchemeNamesList As New BindingList(Of ColorSchemeName)
    Public Shared ColorScheme0List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme1List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme2List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme3List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme4List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme5List As New BindingList(Of ColorRGB)
    Public Shared ColorScheme6List As New BindingList(Of ColorRGB)
    Public Shared TabColor0List As New BindingList(Of ColorRGB)
    Public Shared TabColor1List As New BindingList(Of ColorRGB)
    Public Shared TabColor2List As New BindingList(Of ColorRGB)
    Public Shared TabColor3List As New BindingList(Of ColorRGB)
    Public Shared TabColor4List As New BindingList(Of ColorRGB)
    Public Shared TabColor5List As New BindingList(Of ColorRGB)
    Public Shared TabColor6List As New BindingList(Of ColorRGB)
    Public Shared TabColorCurrentList As BindingList(Of ColorRGB)
#End Region

    ''' <summary>
    ''' The dock windows: the connections tree (treeForm; treePanel is the same window as a dock
    ''' content) and the config panel.
    ''' </summary>
    Public Class Windows
        Public Shared treeForm As UI.Window.Tree
        Public Shared treePanel As DockContent
        Public Shared configPanel As DockContent

        Public Const WM_KEYDOWN As Integer = &H100
        Public Const WM_KEYUP As Integer = &H101
        Public Const WM_SYSKEYDOWN As Integer = &H104
    End Class

    ''' <summary>
    ''' Creates the tree and config panels and docks them into the main window's dock panel.
    ''' </summary>
    Public Class Startup
        ''' <summary>
        ''' New tree and config windows; Tree.Node works on the new tree view.
        ''' </summary>
        Public Shared Sub CreatePanels()
            Windows.treePanel = New DockContent()
            Windows.treeForm = New UI.Window.Tree(Windows.treePanel)
            Windows.treePanel = Windows.treeForm
            Global.WinSSHTerm.Tree.Node.TreeView = Windows.treeForm.tvConnections

            Windows.configPanel = New DockContent()
            Windows.configPanel = New UI.Window.Config(Windows.configPanel)
            LoadConnections()
        End Sub

        ''' <summary>
        ''' The tree docks at the left (at the right with GeneralConnectionConfigWindowOnRightSide).
        ''' The config panel docks below the tree, or, with the SimpleV2 layout, as a second tab
        ''' in the tree's pane.
        ''' </summary>
        Public Shared Sub SetDefaultLayout()
            Dim dockPanel As DockPanel = My.Forms._MainForm.DockPanel
            Dim side As DockState = If(My.Settings.GeneralConnectionConfigWindowOnRightSide, DockState.DockRight, DockState.DockLeft)

            Windows.treePanel.Show(dockPanel, side)
            If My.Settings.GeneralConnectionConfigWindowLayout = My.Resources.LayoutNameSimpleV2 Then
                Windows.configPanel.Show(Windows.treePanel.Pane, Nothing)
                Windows.treePanel.Activate()
            Else
                Windows.configPanel.Show(Windows.treePanel.Pane, DockAlignment.Bottom, 0.4)
            End If
        End Sub
    End Class

End Class
End Namespace
