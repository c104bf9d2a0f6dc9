Namespace My
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"),  _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase
    
    Private Shared addedHandler As Boolean
    
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
    
    Private Shared addedHandlerLockObject As New Object
    
    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            If Not addedHandler Then
                SyncLock addedHandlerLockObject
                    If Not addedHandler Then
                        addedHandler = True
                    End If
                End SyncLock
            End If
            Return defaultInstance
        End Get
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CopyFilesRemotePathFromClipboard() As Boolean
        Get
            Return CType(Me("CopyFilesRemotePathFromClipboard"),Boolean)
        End Get
        Set
            Me("CopyFilesRemotePathFromClipboard") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property XServerAutomaticStart() As Boolean
        Get
            Return CType(Me("XServerAutomaticStart"),Boolean)
        End Get
        Set
            Me("XServerAutomaticStart") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("11")> _
    Public Property TerminalFontSize() As Integer
        Get
            Return CType(Me("TerminalFontSize"),Integer)
        End Get
        Set
            Me("TerminalFontSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalCopyPaste() As Integer
        Get
            Return CType(Me("TerminalCopyPaste"),Integer)
        End Get
        Set
            Me("TerminalCopyPaste") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalCursorBehaviour() As Integer
        Get
            Return CType(Me("TerminalCursorBehaviour"),Integer)
        End Get
        Set
            Me("TerminalCursorBehaviour") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property TerminalColorScheme() As Integer
        Get
            Return CType(Me("TerminalColorScheme"),Integer)
        End Get
        Set
            Me("TerminalColorScheme") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalCursorType() As Integer
        Get
            Return CType(Me("TerminalCursorType"),Integer)
        End Get
        Set
            Me("TerminalCursorType") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalTerminalType() As Integer
        Get
            Return CType(Me("TerminalTerminalType"),Integer)
        End Get
        Set
            Me("TerminalTerminalType") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ConfirmCloseConnection() As Boolean
        Get
            Return CType(Me("ConfirmCloseConnection"),Boolean)
        End Get
        Set
            Me("ConfirmCloseConnection") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property WindowLocation() As Global.System.Drawing.Point
        Get
            Dim g As Object = Me("WindowLocation")
            If (g Is Nothing) Then
                Return CType(Global.System.Drawing.Point.Empty,Global.System.Drawing.Point)
            Else
                Return CType(g,Global.System.Drawing.Point)
            End If
        End Get
        Set
            Me("WindowLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property WindowSize() As Global.System.Drawing.Size
        Get
            Dim g As Object = Me("WindowSize")
            If (g Is Nothing) Then
                Return CType(Global.System.Drawing.Size.Empty,Global.System.Drawing.Size)
            Else
                Return CType(g,Global.System.Drawing.Size)
            End If
        End Get
        Set
            Me("WindowSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Normal")> _
    Public Property WindowAppearance() As Global.System.Windows.Forms.FormWindowState
        Get
            Return CType(Me("WindowAppearance"),Global.System.Windows.Forms.FormWindowState)
        End Get
        Set
            Me("WindowAppearance") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property WindowPrevSize() As Global.System.Drawing.Size
        Get
            Dim g As Object = Me("WindowPrevSize")
            If (g Is Nothing) Then
                Return CType(Global.System.Drawing.Size.Empty,Global.System.Drawing.Size)
            Else
                Return CType(g,Global.System.Drawing.Size)
            End If
        End Get
        Set
            Me("WindowPrevSize") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property WindowPrevLocation() As Global.System.Drawing.Point
        Get
            Dim g As Object = Me("WindowPrevLocation")
            If (g Is Nothing) Then
                Return CType(Global.System.Drawing.Point.Empty,Global.System.Drawing.Point)
            Else
                Return CType(g,Global.System.Drawing.Point)
            End If
        End Get
        Set
            Me("WindowPrevLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property WindowFullscreen() As Boolean
        Get
            Return CType(Me("WindowFullscreen"),Boolean)
        End Get
        Set
            Me("WindowFullscreen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CheckForWinSCP() As Boolean
        Get
            Return CType(Me("CheckForWinSCP"),Boolean)
        End Get
        Set
            Me("CheckForWinSCP") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CheckForXServer() As Boolean
        Get
            Return CType(Me("CheckForXServer"),Boolean)
        End Get
        Set
            Me("CheckForXServer") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CheckForConfigChangesOnExit() As Boolean
        Get
            Return CType(Me("CheckForConfigChangesOnExit"),Boolean)
        End Get
        Set
            Me("CheckForConfigChangesOnExit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalFont() As Integer
        Get
            Return CType(Me("TerminalFont"),Integer)
        End Get
        Set
            Me("TerminalFont") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalFontCustom() As String
        Get
            Return CType(Me("TerminalFontCustom"),String)
        End Get
        Set
            Me("TerminalFontCustom") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("/rawsettings SendBuf=0 SshSimple=0 utf=1 /sessionname=""{{CON.NAME}} ({{CON.USER" & _
        "}}@{{CON.RHOST}})"" /newinstance")> _
    Public Property CopyFilesCustomParams() As String
        Get
            Return CType(Me("CopyFilesCustomParams"),String)
        End Get
        Set
            Me("CopyFilesCustomParams") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CopyFilesCustomParamsEnabled() As Boolean
        Get
            Return CType(Me("CopyFilesCustomParamsEnabled"),Boolean)
        End Get
        Set
            Me("CopyFilesCustomParamsEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CopyFilesUseCustomPathAsRemotePath() As Boolean
        Get
            Return CType(Me("CopyFilesUseCustomPathAsRemotePath"),Boolean)
        End Get
        Set
            Me("CopyFilesUseCustomPathAsRemotePath") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property GeneralConRemotePathFromClipboard() As Integer
        Get
            Return CType(Me("GeneralConRemotePathFromClipboard"),Integer)
        End Get
        Set
            Me("GeneralConRemotePathFromClipboard") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralUseDarkTabLayout() As Boolean
        Get
            Return CType(Me("GeneralUseDarkTabLayout"),Boolean)
        End Get
        Set
            Me("GeneralUseDarkTabLayout") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property GeneralTabMiddleMouseButton() As Integer
        Get
            Return CType(Me("GeneralTabMiddleMouseButton"),Integer)
        End Get
        Set
            Me("GeneralTabMiddleMouseButton") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property GeneralCloseDetachedTerminalWindows() As Integer
        Get
            Return CType(Me("GeneralCloseDetachedTerminalWindows"),Integer)
        End Get
        Set
            Me("GeneralCloseDetachedTerminalWindows") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralTileWindowsCounterclockwise() As Boolean
        Get
            Return CType(Me("GeneralTileWindowsCounterclockwise"),Boolean)
        End Get
        Set
            Me("GeneralTileWindowsCounterclockwise") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralHideTaskbarInFullscreenMode() As Boolean
        Get
            Return CType(Me("GeneralHideTaskbarInFullscreenMode"),Boolean)
        End Get
        Set
            Me("GeneralHideTaskbarInFullscreenMode") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionsSharedFileEnabled() As Boolean
        Get
            Return CType(Me("ConnectionsSharedFileEnabled"),Boolean)
        End Get
        Set
            Me("ConnectionsSharedFileEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ConnectionsSharedFileLoadType() As Integer
        Get
            Return CType(Me("ConnectionsSharedFileLoadType"),Integer)
        End Get
        Set
            Me("ConnectionsSharedFileLoadType") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionsSharedFilePath() As String
        Get
            Return CType(Me("ConnectionsSharedFilePath"),String)
        End Get
        Set
            Me("ConnectionsSharedFilePath") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionsSharedFileURL() As String
        Get
            Return CType(Me("ConnectionsSharedFileURL"),String)
        End Get
        Set
            Me("ConnectionsSharedFileURL") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionsSharedFileTemplVars() As String
        Get
            Return CType(Me("ConnectionsSharedFileTemplVars"),String)
        End Get
        Set
            Me("ConnectionsSharedFileTemplVars") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionsSharedFileHiddenTemplVars() As String
        Get
            Return CType(Me("ConnectionsSharedFileHiddenTemplVars"),String)
        End Get
        Set
            Me("ConnectionsSharedFileHiddenTemplVars") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionsSharedFileMP() As String
        Get
            Return CType(Me("ConnectionsSharedFileMP"),String)
        End Get
        Set
            Me("ConnectionsSharedFileMP") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property PageantAutomaticStartMode() As Integer
        Get
            Return CType(Me("PageantAutomaticStartMode"),Integer)
        End Get
        Set
            Me("PageantAutomaticStartMode") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CheckForPageant() As Boolean
        Get
            Return CType(Me("CheckForPageant"),Boolean)
        End Get
        Set
            Me("CheckForPageant") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property PageantPrivKeys() As String
        Get
            Return CType(Me("PageantPrivKeys"),String)
        End Get
        Set
            Me("PageantPrivKeys") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property VerifyKey() As String
        Get
            Return CType(Me("VerifyKey"),String)
        End Get
        Set
            Me("VerifyKey") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property GeneralConnectionConfigWindowOnRightSide() As Boolean
        Get
            Return CType(Me("GeneralConnectionConfigWindowOnRightSide"),Boolean)
        End Get
        Set
            Me("GeneralConnectionConfigWindowOnRightSide") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("vertical")> _
    Public Property GeneralConnectionConfigWindowLayout() As String
        Get
            Return CType(Me("GeneralConnectionConfigWindowLayout"),String)
        End Get
        Set
            Me("GeneralConnectionConfigWindowLayout") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles() As Boolean
        Get
            Return CType(Me("GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles"),Boolean)
        End Get
        Set
            Me("GeneralTreeNodeMiddleMouseButtonTriggerCopyFiles") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalSendTCPKeepalives() As Integer
        Get
            Return CType(Me("TerminalSendTCPKeepalives"),Integer)
        End Get
        Set
            Me("TerminalSendTCPKeepalives") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralEnableGracefulReconnectTab() As Boolean
        Get
            Return CType(Me("GeneralEnableGracefulReconnectTab"),Boolean)
        End Get
        Set
            Me("GeneralEnableGracefulReconnectTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property TerminalScrollbarBehaviour() As Integer
        Get
            Return CType(Me("TerminalScrollbarBehaviour"),Integer)
        End Get
        Set
            Me("TerminalScrollbarBehaviour") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionGroups() As String
        Get
            Return CType(Me("ConnectionGroups"),String)
        End Get
        Set
            Me("ConnectionGroups") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ScriptRunnerConGroups() As String
        Get
            Return CType(Me("ScriptRunnerConGroups"),String)
        End Get
        Set
            Me("ScriptRunnerConGroups") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ScriptRunnerScripts() As String
        Get
            Return CType(Me("ScriptRunnerScripts"),String)
        End Get
        Set
            Me("ScriptRunnerScripts") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property ScriptRunnerConcurrentRuns() As Integer
        Get
            Return CType(Me("ScriptRunnerConcurrentRuns"),Integer)
        End Get
        Set
            Me("ScriptRunnerConcurrentRuns") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralActivateMultiInputOnStartup() As Boolean
        Get
            Return CType(Me("GeneralActivateMultiInputOnStartup"),Boolean)
        End Get
        Set
            Me("GeneralActivateMultiInputOnStartup") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property MultiInputScripts() As String
        Get
            Return CType(Me("MultiInputScripts"),String)
        End Get
        Set
            Me("MultiInputScripts") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property MultiInputButtons() As String
        Get
            Return CType(Me("MultiInputButtons"),String)
        End Get
        Set
            Me("MultiInputButtons") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorScheme2() As String
        Get
            Return CType(Me("TerminalColorScheme2"),String)
        End Get
        Set
            Me("TerminalColorScheme2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorScheme3() As String
        Get
            Return CType(Me("TerminalColorScheme3"),String)
        End Get
        Set
            Me("TerminalColorScheme3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorScheme4() As String
        Get
            Return CType(Me("TerminalColorScheme4"),String)
        End Get
        Set
            Me("TerminalColorScheme4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorScheme5() As String
        Get
            Return CType(Me("TerminalColorScheme5"),String)
        End Get
        Set
            Me("TerminalColorScheme5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorScheme6() As String
        Get
            Return CType(Me("TerminalColorScheme6"),String)
        End Get
        Set
            Me("TerminalColorScheme6") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalTabColors2() As String
        Get
            Return CType(Me("TerminalTabColors2"),String)
        End Get
        Set
            Me("TerminalTabColors2") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalTabColors3() As String
        Get
            Return CType(Me("TerminalTabColors3"),String)
        End Get
        Set
            Me("TerminalTabColors3") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalTabColors4() As String
        Get
            Return CType(Me("TerminalTabColors4"),String)
        End Get
        Set
            Me("TerminalTabColors4") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalTabColors5() As String
        Get
            Return CType(Me("TerminalTabColors5"),String)
        End Get
        Set
            Me("TerminalTabColors5") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalTabColors6() As String
        Get
            Return CType(Me("TerminalTabColors6"),String)
        End Get
        Set
            Me("TerminalTabColors6") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalColorSchemeNames() As String
        Get
            Return CType(Me("TerminalColorSchemeNames"),String)
        End Get
        Set
            Me("TerminalColorSchemeNames") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ConnectionsShowInMenuBar() As Boolean
        Get
            Return CType(Me("ConnectionsShowInMenuBar"),Boolean)
        End Get
        Set
            Me("ConnectionsShowInMenuBar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ViewShowQuickConnectInMenuBar() As Boolean
        Get
            Return CType(Me("ViewShowQuickConnectInMenuBar"),Boolean)
        End Get
        Set
            Me("ViewShowQuickConnectInMenuBar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ViewShowSearchInMenuBar() As Boolean
        Get
            Return CType(Me("ViewShowSearchInMenuBar"),Boolean)
        End Get
        Set
            Me("ViewShowSearchInMenuBar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ViewShowHistoryInMenuBar() As Boolean
        Get
            Return CType(Me("ViewShowHistoryInMenuBar"),Boolean)
        End Get
        Set
            Me("ViewShowHistoryInMenuBar") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutNextTab() As Integer
        Get
            Return CType(Me("ShortcutNextTab"),Integer)
        End Get
        Set
            Me("ShortcutNextTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutPrevTab() As Integer
        Get
            Return CType(Me("ShortcutPrevTab"),Integer)
        End Get
        Set
            Me("ShortcutPrevTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutLastUsedTab() As Integer
        Get
            Return CType(Me("ShortcutLastUsedTab"),Integer)
        End Get
        Set
            Me("ShortcutLastUsedTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2")> _
    Public Property ShortcutOpenSearch() As Integer
        Get
            Return CType(Me("ShortcutOpenSearch"),Integer)
        End Get
        Set
            Me("ShortcutOpenSearch") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2")> _
    Public Property ShortcutOpenHistory() As Integer
        Get
            Return CType(Me("ShortcutOpenHistory"),Integer)
        End Get
        Set
            Me("ShortcutOpenHistory") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ClusterModeHideWindowAfterOpen() As Boolean
        Get
            Return CType(Me("ClusterModeHideWindowAfterOpen"),Boolean)
        End Get
        Set
            Me("ClusterModeHideWindowAfterOpen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property CopyFilesUsePasswordAsPassphraseForPrivateKey() As Boolean
        Get
            Return CType(Me("CopyFilesUsePasswordAsPassphraseForPrivateKey"),Boolean)
        End Get
        Set
            Me("CopyFilesUsePasswordAsPassphraseForPrivateKey") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property EnableVariablesGlobally() As Boolean
        Get
            Return CType(Me("EnableVariablesGlobally"),Boolean)
        End Get
        Set
            Me("EnableVariablesGlobally") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property XServerCustomVcxsrvLocation() As String
        Get
            Return CType(Me("XServerCustomVcxsrvLocation"),String)
        End Get
        Set
            Me("XServerCustomVcxsrvLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalCustomPuttyLocation() As String
        Get
            Return CType(Me("TerminalCustomPuttyLocation"),String)
        End Get
        Set
            Me("TerminalCustomPuttyLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property CopyFilesCustomWinscpLocation() As String
        Get
            Return CType(Me("CopyFilesCustomWinscpLocation"),String)
        End Get
        Set
            Me("CopyFilesCustomWinscpLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property PageantCustomLocation() As String
        Get
            Return CType(Me("PageantCustomLocation"),String)
        End Get
        Set
            Me("PageantCustomLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property PuttygenCustomLocation() As String
        Get
            Return CType(Me("PuttygenCustomLocation"),String)
        End Get
        Set
            Me("PuttygenCustomLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property JumpServerCustomPlinkLocation() As String
        Get
            Return CType(Me("JumpServerCustomPlinkLocation"),String)
        End Get
        Set
            Me("JumpServerCustomPlinkLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property TerminalCustomPuttyLocationEnabled() As Boolean
        Get
            Return CType(Me("TerminalCustomPuttyLocationEnabled"),Boolean)
        End Get
        Set
            Me("TerminalCustomPuttyLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property XServerCustomVcxsrvLocationEnabled() As Boolean
        Get
            Return CType(Me("XServerCustomVcxsrvLocationEnabled"),Boolean)
        End Get
        Set
            Me("XServerCustomVcxsrvLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property JumpServerCustomPlinkLocationEnabled() As Boolean
        Get
            Return CType(Me("JumpServerCustomPlinkLocationEnabled"),Boolean)
        End Get
        Set
            Me("JumpServerCustomPlinkLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property PageantCustomLocationEnabled() As Boolean
        Get
            Return CType(Me("PageantCustomLocationEnabled"),Boolean)
        End Get
        Set
            Me("PageantCustomLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property PuttygenCustomLocationEnabled() As Boolean
        Get
            Return CType(Me("PuttygenCustomLocationEnabled"),Boolean)
        End Get
        Set
            Me("PuttygenCustomLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property CopyFilesCustomWinscpLocationEnabled() As Boolean
        Get
            Return CType(Me("CopyFilesCustomWinscpLocationEnabled"),Boolean)
        End Get
        Set
            Me("CopyFilesCustomWinscpLocationEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutToggleConnectionWindow() As Integer
        Get
            Return CType(Me("ShortcutToggleConnectionWindow"),Integer)
        End Get
        Set
            Me("ShortcutToggleConnectionWindow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutQuickConnect() As Integer
        Get
            Return CType(Me("ShortcutQuickConnect"),Integer)
        End Get
        Set
            Me("ShortcutQuickConnect") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutSwitchWindow() As Integer
        Get
            Return CType(Me("ShortcutSwitchWindow"),Integer)
        End Get
        Set
            Me("ShortcutSwitchWindow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutMoveToWindow() As Integer
        Get
            Return CType(Me("ShortcutMoveToWindow"),Integer)
        End Get
        Set
            Me("ShortcutMoveToWindow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutCopyFiles() As Integer
        Get
            Return CType(Me("ShortcutCopyFiles"),Integer)
        End Get
        Set
            Me("ShortcutCopyFiles") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property QuickConnectData() As String
        Get
            Return CType(Me("QuickConnectData"),String)
        End Get
        Set
            Me("QuickConnectData") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property XServerArguments() As String
        Get
            Return CType(Me("XServerArguments"),String)
        End Get
        Set
            Me("XServerArguments") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConvertKeyInputKeyPath() As String
        Get
            Return CType(Me("ConvertKeyInputKeyPath"),String)
        End Get
        Set
            Me("ConvertKeyInputKeyPath") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConvertKeyOutputKeyPath() As String
        Get
            Return CType(Me("ConvertKeyOutputKeyPath"),String)
        End Get
        Set
            Me("ConvertKeyOutputKeyPath") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConvertKeyKeyComment() As String
        Get
            Return CType(Me("ConvertKeyKeyComment"),String)
        End Get
        Set
            Me("ConvertKeyKeyComment") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConvertKeyChangePassphrase() As Boolean
        Get
            Return CType(Me("ConvertKeyChangePassphrase"),Boolean)
        End Get
        Set
            Me("ConvertKeyChangePassphrase") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConvertKeyCustomPathWinSCPBinaryEnabled() As Boolean
        Get
            Return CType(Me("ConvertKeyCustomPathWinSCPBinaryEnabled"),Boolean)
        End Get
        Set
            Me("ConvertKeyCustomPathWinSCPBinaryEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConvertKeyCustomPathWinSCPBinary() As String
        Get
            Return CType(Me("ConvertKeyCustomPathWinSCPBinary"),String)
        End Get
        Set
            Me("ConvertKeyCustomPathWinSCPBinary") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutCloseTab() As Integer
        Get
            Return CType(Me("ShortcutCloseTab"),Integer)
        End Get
        Set
            Me("ShortcutCloseTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutReconnectTab() As Integer
        Get
            Return CType(Me("ShortcutReconnectTab"),Integer)
        End Get
        Set
            Me("ShortcutReconnectTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutCloseMarkedTabs() As Integer
        Get
            Return CType(Me("ShortcutCloseMarkedTabs"),Integer)
        End Get
        Set
            Me("ShortcutCloseMarkedTabs") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutReconnectMarkedTabs() As Integer
        Get
            Return CType(Me("ShortcutReconnectMarkedTabs"),Integer)
        End Get
        Set
            Me("ShortcutReconnectMarkedTabs") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ConnectionsWebRequestValidateCerts() As Boolean
        Get
            Return CType(Me("ConnectionsWebRequestValidateCerts"),Boolean)
        End Get
        Set
            Me("ConnectionsWebRequestValidateCerts") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionsWebRequestShowErrorDetails() As Boolean
        Get
            Return CType(Me("ConnectionsWebRequestShowErrorDetails"),Boolean)
        End Get
        Set
            Me("ConnectionsWebRequestShowErrorDetails") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralReplaceChocolateyShims() As Boolean
        Get
            Return CType(Me("GeneralReplaceChocolateyShims"),Boolean)
        End Get
        Set
            Me("GeneralReplaceChocolateyShims") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property TerminalXDisplayLocation() As String
        Get
            Return CType(Me("TerminalXDisplayLocation"),String)
        End Get
        Set
            Me("TerminalXDisplayLocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property XServerUseDisplayLocationFromTerminal() As Boolean
        Get
            Return CType(Me("XServerUseDisplayLocationFromTerminal"),Boolean)
        End Get
        Set
            Me("XServerUseDisplayLocationFromTerminal") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ClusterModeDontCloseTabsAutomatically() As Boolean
        Get
            Return CType(Me("ClusterModeDontCloseTabsAutomatically"),Boolean)
        End Get
        Set
            Me("ClusterModeDontCloseTabsAutomatically") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralFollowTabsInConnectionsWindow() As Boolean
        Get
            Return CType(Me("GeneralFollowTabsInConnectionsWindow"),Boolean)
        End Get
        Set
            Me("GeneralFollowTabsInConnectionsWindow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property SearchRememberLastTriggeredConnection() As Boolean
        Get
            Return CType(Me("SearchRememberLastTriggeredConnection"),Boolean)
        End Get
        Set
            Me("SearchRememberLastTriggeredConnection") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutSendToQuickConnect() As Integer
        Get
            Return CType(Me("ShortcutSendToQuickConnect"),Integer)
        End Get
        Set
            Me("ShortcutSendToQuickConnect") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property EnableReattachingTerminalWindows() As Boolean
        Get
            Return CType(Me("EnableReattachingTerminalWindows"),Boolean)
        End Get
        Set
            Me("EnableReattachingTerminalWindows") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CopyFilesJumpSeverUseNativeTunnelFeature() As Boolean
        Get
            Return CType(Me("CopyFilesJumpSeverUseNativeTunnelFeature"),Boolean)
        End Get
        Set
            Me("CopyFilesJumpSeverUseNativeTunnelFeature") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property WslStarterXml() As String
        Get
            Return CType(Me("WslStarterXml"),String)
        End Get
        Set
            Me("WslStarterXml") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("localhost")> _
    Public Property WslStarterListenAddress() As String
        Get
            Return CType(Me("WslStarterListenAddress"),String)
        End Get
        Set
            Me("WslStarterListenAddress") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2222")> _
    Public Property WslStarterPort() As String
        Get
            Return CType(Me("WslStarterPort"),String)
        End Get
        Set
            Me("WslStarterPort") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property WslStarterUser() As String
        Get
            Return CType(Me("WslStarterUser"),String)
        End Get
        Set
            Me("WslStarterUser") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property WslStarterPassword() As String
        Get
            Return CType(Me("WslStarterPassword"),String)
        End Get
        Set
            Me("WslStarterPassword") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property WslStarterAutoCloseWindow() As Boolean
        Get
            Return CType(Me("WslStarterAutoCloseWindow"),Boolean)
        End Get
        Set
            Me("WslStarterAutoCloseWindow") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property WslStarterAutostart() As Boolean
        Get
            Return CType(Me("WslStarterAutostart"),Boolean)
        End Get
        Set
            Me("WslStarterAutostart") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionFilterCurrentIncludePattern() As String
        Get
            Return CType(Me("ConnectionFilterCurrentIncludePattern"),String)
        End Get
        Set
            Me("ConnectionFilterCurrentIncludePattern") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionFilterCurrentExcludePattern() As String
        Get
            Return CType(Me("ConnectionFilterCurrentExcludePattern"),String)
        End Get
        Set
            Me("ConnectionFilterCurrentExcludePattern") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionFilterPatternGroups() As String
        Get
            Return CType(Me("ConnectionFilterPatternGroups"),String)
        End Get
        Set
            Me("ConnectionFilterPatternGroups") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionFilterCurrentCaseSensitive() As Boolean
        Get
            Return CType(Me("ConnectionFilterCurrentCaseSensitive"),Boolean)
        End Get
        Set
            Me("ConnectionFilterCurrentCaseSensitive") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionFilterCurrentIgnoreProperties() As Boolean
        Get
            Return CType(Me("ConnectionFilterCurrentIgnoreProperties"),Boolean)
        End Get
        Set
            Me("ConnectionFilterCurrentIgnoreProperties") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionFilterCurrentResolveVariables() As Boolean
        Get
            Return CType(Me("ConnectionFilterCurrentResolveVariables"),Boolean)
        End Get
        Set
            Me("ConnectionFilterCurrentResolveVariables") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("2")> _
    Public Property ClusterModeColumnCount() As Integer
        Get
            Return CType(Me("ClusterModeColumnCount"),Integer)
        End Get
        Set
            Me("ClusterModeColumnCount") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutTerminalToggleFullScreen() As Integer
        Get
            Return CType(Me("ShortcutTerminalToggleFullScreen"),Integer)
        End Get
        Set
            Me("ShortcutTerminalToggleFullScreen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property MultiInputScriptsCurrentScript() As String
        Get
            Return CType(Me("MultiInputScriptsCurrentScript"),String)
        End Get
        Set
            Me("MultiInputScriptsCurrentScript") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalJumpServerMode() As Integer
        Get
            Return CType(Me("TerminalJumpServerMode"),Integer)
        End Get
        Set
            Me("TerminalJumpServerMode") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property PageantCustomParams() As String
        Get
            Return CType(Me("PageantCustomParams"),String)
        End Get
        Set
            Me("PageantCustomParams") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property PageantCustomParamsEnabled() As Boolean
        Get
            Return CType(Me("PageantCustomParamsEnabled"),Boolean)
        End Get
        Set
            Me("PageantCustomParamsEnabled") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ConGroupsCloseConnectionsOnOpen() As Boolean
        Get
            Return CType(Me("ConGroupsCloseConnectionsOnOpen"),Boolean)
        End Get
        Set
            Me("ConGroupsCloseConnectionsOnOpen") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property TerminalCloseOnExit() As Integer
        Get
            Return CType(Me("TerminalCloseOnExit"),Integer)
        End Get
        Set
            Me("TerminalCloseOnExit") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutReconnectTabGracefully() As Integer
        Get
            Return CType(Me("ShortcutReconnectTabGracefully"),Integer)
        End Get
        Set
            Me("ShortcutReconnectTabGracefully") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property ConnectionsWebRequestEnableHttpBasicAuth() As Boolean
        Get
            Return CType(Me("ConnectionsWebRequestEnableHttpBasicAuth"),Boolean)
        End Get
        Set
            Me("ConnectionsWebRequestEnableHttpBasicAuth") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionWebRequestHttpBasicAuthUser() As String
        Get
            Return CType(Me("ConnectionWebRequestHttpBasicAuthUser"),String)
        End Get
        Set
            Me("ConnectionWebRequestHttpBasicAuthUser") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("")> _
    Public Property ConnectionWebRequestHttpBasicAuthPassword() As String
        Get
            Return CType(Me("ConnectionWebRequestHttpBasicAuthPassword"),String)
        End Get
        Set
            Me("ConnectionWebRequestHttpBasicAuthPassword") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property TerminalEnvironmentColorMode() As Integer
        Get
            Return CType(Me("TerminalEnvironmentColorMode"),Integer)
        End Get
        Set
            Me("TerminalEnvironmentColorMode") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutMouseToggleMultiInput() As Integer
        Get
            Return CType(Me("ShortcutMouseToggleMultiInput"),Integer)
        End Get
        Set
            Me("ShortcutMouseToggleMultiInput") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutMouseSelectInvisibleTabs() As Integer
        Get
            Return CType(Me("ShortcutMouseSelectInvisibleTabs"),Integer)
        End Get
        Set
            Me("ShortcutMouseSelectInvisibleTabs") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutMouseSelectDisconnectedTabs() As Integer
        Get
            Return CType(Me("ShortcutMouseSelectDisconnectedTabs"),Integer)
        End Get
        Set
            Me("ShortcutMouseSelectDisconnectedTabs") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property ShortcutMouseSelectAllTabs() As Integer
        Get
            Return CType(Me("ShortcutMouseSelectAllTabs"),Integer)
        End Get
        Set
            Me("ShortcutMouseSelectAllTabs") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property TerminalNoRemoteWinTitle() As Integer
        Get
            Return CType(Me("TerminalNoRemoteWinTitle"),Integer)
        End Get
        Set
            Me("TerminalNoRemoteWinTitle") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ShortcutMouseCloseTab() As Integer
        Get
            Return CType(Me("ShortcutMouseCloseTab"),Integer)
        End Get
        Set
            Me("ShortcutMouseCloseTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralValidateConfigurationBeforeConnecting() As Boolean
        Get
            Return CType(Me("GeneralValidateConfigurationBeforeConnecting"),Boolean)
        End Get
        Set
            Me("GeneralValidateConfigurationBeforeConnecting") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property ScriptRunnerEnablePtyAllocation() As Boolean
        Get
            Return CType(Me("ScriptRunnerEnablePtyAllocation"),Boolean)
        End Get
        Set
            Me("ScriptRunnerEnablePtyAllocation") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralShowSecurityWarnings() As Boolean
        Get
            Return CType(Me("GeneralShowSecurityWarnings"),Boolean)
        End Get
        Set
            Me("GeneralShowSecurityWarnings") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property GeneralDisableFixForAltTab() As Boolean
        Get
            Return CType(Me("GeneralDisableFixForAltTab"),Boolean)
        End Get
        Set
            Me("GeneralDisableFixForAltTab") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property GeneralDisableFixForWinKey() As Boolean
        Get
            Return CType(Me("GeneralDisableFixForWinKey"),Boolean)
        End Get
        Set
            Me("GeneralDisableFixForWinKey") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property CopyFilesUseTrustedHostCAsFromPuTTY() As Boolean
        Get
            Return CType(Me("CopyFilesUseTrustedHostCAsFromPuTTY"),Boolean)
        End Get
        Set
            Me("CopyFilesUseTrustedHostCAsFromPuTTY") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property CopyFilesIgnoreUseTrustedHostCAsFromPuTTY() As Boolean
        Get
            Return CType(Me("CopyFilesIgnoreUseTrustedHostCAsFromPuTTY"),Boolean)
        End Get
        Set
            Me("CopyFilesIgnoreUseTrustedHostCAsFromPuTTY") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property LaunchToolPassSmallScriptsAsParam() As Boolean
        Get
            Return CType(Me("LaunchToolPassSmallScriptsAsParam"),Boolean)
        End Get
        Set
            Me("LaunchToolPassSmallScriptsAsParam") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property LaunchToolsDontResetReturnVars() As Boolean
        Get
            Return CType(Me("LaunchToolsDontResetReturnVars"),Boolean)
        End Get
        Set
            Me("LaunchToolsDontResetReturnVars") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property LaunchToolsUsePwshIfAvailable() As Boolean
        Get
            Return CType(Me("LaunchToolsUsePwshIfAvailable"),Boolean)
        End Get
        Set
            Me("LaunchToolsUsePwshIfAvailable") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("True")> _
    Public Property GeneralSetCustomPuTTYWindowTitle() As Boolean
        Get
            Return CType(Me("GeneralSetCustomPuTTYWindowTitle"),Boolean)
        End Get
        Set
            Me("GeneralSetCustomPuTTYWindowTitle") = value
        End Set
    End Property
    
    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("PuTTY - {{CON.USER}}@{{CON.RHOST}}")> _
    Public Property GeneralCustomPuTTYWindowTitle() As String
        Get
            Return CType(Me("GeneralCustomPuTTYWindowTitle"),String)
        End Get
        Set
            Me("GeneralCustomPuTTYWindowTitle") = value
        End Set
    End Property
End Class
End Namespace
