''' <summary>
''' Edits the extended settings of one connection. A constructor flag picks the target: when True,
''' the passed ConnectionInfo is used; when False, the members under
''' Core.Runtime.QuickConnectDataSerialize are used. The constructor sets up the three file dialogs,
''' fills the dropdowns and then loads every field from the chosen target. SaveCfgform writes every
''' field back to that same target whenever FormClosing is raised, so closing the form is how
''' changes are committed. The browse buttons fill path boxes, and btnReset only clears the controls
''' until the form closes.
''' </summary>
Public Class QuickConnectMoreSettingsForm
    Inherits WinSSHTerm.BaseForm

    ''' <summary>
    ''' Windows Forms reads CreateParams when the window handle is created, so this extended style
    ''' takes effect from the form's first appearance.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Starting from the base parameters keeps every style the base form already sets.
            Dim cp As CreateParams = MyBase.CreateParams
            ' The bitwise Or adds this extended style bit and leaves the existing ExStyle bits as
            ' they were.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp

        End Get
    End Property
    ''' <summary>
    ''' Chooses the load and save target for the whole life of the form. It is set once in the
    ''' constructor, and both the constructor and SaveCfgform branch on it.
    ''' </summary>
    Private _useConDataFromSelectedTab As Boolean
    ''' <summary>
    ''' Holds the connection whose properties are read and written when _useConDataFromSelectedTab
    ''' is True. It is stored but never touched when the flag is False.
    ''' </summary>
    Private _ConnectionInfo As WinSSHTerm.Core.ConnectionInfo

    ''' <summary>
    ''' InitializeComponent has to run before anything else here, because it creates the dialogs,
    ''' combo boxes and text boxes that the following lines configure and fill.
    ''' </summary>
    Sub New(ByVal conIcopy As WinSSHTerm.Core.ConnectionInfo, useConDataFromSelectedTab As Boolean)
        ' This call is required by the designer.

        InitializeComponent()
        _useConDataFromSelectedTab = useConDataFromSelectedTab
        _ConnectionInfo = conIcopy

        ' Add any initialization after the InitializeComponent() call.

        ofdCFLogFile.Multiselect = False
        ' Each dialog picks one existing file. RestoreDirectory puts the process's current
        ' directory back after the dialog closes. The filter label says RemoteFiles, but its
        ' pattern *.* lists every file.
        ofdCFLogFile.CheckFileExists = True
        ofdCFLogFile.FileName = ""
        ofdCFLogFile.Filter = "RemoteFiles(*.*)|*.*"
        ofdCFLogFile.RestoreDirectory = True

        ofdSLogFile.Multiselect = False
        ofdSLogFile.CheckFileExists = True
        ofdSLogFile.FileName = ""
        ofdSLogFile.Filter = "RemoteFiles(*.*)|*.*"
        ofdSLogFile.RestoreDirectory = True

        ofdLaunchTool.Multiselect = False
        ofdLaunchTool.CheckFileExists = True
        ofdLaunchTool.FileName = ""
        ofdLaunchTool.Filter = "All files (*.*)|*.*"
        ofdLaunchTool.RestoreDirectory = True

        ' DropDownList stops free typing, so the user can only pick an entry from each list.
        cbxCFProtocol.DropDownStyle = ComboBoxStyle.DropDownList
        cbxCFLogLevel.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSAgentforward.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSTerminaltype.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSLogging.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSTcpkeepalive.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSX11forward.DropDownStyle = ComboBoxStyle.DropDownList
        cbxScrollbar.DropDownStyle = ComboBoxStyle.DropDownList
        cbxSConnection.DropDownStyle = ComboBoxStyle.DropDownList

        ' Items are added before the stored values are loaded below, so assigning Text can match
        ' an entry already in the list. AddArraystringDropdownlist only appends, so calling it
        ' twice for one combo would list every entry twice.
        AddArraystringDropdownlist(cbxCFProtocol, Core.Info.Connections.CopyFilesProtocolStringArray)
        AddArraystringDropdownlist(cbxCFLogLevel, Core.Info.Connections.CopyFilesLogLevelStringArray)
        AddArraystringDropdownlist(cbxSAgentforward, Core.Info.Connections.AllowAgentForwardingStringArray)
        AddArraystringDropdownlist(cbxSTerminaltype, Core.Info.Connections.TerminalTypeStringArray)
        AddArraystringDropdownlist(cbxSLogging, Core.Info.Connections.LogTypeStringArray)
        AddArraystringDropdownlist(cbxSTcpkeepalive, Core.Info.Connections.TCPKeepAliveStringArray)
        AddArraystringDropdownlist(cbxSX11forward, Core.Info.Connections.X11ForwardStringArray)
        AddArraystringDropdownlist(cbxScrollbar, Core.Info.Connections.ScrollbarStringArray)
        AddArraystringDropdownlist(cbxSConnection, Core.Info.Connections.ConnectionSharingStringArray)

        ' Both branches fill the same controls in the same order, but some property names differ
        ' between the two sources (CmdLine against LoginCmdLine, LaunchTool against SLaunchTool).
        ' A new field has to be added to both branches here, to both branches of SaveCfgform and
        ' to btnReset_Click.
        If _useConDataFromSelectedTab = True Then
            tbxCLogindir.Text = _ConnectionInfo.LoginDir
            tbxCLogincmds.Text = _ConnectionInfo.LoginCommands
            tbxCCmdlineargs.Text = _ConnectionInfo.CmdLine
            tbxCEnvcolor.Text = _ConnectionInfo.EnvironmentColor
            tbxCLogicalHost.Text = _ConnectionInfo.LogicalHost

            tbxCDescription.Text = _ConnectionInfo.Description
            tbxCCustomId.Text = _ConnectionInfo.CustomId
            tbxCCustomType.Text = _ConnectionInfo.CustomType

            cbxCFProtocol.Text = _ConnectionInfo.CFProtocol
            tbxCFLogfile.Text = _ConnectionInfo.CfLogToFile
            cbxCFLogLevel.Text = _ConnectionInfo.CfLogLevel
            tbxCFSftpPort.Text = _ConnectionInfo.CfSftpPort

            cbxSAgentforward.Text = _ConnectionInfo.SAllowAgentForwarding
            cbxSTerminaltype.Text = _ConnectionInfo.STerminalType
            cbxSLogging.Text = _ConnectionInfo.SLogType
            tbxSLogfile.Text = _ConnectionInfo.SLogFileName
            cbxSTcpkeepalive.Text = _ConnectionInfo.STCPKeepAlive
            cbxSX11forward.Text = _ConnectionInfo.SX11Forward
            cbxScrollbar.Text = _ConnectionInfo.SScrollbar
            tbxSCustom.Text = _ConnectionInfo.SCustomSession
            cbxSConnection.Text = _ConnectionInfo.SConnectionSharing

            tbxLaunchTool.Text = _ConnectionInfo.LaunchTool
            tbxLaunchToolB64.Text = _ConnectionInfo.LaunchToolB64
            tbxLaunchToolVars.Text = _ConnectionInfo.LaunchToolVars
            tbxLaunchToolOpts.Text = _ConnectionInfo.LaunchToolOpts
        Else
            ' With the flag False, values come from the members under
            ' Core.Runtime.QuickConnectDataSerialize, and _ConnectionInfo is ignored even when one
            ' was passed in.
            tbxCLogindir.Text = Core.Runtime.QuickConnectDataSerialize.LoginDir
            tbxCLogincmds.Text = Core.Runtime.QuickConnectDataSerialize.LoginCommands
            tbxCCmdlineargs.Text = Core.Runtime.QuickConnectDataSerialize.LoginCmdLine
            tbxCEnvcolor.Text = Core.Runtime.QuickConnectDataSerialize.EnvironmentColor
            tbxCLogicalHost.Text = Core.Runtime.QuickConnectDataSerialize.LogicalHost

            tbxCDescription.Text = Core.Runtime.QuickConnectDataSerialize.Description
            tbxCCustomId.Text = Core.Runtime.QuickConnectDataSerialize.CustomId
            tbxCCustomType.Text = Core.Runtime.QuickConnectDataSerialize.CustomType

            cbxCFProtocol.Text = Core.Runtime.QuickConnectDataSerialize.cfProtocol
            tbxCFLogfile.Text = Core.Runtime.QuickConnectDataSerialize.cfLogToFile
            cbxCFLogLevel.Text = Core.Runtime.QuickConnectDataSerialize.cfLogLevel
            tbxCFSftpPort.Text = Core.Runtime.QuickConnectDataSerialize.cfSftpPort

            cbxSAgentforward.Text = Core.Runtime.QuickConnectDataSerialize.SAllowAgentForwarding
            cbxSTerminaltype.Text = Core.Runtime.QuickConnectDataSerialize.STerminalType
            cbxSLogging.Text = Core.Runtime.QuickConnectDataSerialize.SLogType
            tbxSLogfile.Text = Core.Runtime.QuickConnectDataSerialize.SLogFileName
            cbxSTcpkeepalive.Text = Core.Runtime.QuickConnectDataSerialize.sTCPKeepAlive
            cbxSX11forward.Text = Core.Runtime.QuickConnectDataSerialize.SX11Forward
            cbxScrollbar.Text = Core.Runtime.QuickConnectDataSerialize.SScrollbar
            tbxSCustom.Text = Core.Runtime.QuickConnectDataSerialize.sCustomSession
            cbxSConnection.Text = Core.Runtime.QuickConnectDataSerialize.SConnectionSharing

            tbxLaunchTool.Text = Core.Runtime.QuickConnectDataSerialize.SLaunchTool
            tbxLaunchToolB64.Text = Core.Runtime.QuickConnectDataSerialize.SLaunchToolB64
            tbxLaunchToolVars.Text = Core.Runtime.QuickConnectDataSerialize.SLaunchToolVars
            tbxLaunchToolOpts.Text = Core.Runtime.QuickConnectDataSerialize.SLaunchToolOpts
        End If

    End Sub
    ''' <summary>
    ''' Runs on every FormClosing, whether it comes from btnClose, the title bar close box or a
    ''' keyboard close, because neither CloseReason nor DialogResult is checked. This means there is
    ''' no way to close without saving. Text is copied raw with no validation, so the SFTP port is
    ''' stored exactly as typed.
    ''' </summary>
    Private Sub SaveCfgform(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing

        ' For example, with the flag True, editing the login directory and closing puts the new
        ' text in _ConnectionInfo.LoginDir. QuickConnectDataSerialize.LoginDir keeps its old
        ' value.
        If _useConDataFromSelectedTab = True Then
            _ConnectionInfo.LoginDir = tbxCLogindir.Text
            _ConnectionInfo.LoginCommands = tbxCLogincmds.Text
            _ConnectionInfo.CmdLine = tbxCCmdlineargs.Text
            _ConnectionInfo.EnvironmentColor = tbxCEnvcolor.Text
            _ConnectionInfo.LogicalHost = tbxCLogicalHost.Text

            _ConnectionInfo.Description = tbxCDescription.Text
            _ConnectionInfo.CustomId = tbxCCustomId.Text
            _ConnectionInfo.CustomType = tbxCCustomType.Text

            _ConnectionInfo.CFProtocol = cbxCFProtocol.Text
            _ConnectionInfo.CfLogToFile = tbxCFLogfile.Text
            _ConnectionInfo.CfLogLevel = cbxCFLogLevel.Text
            _ConnectionInfo.CfSftpPort = tbxCFSftpPort.Text

            _ConnectionInfo.SAllowAgentForwarding = cbxSAgentforward.Text
            _ConnectionInfo.STerminalType = cbxSTerminaltype.Text
            _ConnectionInfo.SLogType = cbxSLogging.Text
            _ConnectionInfo.SLogFileName = tbxSLogfile.Text
            _ConnectionInfo.STCPKeepAlive = cbxSTcpkeepalive.Text
            _ConnectionInfo.SX11Forward = cbxSX11forward.Text
            _ConnectionInfo.SScrollbar = cbxScrollbar.Text
            _ConnectionInfo.SCustomSession = tbxSCustom.Text
            _ConnectionInfo.SConnectionSharing = cbxSConnection.Text

            _ConnectionInfo.LaunchTool = tbxLaunchTool.Text
            _ConnectionInfo.LaunchToolB64 = tbxLaunchToolB64.Text
            _ConnectionInfo.LaunchToolVars = tbxLaunchToolVars.Text
            _ConnectionInfo.LaunchToolOpts = tbxLaunchToolOpts.Text
        Else

            ' This mirrors the load branch in the constructor field for field, so each control's
            ' value returns to the member it was read from.
            Core.Runtime.QuickConnectDataSerialize.LoginDir = tbxCLogindir.Text
            Core.Runtime.QuickConnectDataSerialize.LoginCommands = tbxCLogincmds.Text
            Core.Runtime.QuickConnectDataSerialize.LoginCmdLine = tbxCCmdlineargs.Text
            Core.Runtime.QuickConnectDataSerialize.EnvironmentColor = tbxCEnvcolor.Text
            Core.Runtime.QuickConnectDataSerialize.LogicalHost = tbxCLogicalHost.Text

            Core.Runtime.QuickConnectDataSerialize.Description = tbxCDescription.Text
            Core.Runtime.QuickConnectDataSerialize.CustomId = tbxCCustomId.Text
            Core.Runtime.QuickConnectDataSerialize.CustomType = tbxCCustomType.Text

            Core.Runtime.QuickConnectDataSerialize.cfProtocol = cbxCFProtocol.Text
            Core.Runtime.QuickConnectDataSerialize.cfLogToFile = tbxCFLogfile.Text
            Core.Runtime.QuickConnectDataSerialize.cfLogLevel = cbxCFLogLevel.Text
            Core.Runtime.QuickConnectDataSerialize.cfSftpPort = tbxCFSftpPort.Text

            Core.Runtime.QuickConnectDataSerialize.SAllowAgentForwarding = cbxSAgentforward.Text
            Core.Runtime.QuickConnectDataSerialize.STerminalType = cbxSTerminaltype.Text
            Core.Runtime.QuickConnectDataSerialize.SLogType = cbxSLogging.Text
            Core.Runtime.QuickConnectDataSerialize.SLogFileName = tbxSLogfile.Text
            Core.Runtime.QuickConnectDataSerialize.sTCPKeepAlive = cbxSTcpkeepalive.Text
            Core.Runtime.QuickConnectDataSerialize.SX11Forward = cbxSX11forward.Text
            Core.Runtime.QuickConnectDataSerialize.SScrollbar = cbxScrollbar.Text
            Core.Runtime.QuickConnectDataSerialize.sCustomSession = tbxSCustom.Text
            Core.Runtime.QuickConnectDataSerialize.SConnectionSharing = cbxSConnection.Text

            Core.Runtime.QuickConnectDataSerialize.SLaunchTool = tbxLaunchTool.Text
            Core.Runtime.QuickConnectDataSerialize.SLaunchToolB64 = tbxLaunchToolB64.Text
            Core.Runtime.QuickConnectDataSerialize.SLaunchToolVars = tbxLaunchToolVars.Text
            Core.Runtime.QuickConnectDataSerialize.SLaunchToolOpts = tbxLaunchToolOpts.Text
        End If

    End Sub
    ''' <summary>
    ''' Close raises FormClosing, which runs SaveCfgform, so this button both closes the form and
    ''' saves it.
    ''' </summary>
    Private Sub CloseCfgform(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The text box changes only when the user confirms with OK, so cancelling keeps its current
    ''' value. If the path conversion throws, the assignment never happens: the old text stays and
    ''' the error goes to MessageCollector instead of escaping the click handler.
    ''' </summary>
    Private Sub btnCFOpenLogFile_Click(sender As Object, e As EventArgs) Handles btnCFOpenLogFile.Click

        If Me.ofdCFLogFile.ShowDialog() = DialogResult.OK Then
            Try
                tbxCFLogfile.Text = Tools.Misc.getRelativeOrAbsolutePath(ofdCFLogFile.FileName)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Could not load the copy files log file: " & ex.Message, True)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' This works like the copy files browse button but fills the session log path. Its error text
    ''' names the session log, so failures can be told apart.
    ''' </summary>
    Private Sub btnSOpenLogFile_Click(sender As Object, e As EventArgs) Handles btnSOpenLogFile.Click

        If Me.ofdSLogFile.ShowDialog() = DialogResult.OK Then
            Try
                tbxSLogfile.Text = Tools.Misc.getRelativeOrAbsolutePath(ofdSLogFile.FileName)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Could not load the session log file: " & ex.Message, True)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Only the launch tool path is filled here. The B64, variables and options boxes are left as
    ''' the user typed them.
    ''' </summary>
    Private Sub btnLaunchTool_Click(sender As Object, e As EventArgs) Handles btnLaunchTool.Click

        If Me.ofdLaunchTool.ShowDialog() = DialogResult.OK Then
            Try
                tbxLaunchTool.Text = Tools.Misc.getRelativeOrAbsolutePath(ofdLaunchTool.FileName)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, "Could not load the launch tool: " & ex.Message, True)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Appends each string in array order without checking for duplicates or clearing existing
    ''' items. Passing Nothing makes the For Each throw a NullReferenceException.
    ''' </summary>
    Private Sub AddArraystringDropdownlist(ByVal ComboboxId As ComboBox, ByVal SaStringParameter() As String)
        For Each sItem As String In SaStringParameter
            ComboboxId.Items.Add(sItem)
        Next
    End Sub

    ''' <summary>
    ''' Choosing Cancel in the confirmation leaves every control untouched.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        If MsgBox("Clear all quick connect settings?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information) = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        ' Only the controls are cleared here. The empty strings reach the target when the form
        ' closes and SaveCfgform copies them back. When the flag is True, that target is the
        ' passed connection rather than the QuickConnectDataSerialize members.
        tbxCLogindir.Text = ""
        tbxCLogincmds.Text = ""
        tbxCCmdlineargs.Text = ""
        tbxCEnvcolor.Text = ""
        tbxCLogicalHost.Text = ""

        tbxCDescription.Text = ""
        tbxCCustomId.Text = ""
        tbxCCustomType.Text = ""

        ' The combo boxes are blanked the same way as the text boxes, so the empty Text values are
        ' also saved on close.
        cbxCFProtocol.Text = ""
        tbxCFLogfile.Text = ""
        cbxCFLogLevel.Text = ""
        tbxCFSftpPort.Text = ""

        cbxSAgentforward.Text = ""
        cbxSTerminaltype.Text = ""
        cbxSLogging.Text = ""
        tbxSLogfile.Text = ""
        cbxSTcpkeepalive.Text = ""
        cbxSX11forward.Text = ""
        cbxScrollbar.Text = ""
        tbxSCustom.Text = ""
        cbxSConnection.Text = ""

        ' All four launch tool fields are cleared together, matching the four fields that the load
        ' and save code handle as a group.
        tbxLaunchTool.Text = ""
        tbxLaunchToolB64.Text = ""
        tbxLaunchToolVars.Text = ""
        tbxLaunchToolOpts.Text = ""
    End Sub
End Class
