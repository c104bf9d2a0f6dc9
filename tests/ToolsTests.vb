Imports System.Reflection
Imports System.Windows.Forms
Imports WinSSHTerm.Core
Imports WinSSHTerm.Tools

''' <summary>
''' Convert key, WSL starter, template variables, update check.
''' </summary>
Public Class ToolsTests

    ''' <summary>
    ''' The same settings object My.Settings returns, under a shorter name.
    ''' </summary>
    Private Shared ReadOnly Settings As WinSSHTerm.My.MySettings = WinSSHTerm.My.MySettings.Default

    ''' <summary>
    ''' Shows a dialog modally, as the program does, and runs steps inside its modal loop; the
    ''' steps end by closing it.
    ''' </summary>
    Private Shared Sub RunModal(f As Form, steps As Action)
        ' The timer fires once from inside ShowDialog's modal loop and is stopped before the steps
        ' run, so they never run twice; if the steps do not close the form, ShowDialog never
        ' returns.
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   steps()
                               End Sub
        timer.Start()
        f.ShowDialog()
    End Sub

    Private Shared Sub InitCrypt()
        ' Same order as the PreferencesTests constructor: folder, then crypto, then the key file,
        ' which the encrypted settings in the WSL and template tests need.
        Directory.CreateDirectory(Info.Connections.DefaultConnectionsPath)
        AesCrypt.Init()
        Runtime.LoadKeyFile()
    End Sub

    Private Shared Function GetField(Of T)(o As Object, name As String) As T
        ' Reads a private instance field by name; an unknown name makes GetField return Nothing
        ' and GetValue throw. A field holding Nothing yields Nothing, which the missing-tool test
        ' relies on.
        Return CType(o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o), T)
    End Function

    Private Shared Function Run(file As String, args As String) As String
        ' Standard output is read to its end before WaitForExit, so a child filling the pipe
        ' cannot block; standard error is not redirected.
        Dim psi As New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

    Private Shared Function TempDir() As String
        ' The GUID in the "N" format is 32 hex digits with no dashes, giving each call its own
        ' folder; the folders are left behind.
        Dim d As String = Path.Combine(Path.GetTempPath(), "h8tools-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' A file-transfer client's folder with Debian's key generator beside its exe, where the
    ''' convert-key window looks for it; returns the exe's path.
    ''' </summary>
    Private Shared Function WinscpWithKeyGenerator() As String
        Dim dir As String = TempDir()
        ' An empty file is enough for the exe path; only its folder matters for finding the key
        ' generator.
        File.WriteAllText(Path.Combine(dir, "WinSCP.exe"), "")
        ' The key generator is a symbolic link named puttygen.exe in that folder; WaitForExit
        ' makes sure the link exists before the path is returned.
        Process.Start("ln", "-s /usr/bin/puttygen " & Path.Combine(dir, "puttygen.exe")).WaitForExit()
        Return Path.Combine(dir, "WinSCP.exe")
    End Function

    Private Shared Sub Pump(until As Func(Of Boolean), Optional seconds As Integer = 10)
        ' Runs the message loop in 20 ms steps until the condition holds or the time is up; a
        ' timeout is silent, so callers assert afterwards.
        Dim stopAt As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not until() AndAlso DateTime.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

#Region "Convert key"
    ''' <summary>
    ''' Makes an ssh-keygen key commented "orig" at inKey and converts it to outKey through the
    ''' convert-key window, with boxComment in its comment box and the key generator beside a
    ''' file-transfer client's exe; returns the key generator's process once it has written.
    ''' </summary>
    Private Shared Function ConvertSshKeygenKey(inKey As String, outKey As String, boxComment As String) As Process
        ' Empty passphrase and comment "orig"; the path is quoted because callers pass names with
        ' spaces, such as "id test".
        Run("ssh-keygen", "-q -t ed25519 -N """" -C orig -f """ & inKey & """")
        Using f As New ConvertKeyForm()
            f.Show()
            f.tbxInputKey.Text = inKey
            f.tbxOutputKey.Text = outKey
            f.tbxKeyComment.Text = boxComment
            f.cbxChangePassphrase.Checked = False
            f.cbxEnableCustomWinSCPPath.Checked = True
            f.tbxCustomWinSCPPath.Text = WinscpWithKeyGenerator()
            f.btnConvertKey.PerformClick()
            ' The key generator's process is read from the window's private field right after the
            ' click and waited for until it exits and the output file exists.
            Dim p As Process = GetField(Of Process)(f, "pProcess")
            Pump(Function() p.HasExited AndAlso File.Exists(outKey))
            f.Close()
            Return p
        End Using
    End Function

    <Fact>
    Public Sub ConvertKey_RunsTheKeyGeneratorOnAnSshKeygenKey()
        Dim dir As String = TempDir()
        Dim inKey As String = Path.Combine(dir, "id test")
        Dim outKey As String = Path.Combine(dir, "out.key")
        Dim p As Process = ConvertSshKeygenKey(inKey, outKey, "converted key")
        ' Both paths are quoted and the comment follows -C in quotes with a trailing space, so for
        ' "converted key" the string ends in -C "converted key" and a space.
        Assert.Equal("""" & inKey & """ -o """ & outKey & """ -C ""converted key"" ", p.StartInfo.Arguments)
        Dim written As String() = File.ReadAllLines(outKey)
        ' The first line is the key generator's format-3 header for an ed25519 key.
        Assert.Equal("PuTTY-User-Key-File-3: ssh-ed25519", written(0))
        Assert.Contains("Comment: converted key", written)
        ' The comment typed in the box is also kept in the settings.
        Assert.Equal("converted key", Settings.ConvertKeyKeyComment)
    End Sub

    <Fact>
    Public Sub ConvertKey_EmptyCommentBoxKeepsTheKeysComment()
        Dim dir As String = TempDir()
        Dim outKey As String = Path.Combine(dir, "k.ppk")
        ' An empty box leaves the ssh-keygen comment "orig" in the converted key.
        ConvertSshKeygenKey(Path.Combine(dir, "k"), outKey, "")
        Assert.Contains("Comment: orig", File.ReadAllLines(outKey))
    End Sub

    <Fact>
    Public Sub ConvertKey_PassphrasePromptIsAnsweredThroughSend()
        Dim dir As String = TempDir()
        Dim inKey As String = Path.Combine(dir, "k")
        Dim outKey As String = Path.Combine(dir, "k.ppk")
        ' This key has a passphrase, so the key generator prompts for it.
        Run("ssh-keygen", "-q -t ed25519 -N secretpass -C orig -f """ & inKey & """")
        Using f As New ConvertKeyForm()
            f.Show()
            f.tbxInputKey.Text = inKey
            f.tbxOutputKey.Text = outKey
            f.cbxEnableCustomWinSCPPath.Checked = True
            f.tbxCustomWinSCPPath.Text = WinscpWithKeyGenerator()
            f.btnConvertKey.PerformClick()
            ' Waits at most five seconds for the prompt to reach the output box before typing the
            ' answer.
            Pump(Function() f.tbxOutput.Text.Contains("passphrase"), 5)
            Assert.Contains("passphrase", f.tbxOutput.Text)
            f.tbxSendString.Text = "secretpass"
            ' Send passes the typed text to the running key generator, which then finishes with
            ' exit code 0.
            f.btnSend.PerformClick()
            Dim p As Process = GetField(Of Process)(f, "pProcess")
            Pump(Function() p.HasExited AndAlso File.Exists(outKey))
            Assert.Equal(0, p.ExitCode)
            Assert.Contains("Comment: ", File.ReadAllText(outKey))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ConvertKey_MissingToolIsReportedAndNothingRuns()
        Using f As New ConvertKeyForm()
            f.Show()
            f.tbxInputKey.Text = "/nonexistent/key"
            f.cbxEnableCustomWinSCPPath.Checked = True
            f.tbxCustomWinSCPPath.Text = "/nonexistent/WinSCP.exe"
            ' The path searched is the custom exe's folder joined with a backslash:
            ' "/nonexistent/WinSCP.exe" gives "/nonexistent\puttygen.exe".
            Dim shown As String = AnsweringMessageBoxes(Sub() f.btnConvertKey.PerformClick())
            Assert.Contains("Searched in: /nonexistent\puttygen.exe", shown)
            ' No process is started, so the private field stays Nothing.
            Assert.Null(GetField(Of Process)(f, "pProcess"))
            ' A blank custom path switches the custom path off when the settings are kept.
            f.tbxCustomWinSCPPath.Text = " "
            f.Close()
        End Using
        Assert.False(Settings.ConvertKeyCustomPathWinSCPBinaryEnabled)
    End Sub

    <Fact>
    Public Sub ConvertKey_MissingKeyShowsTheKeyGeneratorsError()
        Using f As New ConvertKeyForm()
            f.Show()
            f.tbxInputKey.Text = "/nonexistent/key"
            f.tbxOutputKey.Text = Path.Combine(TempDir(), "out.key")
            f.cbxEnableCustomWinSCPPath.Checked = True
            f.tbxCustomWinSCPPath.Text = WinscpWithKeyGenerator()
            f.btnConvertKey.PerformClick()
            ' Here the key generator does start; its error, naming the missing path, is shown in
            ' the output box.
            Pump(Function() f.tbxOutput.Text.Contains("nonexistent"), 5)
            Assert.Contains("/nonexistent/key", f.tbxOutput.Text)
            f.Close()
        End Using
    End Sub
#End Region

#Region "WSL starter"
    ''' <summary>
    ''' Two rows: "Debian" enabled and "Off" disabled, so exactly one entry counts as enabled.
    ''' </summary>
    Private Const ValidConfig As String =
        "<DocumentElement xmlns=""http://tempuri.org/WinSSHTerm.xsd""><Row><RegisterShellActionName>Debian</RegisterShellActionName>" &
        "<ActionSection><Enabled>true</Enabled></ActionSection><TrayOptionsSection><ShowSystrayIcon>false</ShowSystrayIcon></TrayOptionsSection>" &
        "<TerminalSection><OpenPuttyTTYAutomatically>true</OpenPuttyTTYAutomatically><AppendToPuttyCommand /></TerminalSection></Row>" &
        "<Row><RegisterShellActionName>Off</RegisterShellActionName><ActionSection><Enabled>false</Enabled></ActionSection>" &
        "<TrayOptionsSection><ShowSystrayIcon>false</ShowSystrayIcon></TrayOptionsSection>" &
        "<TerminalSection><OpenPuttyTTYAutomatically>false</OpenPuttyTTYAutomatically><AppendToPuttyCommand /></TerminalSection></Row></DocumentElement>"

    <Fact>
    Public Sub Wsl_ConfigurationIsValidatedSavedAndReadBack()
        InitCrypt()
        Settings.WslStarterXml = ""
        Settings.WslStarterAutostart = False
        Dim f As WslStarterForm = Nothing
        ' Construction is wrapped so any message box shown while the stored configuration is empty
        ' is answered with OK.
        AnsweringMessageBoxes(Sub() f = New WslStarterForm())
        f.Show()
        f.tbxOutput.Text = ValidConfig
        f.tbxListenAddress.Text = "127.0.0.1"
        f.tbxPort.Text = "2299"
        f.tbxUsername.Text = "wsluser"
        f.tbxPassword.Text = "wslpass"
        Dim shown As String = AnsweringMessageBoxes(Sub() f.btnValidateXml.PerformClick())
        Assert.Contains(WinSSHTerm.My.MlangStr.WslstarterFormValidXml, shown)
        ' Validation also rewrites the box's text with line breaks; that text is kept to compare
        ' after the reload.
        Dim pretty As String = f.tbxOutput.Text
        Assert.Contains(Environment.NewLine, pretty)
        f.btnClose.PerformClick()
        ' Save then Reload sends the values through the settings store, so the next window reads
        ' stored data rather than memory.
        Settings.Save()
        Settings.Reload()

        ' The password is stored encrypted and decrypted into the box when a window is
        ' constructed.
        Assert.NotEqual("wslpass", Settings.WslStarterPassword)
        Using g As New WslStarterForm()
            Assert.Equal(pretty, g.tbxOutput.Text)
            Assert.Equal("2299", g.tbxPort.Text)
            Assert.Equal("wslpass", g.tbxPassword.Text)
        End Using
        ' Only the enabled row's name comes back from the stored configuration.
        Assert.Equal(New List(Of String) From {"Debian"}, WslStarterFormRunner.getEnabledEntries(WslStarterFormRunner.loadStoredXml()))
    End Sub

    <Fact>
    Public Sub Wsl_RunStartsWslForEachEnabledEntry()
        InitCrypt()
        ' The program's Debug build folder, which must hold a wsl.exe; its arguments log is
        ' deleted so only this run's log is found.
        Dim standIn As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ToolsTests).Assembly.Location), "..", "..", "..", "..", "src", "bin", "Debug", "net48"))
        Assert.True(File.Exists(Path.Combine(standIn, "wsl.exe")))
        File.Delete(Path.Combine(standIn, "wsl.exe.args.log"))
        Using f As New WslStarterForm()
            f.Show()
            f.tbxOutput.Text = ValidConfig
            ' Stored with autostart off; closing saves the configuration the runner below reads.
            f.cbxRunOnStartup.Checked = False
            f.btnClose.PerformClick()
        End Using
        Dim previous As String = Environment.CurrentDirectory
        ' Switched to the build folder for the runner, then restored in Finally so later tests
        ' keep their working folder.
        Environment.CurrentDirectory = standIn
        Try
            Using r As New WslStarterFormRunner(1)
                r.Show()
                Pump(Function() r.tbxOutput.Text.Length > 0, 5)
                Dim line As String = r.tbxOutput.Text.Trim()
                Assert.StartsWith("Debian: wsl.exe " & Info.WSL.Setup1_2 & " (", line)
                ' Exactly one non-empty output line, because only one entry is enabled.
                Assert.Single(r.tbxOutput.Lines.Where(Function(l) l.Length > 0))
                ' The process id is the number in the last parentheses: a line ending "(4321)"
                ' gives 4321; that process is killed once it has written its arguments.
                Dim pid As Integer = CInt(line.Substring(line.LastIndexOf("("c) + 1).TrimEnd(")"c))
                Pump(Function() File.Exists(Path.Combine(standIn, "wsl.exe.args.log")), 10)
                Process.GetProcessById(pid).Kill()
            End Using
        Finally
            Environment.CurrentDirectory = previous
        End Try
        Assert.Contains(Info.WSL.Setup1_2, File.ReadAllText(Path.Combine(standIn, "wsl.exe.args.log")))
    End Sub

    <Fact>
    Public Sub Wsl_InvalidXmlKeepsTheWindowOpenWithAutostartAndCancelKeepsTheStoredConfiguration()
        InitCrypt()
        Using f As New WslStarterForm()
            f.Show()
            f.tbxOutput.Text = ValidConfig
            ' Saved with autostart on; the next window is then closed holding invalid XML.
            f.cbxRunOnStartup.Checked = True
            f.btnClose.PerformClick()
        End Using
        Dim stored As String = Settings.WslStarterXml
        Using f As New WslStarterForm()
            f.Show()
            ' A row with no sections fails validation.
            f.tbxOutput.Text = "<DocumentElement xmlns=""http://tempuri.org/WinSSHTerm.xsd""><Row /></DocumentElement>"
            ' Closing with invalid XML shows the invalid message and the window stays visible.
            Dim shown As String = AnsweringMessageBoxes(Sub() f.Close())
            Assert.Contains(WinSSHTerm.My.MlangStr.WslstarterFormInvalidXml, shown)
            Assert.True(f.Visible)
            f.btnCancel.PerformClick()
            Assert.False(f.Visible)
        End Using
        ' Cancel kept the configuration stored before the invalid edit.
        Assert.Equal(stored, Settings.WslStarterXml)
        ' Autostart is turned off again for later tests.
        Settings.WslStarterAutostart = False
    End Sub

    <Fact>
    Public Sub Wsl_ConnectionToTheStartersAddressAndPortIsAWslConnection()
        Settings.WslStarterListenAddress = "localhost"
        Settings.WslStarterPort = "2222"
        ' The host name matches the starter's address without regard to case, and an empty port is
        ' accepted.
        Dim ci As New ConnectionInfo() With {.Hostname = "LOCALHOST", .Port = ""}
        Assert.True(Misc.checkIfIsWslConnection(ci, False))
        ' A different port or a different host each make it not a WSL connection.
        ci.Port = "22"
        Assert.False(Misc.checkIfIsWslConnection(ci, False))
        ci.Hostname = "otherhost"
        ci.Port = "2222"
        Assert.False(Misc.checkIfIsWslConnection(ci, False))
    End Sub
#End Region

#Region "Template variables"
    <Fact>
    Public Sub TemplateVariables_AreKeptAcrossASaveAndLoadWithHiddenOnesEncrypted()
        InitCrypt()
        ' Both stores are emptied so the load below only sees what this save wrote.
        Settings.ConnectionsSharedFileTemplVars = ""
        Settings.ConnectionsSharedFileHiddenTemplVars = ""
        Dim shown As String = ""
        Using f As New TemplateVariablesForm()
            RunModal(f, Sub()
                            f.dgvConnectionsTemplVars.Rows.Add("{{HOST}}", "example.org")
                            ' The hidden value is typed into its masked cell, as a user enters it.
                            Dim hidden As DataGridView = f.dgvConnectionsHiddenTemplVars
                            ' The hidden value goes through the cell editor, so the password
                            ' column's editing path is used.
                            hidden.CurrentCell = hidden.Rows(hidden.Rows.Add("{{SECRET}}", "")).Cells(1)
                            hidden.BeginEdit(False)
                            hidden.EditingControl.Text = "s3cret"
                            hidden.EndEdit()
                            ' A second row with the same name; after the round trip only the
                            ' first, holding "s3cret", remains.
                            f.dgvConnectionsHiddenTemplVars.Rows.Add("{{SECRET}}", "dropped")
                            shown = AnsweringMessageBoxes(Sub() f.btnOk.PerformClick())
                        End Sub)
        End Using
        ' The notice only appears when no master password is set, so the check is skipped
        ' otherwise.
        If Not AesCrypt.MasterPasswordIsSet() Then Assert.Contains(WinSSHTerm.My.Resources.TemplateVarsFilledWithOutMasterPasswordNotice, shown)
        Settings.Save()
        Settings.Reload()

        ' The expected hidden store is the Base64 form of the one-entry dictionary, encrypted: the
        ' stored value differs from it but decrypts to it.
        Dim plain As String = Misc.getBase64StringFromDictionary(New Dictionary(Of String, String) From {{"{{SECRET}}", "s3cret"}})
        Assert.NotEqual(plain, Settings.ConnectionsSharedFileHiddenTemplVars)
        Assert.Equal(plain, AesCrypt.DecryptCached(Settings.ConnectionsSharedFileHiddenTemplVars))
        Using f As New TemplateVariablesForm()
            RunModal(f, Sub()
                            ' Rows with an empty name, such as the grid's new-row line, are left
                            ' out.
                            Dim named = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not String.IsNullOrEmpty(CStr(r.Cells(0).Value))).ToList()
                            Assert.Equal("example.org", named(f.dgvConnectionsTemplVars).Single(Function(r) CStr(r.Cells(0).Value) = "{{HOST}}").Cells(1).Value)
                            Assert.Equal("s3cret", named(f.dgvConnectionsHiddenTemplVars).Single().Cells(1).Value)
                            Assert.True(CType(f.dgvConnectionsHiddenTemplVars.Columns(1), DataGridViewPasswordTextBoxColumn).UseSystemPasswordChar)
                            ' Cancel leaves the stored variables as they were.
                            f.dgvConnectionsTemplVars.Rows.Remove(named(f.dgvConnectionsTemplVars).Single())
                            f.btnCancel.PerformClick()
                        End Sub)
        End Using
        ' The removed row is still stored after Cancel; the visible variables are stored encrypted
        ' too, and decode from Base64 into a dictionary.
        Assert.Equal("example.org", Misc.getDictionaryFromBase64String(AesCrypt.DecryptCached(Settings.ConnectionsSharedFileTemplVars))("{{HOST}}"))
    End Sub

    <Fact>
    Public Sub TemplateVariables_NamesAreCleanedAndWrappedAndNamedRowsAskBeforeDeletion()
        Using f As New TemplateVariablesForm()
            RunModal(f, Sub()
                            Dim grid As DataGridView = f.dgvConnectionsTemplVars
                            Dim row As DataGridViewRow = grid.Rows(grid.Rows.Add("", "x"))
                            grid.CurrentCell = row.Cells(0)
                            grid.BeginEdit(False)
                            ' Typed in the editor and committed by moving the current cell: the
                            ' hyphen and space are dropped and the name is wrapped in double
                            ' braces, so "GO-NE 1" becomes "{{GONE1}}".
                            grid.EditingControl.Text = "GO-NE 1"
                            grid.CurrentCell = row.Cells(1)
                            Assert.Equal("{{GONE1}}", row.Cells(0).Value)
                            ' Deleting a named row asks first: Cancel keeps the row, OK removes it
                            ' and the box names the variable.
                            AnsweringMessageBoxes(Sub() f.btnVarDelete.PerformClick(), "Cancel")
                            Assert.Contains(row, grid.Rows.Cast(Of DataGridViewRow)())
                            Dim shown As String = AnsweringMessageBoxes(Sub() f.btnVarDelete.PerformClick(), "OK")
                            Assert.Contains(String.Format(WinSSHTerm.My.Resources.TemplateVariableIsBeingDeleted, "{{GONE1}}"), shown)
                            Assert.DoesNotContain(row, grid.Rows.Cast(Of DataGridViewRow)())
                            f.btnCancel.PerformClick()
                        End Sub)
        End Using
    End Sub
#End Region

#Region "Update check"
    <Fact>
    Public Sub UpdateCheck_VerifiesSignaturesWithTheX509Key_AndStopsWithoutAKey()
        Dim dir As String = TempDir()
        Dim keyFile As String = Path.Combine(dir, "k.pem")
        Dim dataFile As String = Path.Combine(dir, "data")
        Run("openssl", "genrsa -out " & keyFile & " 2048")
        ' openssl prints the public key as PEM; dropping the dash lines and joining the rest
        ' leaves the Base64 X.509 public key the program decodes.
        Dim publicKey As String = String.Concat(Run("openssl", "rsa -in " & keyFile & " -pubout").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("-----")))
        ' The signed data is the version followed by the program name, here "9.9.9WinSSHTerm",
        ' signed with SHA-1.
        File.WriteAllText(dataFile, "9.9.9" & "WinSSHTerm")
        Run("openssl", "dgst -sha1 -sign " & keyFile & " -out " & dataFile & ".sig " & dataFile)
        Dim signature As String = Convert.ToBase64String(File.ReadAllBytes(dataFile & ".sig"))

        Dim main As _MainForm = WinSSHTerm.My.MyProject.Forms._MainForm
        Dim invoke = Function(name As String, args As Object()) main.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, args)
        Dim rsa As Object = invoke("decodeX509PublicKey", {publicKey})
        Assert.NotNull(rsa)
        ' The same signature verifies for "9.9.9" but not for "9.9.8", since the signed data would
        ' differ.
        Assert.True(CBool(invoke("verifySignature", {"9.9.9", signature, "WinSSHTerm", rsa})))
        Assert.False(CBool(invoke("verifySignature", {"9.9.8", signature, "WinSSHTerm", rsa})))
        ' Four arbitrary bytes are not a key, and decoding returns Nothing rather than throwing.
        Assert.Null(invoke("decodeX509PublicKey", {Convert.ToBase64String(New Byte() {1, 2, 3, 4})}))

        ' With no verification key set, the update check shows a message about the missing key;
        ' the box is answered with OK.
        Settings.VerifyKey = ""
        Dim shown As String = AnsweringMessageBoxes(Sub() invoke("checkForUpdates", {-1}))
        Assert.Contains("verification key", shown)
    End Sub
#End Region

End Class
