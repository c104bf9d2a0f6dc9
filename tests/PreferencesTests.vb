Imports System.Windows.Forms
Imports Microsoft.Win32
Imports WinSSHTerm.Core
Imports WinSSHTerm.Tools

''' <summary>
''' The preferences window and the helper programs it starts, through the program's own forms.
''' Under the test runner the program's folder is the runner's, so the tools are given by their
''' custom locations: the terminal client and key agent from Debian, the X server stand-in from
''' the program's build.
''' </summary>
Public Class PreferencesTests

    ''' <summary>
    ''' Resolved once from the test assembly's folder: four levels up, then down into the program's
    ''' Debug build output to the X server executable. The tests below point the preferences at this
    ''' file and look for a log named by appending ".args.log" to this path.
    ''' </summary>
    Private Shared ReadOnly XServerStandIn As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(PreferencesTests).Assembly.Location), "..", "..", "..", "..", "src", "bin", "Debug", "net48", "tools", "VcXsrv", "vcxsrv.exe"))

    ''' <summary>
    ''' The program's start: the main window, with its colour schemes and session defaults.
    ''' </summary>
    Public Sub New()
        ' xUnit builds a new instance for every test, so this start sequence runs before each one;
        ' the connections folder is created first because the key file that the next two calls set
        ' up lives there.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        ' Crypto is initialised before the key file is loaded, the same order StartTests and
        ' ToolsTests.InitCrypt use; StartTests shows LoadKeyFile creating the file when it is
        ' missing and reading its key back otherwise.
        AesCrypt.Init()
        Runtime.LoadKeyFile()
        ' The default form instance is reused across tests, so it is shown only if an earlier test
        ' has not already shown it; DoEvents then lets its load handling run before anything reads
        ' Runtime.
        Dim mainWindow As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        If Not mainWindow.Visible Then mainWindow.Show()
        Application.DoEvents()
        ' When the scheme list holds fewer than five names, the main window's private set-up
        ' method is run by reflection; if that method were renamed, GetMethod would return Nothing
        ' and every test in this class would fail here with a NullReferenceException.
        If Runtime.ColorSchemeNamesList.Count < 5 Then
            GetType(_MainForm).GetMethod("setDefaultSettingsAndApplyApplicationSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow, Nothing)
        End If
        ' These settings are written again before every test, so a test that changes them still
        ' hands the next one the custom terminal client path and the three tool checks turned off.
        With WinSSHTerm.My.Settings
            .TerminalCustomPuttyLocationEnabled = True
            .TerminalCustomPuttyLocation = "/usr/bin/putty"
            .CheckForWinSCP = False
            .CheckForXServer = False
            .CheckForPageant = False
            ' Favorites without a master password would stop OK with a warning.
            .ConnectionsSharedFileHiddenTemplVars = ""
        End With
    End Sub

    ''' <summary>
    ''' Opens a fresh preferences window without a modal loop so a test can set its controls
    ''' directly; DoEvents runs its load handling so the controls hold the stored settings before
    ''' the caller changes them. The caller closes it with OK or Cancel.
    ''' </summary>
    Private Shared Function OpenPreferences() As PreferencesForm
        Dim prefs As New PreferencesForm()
        prefs.Show()
        Application.DoEvents()
        Return prefs
    End Function

    ''' <summary>
    ''' Reads the command line from Linux's proc file, whose arguments are separated by NUL
    ''' characters; replacing them gives one string, so "pageant\0--debug\0/tmp/k.ppk\0" becomes
    ''' "pageant --debug /tmp/k.ppk " with a trailing space. Reading fails once the process has
    ''' exited and its proc entry is gone.
    ''' </summary>
    Private Shared Function CommandLineOf(proc As Process) As String
        Return File.ReadAllText("/proc/" & proc.Id & "/cmdline").Replace(ChrW(0), " ")
    End Function

    <Fact>
    Public Sub OkSavesEveryTabAndTheSessionAndReopenShowsIt()
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.tbTerminalFontsize.Text = "15"
        prefs.rbTerminalCurTypeUnderlineButton.Checked = True
        prefs.rbTerminalTerminalTypeLinux.Checked = True
        ' Both booleans are the inverse of the stored setting, so the asserts prove a change
        ' whatever earlier tests left behind.
        Dim checkConfig As Boolean = Not WinSSHTerm.My.Settings.CheckForConfigChangesOnExit
        prefs.cbxGeneralCheckConfigOnExit.Checked = checkConfig
        prefs.cbxClusterModeHideAfterOpen.Checked = Not WinSSHTerm.My.Settings.ClusterModeHideWindowAfterOpen
        ' Read back from the box rather than recomputed, so the expected value is exactly what OK
        ' will see.
        Dim hideAfterOpen As Boolean = prefs.cbxClusterModeHideAfterOpen.Checked
        prefs.tbxXServerArguments.Text = ":7 -multiwindow"
        ' Trace.Listeners is process-wide, so the listener is removed in Finally even when the
        ' click throws; otherwise later tests would keep writing into this buffer.
        Dim log As New StringWriter()
        Dim logListener As New TextWriterTraceListener(log)
        Trace.Listeners.Add(logListener)
        Try
            prefs.btnOk.PerformClick()
            Application.DoEvents()
        Finally
            Trace.Listeners.Remove(logListener)
        End Try
        ' The saved note is only logged, not shown.
        Assert.Contains(WinSSHTerm.My.Resources.MsgCfgSaved, log.ToString())

        ' The radio buttons are stored as numbers: the underline cursor as 1 and the Linux
        ' terminal type as 2.
        Assert.Equal(15, WinSSHTerm.My.Settings.TerminalFontSize)
        Assert.Equal(1, WinSSHTerm.My.Settings.TerminalCursorType)
        Assert.Equal(2, WinSSHTerm.My.Settings.TerminalTerminalType)
        Assert.Equal(checkConfig, WinSSHTerm.My.Settings.CheckForConfigChangesOnExit)
        Assert.Equal(hideAfterOpen, WinSSHTerm.My.Settings.ClusterModeHideWindowAfterOpen)
        ' The X server arguments are kept Base64-encoded in the settings, so they are decoded
        ' before comparing.
        Assert.Equal(":7 -multiwindow", Misc.FromBase64(WinSSHTerm.My.Settings.XServerArguments))
        ' OK also writes the font size into the program's session key under the current user, not
        ' only into the settings.
        Using session As RegistryKey = Registry.CurrentUser.OpenSubKey(Info.General.PuttySessionPath)
            Assert.Equal(15, CInt(session.GetValue(WinSSHTerm.My.Resources.SessionCfgTerminalFontSize)))
        End Using

        ' A second window must show the saved values, which proves they are read back on open and
        ' not left over in the first window.
        Dim again As PreferencesForm = OpenPreferences()
        Assert.Equal("15", again.tbTerminalFontsize.Text)
        Assert.True(again.rbTerminalCurTypeUnderlineButton.Checked)
        Assert.True(again.rbTerminalTerminalTypeLinux.Checked)
        Assert.Equal(hideAfterOpen, again.cbxClusterModeHideAfterOpen.Checked)
        Assert.Equal(":7 -multiwindow", again.tbxXServerArguments.Text)
        ' Cancel closes the second window without saving again.
        again.btnCancel.PerformClick()
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSettingsAsTheyWere()
        ' Known starting values, so the asserts do not depend on what earlier tests saved.
        WinSSHTerm.My.Settings.TerminalFontSize = 11
        WinSSHTerm.My.Settings.ConfirmCloseConnection = True
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.tbTerminalFontsize.Text = "21"
        ' This box is the one tied to ConfirmCloseConnection, as the assert below expects.
        prefs.cbxCloseWarnMultiple.Checked = False
        prefs.btnCancel.PerformClick()
        Application.DoEvents()
        Assert.Equal(11, WinSSHTerm.My.Settings.TerminalFontSize)
        Assert.True(WinSSHTerm.My.Settings.ConfirmCloseConnection)
        ' Cancel also hides the window.
        Assert.False(prefs.Visible)
    End Sub

    <Fact>
    Public Sub KeyAgentStartsWithItsKeysAndArgumentsAndStops()
        Dim keyFile As String = Path.Combine(Path.GetTempPath(), "h7-agent-test.ppk")
        ' Deleted first so the existence check proves this run's key generator wrote the file; the
        ' passphrase is read from /dev/null, which gives an unencrypted key.
        File.Delete(keyFile)
        Dim gen As Process = Process.Start(New ProcessStartInfo("/usr/bin/puttygen", "-t ed25519 -o " & keyFile & " --new-passphrase /dev/null") With {.UseShellExecute = False})
        ' If the generator takes longer than ten seconds the wait returns false, and the file
        ' check below is what fails.
        gen.WaitForExit(10000)
        Assert.True(File.Exists(keyFile))

        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.cbxPageantCustomLocationEnabled.Checked = True
        prefs.tbxPageantCustomLocation.Text = "/usr/bin/pageant"
        ' The setting is changed directly as well as through the box, before the start button is
        ' clicked; the end of the test turns it off again.
        WinSSHTerm.My.Settings.PageantCustomLocationEnabled = True
        ' Cleared first so the generated key is the only one the agent is given.
        prefs.dgvPageantPrivKeys.Rows.Clear()
        prefs.dgvPageantPrivKeys.Rows.Add(keyFile)
        prefs.cboPageantAppendCustomParamsEnabled.Checked = True
        prefs.txtboxPageantCustomParams.Text = "--debug"
        prefs.TabControl1.SelectedTab = prefs.TabPage1
        Application.DoEvents()
        prefs.btnPageantStart.PerformClick()
        Dim ours As Process = Nothing
        ' Polls every 100 ms for about five seconds (51 passes, 0 to 5000). The agent is picked by
        ' its command line holding this key's path, so any other agent running in the session is
        ' ignored.
        For waited As Integer = 0 To 5000 Step 100
            ours = Misc.getProcsOfCurrentSessionByName("pageant").FirstOrDefault(Function(p) CommandLineOf(p).Contains(keyFile))
            If ours IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(ours)
        ' The custom parameters are appended because cboPageantAppendCustomParamsEnabled was
        ' checked.
        Assert.Contains("--debug", CommandLineOf(ours))

        prefs.btnPageantStop.PerformClick()
        ' Stop must end exactly the process found above within five seconds.
        Assert.True(ours.WaitForExit(5000))
        prefs.btnCancel.PerformClick()
        ' Main windows shown by later tests would start the agent again from the saved location.
        WinSSHTerm.My.Settings.PageantCustomLocationEnabled = False
    End Sub

    <Fact>
    Public Sub XServerStartsWithTheDisplayAndArgumentsAndStops()
        ' The log sits beside the executable; deleting it before the start below makes its later
        ' presence mark this run.
        Dim logFile As String = XServerStandIn & ".args.log"
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.cbxXServerVcxsrvCustomLocationEnabled.Checked = True
        prefs.tbxXServerVcxsrvCustomLocation.Text = XServerStandIn
        ' With the terminal's display location used, the display ":9" is put before the arguments,
        ' giving ":9 -multiwindow -clipboard".
        prefs.tbTerminalXDisplayLocation.Text = ":9"
        prefs.cbxXServerUseXDisplayLocationFromTerminal.Checked = True
        prefs.tbxXServerArguments.Text = "-multiwindow -clipboard"
        prefs.TabControl1.SelectedTab = prefs.tpXServer
        Application.DoEvents()
        ' One started with the main window (automatic start) would keep this start from running.
        Dim running As List(Of Process) = Misc.getProcsOfCurrentSessionByName("vcxsrv")
        WinSSHTerm.My.Forms._MainForm.stopXServer()
        ' Every X server process found before the stop must exit; with an empty list Assert.All
        ' passes at once.
        Assert.All(running, Sub(p) Assert.True(p.WaitForExit(5000)))
        File.Delete(logFile)
        prefs.btnXServerStart.PerformClick()
        Dim waited As Integer = 0
        ' Waits up to five seconds in 100 ms steps; on a timeout ReadAllText below throws because
        ' the file is missing.
        While Not File.Exists(logFile) AndAlso waited < 5000
            Threading.Thread.Sleep(100) : waited += 100
        End While
        Assert.Contains(":9 -multiwindow -clipboard", File.ReadAllText(logFile))

        ' Single fails if none or more than one X server is running, which also checks the earlier
        ' stop.
        Dim standIn As Process = Misc.getProcsOfCurrentSessionByName("vcxsrv").Single()
        prefs.btnXServerStop.PerformClick()
        Assert.True(standIn.WaitForExit(5000))
        prefs.btnCancel.PerformClick()
        ' Turned off after Cancel in the same way as the key agent's setting in the test above.
        WinSSHTerm.My.Settings.XServerCustomVcxsrvLocationEnabled = False
    End Sub

    <Fact>
    Public Sub XServerStopAndStartCanFollowEachOtherInOneWindow()
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.cbxXServerVcxsrvCustomLocationEnabled.Checked = True
        prefs.tbxXServerVcxsrvCustomLocation.Text = XServerStandIn
        prefs.TabControl1.SelectedTab = prefs.tpXServer
        Application.DoEvents()
        ' Stopped once up front, for the same reason as in the test above.
        WinSSHTerm.My.Forms._MainForm.stopXServer()
        ' Ten rounds check that the buttons switch right after each click: Stop is enabled as soon
        ' as Start returns, and Start again as soon as Stop returns, without waiting for the
        ' process.
        For i As Integer = 1 To 10
            File.Delete(XServerStandIn & ".args.log")
            prefs.btnXServerStart.PerformClick()
            Assert.True(prefs.btnXServerStop.Enabled, "Stop after start " & i)
            ' Stopped once it is up (it writes its arguments then).
            Dim waited As Integer = 0
            ' Waits in 50 ms steps for at most five seconds; the loop goes on to Stop even if the
            ' log never appears.
            While Not File.Exists(XServerStandIn & ".args.log") AndAlso waited < 5000
                Threading.Thread.Sleep(50) : waited += 50
            End While
            prefs.btnXServerStop.PerformClick()
            Assert.True(prefs.btnXServerStart.Enabled, "Start after stop " & i)
        Next
        prefs.btnCancel.PerformClick()
        WinSSHTerm.My.Settings.XServerCustomVcxsrvLocationEnabled = False
    End Sub

    <Fact>
    Public Sub ChosenColourSchemeLandsInTheSessionUnderPuttysNames()
        ' A dark tab layout already set: OK asks nothing about it.
        WinSSHTerm.My.Settings.GeneralUseDarkTabLayout = True
        Dim prefs As PreferencesForm = OpenPreferences()
        ' Index 1 of the window's list is expected to land as Runtime.ColorScheme1List.
        prefs.lbxTerminalColorSchemes.SelectedIndex = 1
        prefs.btnOk.PerformClick()
        Application.DoEvents()
        Using session As RegistryKey = Registry.CurrentUser.OpenSubKey(Info.General.PuttySessionPath)
            ' Entry 21 is the last of the 22 session colours; its red, green and blue are joined
            ' with commas, so 10, 20, 30 would be stored as "10,20,30".
            Dim last As ColorRGB = Runtime.ColorScheme1List(21)
            Assert.Equal(last.Red & "," & last.Green & "," & last.Blue, CStr(session.GetValue("Colour21")))
        End Using
    End Sub

    <Fact>
    Public Sub SchemeZeroNewlyPickedOffersTheLightTabLayoutAndYesTurnsTheDarkOneOff()
        ' Starting from scheme 1 makes picking 0 a new choice, which is what makes OK ask.
        WinSSHTerm.My.Settings.TerminalColorScheme = 1
        WinSSHTerm.My.Settings.GeneralUseDarkTabLayout = True
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.lbxTerminalColorSchemes.SelectedIndex = 0
        ' The box is answered with its Yes button; the texts it showed are returned for the check
        ' below.
        Dim shown As String = AnsweringMessageBoxes(Sub() prefs.btnOk.PerformClick(), "Yes")
        Assert.Contains(WinSSHTerm.My.Resources.NoteLightLayout, shown)
        Assert.False(WinSSHTerm.My.Settings.GeneralUseDarkTabLayout)
    End Sub

    <Fact>
    Public Sub UneditedSchemeSlotGoesToTheSessionAsTheDarkPreset()
        ' A fresh config: slot 2 (Default) holds no stored scheme when the program starts.
        WinSSHTerm.My.Settings.TerminalColorScheme2 = ""
        WinSSHTerm.My.Settings.TerminalTabColors2 = ""
        WinSSHTerm.My.Settings.GeneralUseDarkTabLayout = True
        ' The main window's private set-up is run again by reflection so it sees the emptied slot,
        ' as it would at a fresh start.
        GetType(_MainForm).GetMethod("setDefaultSettingsAndApplyApplicationSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(WinSSHTerm.My.MyProject.Forms._MainForm, Nothing)
        Dim prefs As PreferencesForm = OpenPreferences()
        prefs.lbxTerminalColorSchemes.SelectedIndex = 2
        prefs.btnOk.PerformClick()
        Application.DoEvents()
        Using session As RegistryKey = Registry.CurrentUser.OpenSubKey(Info.General.PuttySessionPath)
            ' All 22 session colours, Colour0 to Colour21, must equal the preset held in
            ' ColorScheme0List.
            For id = 0 To 21
                Dim preset As ColorRGB = Runtime.ColorScheme0List(id)
                Assert.Equal(preset.Red & "," & preset.Green & "," & preset.Blue, CStr(session.GetValue("Colour" & id)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ColourSchemeEditedAfterAPresetIsSavedAndReadBackAtStart()
        Dim editor As New PreferencesColorSchemesForm()
        editor.Show()
        Application.DoEvents()
        ' Row 1 of the editor's list is expected to be stored in ColorScheme3List, as the asserts
        ' below check.
        editor.lbxColorSchemes.SelectedIndex = 1
        Application.DoEvents()
        editor.btnSetDarkScheme.PerformClick()
        ' Column 2 of row 0 holds the red value of the first colour, which the assert on
        ' ColorScheme3List(0).Red reads back.
        editor.dgvColorSchemeColors(2, 0).Value = 17
        ' Switching away and back reloads the grid from the edited scheme, so the row count shows
        ' the edit survived the switch with all 22 colours.
        editor.lbxColorSchemes.SelectedIndex = 0
        editor.lbxColorSchemes.SelectedIndex = 1
        Application.DoEvents()
        Assert.Equal(22, editor.dgvColorSchemeColors.Rows.Count)
        ' Recorded so the test can show that OK in the editor leaves this unrelated setting alone.
        Dim copyPaste As Integer = WinSSHTerm.My.Settings.TerminalCopyPaste
        editor.btnOk.PerformClick()

        Assert.Equal(17, Runtime.ColorScheme3List(0).Red)
        ' Colours not edited keep the dark preset's values, here the green of entry 1.
        Assert.Equal(Runtime.ColorScheme0List(1).Green, Runtime.ColorScheme3List(1).Green)
        Assert.Equal(copyPaste, WinSSHTerm.My.Settings.TerminalCopyPaste)
        Dim readBack As New System.ComponentModel.BindingList(Of ColorRGB)
        ' The stored setting must parse back to 22 colours with the edited red, so the edit
        ' reaches what is read at start, not only the in-memory list.
        Misc.deserialzeColor(WinSSHTerm.My.Settings.TerminalColorScheme3, readBack, False)
        Assert.Equal(22, readBack.Count)
        Assert.Equal(17, readBack(0).Red)
    End Sub

    <Fact>
    Public Sub HostCaRecordInTheRegistryIsListedAndLoaded()
        Dim recordPath As String = Info.General.PuttyRegistrySshHostCAsBasePath & "h7-test-ca"
        ' The record's value names are hidden strings, so here they are all the one unnamed
        ' value: a DWORD 1 reads back as the key, the expression and the three hash flags.
        Using record As RegistryKey = Registry.CurrentUser.CreateSubKey(recordPath)
            record.SetValue("", 1, RegistryValueKind.DWord)
        End Using
        ' Finally removes the record even when an assert fails; DeleteSubKeyTree with False does
        ' not throw when the key is already gone.
        Try
            Using hostCas As New PreferencesConfigureHostCasForm()
                hostCas.Show()
                Application.DoEvents()
                ' The record's subkey name is listed as the item, so selecting by that string
                ' works only if the window listed it.
                hostCas.lbxHostCas.SelectedItem = "h7-test-ca"
                Assert.Equal("h7-test-ca", CStr(hostCas.lbxHostCas.SelectedItem))
                hostCas.btnLoad.PerformClick()
                Assert.Equal("h7-test-ca", hostCas.tbxRecordName.Text)
                ' The one DWORD 1 reads back as "1" in the text boxes and as a checked hash box.
                Assert.Equal("1", hostCas.tbxPublicKey.Text)
                Assert.Equal("1", hostCas.tbxExpression.Text)
                Assert.True(hostCas.cbxSha1.Checked)
                hostCas.btnClose.PerformClick()
            End Using
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(recordPath, False)
        End Try
    End Sub

    <Fact>
    Public Sub OkKeepsTheOldFontSizeForABlankOneAndForcesPlinkBelowTheProxyVersion()
        WinSSHTerm.My.Settings.TerminalFontSize = 12
        Dim prefs As PreferencesForm = OpenPreferences()
        ' Whitespace only, which OK treats as blank and so keeps the stored 12.
        prefs.tbTerminalFontsize.Text = "  "
        ' Chosen so that OK has to decide whether the terminal client is new enough for the proxy
        ' mode.
        prefs.rbTerminalJumpServerModeUseSSHProxy.Checked = True
        prefs.btnOk.PerformClick()
        Application.DoEvents()
        Assert.Equal(12, WinSSHTerm.My.Settings.TerminalFontSize)
        ' Debian's terminal client carries no Windows version resource, so it counts as older
        ' than 0.77 and the jump server falls back to plink.
        Assert.False(Runtime.PuttyVersionIsGreaterOrEqual_0_77)
        ' Mode 1 is what OK stores instead of the chosen proxy mode.
        Assert.Equal(1, WinSSHTerm.My.Settings.TerminalJumpServerMode)
    End Sub

    <Fact>
    Public Sub SharedFileDownloadOptionsAreSavedOnCloseWithTheAuthPasswordEncrypted()
        ' Using disposes the window after Button1, which is where the asserts show the options are
        ' saved.
        Using options As New PreferencesSharedConsDlOptsForm()
            options.Show()
            Application.DoEvents()
            options.cbxEnableHttpBasicAuth.Checked = True
            options.tbxHttpBasicAuthUser.Text = "h7user"
            ' Surrounding spaces are trimmed before saving: the reopened box shows "s3cret".
            options.tbxHttpBasicAuthPassword.Text = " s3cret "
            options.Button1.PerformClick()
        End Using
        Assert.True(WinSSHTerm.My.Settings.ConnectionsWebRequestEnableHttpBasicAuth)
        Assert.Equal("h7user", WinSSHTerm.My.Settings.ConnectionWebRequestHttpBasicAuthUser)
        ' The stored password differs from the plain text because it is kept encrypted.
        Assert.NotEqual("s3cret", WinSSHTerm.My.Settings.ConnectionWebRequestHttpBasicAuthPassword)
        ' The values are loaded when the window is constructed; it is never shown here.
        Using reopened As New PreferencesSharedConsDlOptsForm()
            Assert.Equal("s3cret", reopened.tbxHttpBasicAuthPassword.Text)
            ' The user box is enabled because HTTP basic auth was saved as on.
            Assert.True(reopened.tbxHttpBasicAuthUser.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ResetTerminalSettingsFlagsTheProgramsSessionForAResetAtTheNextStart()
        ' Kept to check that the reset leaves the session name unchanged.
        Dim ownSession As String = Info.General.PuttySessionName
        Dim prefs As PreferencesForm = OpenPreferences()
        ' Answers the confirmation with its default (OK) button once it shows.
        Using answer As New Timer With {.Interval = 200}
            ' The confirmation runs its own modal loop, which still fires this WinForms timer. The
            ' first modal form other than the preferences window that has an accept button is
            ' taken as the confirmation; the timer stops before clicking so it cannot answer a
            ' second box.
            AddHandler answer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms
                                            If open IsNot prefs AndAlso open.Modal AndAlso open.AcceptButton IsNot Nothing Then
                                                answer.Stop()
                                                CType(open.AcceptButton, Button).PerformClick()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            answer.Start()
            prefs.btnTerminalResetSettings.PerformClick()
        End Using
        ' Opened writable so the flag can be removed after the check; left in place, the flag
        ' would stay set for later starts.
        Using session As RegistryKey = Registry.CurrentUser.OpenSubKey(Info.General.staticPuttySessionPath, True)
            Assert.Equal(1, CInt(session.GetValue(ConnCollSync.cConnCollWinSSHTerm)))
            session.DeleteValue(ConnCollSync.cConnCollWinSSHTerm, False)
        End Using
        ' The reset only sets the flag; the program's session name stays as it was.
        Assert.Equal(ownSession, Info.General.PuttySessionName)
        prefs.btnCancel.PerformClick()
    End Sub

End Class
