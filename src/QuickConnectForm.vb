' A borderless dialog that collects host, credentials, port, key, certificate, launch tool and
' jump-server settings, then opens the connection in one of four panels or adds it to the
' connection tree. The constructor picks one of two modes for the whole life of the form. In tab
' mode all edits go to _conITmp, which comes from the selected tab's Info.Copy. In store mode the
' fields are read from and written back to the shared Core.Runtime.QuickConnectDataSerialize, and
' _conI is the object that gets opened. Before it validates, opens, copies or checks access,
' updateConnectionData pushes the form fields into the active object, and save then persists them
' and closes the form. While m_Connected is True, save returns at once; the child dialogs rely on
' this.
Option Strict On
Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.Tools

Public Class QuickConnectForm
    Inherits BaseForm


    ''' <summary>
    ''' Connection object used only in store mode. updateConnectionData fills it from the form
    ''' fields and from the shared store just before each use.
    ''' </summary>
    Private _conI As Core.ConnectionInfo
    ''' <summary>
    ''' Interface control of the selected tab. save uses it to detach a running protocol thread, and
    ''' Shift-open uses its window text to pick the next protocol in the cycle.
    ''' </summary>
    Private _currentIfc As Core.ConnectionInterfaceControl
    ''' <summary>
    ''' Working object used only in tab mode. It stays Nothing unless the constructor gets a tab and
    ''' the tab-mode flag is set.
    ''' </summary>
    Private _conITmp As Core.ConnectionInfo
    Private Const m_nGripSize As Integer = 16
    ''' <summary>
    ''' Height in client pixels, measured from the top edge, of the area that WndProc answers
    ''' specially for message &amp;H84.
    ''' </summary>
    Private Const m_nBoundsHeight As Integer = 225

    ''' <summary>
    ''' Reads the base CreateParams first, so every style the base form sets is kept. It then adds
    ''' the extended style bit &amp;H2000000 on top.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Both currentIfc and conI may be Nothing. The tab-mode flag is stored before the currentIfc
    ''' block because that flag decides whether _conITmp is created.
    ''' </summary>
    Public Sub New(ByVal currentIfc As ConnectionInterfaceControl, ByVal conI As Core.ConnectionInfo, ByVal useConDataFromSelectedTab As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        FormBorderStyle = FormBorderStyle.None
        DoubleBuffered = True
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        tbxPassword.UseSystemPasswordChar = True

        m_UseConDataFromSelectedTab = useConDataFromSelectedTab

        If Not conI Is Nothing Then
            _conI = conI
        End If
        If Not currentIfc Is Nothing Then
            _currentIfc = currentIfc
            If m_UseConDataFromSelectedTab Then
                _conITmp = currentIfc.Info.Copy
            End If
        End If

        ' Both file pickers allow a single existing file only. RestoreDirectory puts the process
        ' working directory back after the dialog closes.
        ofdPrivateKey.Multiselect = False
        ofdPrivateKey.CheckFileExists = True
        ofdPrivateKey.FileName = My.Resources.EmptyString
        ofdPrivateKey.Filter = My.Resources.AllFilesFilter
        ofdPrivateKey.RestoreDirectory = True

        ofdCertificate.Multiselect = False
        ofdCertificate.CheckFileExists = True
        ofdCertificate.FileName = My.Resources.EmptyString
        ofdCertificate.Filter = My.Resources.CertificateFilter
        ofdCertificate.RestoreDirectory = True

        gbOpenInWindow.Text = My.Resources.OpenIn
        ' Caption-to-protocol mapping used throughout: rbPanelGeneral is SSH, rbPanelAdmiral is
        ' MFTP, rbPanelAdmiralSon is RDP and rbPanelGeneralSon is KVM.
        rbPanelGeneral.Text = "1:n"
        rbPanelAdmiral.Text = "m:n"
        rbPanelAdmiralSon.Text = "m:1"
        rbPanelGeneralSon.Text = "1:1"

        ' Preselects the radio that matches the focused connection's window text. With no focused
        ' connection the SSH radio is used. If a connection is focused but its text matches none
        ' of the four, no radio is checked, and the Enter handlers then fall through to save.
        If Not Core.Runtime.FocusedIntFaceCon Is Nothing Then
            If Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text.Equals(My.Resources.ProtocolSSH) Then
                rbPanelGeneral.Checked = True
            ElseIf Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text.Equals(My.Resources.ProtocolMFTP) Then
                rbPanelAdmiral.Checked = True
            ElseIf Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text.Equals(My.Resources.ProtocolRDP) Then
                rbPanelAdmiralSon.Checked = True
            ElseIf Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow.Text.Equals(My.Resources.ProtocolKVM) Then
                rbPanelGeneralSon.Checked = True
            End If
        Else
            rbPanelGeneral.Checked = True
        End If

        cbLaunchToolInternal.DropDownStyle = ComboBoxStyle.DropDownList
        For Each i As String In Core.Info.LaunchTool.LaunchToolsInternalStringArray
            cbLaunchToolInternal.Items.Add(i)
        Next

        ' Tab mode seeds both Host and Name from the tab's hostname and unchecks cbxName, so Name
        ' starts disabled. A blank port becomes DefaultSShPort. The jump-server flag is stored as
        ' a string and counts as on only when it equals stringTrue.
        If m_UseConDataFromSelectedTab Then
            tbxHost.Text = _conITmp.Hostname
            tbxName.Text = _conITmp.Hostname
            tbxPassword.Text = _conITmp.Password
            tbxUser.Text = _conITmp.Username
            If _conITmp.Port = My.Resources.EmptyString Then
                tbxPort.Text = My.Resources.DefaultSShPort
            Else
                tbxPort.Text = _conITmp.Port
            End If
            tbxPrivateKey.Text = _conITmp.PrivateKey
            tbxCertificate.Text = _conITmp.Certificate
            cbLaunchToolInternal.SelectedItem = _conITmp.LaunchToolInternal
            If _conITmp.PSshProxy = My.Resources.stringTrue Then
                cbxUseJumpServer.Checked = True
            Else
                cbxUseJumpServer.Checked = False
            End If
            cbxName.Checked = False
        Else
            ' Store mode keeps the password encrypted in the shared store and decrypts it here
            ' through AesCrypt.DecryptCached. save reverses this with EncryptCached.
            tbxHost.Text = Core.Runtime.QuickConnectDataSerialize.Hostname
            tbxName.Text = Core.Runtime.QuickConnectDataSerialize.Name
            tbxPassword.Text = Tools.AesCrypt.DecryptCached(Core.Runtime.QuickConnectDataSerialize.Password)
            tbxUser.Text = Core.Runtime.QuickConnectDataSerialize.Username
            If Core.Runtime.QuickConnectDataSerialize.Port = My.Resources.EmptyString Then
                tbxPort.Text = My.Resources.DefaultSShPort
            Else
                tbxPort.Text = Core.Runtime.QuickConnectDataSerialize.Port
            End If
            tbxPrivateKey.Text = Core.Runtime.QuickConnectDataSerialize.PrivateKey
            tbxCertificate.Text = Core.Runtime.QuickConnectDataSerialize.Certificate
            cbLaunchToolInternal.SelectedItem = Core.Runtime.QuickConnectDataSerialize.LaunchToolInternal
            cbxUseJumpServer.Checked = Core.Runtime.QuickConnectDataSerialize.PSshProxyEnabled
            cbxName.Checked = Core.Runtime.QuickConnectDataSerialize.UseHostAsName
        End If

        ' Called explicitly because assigning a checkbox the value it already holds raises no
        ' CheckedChanged, so the enabled states would otherwise keep their designer defaults.
        checkStatus()
    End Sub

    ''' <summary>
    ''' Draws a one-pixel frame in the system border colour. The form has no border style of its
    ''' own, so this frame is its only visible edge.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim dBorderWidth As Integer = 1

        Dim pointLoc As Point = New Point(0, 0)
        ' Subtracting the pen width keeps the right and bottom lines inside the form.
        ' DrawRectangle covers width+1 pixels, so a 400x300 form gets a 399x299 rectangle whose
        ' lines land on pixels 0..399 and 0..299.
        Dim sizeWH As Size = New Size(Size.Width - dBorderWidth, Size.Height - dBorderWidth)
        Dim rect As Rectangle = New Rectangle(pointLoc, sizeWH)

        Dim col As Color = SystemColors.ActiveBorder

        Using borderPen As New Pen(col, dBorderWidth)
            e.Graphics.DrawRectangle(borderPen, rect)
        End Using
    End Sub

    ''' <summary>
    ''' Intercepts two window messages before the base handler. Every other message goes straight
    ''' through to MyBase.WndProc.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H84 Then
            ' Keeps the low 32 bits of LParam. The x coordinate is the low 16 bits and y is the
            ' bits above them, both in screen coordinates. For example, lp = &H00C80064 gives x =
            ' 100 and y = 200.
            Dim lp As Integer = BitConverter.ToInt32(BitConverter.GetBytes(m.LParam.ToInt64), 0)
            Dim pos As Point = New Point(lp And &HFFFF, lp >> 16)
            pos = PointToClient(pos)
            ' Points above m_nBoundsHeight (225) get result 2 and skip the base handler. A point
            ' at client y = 300 falls through to normal processing.
            If pos.Y < m_nBoundsHeight Then
                m.Result = CType(2, IntPtr)
                Return
            End If
        End If

        ' Message &HA3 is answered with zero and never reaches the base handler, so its default
        ' handling is suppressed on this form.
        If m.Msg = &HA3 Then
            m.Result = CType(IntPtr.Zero, IntPtr)
            Return
        End If

        MyBase.WndProc(m)
    End Sub


#Region "Small helper Methods (XML serialisation and checking Input)"

    ''' <summary>
    ''' Guard flag for save. It is True while a file picker or a child settings dialog is open, and
    ''' any save call in that window returns without writing or closing.
    ''' </summary>
    Private m_Connected As Boolean = False
    Private m_UseConDataFromSelectedTab As Boolean

    ''' <summary>
    ''' Persists the form into the active target and then closes the form. The open paths call it
    ''' after starting a connection; Close and Escape call it on their own.
    ''' </summary>
    Private Sub save()
        If m_Connected Then Exit Sub

        ' The chain of checks means DetachThread is only called when a tab, its protocol and a
        ' PuTTY process all exist.
        If Not _currentIfc Is Nothing Then
            If Not _currentIfc.Protocol Is Nothing Then
                If Not _currentIfc.Protocol.PuttyProcess Is Nothing Then
                    _currentIfc.Protocol.DetachThread()
                End If
            End If
        End If

        If m_UseConDataFromSelectedTab Then
            _conITmp.Hostname = tbxHost.Text
            ' And is not short-circuit here, but both operands are plain Booleans, so this only
            ' means the name is used when the box is checked and non-blank. Otherwise the raw host
            ' text becomes the name, which differs from the Misc.getHostname fallback in
            ' updateConnectionData.
            If cbxName.Checked And Not String.IsNullOrWhiteSpace(tbxName.Text) Then
                _conITmp.Name = tbxName.Text
            Else
                _conITmp.Name = tbxHost.Text
            End If
            _conITmp.Username = tbxUser.Text
            _conITmp.Password = tbxPassword.Text
            _conITmp.Port = tbxPort.Text
            _conITmp.PrivateKey = tbxPrivateKey.Text
            _conITmp.Certificate = tbxCertificate.Text
            _conITmp.LaunchToolInternal = CStr(cbLaunchToolInternal.SelectedItem)
            If cbxUseJumpServer.Checked Then
                _conITmp.PSshProxy = My.Resources.stringTrue
            Else
                _conITmp.PSshProxy = My.Resources.stringFalse
            End If
        Else
            ' Store mode saves the Name text and the UseHostAsName flag as they are, whatever the
            ' checkbox state. The password is encrypted before it is stored.
            Core.Runtime.QuickConnectDataSerialize.Hostname = tbxHost.Text
            Core.Runtime.QuickConnectDataSerialize.Name = tbxName.Text
            Core.Runtime.QuickConnectDataSerialize.Username = tbxUser.Text
            Core.Runtime.QuickConnectDataSerialize.Password = Tools.AesCrypt.EncryptCached(tbxPassword.Text)
            Core.Runtime.QuickConnectDataSerialize.Port = tbxPort.Text
            Core.Runtime.QuickConnectDataSerialize.PrivateKey = tbxPrivateKey.Text
            Core.Runtime.QuickConnectDataSerialize.Certificate = tbxCertificate.Text
            Core.Runtime.QuickConnectDataSerialize.LaunchToolInternal = CStr(cbLaunchToolInternal.SelectedItem)
            Core.Runtime.QuickConnectDataSerialize.PSshProxyEnabled = cbxUseJumpServer.Checked
            Core.Runtime.QuickConnectDataSerialize.UseHostAsName = cbxName.Checked
        End If

        Me.Close()
    End Sub

#End Region

#Region "Set ConnectionData"

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        save()
    End Sub

    Private Sub btn_OpenConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Shift-click ignores the radios and opens the protocol after the current tab's in the
        ' cycle SSH, MFTP, RDP, KVM, then back to SSH. With no current tab, or a window text
        ' outside the four, nothing opens.
        If (Control.ModifierKeys And Keys.Shift) <> Keys.None Then
            If Not _currentIfc Is Nothing Then
                Select Case _currentIfc.Protocol.ConnectionWindow.Text
                    Case My.Resources.ProtocolSSH
                        OpenConnection(My.Resources.ProtocolMFTP, False)
                        Exit Select
                    Case My.Resources.ProtocolMFTP
                        OpenConnection(My.Resources.ProtocolRDP, False)
                        Exit Select
                    Case My.Resources.ProtocolRDP
                        OpenConnection(My.Resources.ProtocolKVM, False)
                        Exit Select
                    Case My.Resources.ProtocolKVM
                        OpenConnection(My.Resources.ProtocolSSH, False)
                End Select
            End If
            Exit Sub
        End If

        ' A plain click opens the protocol of whichever radio is checked. If none is checked,
        ' nothing happens and the form stays open.
        If rbPanelGeneral.Checked Then
            OpenConnection(My.Resources.ProtocolSSH, False)
        ElseIf rbPanelAdmiral.Checked Then
            OpenConnection(My.Resources.ProtocolMFTP, False)
        ElseIf rbPanelAdmiralSon.Checked Then
            OpenConnection(My.Resources.ProtocolRDP, False)
        ElseIf rbPanelGeneralSon.Checked Then
            OpenConnection(My.Resources.ProtocolKVM, False)
        End If
    End Sub

    ''' <summary>
    ''' Shared KeyDown handler for every text box. The signature takes EventArgs, so the argument is
    ''' cast back to KeyEventArgs. The empty calledBy keeps Space from cycling the radios while
    ''' typing.
    ''' </summary>
    Private Sub textBoxHost_KeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxHost.KeyDown, tbxUser.KeyDown, tbxPort.KeyDown, tbxPrivateKey.KeyDown, tbxPassword.KeyDown, tbxCertificate.KeyDown, tbxName.KeyDown
        OpenConnectionKeyDown(sender, CType(e, KeyEventArgs), My.Resources.EmptyString)
    End Sub

    ''' <summary>
    ''' Radio buttons pass stringRadioButton so that OpenConnectionKeyDown also handles Space for
    ''' them.
    ''' </summary>
    Private Sub radioPanel_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles rbPanelGeneralSon.KeyDown, rbPanelGeneral.KeyDown, rbPanelAdmiral.KeyDown, rbPanelAdmiralSon.KeyDown
        OpenConnectionKeyDown(sender, e, My.Resources.stringRadioButton)
    End Sub

    ''' <summary>
    ''' Pushes the fields into the active object, validates it and hands it to
    ''' Core.Runtime.CopyFiles. The form stays open. Validation is only attempted when the object
    ''' exists.
    ''' </summary>
    Private Sub btnCopyFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyFiles.Click
        updateConnectionData()
        If m_UseConDataFromSelectedTab Then
            If (_conITmp IsNot Nothing) AndAlso Not ValidateConnection(_conITmp) Then Exit Sub
        Else
            If (_conI IsNot Nothing) AndAlso Not ValidateConnection(_conI) Then Exit Sub
        End If

        If m_UseConDataFromSelectedTab Then
            Core.Runtime.CopyFiles(_conITmp)
        Else
            Core.Runtime.CopyFiles(_conI)
        End If
    End Sub

    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Any answer other than Cancel clears the fields. Port goes back to DefaultSShPort rather
        ' than blank, and the two checkboxes keep their state. Nothing is persisted until save or
        ' an open runs.
        Dim result As MsgBoxResult = MsgBox(My.Resources.QuickConnectFormResetQuestion, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        If Not result = MsgBoxResult.Cancel Then
            tbxHost.Text = My.Resources.EmptyString
            tbxPassword.Text = My.Resources.EmptyString
            tbxPort.Text = My.Resources.DefaultSShPort
            tbxPrivateKey.Text = My.Resources.EmptyString
            tbxCertificate.Text = My.Resources.EmptyString
            cbLaunchToolInternal.SelectedItem = My.Resources.EmptyString
            tbxName.Text = My.Resources.EmptyString
            tbxUser.Text = My.Resources.EmptyString
            rbPanelGeneral.Select()
            tbxHost.Focus()
        End If
    End Sub

    Private Sub btn_OpenPriaKey_Click(sender As Object, e As EventArgs) Handles btnOpenPrivateKey.Click
        ' m_Connected stays True while the picker is shown, so save cannot run meanwhile. It is
        ' cleared again on every path, including after an error.
        m_Connected = True
        If ofdPrivateKey.ShowDialog() = DialogResult.OK Then
            Try
                ' The chosen file is stored as the relative-or-absolute form returned by
                ' Misc.getRelativeOrAbsolutePath. A failure there is logged with code QF01 and the
                ' text box keeps its old value.
                tbxPrivateKey.Text = Misc.getRelativeOrAbsolutePath(ofdPrivateKey.FileName)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "QF01 " & ex.Message, True)
                m_Connected = False
            End Try
        End If
        m_Connected = False
    End Sub

    Private Sub btn_OpenCertificate_Click(sender As Object, e As EventArgs) Handles btnOpenCertificate.Click
        m_Connected = True
        If ofdCertificate.ShowDialog() = DialogResult.OK Then
            Try
                ' Same flow as the private key picker, with errors logged under code QF02.
                tbxCertificate.Text = Misc.getRelativeOrAbsolutePath(ofdCertificate.FileName)
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "QF02 " & ex.Message, True)
                m_Connected = False
            End Try
        End If
        m_Connected = False
    End Sub

    Private Sub btnConfigureJumpServer_Click(sender As System.Object, e As System.EventArgs) Handles btnConfigureJumpServer.Click
        m_Connected = True
        ' The child dialog receives the tab-mode object and the mode flag. save is blocked until
        ' the dialog returns.
        Using Qfjs As QuickConnectJumpServerForm = New QuickConnectJumpServerForm(_conITmp, m_UseConDataFromSelectedTab)
            Qfjs.ShowDialog()
        End Using
        m_Connected = False
    End Sub

    Private Sub btnMoreSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnMoreSettings.Click
        m_Connected = True
        ' The same pattern as the jump-server dialog, with the extra connection settings passed
        ' along.
        Using qfms As QuickConnectMoreSettingsForm = New QuickConnectMoreSettingsForm(_conITmp, m_UseConDataFromSelectedTab)
            qfms.ShowDialog()
        End Using
        m_Connected = False
    End Sub

    Private Sub cbxUseJumpServer_CheckChangedChanged(sender As System.Object, e As System.EventArgs) Handles cbxUseJumpServer.CheckedChanged, cbxName.CheckedChanged
        checkStatus()
    End Sub

    ''' <summary>
    ''' The jump-server button is enabled only while the jump-server box is checked. The Name box is
    ''' editable only while cbxName is checked.
    ''' </summary>
    Private Sub checkStatus()
        If cbxUseJumpServer.Checked Then
            btnConfigureJumpServer.Enabled = True
        Else
            btnConfigureJumpServer.Enabled = False
        End If
        If cbxName.Checked Then
            tbxName.Enabled = True
        Else
            tbxName.Enabled = False
        End If
    End Sub

#End Region

#Region "Open a Connection if possible on ENTER key"

    ''' <summary>
    ''' Two paths. A normal open validates, marks the main form as opening from a dialog, starts the
    ''' connection in the given panel and then calls save, which closes the form. AdHoc (Persist)
    ''' skips validation and opening, adds the object to the connection tree, reports its name and
    ''' leaves the form open.
    ''' </summary>
    Private Sub OpenConnection(ByVal panel As String, Optional ByVal AdHoc As Boolean = False)
        updateConnectionData()
        Dim quickName As String = My.Resources.EmptyString
        ' A validation failure leaves the sub before the main-form flag is set, so the flag only
        ' changes when an open really follows.
        If Not AdHoc Then
            If m_UseConDataFromSelectedTab Then
                If (_conITmp IsNot Nothing) AndAlso Not ValidateConnection(_conITmp) Then Exit Sub
            Else
                If (_conI IsNot Nothing) AndAlso Not ValidateConnection(_conI) Then Exit Sub
            End If
            My.Forms._MainForm.openConnectionInSearchDialogIsInProgress = True
        End If

        If m_UseConDataFromSelectedTab Then
            If _conITmp IsNot Nothing Then
                ' Both paths mark the object as a custom connection before it is opened or added
                ' to the tree.
                _conITmp.IsCustomConnection = True
                If Not AdHoc Then
                    Core.Runtime.OpenConnection(_conITmp, panel, True, My.Resources.EmptyString, Nothing)
                Else
                    Core.Runtime.Windows.treeForm.AddConnection(_conITmp)
                    quickName = _conITmp.Name
                End If
            End If
        Else 'Normal login
            If _conI IsNot Nothing Then
                _conI.IsCustomConnection = True
                If Not AdHoc Then
                    Core.Runtime.OpenConnection(_conI, panel, True, My.Resources.EmptyString, Nothing)
                Else
                    Core.Runtime.Windows.treeForm.AddConnection(_conI)
                    quickName = _conI.Name
                End If
            End If
        End If

        If Not AdHoc Then
            save()
        Else
            ' If the active object is Nothing, quickName stays empty and the message shows only
            ' the two fixed text parts.
            MsgBox(My.Resources.QuickConnectSaveNotification1 & quickName & My.Resources.QuickConnectSaveNotification2, MsgBoxStyle.Information)
        End If

    End Sub

    ''' <summary>
    ''' Wraps the single object in a list for Misc.validateConnectionList. It returns False only
    ''' when the result maps UniqueIdentifier to StatusValidationFailed and also holds
    ''' ValidationFailedProperty, whose text is logged. A Nothing result or any missing key counts
    ''' as valid.
    ''' </summary>
    Private Function ValidateConnection(ByVal conI As ConnectionInfo) As Boolean
        Dim conDataValidationResult As Dictionary(Of String, String)
        Dim conInfoList As New List(Of ConnectionInfo)
        conInfoList.Add(conI)
        conDataValidationResult = Misc.validateConnectionList(conInfoList)
        If Not conDataValidationResult Is Nothing Then
            If conDataValidationResult.ContainsKey(My.Resources.UniqueIdentifier) Then
                If conDataValidationResult(My.Resources.UniqueIdentifier) = My.Resources.StatusValidationFailed Then
                    If conDataValidationResult.ContainsKey(My.Resources.ValidationFailedProperty) Then

                        Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg,
                                        conDataValidationResult(My.Resources.ValidationFailedProperty), False)
                        Return False
                    End If
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Keyboard front end for the form. Escape saves and closes, Shift+Enter and Enter open, and
    ''' Space on a radio cycles the panel choice. Any exception is logged under code QF03 and does
    ''' not propagate.
    ''' </summary>
    Private Sub OpenConnectionKeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs, ByVal calledBy As String)
        Try
            If e.KeyCode = Keys.Escape Then
                save()
                Exit Sub
            End If
            ' Shift+Enter follows the same protocol cycle as Shift-click when a tab exists.
            ' Without a tab it falls back to the checked radio, and with none checked it just
            ' saves and closes.
            If e.KeyCode = Keys.Enter And e.Shift Then
                If Not _currentIfc Is Nothing Then
                    Select Case _currentIfc.Protocol.ConnectionWindow.Text
                        Case My.Resources.ProtocolSSH
                            OpenConnection(My.Resources.ProtocolMFTP, False)
                            Exit Select
                        Case My.Resources.ProtocolMFTP
                            OpenConnection(My.Resources.ProtocolRDP, False)
                            Exit Select
                        Case My.Resources.ProtocolRDP
                            OpenConnection(My.Resources.ProtocolKVM, False)
                            Exit Select
                        Case My.Resources.ProtocolKVM
                            OpenConnection(My.Resources.ProtocolSSH, False)
                    End Select
                Else
                    If rbPanelGeneral.Checked Then
                        OpenConnection(My.Resources.ProtocolSSH, False)
                    ElseIf rbPanelAdmiral.Checked Then
                        OpenConnection(My.Resources.ProtocolMFTP, False)
                    ElseIf rbPanelAdmiralSon.Checked Then
                        OpenConnection(My.Resources.ProtocolRDP, False)
                    ElseIf rbPanelGeneralSon.Checked Then
                        OpenConnection(My.Resources.ProtocolKVM, False)
                    Else
                        save()
                    End If
                    'Save is handled by the OpenConnection Method
                End If
                Exit Sub
            End If
            'Open the Connection directly without saving first
            If e.KeyCode = Keys.Enter Then
                'Disable the Default Shortcut 
                e.Handled = True
                ' Handled and SuppressKeyPress stop the Enter key from reaching the focused
                ' control. The open is queued with BeginInvoke, so it runs after this key event
                ' has finished instead of closing the form from inside the handler.
                e.SuppressKeyPress = True
                BeginInvoke(New System.Action(
                                Sub()
                                    If rbPanelGeneral.Checked Then
                                        OpenConnection(My.Resources.ProtocolSSH, False)
                                    ElseIf rbPanelAdmiral.Checked Then
                                        OpenConnection(My.Resources.ProtocolMFTP, False)
                                    ElseIf rbPanelAdmiralSon.Checked Then
                                        OpenConnection(My.Resources.ProtocolRDP, False)
                                    ElseIf rbPanelGeneralSon.Checked Then
                                        OpenConnection(My.Resources.ProtocolKVM, False)
                                    Else
                                        save()
                                    End If
                                    'Save is handled by the OpenConnection Method
                                    Return
                                End Sub))
                Return
            End If
            'Manually Tab Key, because 3rd party focus is interferring with the focus of this form
            If calledBy = My.Resources.stringRadioButton And e.KeyCode = Keys.Space Then
                ' Space moves the checked radio one step through SSH, MFTP, RDP, KVM and back to
                ' SSH, and moves focus with it. If no radio is checked, nothing changes.
                If rbPanelGeneral.Checked Then
                    rbPanelAdmiral.Checked = True
                    rbPanelAdmiral.Select()
                ElseIf rbPanelAdmiral.Checked Then
                    rbPanelAdmiralSon.Checked = True
                    rbPanelAdmiralSon.Select()
                ElseIf rbPanelAdmiralSon.Checked Then
                    rbPanelGeneralSon.Checked = True
                    rbPanelGeneralSon.Select()
                ElseIf rbPanelGeneralSon.Checked Then
                    rbPanelGeneral.Checked = True
                    rbPanelGeneral.Select()
                End If
            End If
        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "QF03 " & ex.Message, True)
        End Try
    End Sub

#End Region

#Region "Update Connection Data"
    ''' <summary>
    ''' Copies the form fields into the active object. Every path that validates, opens, copies or
    ''' checks access calls it first, so those paths always see the current text.
    ''' </summary>
    Private Sub updateConnectionData()
        If m_UseConDataFromSelectedTab Then
            _conITmp.Hostname = tbxHost.Text
            ' With no explicit name, WSL connections get the first Misc.getHostname variant and
            ' others the second. The check uses only data already on _conITmp, because Hostname is
            ' set first.
            If cbxName.Checked And Not String.IsNullOrWhiteSpace(tbxName.Text) Then
                _conITmp.Name = tbxName.Text
            ElseIf Misc.checkIfIsWslConnection(_conITmp, False) Then
                _conITmp.Name = Misc.getHostname(_conITmp, True, False)
            Else
                _conITmp.Name = Misc.getHostname(_conITmp, False, False)
            End If
            _conITmp.Username = tbxUser.Text
            _conITmp.Password = tbxPassword.Text
            _conITmp.Port = tbxPort.Text
            _conITmp.PrivateKey = tbxPrivateKey.Text
            _conITmp.Certificate = tbxCertificate.Text
            _conITmp.LaunchToolInternal = CStr(cbLaunchToolInternal.SelectedItem)
            If cbxUseJumpServer.Checked = True Then
                _conITmp.PSshProxy = My.Resources.stringTrue
            Else
                _conITmp.PSshProxy = My.Resources.stringFalse
            End If
        Else
            ' Store mode has no guard against _conI being Nothing. The host-text fallback for the
            ' name matches what save uses.
            _conI.Hostname = tbxHost.Text
            If cbxName.Checked And Not String.IsNullOrWhiteSpace(tbxName.Text) Then
                _conI.Name = tbxName.Text
            Else
                _conI.Name = tbxHost.Text
            End If
            _conI.Username = tbxUser.Text
            _conI.Password = tbxPassword.Text
            _conI.Port = tbxPort.Text
            _conI.PrivateKey = tbxPrivateKey.Text
            _conI.Certificate = tbxCertificate.Text
            _conI.LaunchToolInternal = CStr(cbLaunchToolInternal.SelectedItem)
            If cbxUseJumpServer.Checked = True Then
                _conI.PSshProxy = My.Resources.stringTrue
            Else
                _conI.PSshProxy = My.Resources.stringFalse
            End If

            ' Values not shown on this form are taken from the shared store. PType is read from
            ' ReservedString1, and PPassword is decrypted the same way as the main password.
            _conI.PUser = Core.Runtime.QuickConnectDataSerialize.PUser
            _conI.PType = Core.Runtime.QuickConnectDataSerialize.ReservedString1
            _conI.PHost = Core.Runtime.QuickConnectDataSerialize.PHost
            _conI.PPort = Core.Runtime.QuickConnectDataSerialize.PPort
            _conI.PPassword = Tools.AesCrypt.DecryptCached(Core.Runtime.QuickConnectDataSerialize.PPassword)
            _conI.PPrivKey = Core.Runtime.QuickConnectDataSerialize.PPrivKey
            _conI.PCert = Core.Runtime.QuickConnectDataSerialize.PCert
            _conI.PTelnetCmd = Core.Runtime.QuickConnectDataSerialize.PTelnetCmd
            _conI.LoginDir = Core.Runtime.QuickConnectDataSerialize.LoginDir
            _conI.LoginCommands = Core.Runtime.QuickConnectDataSerialize.LoginCommands
            _conI.CmdLine = Core.Runtime.QuickConnectDataSerialize.LoginCmdLine
            _conI.EnvironmentColor = Core.Runtime.QuickConnectDataSerialize.EnvironmentColor
            _conI.Description = Core.Runtime.QuickConnectDataSerialize.Description
            _conI.LogicalHost = Core.Runtime.QuickConnectDataSerialize.LogicalHost

            _conI.CustomId = Core.Runtime.QuickConnectDataSerialize.CustomId
            _conI.CustomType = Core.Runtime.QuickConnectDataSerialize.CustomType

            _conI.CFProtocol = Core.Runtime.QuickConnectDataSerialize.cfProtocol
            _conI.CfSftpPort = Core.Runtime.QuickConnectDataSerialize.cfSftpPort
            _conI.CfLogToFile = Core.Runtime.QuickConnectDataSerialize.cfLogToFile
            _conI.CfLogLevel = Core.Runtime.QuickConnectDataSerialize.cfLogLevel

            _conI.SAllowAgentForwarding = Core.Runtime.QuickConnectDataSerialize.SAllowAgentForwarding
            _conI.STerminalType = Core.Runtime.QuickConnectDataSerialize.STerminalType
            _conI.SLogType = Core.Runtime.QuickConnectDataSerialize.SLogType
            ' These three fields fall back to the empty resource string when the store holds
            ' Nothing.
            _conI.SLogFileName = If(Core.Runtime.QuickConnectDataSerialize.SLogFileName, My.Resources.EmptyString)
            _conI.STCPKeepAlive = Core.Runtime.QuickConnectDataSerialize.sTCPKeepAlive
            _conI.SX11Forward = Core.Runtime.QuickConnectDataSerialize.SX11Forward
            _conI.SScrollbar = Core.Runtime.QuickConnectDataSerialize.SScrollbar
            _conI.SCustomSession = If(Core.Runtime.QuickConnectDataSerialize.sCustomSession, My.Resources.EmptyString)
            _conI.SConnectionSharing = If(Core.Runtime.QuickConnectDataSerialize.SConnectionSharing, My.Resources.EmptyString)

            _conI.LaunchTool = Core.Runtime.QuickConnectDataSerialize.SLaunchTool
            _conI.LaunchToolB64 = Core.Runtime.QuickConnectDataSerialize.SLaunchToolB64
            _conI.LaunchToolVars = Core.Runtime.QuickConnectDataSerialize.SLaunchToolVars
            _conI.LaunchToolOpts = Core.Runtime.QuickConnectDataSerialize.SLaunchToolOpts

        End If
    End Sub

    ''' <summary>
    ''' Runs Core.Runtime.CheckAccess against the freshly updated object. The form stays open, and a
    ''' Nothing object is skipped.
    ''' </summary>
    Private Sub btn_CheckAccess_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckAccess.Click
        updateConnectionData()
        If m_UseConDataFromSelectedTab Then
            If Not _conITmp Is Nothing Then
                Core.Runtime.CheckAccess(_conITmp)
            End If
        Else
            If Not _conI Is Nothing Then
                Core.Runtime.CheckAccess(_conI)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Persist uses the AdHoc path. The empty panel argument goes unused there, since no connection
    ''' is opened.
    ''' </summary>
    Private Sub btn_Persist_Click(sender As System.Object, e As System.EventArgs) Handles btnPersist.Click
        OpenConnection(My.Resources.EmptyString, True)
    End Sub

#End Region


End Class
