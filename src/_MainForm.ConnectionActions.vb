' Handles the main form's actions on open terminal connections: switching through the connection
' history, detaching and reattaching terminals, opening connection groups, closing or reconnecting
' disconnected, selected or all connections, running the cluster mode window, and sending typed or
' pasted text to several terminals at once. It also parses a Base64 RSA public key and checks a
' SHA1 signature with it. Most actions walk the shared IntFaceConList, using each entry's
' ConnectedState and MultiInputSelectedState flags to pick targets. Many actions end with
' ActivateConnection. Closing and reconnecting several sessions asks the user first.
Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports PSTaskDialog
Imports WinSSHTerm.Core
Imports WinSSHTerm.Core.Protocol
Imports WinSSHTerm.Core.Runtime
Imports WinSSHTerm.Tools
Imports ConInfoPair = WinSSHTerm.ClusterModeForm.ConInfoPair

Partial Public Class _MainForm
    Inherits BaseForm

    ''' <summary>
    ''' Opens the connection history window. A shortcutIndex of -1 always opens it. Any other index
    ''' opens it only when it equals the nonzero ShortcutOpenHistory setting: with the setting at 3,
    ''' index 3 opens and index 2 exits.
    ''' </summary>
    Private Sub openConnectionHistory(shortcutIndex As Integer)
        Dim focusedIfc As ConnectionInterfaceControl

        ' The Or here means a setting of 0 disables the shortcut path completely.
        If shortcutIndex > -1 Then
            If My.Settings.ShortcutOpenHistory = 0 Or My.Settings.ShortcutOpenHistory <> shortcutIndex Then
                Exit Sub
            End If
        End If

        ' The history window gets the connection of the selected tab in the focused connection's
        ' window. With no connections at all, the Else branch shows it with Nothing.
        If (IntFaceConList IsNot Nothing) AndAlso IntFaceConList.Count > 0 Then
            If FocusedIntFaceCon Is Nothing Then Exit Sub

            focusedIfc = FocusedIntFaceCon

            Dim conWindow As UI.Window.Connection

            conWindow = focusedIfc.Protocol.ConnectionWindow

            If conWindow.TabController.SelectedTab Is Nothing Then Exit Sub

            Dim selectedIfc As ConnectionInterfaceControl
            selectedIfc = TryCast(conWindow.TabController.SelectedTab.Tag, ConnectionInterfaceControl)

            ' Cleared before the window is shown, so a target left over from an earlier use cannot
            ' cause a switch afterwards.
            HistorySwitchToIfc = Nothing

            selectedIfc.Protocol.AttachThread()
            selectedIfc.Protocol.Focus()

            ' searchFormIsActive stays True for exactly the length of the Show call.
            searchFormIsActive = True
            Core.Runtime.Windows.Show(WindowType.ConnectionHistory, False, Nothing, selectedIfc, False, False, Nothing, False, -1, "")
            searchFormIsActive = False

            ' A non-Nothing value here means a connection was chosen while the history window was
            ' shown, so the code switches to that connection's window and tab.
            If HistorySwitchToIfc IsNot Nothing Then
                Dim switchToIfc As ConnectionInterfaceControl

                switchToIfc = HistorySwitchToIfc

                ' The AttachThread call here pairs with the DetachThread call after the loop,
                ' which brackets the tab and focus changes.
                selectedIfc.Protocol.AttachThread()

                ' Finds the window whose text matches the target's window, then the tab whose Tag
                ' equals the target. Both loops stop at the first match.
                For windowIndex As Integer = 0 To WindowList.Count - 1
                    If switchToIfc.Protocol.ConnectionWindow.Text = WindowList.Item(windowIndex).Text.ToString Then
                        For Each tabpage As Crownwood.Magic.Controls.TabPage In switchToIfc.Protocol.ConnectionWindow.TabController.TabPages
                            ' The double negation reduces to Equals(switchToIfc) being True.
                            If Not (TryCast(tabpage.Tag, ConnectionInterfaceControl).Equals(switchToIfc) = False) Then
                                ' When the target sits in a different window, that window's tab
                                ' controller is focused before its tab is selected. In the same
                                ' window, only the tab is selected.
                                If selectedIfc.Protocol.ConnectionWindow.Text <> switchToIfc.Protocol.ConnectionWindow.Text Then
                                    switchToIfc.Protocol.ConnectionWindow.TabController.Focus()
                                    switchToIfc.Protocol.ConnectionWindow.TabController.SelectedTab = tabpage
                                Else
                                    switchToIfc.Protocol.ConnectionWindow.TabController.SelectedTab = tabpage
                                End If

                                Exit For
                            End If
                        Next

                        Exit For
                    End If
                Next

                selectedIfc.Protocol.DetachThread()

                ' The switched-to connection becomes the focused one and gets its access time
                ' stamped before it is activated.
                setFocusedIntFaceCon(switchToIfc)

                FocusedIntFaceCon.LastAccessTime = Now

                ActivateConnection()
            End If

            ' Runs whenever connections exist, whether or not a switch happened.
            SetDynamicMenuStrip()
        Else
            Core.Runtime.Windows.Show(WindowType.ConnectionHistory, False, Nothing, Nothing, False, False, Nothing, False, -1, "")
        End If
    End Sub

    ''' <summary>
    ''' Detaches every terminal window from its tab (Tools > Detach all), or puts the detached ones
    ''' back (Tools > Reattach all).
    ''' </summary>
    Private Sub DetachBtn_Click(sender As Object, e As MouseEventArgs) Handles mnuMenu4Item8.MouseUp, mnuMenu4Item9.MouseUp
        ' The same handler serves both menu items. Item 8 detaches, and any other sender
        ' reattaches.
        Dim detach As Boolean = sender Is mnuMenu4Item8
        For Each ifc As ConnectionInterfaceControl In IntFaceConList
            ' A DetachedPuttyHandle of 0 marks an attached terminal. Detach toggles only those,
            ' and reattach toggles only the others, so connections already in the wanted state are
            ' left as they are.
            If (ifc.DetachedPuttyHandle = 0) = detach Then ifc.Protocol.ToggleDetached()
        Next
        ActivateConnection()
    End Sub

    Public Sub saveColorSchemeToSession(cL As BindingList(Of ColorRGB))
        ' Requires at least 22 entries; each is stored as "R,G,B" under PuTTY's Colour0 to Colour21,
        ' e.g. Colour5 = "255,128,0".
        For i As Integer = 0 To 21
            SessionConfig.SetParameter(String.Format("Colour{0}", i), String.Format("{0},{1},{2}", cL(i).Red, cL(i).Green, cL(i).Blue))
        Next
    End Sub

    ''' <summary>
    ''' Compares element by element and returns False at the first difference or on a length
    ''' mismatch. Two empty arrays compare equal.
    ''' </summary>
    Private Function compareBytearrays(first As Byte(), second As Byte()) As Boolean
        If first.Length <> second.Length Then
            Return False
        End If

        Dim index As Integer = 0

        For Each value As Byte In first
            If value <> second(index) Then
                Return False
            End If

            index += 1
        Next

        Return True
    End Function

    ''' <summary>
    ''' Parses a Base64 key by reading fixed header shapes in order. Any shape that does not match
    ''' closes the reader and returns Nothing. A thrown exception, such as from bad Base64 or a
    ''' stream that ends early, is logged and also gives Nothing.
    ''' </summary>
    Private Function decodeX509PublicKey(ByVal keystr As String) As RSACryptoServiceProvider
        Try
            Dim seqOid As Byte() = New Byte() {48, 13, 6, 9, 42, 134, 72, 134, 247, 13, 1, 1, 1, 5, 0}
            Dim x509key() As Byte
            Dim pkcs8prefix(15) As Byte
            x509key = Convert.FromBase64String(keystr)

            Dim keyByteCount As Integer = x509key.Length

            Dim ms As New MemoryStream(x509key)
            Dim pkcs8reader As New BinaryReader(ms)

            Dim twoBytes As UShort = 0
            ' ReadUInt16 is little-endian, so &H8130 matches the stream bytes 30 81 and &H8230
            ' matches 30 82. The one or two bytes that follow are read and ignored.
            twoBytes = pkcs8reader.ReadUInt16()

            If twoBytes = &H8130 Then
                pkcs8reader.ReadByte()
            ElseIf twoBytes = &H8230 Then
                pkcs8reader.ReadInt16()
            Else
                pkcs8reader.Close()
                Return Nothing
            End If

            ' The next 15 bytes must equal seqOid exactly. Otherwise the key is rejected.
            pkcs8prefix = pkcs8reader.ReadBytes(15)

            If Not compareBytearrays(pkcs8prefix, seqOid) Then
                pkcs8reader.Close()
                Return Nothing
            End If

            ' Same pattern as above, but this header accepts 03 81 or 03 82 before the skipped
            ' length bytes, and it must be followed by a single zero byte.
            twoBytes = pkcs8reader.ReadUInt16()

            If twoBytes = &H8103 Then
                pkcs8reader.ReadByte()
            ElseIf twoBytes = &H8203 Then
                pkcs8reader.ReadInt16()
            Else
                pkcs8reader.Close()
                Return Nothing
            End If

            If pkcs8reader.ReadByte() <> &H0 Then
                pkcs8reader.Close()
                Return Nothing
            End If

            twoBytes = pkcs8reader.ReadUInt16()

            If twoBytes = &H8130 Then
                pkcs8reader.ReadByte()
            ElseIf twoBytes = &H8230 Then
                pkcs8reader.ReadInt16()
            Else
                pkcs8reader.Close()
                Return Nothing
            End If

            ' Reads the modulus length from one byte (02 81 form) or from two big-endian bytes (02
            ' 82 form). For example, the bytes 01 01 give highbyte 1 and lowbyte 1, so
            ' BitConverter yields 257.
            twoBytes = pkcs8reader.ReadUInt16()

            Dim lowbyte As Byte = &H0
            Dim highbyte As Byte = &H0

            If twoBytes = &H8102 Then
                lowbyte = pkcs8reader.ReadByte()
            ElseIf twoBytes = &H8202 Then
                highbyte = pkcs8reader.ReadByte()
                lowbyte = pkcs8reader.ReadByte()
            Else
                pkcs8reader.Close()
                Return Nothing
            End If

            Dim modulusLength As Integer = BitConverter.ToInt32(New Byte() {lowbyte, highbyte, &H0, &H0}, 0)

            ' A leading zero byte is consumed and not counted. So with 257 and a leading zero, 256
            ' modulus bytes are read.
            If pkcs8reader.PeekChar() = &H0 Then
                pkcs8reader.ReadByte()
                modulusLength -= 1
            End If

            Dim modulus() As Byte = pkcs8reader.ReadBytes(CInt(modulusLength))

            ' The exponent must start with byte 2, followed by a one-byte length. A length of 3
            ' reads three exponent bytes.
            If pkcs8reader.ReadByte() <> &H2 Then
                pkcs8reader.Close()
                Return Nothing
            End If

            Dim expLength As Integer = pkcs8reader.ReadByte()

            Dim exponent() As Byte = pkcs8reader.ReadBytes(expLength)

            pkcs8reader.Close()

            ' Only Modulus and Exponent are set, so the returned provider can verify signatures
            ' but cannot sign.
            Dim RSA As New RSACryptoServiceProvider

            Dim RSAKeyInfo As New RSAParameters

            RSAKeyInfo.Modulus = modulus
            RSAKeyInfo.Exponent = exponent

            RSA.ImportParameters(RSAKeyInfo)

            Return RSA
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error importing the update verification key: " & ex.Message, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends suffix to data, encodes the result as UTF-8, and checks the Base64 signature with
    ''' SHA1. Any exception, such as malformed Base64, leaves the result False.
    ''' </summary>
    Private Function verifySignature(ByVal data As String, ByVal signature As String, ByVal suffix As String, ByVal rsaProvider As RSACryptoServiceProvider) As Boolean
        Dim isValid As Boolean = False

        Try
            data = data & suffix
            Dim dataBytes As Byte() = New UTF8Encoding().GetBytes(data)

            Dim signatureBytes As Byte() = Convert.FromBase64String(signature)
            isValid = rsaProvider.VerifyData(dataBytes, "SHA1", signatureBytes)
        Catch ex As Exception
        Finally
            ' Runs on success and on failure alike, so the provider's key is never kept in the key
            ' container.
            rsaProvider.PersistKeyInCsp = False
        End Try

        Return isValid
    End Function

    ''' <summary>
    ''' Opens every stored connection of the group from its four lists in a fixed order: gCIL, aCIL,
    ''' asCIL, gsCIL. Each list passes its own tag to OpenConnection. Entries whose getConInfo
    ''' returns Nothing are skipped.
    ''' </summary>
    Private Sub openConnectionGroup(groupIndex As Integer)
        Dim pair As ConInfoPair

        ' With ConGroupsCloseConnectionsOnOpen the open connections are closed first (after the
        ' confirmation); a No keeps them and opens nothing.
        If My.Settings.ConGroupsCloseConnectionsOnOpen AndAlso Not closeAllConnections() Then Exit Sub

        ' When the group slot is Nothing, nothing opens. Any closing set up by the setting above
        ' has already happened by then.
        If ConGroupsList(groupIndex) IsNot Nothing Then

            For Each pair In ConGroupsList(groupIndex).gCIL
                If pair.getConInfo() IsNot Nothing Then
                    OpenConnection(pair.getConInfo(), "g", True, "", Nothing)
                End If
            Next
            For Each pair In ConGroupsList(groupIndex).aCIL
                If pair.getConInfo() IsNot Nothing Then
                    OpenConnection(pair.getConInfo(), "a", True, "", Nothing)
                End If
            Next
            For Each pair In ConGroupsList(groupIndex).asCIL
                If pair.getConInfo() IsNot Nothing Then
                    OpenConnection(pair.getConInfo(), "as", True, "", Nothing)
                End If
            Next
            For Each groupPair As ConInfoPair In ConGroupsList(groupIndex).gsCIL
                If groupPair.getConInfo() IsNot Nothing Then
                    OpenConnection(groupPair.getConInfo(), "gs", True, "", Nothing)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Outside cluster mode the "(!)" marker is prepended without a check, so each call adds
    ''' another one. In cluster mode, a title that already starts with the marker is left unchanged.
    ''' </summary>
    Public Sub addConnectionLostSignToTabTitle(tabPage As Crownwood.Magic.Controls.TabPage, Optional isClusterMode As Boolean = False)
        If isClusterMode = False Then
            tabPage.Title = "(!)" & tabPage.Title
        Else
            If Not tabPage.Title.StartsWith("(!)", StringComparison.Ordinal) Then
                tabPage.Title = "(!)" & tabPage.Title
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips one leading "(!)" and reports whether it was there. For example, "(!)host" becomes
    ''' "host" and the result is True.
    ''' </summary>
    Public Function removeConnectionLostSignFromTabTitle(tabPage As Crownwood.Magic.Controls.TabPage, Optional isInternalCall As Boolean = False) As Boolean
        Dim isActiveTab As Boolean
        If isInternalCall = False Then
            ' The result of the first A call decides whether A is called again after the title
            ' change. Internal calls make neither call.
            isActiveTab = A(tabPage, True)
        End If

        Dim isDisconnected As Boolean = False
        If tabPage.Title.StartsWith("(!)", StringComparison.Ordinal) Then
            tabPage.Title = tabPage.Title.Substring(3)
            isDisconnected = True
        End If

        If (isInternalCall = False) And (isActiveTab = True) Then
            A(tabPage)
        End If

        Return isDisconnected
    End Function

    ''' <summary>
    ''' Closes every connection whose ConnectedState is False. No confirmation is asked. Errors are
    ''' logged and not rethrown.
    ''' </summary>
    Private Sub closeDisconnectedConnections()
        Try
            Dim items As New List(Of ConnectionInterfaceControl)
            ' The targets are gathered first, so IntFaceConList is no longer being enumerated
            ' while the connections are closed.
            For Each ifc As ConnectionInterfaceControl In IntFaceConList
                If ifc.ConnectedState = False Then
                    items.Add(ifc)
                End If
            Next

            For Each ifc As ConnectionInterfaceControl In items
                ifc.Protocol.Close(False, False, False)
            Next

        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error closing the disconnected connections: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirmed, or when nothing was open, and every close ran
    ''' without an exception. A No answer or an error gives False, and openConnectionGroup relies on
    ''' that to stop.
    ''' </summary>
    Private Function closeAllConnections() As Boolean
        Try
            Dim items As New List(Of ConnectionInterfaceControl)
            For Each ifc As ConnectionInterfaceControl In IntFaceConList
                items.Add(ifc)
            Next

            If Not confirmCloseConnections(items) Then
                Return False
            End If

            For Each ifc As ConnectionInterfaceControl In items
                ifc.Protocol.Close(False, False, False)
            Next

            Return True
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error closing all connections: " & ex.Message, True)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' An empty list returns True without asking. Otherwise the wording follows the count: 1 gives
    ''' "1 active session will be terminated", and 3 gives "3 active sessions will be terminated".
    ''' Only a No answer returns False.
    ''' </summary>
    Private Function confirmCloseConnections(IFCList As List(Of ConnectionInterfaceControl)) As Boolean
        Dim suffix As String = "s will be terminated"

        If IFCList.Count > 0 Then
            If IFCList.Count = 1 Then
                suffix = " will be terminated"
            End If

            If cTaskDialog.MessageBox(Me, My.Application.Info.Title, "Closing connections: " & IFCList.Count.ToString & " active session" & suffix & ". Continue?", "", "", "", "", eTaskDialogButtons.YesNo, eSysIcons.Question, eSysIcons.Information) = DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Reconnects each connection marked in multi-input, passing the TabPage that hosts it. The
    ''' page is Nothing if the parent is some other control.
    ''' </summary>
    Private Sub reconnectSelectedConnections()
        Dim ifc As ConnectionInterfaceControl
        Dim page As Crownwood.Magic.Controls.TabPage

        Try
            For Each ifc In IntFaceConList
                If ifc.MultiInputSelectedState Then
                    page = TryCast(ifc.Parent, Crownwood.Magic.Controls.TabPage)
                    Reconnect(ifc, page)
                End If
            Next

            ActivateConnection()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error reconnecting the connections: " & ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same as reconnectSelectedConnections, but the targets are picked by ConnectedState being
    ''' False, whatever their selection state.
    ''' </summary>
    Private Sub reconnectDisconnectedConnections()
        Dim ifc As ConnectionInterfaceControl
        Dim page As Crownwood.Magic.Controls.TabPage

        Try
            For Each ifc In IntFaceConList
                If Not ifc.ConnectedState Then
                    page = TryCast(ifc.Parent, Crownwood.Magic.Controls.TabPage)
                    Reconnect(ifc, page)
                End If
            Next

            ActivateConnection()
        Catch ex As Exception
            MessageCollector.AddMessage(MsgClass.ErrorMsg, "Error reconnecting the connections: " & ex.Message, True)
        End Try
    End Sub

    Private Sub reconnectDisconnected_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item10.Click
        reconnectDisconnectedConnections()
    End Sub

    Private Sub closeDisconnected_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item11.Click
        closeDisconnectedConnections()
    End Sub

    Private Sub closeAll_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item12.Click
        closeAllConnections()
    End Sub

    ''' <summary>
    ''' Both reconnect controls start disabled. They are enabled only if at least one connection is
    ''' disconnected, and the loop stops at the first one found.
    ''' </summary>
    Private Sub multiInputMenu_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMenu4.DropDownOpening
        mnuMenu4Item10.Enabled = False
        btnTool27.Enabled = False

        Dim ifc As ConnectionInterfaceControl
        For Each ifc In IntFaceConList
            If Not ifc.ConnectedState Then
                mnuMenu4Item10.Enabled = True
                btnTool27.Enabled = True
                Exit For
            End If
        Next
    End Sub

    Private Sub clusterMode_Click(sender As Object, e As EventArgs) Handles mnuMenu4Item2.Click
        showClusterModeWindow(Nothing)
    End Sub

    ''' <summary>
    ''' There are three cases. If the form exists and cluster mode is off, the user confirms and the
    ''' form is shown again. If cluster mode is on, the hidden form is only made visible and
    ''' focused. If no form exists, the user confirms and a new one is built from clConInfoPairList,
    ''' which is used only in this case.
    ''' </summary>
    Public Sub showClusterModeWindow(Optional clConInfoPairList As List(Of ClusterModeForm.ConInfoPair) = Nothing)
        Dim ifc As ConnectionInterfaceControl
        Dim items As List(Of ConnectionInterfaceControl)

        If ClusterModefrm IsNot Nothing Then
            If Not IsClusterMode Then
                items = New List(Of ConnectionInterfaceControl)
                For Each ifc In IntFaceConList
                    items.Add(ifc)
                Next

                ' The question appears only when connections are open. A No answer leaves
                ' everything unchanged.
                If items.Count > 0 Then
                    If cTaskDialog.MessageBox(Me, "Cluster Mode", "There are open connections. Start cluster mode anyway?", "", "", "", "", eTaskDialogButtons.YesNo, eSysIcons.Question, eSysIcons.Information) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                ClusterModefrm.Show(Me)
                mnuMenu4Item2.Checked = True
            Else
                ClusterModefrm.Visible = True
                ClusterModefrm.Focus()
            End If
        Else
            items = New List(Of ConnectionInterfaceControl)
            For Each ifc In IntFaceConList
                items.Add(ifc)
            Next

            If items.Count > 0 Then
                If cTaskDialog.MessageBox(Me, "Cluster Mode", "There are open connections. Start cluster mode anyway?", "", "", "", "", eTaskDialogButtons.YesNo, eSysIcons.Question, eSysIcons.Information) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ClusterModefrm = New ClusterModeForm(clConInfoPairList)
            ' On close, ClusterModeClosed drops the reference and clears IsClusterMode, so the
            ' next call builds a fresh form.
            AddHandler ClusterModefrm.FormClosed,
                Sub()
                    ClusterModeClosed()
                End Sub
            ClusterModefrm.Show(Me)
            mnuMenu4Item2.Checked = True
        End If
    End Sub

    Private Sub ClusterModeClosed()
        ClusterModefrm = Nothing
        IsClusterMode = False
        mnuMenu4Item2.Checked = False
    End Sub

    ''' <summary>
    ''' When multi-input is enabled, the character goes to every connection that is both connected
    ''' and selected. Otherwise it goes to the focused connection only, and only for a button click.
    ''' </summary>
    Public Sub multiSendChar(c As Char, Optional fromButtonClick As Boolean = False, Optional ifc As ConnectionInterfaceControl = Nothing)
        If CStr(c) = String.Empty Then
            Exit Sub
        End If

        If MultiInputComboBox.Enabled Then
            For Each target As ConnectionInterfaceControl In IntFaceConList
                If (target.ConnectedState) And (target.MultiInputSelectedState) Then
                    Misc.postMessageToPuttyInstances(target.Protocol, target, c, 258, Keys.None, 0UI)
                End If
            Next
        ElseIf fromButtonClick And (FocusedIntFaceCon IsNot Nothing) Then
            Misc.postMessageToPuttyInstances(FocusedIntFaceCon.Protocol, FocusedIntFaceCon, c, 258, Keys.None, 0UI)
        End If
    End Sub

    ''' <summary>
    ''' Template variables are replaced separately for each target from that target's Info, so each
    ''' terminal can receive different text. The result is then sent one character at a time. The
    ''' fallback for a disabled multi-input is the same as in multiSendChar.
    ''' </summary>
    Public Sub multiSendStringWithVariableReplace(s As String, Optional fromButtonClick As Boolean = False)
        If MultiInputComboBox.Enabled Then
            Dim sw As ConnectionPutty
            For Each target As ConnectionInterfaceControl In IntFaceConList
                If (target.ConnectedState) And (target.MultiInputSelectedState) Then
                    sw = target.Protocol
                    Dim s2 As String
                    s2 = AesCrypt.replaceTemplVar(s, target.Info, False, True, Nothing, Nothing)
                    For Each x As String In s2
                        For Each c As Char In x
                            Misc.postMessageToPuttyInstances(sw, target, c, 258, Keys.None, 0UI)
                        Next
                    Next
                End If
            Next
        ElseIf fromButtonClick And (FocusedIntFaceCon IsNot Nothing) Then
            Dim sw As ConnectionPutty
            sw = FocusedIntFaceCon.Protocol
            Dim s2 As String
            s2 = AesCrypt.replaceTemplVar(s, FocusedIntFaceCon.Info, False, True, Nothing, Nothing)
            For Each x As String In s2
                For Each c As Char In x
                    Misc.postMessageToPuttyInstances(sw, FocusedIntFaceCon, c, 258, Keys.None, 0UI)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marking the key as handled keeps it out of the combo box text, so typing there only feeds
    ''' the terminals.
    ''' </summary>
    Private Sub setting_ControlKeyPressed(sender As Object, e As KeyPressEventArgs) Handles MultiInputComboBox.KeyPress
        multiSendChar(e.KeyChar, False, Nothing)
        e.Handled = True
    End Sub

    Private Sub multiInputPaste_Click(sender As Object, e As EventArgs) Handles btnTool29.Click
        ' The clipboard text is split into lines, and the separators themselves are not sent. Each
        ' line goes through variable replacement when EnableVariablesGlobally is on, and is
        ' otherwise sent character by character.
        Dim lines() As String = Clipboard.GetText.Split(vbCrLf)
        For Each line As String In lines
            If My.Settings.EnableVariablesGlobally Then
                multiSendStringWithVariableReplace(line, False)
            Else
                For Each ch As Char In line
                    multiSendChar(ch, False, Nothing)
                Next
            End If
        Next
        ' Focus returns to the combo box, so further typing keeps going to the selected terminals.
        MultiInputComboBox.Focus()
    End Sub

    ''' <summary>
    ''' Counts the selected connections by connected state, and the disconnected unselected ones.
    ''' With no selection, it reconnects the disconnected connections if any exist, and otherwise
    ''' only activates.
    ''' </summary>
    Private Sub multiInputReconnect_Click(sender As Object, e As EventArgs) Handles btnTool27.Click
        Dim selectedDisconnected As Integer = 0
        Dim selectedConnected As Integer = 0
        Dim selectedCount As Integer = 0
        Dim unselectedDisconnected As Integer = 0

        Dim ifc As ConnectionInterfaceControl

        For Each ifc In IntFaceConList
            If ifc.MultiInputSelectedState Then
                selectedCount += 1
                If ifc.ConnectedState Then
                    selectedConnected += 1
                Else
                    selectedDisconnected += 1
                End If
            Else
                If Not ifc.ConnectedState Then
                    unselectedDisconnected += 1
                End If
            End If
        Next

        Dim doReconnect As Boolean

        If selectedCount = 0 Then
            If unselectedDisconnected > 0 Then
                reconnectDisconnectedConnections()
            Else
                ActivateConnection()
            End If
            Return
        End If

        ' Only restarting live sessions needs confirmation. With 2 selected connected and 1
        ' selected disconnected, the prompt reads "2 active sessions will be restarted", and Yes
        ' reconnects all 3. With no selected connected session, the code reconnects without
        ' asking.
        Dim suffix As String = "s will be restarted"
        If (selectedConnected > 0) Or (selectedDisconnected > 0) Then
            If selectedConnected = 1 Then
                suffix = " will be restarted"
            End If

            doReconnect = True
            If selectedConnected > 0 Then
                If cTaskDialog.MessageBox(Me, My.Application.Info.Title, "Reconnecting connections: " & selectedConnected.ToString & " active session" & suffix & ". Continue?", "", "", "", "", eTaskDialogButtons.YesNo, eSysIcons.Question, eSysIcons.Information) = DialogResult.No Then
                    doReconnect = False
                End If
            End If

            If doReconnect Then
                reconnectSelectedConnections()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the connections marked in multi-input after the shared confirmation. With none
    ''' selected, the confirmation returns True and nothing is closed.
    ''' </summary>
    Private Sub multiInputClose_Click(sender As Object, e As EventArgs) Handles btnTool28.Click
        Dim ifc As ConnectionInterfaceControl
        Dim items As New List(Of ConnectionInterfaceControl)

        For Each ifc In IntFaceConList
            If ifc.MultiInputSelectedState Then
                items.Add(ifc)
            End If
        Next

        If confirmCloseConnections(items) Then
            For Each ifc In items
                ifc.Protocol.Close(False, False, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the current selection before selecting. The last argument is True only when the
    ''' ShortcutMouseSelectDisconnectedTabs setting is nonzero and Ctrl is the only modifier held,
    ''' so Ctrl+Shift counts as no Ctrl.
    ''' </summary>
    Private Sub multiInputSelectDisconnected_Click(sender As Object, e As EventArgs) Handles btnTool31.Click
        multiInputUnselectTabs(Nothing)

        If My.Settings.ShortcutMouseSelectDisconnectedTabs <> 0 Then
            If Control.ModifierKeys = Keys.Control Then
                multiInputSelectTabs(Nothing, False, True, True)
            Else
                multiInputSelectTabs(Nothing, False, True, False)
            End If
        Else
            multiInputSelectTabs(Nothing, False, True, False)
        End If

        ActivateConnection()
    End Sub

    ''' <summary>
    ''' Same flow as the disconnected selector, but it sets the second argument instead of the third
    ''' and uses the ShortcutMouseSelectInvisibleTabs setting.
    ''' </summary>
    Private Sub multiInputSelectInvisible_Click(sender As Object, e As EventArgs) Handles btnTool30.Click
        multiInputUnselectTabs(Nothing)

        If My.Settings.ShortcutMouseSelectInvisibleTabs <> 0 Then
            If Control.ModifierKeys = Keys.Control Then
                multiInputSelectTabs(Nothing, True, False, True)
            Else
                multiInputSelectTabs(Nothing, True, False, False)
            End If
        Else
            multiInputSelectTabs(Nothing, True, False, False)
        End If

        ActivateConnection()
    End Sub

End Class
