' Brings the stored session configuration up to the current revision, overlays it with the user's
' application settings, and builds the shared colour-scheme and tab-colour lists used at runtime;
' it also opens the connection search window. setDefaultSettingsAndApplyApplicationSettings works
' on Core.Runtime.SessionConfig in a fixed order: first-run defaults, an optional reset, the
' revision chain, the per-instance key switch, and then the values taken from My.Settings, ending
' with one Write. Along the way it fills the Core.Runtime colour lists and picks the current one
' from My.Settings.TerminalColorScheme. ActivateSearchForm shows the search window for the focused
' connection's selected tab. If the search window leaves a connection in
' Core.Runtime.SearchSwitchToIfc, focus moves to that connection's tab.
Imports WinSSHTerm.Tools
Imports WinSSHTerm.Tools.Misc
Imports WinSSHTerm.Config
Imports WinSSHTerm.Core
Imports System.IO.Compression
Imports ProtoBuf
Imports System.ComponentModel

Partial Public Class _MainForm
    Inherits BaseForm

#Region "Private Functions"

    ''' <summary>
    ''' The config must be initialised and migrated before switchToKeyForUseInCurrentInstance, and
    ''' the My.Settings overlay must come after it. Each revision block writes as soon as it bumps
    ''' the revision, so a run that stops partway resumes next time from the last revision that was
    ''' written.
    ''' </summary>
    Private Sub setDefaultSettingsAndApplyApplicationSettings()

        ' On first run, defaults are written before any other check, so the reset flag and
        ' revision read below come from a populated config.
        If Core.Runtime.SessionConfig.needsInitialization() = True Then
            Misc.setWinSSHTermSessionDefaultSettings(Core.Runtime.SessionConfig)
            Core.Runtime.SessionConfig.Write()
        End If

        ' A reset flag of 1 wipes the config and rewrites the defaults; if that leaves the
        ' revision blank, the chain below starts again from revision 1.
        If Core.Runtime.SessionConfig.GetParameterInt(C_RESET_REQUIRED) = 1 Then
            Core.Runtime.SessionConfig.Reset()
            Misc.setWinSSHTermSessionDefaultSettings(Core.Runtime.SessionConfig)
            Core.Runtime.SessionConfig.Write()
        End If

        ' A blank revision marks a config without a revision stamp. It is stamped as revision 1
        ' with base connection and window values, and the blocks that follow then carry it forward
        ' one step at a time.
        If String.IsNullOrWhiteSpace(Core.Runtime.SessionConfig.GetParameter(C_REVISION)) = True Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_1)
            Core.Runtime.SessionConfig.SetParameter(C_PROTOCOL, 1)
            Core.Runtime.SessionConfig.SetParameter(C_ADDRESSFAMILY, -1)
            Core.Runtime.SessionConfig.SetParameter(C_AUTHMETHOD, 22)
            Core.Runtime.SessionConfig.SetParameter(C_PORTNUM, 22)
            Core.Runtime.SessionConfig.SetParameter(C_SCROLLBAR_COLUMNS, 80)
            Core.Runtime.SessionConfig.SetParameter(C_SCROLLBAR_ROWS, 24)
            Core.Runtime.SessionConfig.SetParameter(C_SCROLLBAR_HISTORY, 8)
            Core.Runtime.SessionConfig.Write()
        End If

        ' The revision blocks are plain sequential Ifs, not ElseIf, so one call cascades through
        ' every step from the stored revision onward. Example: a config stamped C_REVISION_3 skips
        ' the first three blocks, then moves 3 to 4, 4 to 5, 5 to 6, 6 to 7 and 7 to
        ' CURRENT_REVISION, writing after each step.
        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_1 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_2)

            Core.Runtime.SessionConfig.SetParameter(CONNECTION_KEEPALIVE, 20000)

            Core.Runtime.SessionConfig.SetParameter(C_MLSSH_KEEPALIVECLUSTER, 1)
            Core.Runtime.SessionConfig.SetParameter(C_MLSSH_SHAREKEYGROUPDISPLAY, 1)
            Core.Runtime.SessionConfig.Write()
        End If

        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_2 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_3)
            Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_PASTEMODE, 0)
            Core.Runtime.SessionConfig.Write()
        End If

        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_3 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_4)

            ' Remaps the stored colour-scheme choice to new indices: 2 becomes 1 and 99 becomes 0,
            ' and any other value is kept. Only My.Settings changes here, and this method never
            ' calls My.Settings.Save.
            If My.Settings.TerminalColorScheme = 2 Then
                My.Settings.TerminalColorScheme = 1
            ElseIf My.Settings.TerminalColorScheme = 99 Then
                My.Settings.TerminalColorScheme = 0
            End If

            Core.Runtime.SessionConfig.Write()
        End If

        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_4 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_5)
            Core.Runtime.SessionConfig.SetParameter(C_MLSSH_CLEARKEYGROUP, 0)
            Core.Runtime.SessionConfig.Write()
        End If

        ' The step from revision 5 to 6 changes only the revision stamp.
        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_5 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_6)
            Core.Runtime.SessionConfig.Write()
        End If

        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_6 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, C_REVISION_7)
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_SCROLLTODOWN, 1)
            Core.Runtime.SessionConfig.Write()
        End If

        If Core.Runtime.SessionConfig.GetParameter(C_REVISION) = C_REVISION_7 Then
            Core.Runtime.SessionConfig.SetParameter(C_REVISION, CURRENT_REVISION)
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_SCROLLONOUTPUT, 0)
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_SCROLLONKEYSTROKE, 0)
            Core.Runtime.SessionConfig.Write()
        End If


        ' Every parameter from here on is derived from My.Settings on each call rather than stored
        ' by the revision chain, so these values are not tied to any revision.
        Core.Runtime.SessionConfig.switchToKeyForUseInCurrentInstance() 'HINT: DO NOT DELETE THIS BELOW THE SESSION INITIALIZATION

        Core.Runtime.SessionConfig.SetParameter(TERMINAL_FONTSIZE, My.Settings.TerminalFontSize)
        Core.Runtime.SessionConfig.SetParameter(CLOSE_ON_EXIT, My.Settings.TerminalCloseOnExit)

        ' Only 0 and 1 are mapped; any other value keeps the parameter as the revision 2 step or
        ' an earlier run left it.
        If My.Settings.TerminalNoRemoteWinTitle = 0 Then
            Core.Runtime.SessionConfig.SetParameter(C_MLSSH_SHAREKEYGROUPDISPLAY, 0)
        ElseIf My.Settings.TerminalNoRemoteWinTitle = 1 Then
            Core.Runtime.SessionConfig.SetParameter(C_MLSSH_SHAREKEYGROUPDISPLAY, 1)
        End If

        ' Mode 2 forces the clipboard special scheme and turns off configurable double-click;
        ' every other mode is passed through as it is, with the classic scheme.
        ' C_TERMINAL_COPYPASTESCHEME is set to classic in both cases.
        If My.Settings.TerminalCopyPaste = 2 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_COPYPASTE, 2)
            Core.Runtime.SessionConfig.SetParameter(COPYPASTE_DOUBLECLICK_CONFIGURABLE, 0)
            Core.Runtime.SessionConfig.SetParameter(COPYPASTE_SPECIALSCHEME, C_TERMINAL_COPY_PASTE_CLIPBOARD)
        Else
            Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_COPYPASTE, My.Settings.TerminalCopyPaste)
            Core.Runtime.SessionConfig.SetParameter(COPYPASTE_DOUBLECLICK_CONFIGURABLE, 1)
            Core.Runtime.SessionConfig.SetParameter(COPYPASTE_SPECIALSCHEME, C_TERMINAL_COPY_PASTE_CLASSIC)
        End If
        Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_COPYPASTESCHEME, C_TERMINAL_COPY_PASTE_CLASSIC)

        Core.Runtime.SessionConfig.SetParameter(TERMINAL_CURSORTYPE, My.Settings.TerminalCursorType)
        Core.Runtime.SessionConfig.SetParameter(TERMINAL_CURSORBEHAVIOUR, My.Settings.TerminalCursorBehaviour)

        ' Each of the five terminal types sets both the mode and the type name: types 1 and 4 use
        ' mode 1, and types 0, 2 and 3 use mode 0. A value outside 0 to 4 leaves both parameters
        ' as already stored.
        If My.Settings.TerminalTerminalType = 0 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINALMODE, 0)
            Core.Runtime.SessionConfig.SetParameter(TERMINAL_TYPE, VT100_TERMINAL)
        ElseIf My.Settings.TerminalTerminalType = 1 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINALMODE, 1)
            Core.Runtime.SessionConfig.SetParameter(TERMINAL_TYPE, XTERM_TERMINAL)
        ElseIf My.Settings.TerminalTerminalType = 2 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINALMODE, 0)
            Core.Runtime.SessionConfig.SetParameter(TERMINAL_TYPE, LINUX_TERMINAL)
        ElseIf My.Settings.TerminalTerminalType = 3 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINALMODE, 0)
            Core.Runtime.SessionConfig.SetParameter(TERMINAL_TYPE, VT52_TERMINAL)
        ElseIf My.Settings.TerminalTerminalType = 4 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINALMODE, 1)
            Core.Runtime.SessionConfig.SetParameter(TERMINAL_TYPE, ANSI_TERMINAL)
        End If

        ' Font 1 with a blank custom name changes nothing, so the previously stored font stays.
        If My.Settings.TerminalFont = 0 Then
            Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_FONT, DEFAULT_TERMINAL_FONT)
        ElseIf My.Settings.TerminalFont = 1 Then
            If Not String.IsNullOrWhiteSpace(My.Settings.TerminalFontCustom) Then
                Core.Runtime.SessionConfig.SetParameter(C_TERMINAL_FONT, My.Settings.TerminalFontCustom)
            End If
        End If

        ' The names list is rebuilt on each call, either from settings or from the five built-in
        ' names.
        Core.Runtime.ColorSchemeNamesList = New BindingList(Of ColorSchemeName)

        If String.IsNullOrEmpty(My.Settings.TerminalColorSchemeNames) = False Then
            Try
                Dim Data As System.IO.MemoryStream
                Dim CS As GZipStream
                ' Stored names are Base64 text holding a GZip-compressed protobuf list, so
                ' decoding goes Base64 to bytes, then decompress, then deserialize.
                Data = New System.IO.MemoryStream(Convert.FromBase64String(My.Settings.TerminalColorSchemeNames))
                CS = New GZipStream(Data, CompressionMode.Decompress)
                Dim resultList As List(Of ColorSchemeName)

                resultList = Serializer.Deserialize(Of List(Of ColorSchemeName))(CS)


                CS.Close()
                Data.Close()

                For Each SchemeName As ColorSchemeName In resultList
                    Core.Runtime.ColorSchemeNamesList.Add(SchemeName)
                Next
            Catch ex As Exception
                ' Any decoding failure is reported and falls back to the same five built-in names
                ' used when nothing is stored.
                Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, MSG_COLORSCHEMENAMES_ERROR & ex.Message, False)

                Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_1))
                Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_2))
                Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_3))
                Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_4))
                Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_5))
            End Try
        Else
            Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_1))
            Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_2))
            Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_3))
            Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_4))
            Core.Runtime.ColorSchemeNamesList.Add(New ColorSchemeName(COLORSCHEME_NAME_5))
        End If


        ' Schemes 0 and 1 are built in code, each with 22 entries at indices 0 to 21. Because
        ' insertion follows index order, Insert behaves like Add here. From index 8 on, the
        ' entries come in pairs with the same colour.
        Core.Runtime.ColorScheme0List = New BindingList(Of ColorRGB)
        Core.Runtime.ColorScheme1List = New BindingList(Of ColorRGB)

        Core.Runtime.ColorScheme0List.Insert(0, New ColorRGB(131, 148, 150))
        Core.Runtime.ColorScheme0List.Insert(1, New ColorRGB(196, 203, 204))
        Core.Runtime.ColorScheme0List.Insert(2, New ColorRGB(0, 28, 34))
        Core.Runtime.ColorScheme0List.Insert(3, New ColorRGB(0, 28, 34))
        Core.Runtime.ColorScheme0List.Insert(4, New ColorRGB(0, 43, 54))
        Core.Runtime.ColorScheme0List.Insert(5, New ColorRGB(238, 232, 213))
        Core.Runtime.ColorScheme0List.Insert(6, New ColorRGB(0, 28, 34))
        Core.Runtime.ColorScheme0List.Insert(7, New ColorRGB(0, 28, 34))
        Core.Runtime.ColorScheme0List.Insert(8, New ColorRGB(240, 77, 81))
        Core.Runtime.ColorScheme0List.Insert(9, New ColorRGB(240, 77, 81))
        Core.Runtime.ColorScheme0List.Insert(10, New ColorRGB(11, 176, 94))
        Core.Runtime.ColorScheme0List.Insert(11, New ColorRGB(11, 176, 94))
        Core.Runtime.ColorScheme0List.Insert(12, New ColorRGB(190, 192, 103))
        Core.Runtime.ColorScheme0List.Insert(13, New ColorRGB(190, 192, 103))
        Core.Runtime.ColorScheme0List.Insert(14, New ColorRGB(38, 139, 210))
        Core.Runtime.ColorScheme0List.Insert(15, New ColorRGB(38, 139, 210))
        Core.Runtime.ColorScheme0List.Insert(16, New ColorRGB(219, 91, 152))
        Core.Runtime.ColorScheme0List.Insert(17, New ColorRGB(219, 91, 152))
        Core.Runtime.ColorScheme0List.Insert(18, New ColorRGB(42, 161, 152))
        Core.Runtime.ColorScheme0List.Insert(19, New ColorRGB(42, 161, 152))
        Core.Runtime.ColorScheme0List.Insert(20, New ColorRGB(210, 210, 210))
        Core.Runtime.ColorScheme0List.Insert(21, New ColorRGB(210, 210, 210))

        Core.Runtime.ColorScheme1List.Insert(0, New ColorRGB(85, 85, 85))
        Core.Runtime.ColorScheme1List.Insert(1, New ColorRGB(15, 15, 15))
        Core.Runtime.ColorScheme1List.Insert(2, New ColorRGB(250, 250, 248))
        Core.Runtime.ColorScheme1List.Insert(3, New ColorRGB(255, 227, 221))
        Core.Runtime.ColorScheme1List.Insert(4, New ColorRGB(250, 250, 248))
        Core.Runtime.ColorScheme1List.Insert(5, New ColorRGB(85, 85, 85))
        Core.Runtime.ColorScheme1List.Insert(6, New ColorRGB(15, 15, 15))
        Core.Runtime.ColorScheme1List.Insert(7, New ColorRGB(50, 50, 50))
        Core.Runtime.ColorScheme1List.Insert(8, New ColorRGB(242, 98, 101))
        Core.Runtime.ColorScheme1List.Insert(9, New ColorRGB(242, 98, 101))
        Core.Runtime.ColorScheme1List.Insert(10, New ColorRGB(11, 176, 94))
        Core.Runtime.ColorScheme1List.Insert(11, New ColorRGB(11, 176, 94))
        Core.Runtime.ColorScheme1List.Insert(12, New ColorRGB(151, 153, 64))
        Core.Runtime.ColorScheme1List.Insert(13, New ColorRGB(151, 153, 64))
        Core.Runtime.ColorScheme1List.Insert(14, New ColorRGB(38, 139, 210))
        Core.Runtime.ColorScheme1List.Insert(15, New ColorRGB(38, 139, 210))
        Core.Runtime.ColorScheme1List.Insert(16, New ColorRGB(219, 91, 152))
        Core.Runtime.ColorScheme1List.Insert(17, New ColorRGB(219, 91, 152))
        Core.Runtime.ColorScheme1List.Insert(18, New ColorRGB(42, 161, 152))
        Core.Runtime.ColorScheme1List.Insert(19, New ColorRGB(42, 161, 152))
        Core.Runtime.ColorScheme1List.Insert(20, New ColorRGB(210, 210, 210))
        Core.Runtime.ColorScheme1List.Insert(21, New ColorRGB(210, 210, 210))

        ' Schemes 2 to 6 are read from stored data by deserialzeColor, and slots it leaves empty
        ' are filled further down.
        Core.Runtime.ColorScheme2List = New BindingList(Of ColorRGB)
        Core.Runtime.ColorScheme3List = New BindingList(Of ColorRGB)
        Core.Runtime.ColorScheme4List = New BindingList(Of ColorRGB)
        Core.Runtime.ColorScheme5List = New BindingList(Of ColorRGB)
        Core.Runtime.ColorScheme6List = New BindingList(Of ColorRGB)

        Misc.deserialzeColor(COLORSCHEME_2_DATA, Core.Runtime.ColorScheme2List, False)
        Misc.deserialzeColor(COLORSCHEME_3_DATA, Core.Runtime.ColorScheme3List, False)
        Misc.deserialzeColor(COLORSCHEME_4_DATA, Core.Runtime.ColorScheme4List, False)
        Misc.deserialzeColor(COLORSCHEME_5_DATA, Core.Runtime.ColorScheme5List, False)
        Misc.deserialzeColor(COLORSCHEME_6_DATA, Core.Runtime.ColorScheme6List, False)


        ' Seven tab-colour lists mirror the seven colour schemes. Lists 0 and 1 each get three
        ' fixed colours below, and lists 2 to 6 come from stored data.
        Core.Runtime.TabColor0List = New BindingList(Of ColorRGB)
        Core.Runtime.TabColor1List = New BindingList(Of ColorRGB)

        Core.Runtime.TabColor2List = New BindingList(Of ColorRGB)
        Core.Runtime.TabColor3List = New BindingList(Of ColorRGB)
        Core.Runtime.TabColor4List = New BindingList(Of ColorRGB)
        Core.Runtime.TabColor5List = New BindingList(Of ColorRGB)
        Core.Runtime.TabColor6List = New BindingList(Of ColorRGB)

        ' This fresh list stays current only if TerminalColorScheme is outside 0 to 6. Otherwise
        ' the Select below replaces it with a reference to one of the lists above, not a copy.
        Core.Runtime.TabColorCurrentList = New BindingList(Of ColorRGB)

        Dim scheme0 As New ColorRGB
        Dim scheme0A As New ColorRGB
        Dim scheme0B As New ColorRGB

        scheme0.Red = 131
        scheme0.Green = 148
        scheme0.Blue = 150
        scheme0A.Red = 0
        scheme0A.Green = 28
        scheme0A.Blue = 34
        scheme0B.Red = 73
        scheme0B.Green = 85
        scheme0B.Blue = 86


        Core.Runtime.TabColor0List.Add(scheme0)
        Core.Runtime.TabColor0List.Add(scheme0A)
        Core.Runtime.TabColor0List.Add(scheme0B)

        Dim scheme1 As New ColorRGB
        Dim scheme1A As New ColorRGB
        Dim scheme1B As New ColorRGB

        scheme1.Red = 85
        scheme1.Green = 85
        scheme1.Blue = 85
        scheme1A.Red = 250
        scheme1A.Green = 250
        scheme1A.Blue = 248
        scheme1B.Red = 220
        scheme1B.Green = 220
        scheme1B.Blue = 220

        Core.Runtime.TabColor1List.Add(scheme1)
        Core.Runtime.TabColor1List.Add(scheme1A)
        Core.Runtime.TabColor1List.Add(scheme1B)

        ' These reads run before the fill loops, so fillEmptySlot sees what was stored and only
        ' fills slots still empty afterwards.
        Misc.deserialzeColor(TABCOLOR_2_DATA, Core.Runtime.TabColor2List, True)
        Misc.deserialzeColor(TABCOLOR_3_DATA, Core.Runtime.TabColor3List, True)
        Misc.deserialzeColor(TABCOLOR_4_DATA, Core.Runtime.TabColor4List, True)
        Misc.deserialzeColor(TABCOLOR_5_DATA, Core.Runtime.TabColor5List, True)
        Misc.deserialzeColor(TABCOLOR_6_DATA, Core.Runtime.TabColor6List, True)

        ' A slot with no stored scheme yet (the settings hold none on a new install) starts as
        ' a copy of the dark preset, and its tab colours as the dark tab colours.
        For Each slot As BindingList(Of ColorRGB) In {Core.Runtime.ColorScheme2List, Core.Runtime.ColorScheme3List, Core.Runtime.ColorScheme4List, Core.Runtime.ColorScheme5List, Core.Runtime.ColorScheme6List}
            Misc.fillEmptySlot(slot, Core.Runtime.ColorScheme0List)
        Next
        For Each slot As BindingList(Of ColorRGB) In {Core.Runtime.TabColor2List, Core.Runtime.TabColor3List, Core.Runtime.TabColor4List, Core.Runtime.TabColor5List, Core.Runtime.TabColor6List}
            Misc.fillEmptySlot(slot, Core.Runtime.TabColor0List)
        Next

        ' The selected index picks both the scheme passed to saveColorSchemeToSession and the tab
        ' colours used. For example, value 3 uses ColorScheme3List and TabColor3List, which hold
        ' the scheme 0 fallback when nothing was stored. A value outside 0 to 6 saves no scheme.
        Select Case My.Settings.TerminalColorScheme
            Case 0
                saveColorSchemeToSession(Core.Runtime.ColorScheme0List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor0List
            Case 1
                saveColorSchemeToSession(Core.Runtime.ColorScheme1List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor1List
            Case 2
                saveColorSchemeToSession(Core.Runtime.ColorScheme2List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor2List
            Case 3
                saveColorSchemeToSession(Core.Runtime.ColorScheme3List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor3List
            Case 4
                saveColorSchemeToSession(Core.Runtime.ColorScheme4List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor4List
            Case 5
                saveColorSchemeToSession(Core.Runtime.ColorScheme5List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor5List
            Case 6
                saveColorSchemeToSession(Core.Runtime.ColorScheme6List)
                Core.Runtime.TabColorCurrentList = Core.Runtime.TabColor6List
        End Select


        ' 0 disables TCP keepalives and sets the interval to 0; 1 enables them with an interval of
        ' 30; any other value leaves both as stored.
        If My.Settings.TerminalSendTCPKeepalives = 0 Then
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_SENDTCPKEEPALIVE, 0)
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_TCPKEEPALIVEINTERVAL, 0)
        ElseIf My.Settings.TerminalSendTCPKeepalives = 1 Then
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_SENDTCPKEEPALIVE, 1)
            Core.Runtime.SessionConfig.SetParameter(CONNECTION_TCPKEEPALIVEINTERVAL, 30)
        End If

        ' The two parameters are set as opposites: value 0 shows the scrollbar without scroll
        ' buttons, and 1 does the reverse. Any other value changes neither.
        If My.Settings.TerminalScrollbarBehaviour = 0 Then
            Core.Runtime.SessionConfig.SetParameter(SHOW_SCROLLBAR, 1)
            Core.Runtime.SessionConfig.SetParameter(SHOW_SCROLLBUTTONS, 0)
        ElseIf My.Settings.TerminalScrollbarBehaviour = 1 Then
            Core.Runtime.SessionConfig.SetParameter(SHOW_SCROLLBAR, 0)
            Core.Runtime.SessionConfig.SetParameter(SHOW_SCROLLBUTTONS, 1)
        End If

        Core.Runtime.SessionConfig.SetParameter(C_XDISPLAYLOCATION, My.Settings.TerminalXDisplayLocation)

        ' One final Write persists all values set since the revision chain.
        Core.Runtime.SessionConfig.Write()
    End Sub


#End Region

#Region "Other Functions"

    ''' <summary>
    ''' A sel of -1 or less opens the search unconditionally. A sel of 0 or more is a shortcut
    ''' identifier, and it opens the search only if it matches My.Settings.ShortcutOpenSearch and
    ''' that setting is not 0. Example: with the setting at 3, sel 3 opens and sel 2 returns; with
    ''' the setting at 0, every sel of 0 or more returns.
    ''' </summary>
    Public Sub ActivateSearchForm(ByVal sel As Integer)
        If sel > -1 Then
            If My.Settings.ShortcutOpenSearch = 0 Or My.Settings.ShortcutOpenSearch <> sel Then
                Exit Sub
            End If
        End If


        ' With open connections the search targets the focused connection's window; when there are
        ' none, the Else branch opens the search without a connection.
        If Core.Runtime.IntFaceConList Is Nothing = False AndAlso Core.Runtime.IntFaceConList.Count > 0 Then
            Dim ConnectionWindow As WinSSHTerm.UI.Window.Connection = Core.Runtime.FocusedIntFaceCon.Protocol.ConnectionWindow

            ' If that window has no selected tab, nothing is shown and the method returns.
            If ConnectionWindow.TabController.SelectedTab IsNot Nothing Then
                Dim CIC As Core.ConnectionInterfaceControl
                CIC = TryCast(ConnectionWindow.TabController.SelectedTab.Tag, Core.ConnectionInterfaceControl)


                ' Cleared before showing, so a target left by an earlier search cannot trigger a
                ' switch. After Show returns, a value other than Nothing means the search window
                ' chose a connection to jump to.
                Core.Runtime.SearchSwitchToIfc = Nothing
                CIC.Protocol.AttachThread()
                CIC.Protocol.Focus()
                ' The flag brackets the Show call and is true only while that call runs.
                Me.searchFormIsActive = True
                Core.Runtime.Windows.Show(WindowType.Connection_Search,
                                          False, Nothing,
                                          CIC, False, False, 0, False, -1, SEARCH_WINDOW_KEY)
                Me.searchFormIsActive = False

                If Core.Runtime.SearchSwitchToIfc IsNot Nothing Then
                    Dim TmpIFace As Core.ConnectionInterfaceControl
                    TmpIFace = Core.Runtime.SearchSwitchToIfc
                    CIC.Protocol.AttachThread()
                    ' Finds the target's tab in its own window's tab controller by matching the
                    ' tag. If the target sits in a different window from the searched connection,
                    ' judged by window title, that controller is focused before the tab is
                    ' selected.
                    For Each Tab As Crownwood.Magic.Controls.TabPage In TmpIFace.Protocol.ConnectionWindow.TabController.TabPages
                        If TryCast(Tab.Tag, Core.ConnectionInterfaceControl).Equals(TmpIFace) Then
                            If CIC.Protocol.ConnectionWindow.Text <> TmpIFace.Protocol.ConnectionWindow.Text Then
                                TmpIFace.Protocol.ConnectionWindow.TabController.Focus()
                                TmpIFace.Protocol.ConnectionWindow.TabController.SelectedTab = Tab
                            Else
                                TmpIFace.Protocol.ConnectionWindow.TabController.SelectedTab = Tab
                            End If
                            Exit For
                        End If
                    Next
                    ' Focus then moves to the target: it becomes the focused connection, gets a
                    ' fresh access time and is activated.
                    CIC.Protocol.DetachThread()
                    Console.WriteLine(MSG_SEARCH_SWITCH_FROM & CIC.Info.Name)
                    Core.Runtime.setFocusedIntFaceCon(TmpIFace)
                    Core.Runtime.FocusedIntFaceCon.LastAccessTime = Now
                    ActivateConnection()
                End If

                ' The menu is rebuilt after every search on a selected tab, whether or not a
                ' switch happened.
                SetDynamicMenuStrip()

                Exit Sub
            End If
        Else
            ' No connection is passed, so the search window opens without a target connection.
            Core.Runtime.Windows.Show(WindowType.Connection_Search,
                                      False, Nothing,
                                      Nothing, False, False, 0, False, -1, SEARCH_WINDOW_KEY)

        End If
    End Sub


#End Region



End Class
