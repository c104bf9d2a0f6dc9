' A Windows Forms dialog that runs PuTTYgen to convert the chosen input key into an output key
' file, optionally changing its passphrase and comment. Paths and options are loaded from
' My.Settings in the constructor and written back before each run and on close. The Convert click
' finds puttygen.exe beside a WinSCP binary and starts it with all three standard streams
' redirected. Two background threads copy its stdout and stderr character by character into a
' shared buffer under a mutex and start a timer, whose handler moves that buffer onto the UI
' thread as a capped history. The Send button types a line into the running process.
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Timers
Imports WinSSHTerm.Core

Public Class ConvertKeyForm
    Inherits BaseForm

    ''' <summary>
    ''' Standard input of the running PuTTYgen, kept so btnSend can answer its prompts.
    ''' </summary>
    Private sshProcessStreamWriter As IO.StreamWriter
    Private pProcess As Process
    Private timer As System.Timers.Timer
    ''' <summary>
    ''' Characters read since the last screen refresh; both reader threads append here and
    ''' TimerElapsed empties it, always under tbxOutputMutext.
    ''' </summary>
    Private outputBuilder As StringBuilder
    ''' <summary>
    ''' Rolling history of everything shown; ProcessText compares its length against its Capacity to
    ''' decide when to drop old text.
    ''' </summary>
    Private outputBuilderAll As StringBuilder
    ''' <summary>
    ''' Serialises the reader threads' appends with the UI flush, so a flush never clears characters
    ''' that are half appended.
    ''' </summary>
    Private tbxOutputMutext As Mutex

    Private Const MaxOutputLength As Integer = 100000
    ''' <summary>
    ''' Each read character starts the timer and the handler stops it, so the text box is redrawn in
    ''' batches rather than once per character.
    ''' </summary>
    Private Const TimerIntervalMs As Integer = 50


    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Composited painting double-buffers the form and its children, which cuts flicker
            ' while the output box is rewritten often.
            Const WS_EX_COMPOSITED = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ofdInputKey.Multiselect = False
        ofdInputKey.CheckFileExists = True
        ofdInputKey.FileName = ""
        ofdInputKey.Filter = "PuTTY key (*.ppk)|*.ppk"
        ofdInputKey.RestoreDirectory = True

        sfdOutputKey.FileName = ""
        sfdOutputKey.Filter = "Key (*.key)|*.key"
        sfdOutputKey.RestoreDirectory = True

        ofdCustomWinSCPPath.Multiselect = False
        ofdCustomWinSCPPath.CheckFileExists = True
        ofdCustomWinSCPPath.FileName = "WinSCP.exe"
        ofdCustomWinSCPPath.Filter = "WinSCP (WinSCP.exe)|WinSCP.exe"
        ofdCustomWinSCPPath.RestoreDirectory = True

        'Load Config
        tbxInputKey.Text = My.Settings.ConvertKeyInputKeyPath.Trim()
        tbxOutputKey.Text = My.Settings.ConvertKeyOutputKeyPath.Trim()
        tbxKeyComment.Text = My.Settings.ConvertKeyKeyComment.Trim()
        cbxChangePassphrase.Checked = My.Settings.ConvertKeyChangePassphrase
        cbxEnableCustomWinSCPPath.Checked = My.Settings.ConvertKeyCustomPathWinSCPBinaryEnabled
        tbxCustomWinSCPPath.Text = My.Settings.ConvertKeyCustomPathWinSCPBinary
        ' Sets the enabled state explicitly, because no CheckedChanged event fires when the loaded
        ' value equals the checkbox's current value.
        UpdateCustomWinSCPPathControls()

        timer = New System.Timers.Timer(TimerIntervalMs)
        AddHandler timer.Elapsed, AddressOf TimerElapsed
        outputBuilder = New StringBuilder()
        ' Capacity is twice the visible cap, so ProcessText can append up to 200000 characters
        ' before it has to trim from the front.
        outputBuilderAll = New StringBuilder(MaxOutputLength * 2)
        tbxOutputMutext = New Mutex()
    End Sub

    Private Sub ConvertKeyForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Save Config
        SaveConfig()
    End Sub

    ''' <summary>
    ''' Also called at the start of each conversion, because btnConvertKey reads the WinSCP path and
    ''' its enabled flag from My.Settings, not from the controls.
    ''' </summary>
    Private Sub SaveConfig()
        My.Settings.ConvertKeyInputKeyPath = tbxInputKey.Text.Trim()

        My.Settings.ConvertKeyOutputKeyPath = tbxOutputKey.Text.Trim()

        My.Settings.ConvertKeyKeyComment = tbxKeyComment.Text.Trim()

        My.Settings.ConvertKeyChangePassphrase = cbxChangePassphrase.Checked

        My.Settings.ConvertKeyCustomPathWinSCPBinary = tbxCustomWinSCPPath.Text.Trim()
        My.Settings.ConvertKeyCustomPathWinSCPBinaryEnabled = cbxEnableCustomWinSCPPath.Checked
        ' A blank custom path turns the flag off, so the conversion falls back to the other WinSCP
        ' locations.
        If String.IsNullOrWhiteSpace(My.Settings.ConvertKeyCustomPathWinSCPBinary) Then
            My.Settings.ConvertKeyCustomPathWinSCPBinaryEnabled = False
        End If
    End Sub

    Private Sub btnConvertKey_Click(sender As Object, e As EventArgs) Handles btnConvertKey.Click
        ' Ends any earlier run and clears both the box and the history, so the new run's output
        ' starts empty.
        KillProcess()
        tbxOutput.Clear()
        outputBuilderAll.Clear()
        SaveConfig()
        Dim binaryPuTTYgenPath As String = ""
        Dim isOk As Boolean = False
        ' Lookup order is this form's custom WinSCP path, then the copy-files custom location,
        ' then the bundled tools path; puttygen.exe must sit in the same folder, e.g.
        ' C:\Tools\WinSCP.exe leads to C:\Tools\puttygen.exe.
        If My.Settings.ConvertKeyCustomPathWinSCPBinaryEnabled Then
            binaryPuTTYgenPath = IO.Path.GetDirectoryName(My.Settings.ConvertKeyCustomPathWinSCPBinary.Trim()) & "\puttygen.exe"
            If IO.File.Exists(binaryPuTTYgenPath) Then
                isOk = True
            End If
        Else
            If My.Settings.CopyFilesCustomWinscpLocationEnabled = False Then
                binaryPuTTYgenPath = IO.Path.GetDirectoryName(Info.General.WinSCPToolsPath) & "\puttygen.exe"
                If IO.File.Exists(binaryPuTTYgenPath) Then
                    isOk = True
                End If
            Else
                binaryPuTTYgenPath = IO.Path.GetDirectoryName(My.Settings.CopyFilesCustomWinscpLocation) & "\puttygen.exe"
                If IO.File.Exists(binaryPuTTYgenPath) Then
                    isOk = True
                End If
            End If
        End If
        If isOk = False Then
            ' Shows the last path tried and starts nothing; the button the user picks is ignored.
            MsgBox("PuTTYgen.exe file not found. Searched in: " & binaryPuTTYgenPath, MsgBoxStyle.OkCancel + MsgBoxStyle.Critical)
        Else
            pProcess = New Process()
            With pProcess.StartInfo
                .FileName = binaryPuTTYgenPath
                Dim keyPassword As String = ""
                If cbxChangePassphrase.Checked Then
                    keyPassword = "-change-passphrase "
                End If
                ' An empty comment box leaves the key's comment as it is.
                Dim keyComment As String = ""
                If tbxKeyComment.Text.Trim() <> "" Then
                    ' With both options set, the arguments become "C:\k\a.ppk" -o "C:\k\a.key" -C
                    ' "me" -change-passphrase with a trailing space.
                    keyComment = " -C " & QuoteArgument(tbxKeyComment.Text)
                End If
                .Arguments = QuoteArgument(tbxInputKey.Text) & " -o " & QuoteArgument(tbxOutputKey.Text) & keyComment & " " & keyPassword
                .CreateNoWindow = True
                .UseShellExecute = False
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                ' UseShellExecute must be False for redirection; stdin is redirected so passphrase
                ' prompts can be answered through the Send box.
                .RedirectStandardInput = True
            End With
            pProcess.Start()
            sshProcessStreamWriter = pProcess.StandardInput
            ' Flushes each WriteLine at once, otherwise an answer could sit in the buffer while
            ' PuTTYgen waits for it.
            sshProcessStreamWriter.AutoFlush = True

            Dim newThread As Thread = New Thread(New ThreadStart(Sub()
                                                                     Try
                                                                         While True
                                                                             ' At end of stream Read returns -1, Convert.ToChar
                                                                             ' throws for it, and the empty Catch ends this
                                                                             ' thread quietly.
                                                                             Dim c As Char = Convert.ToChar(pProcess.StandardError.Read)
                                                                             ' The lock covers both the append and the timer
                                                                             ' start, so TimerElapsed sees either none or all of
                                                                             ' this character.
                                                                             tbxOutputMutext.WaitOne()
                                                                             If String.IsNullOrEmpty(c) = False Then
                                                                                 outputBuilder.Append(c)
                                                                                 timer.Start()
                                                                             End If
                                                                             tbxOutputMutext.ReleaseMutex()
                                                                         End While
                                                                     Catch ex As Exception
                                                                     End Try
                                                                 End Sub))
            ' Same loop as the stderr reader but for stdout; both feed one buffer, so the two
            ' streams interleave in arrival order.
            Dim t1 As New Thread(New ThreadStart(Sub()
                                                     Try
                                                         While True
                                                             Dim c As Char = Convert.ToChar(pProcess.StandardOutput.Read)
                                                             tbxOutputMutext.WaitOne()
                                                             If String.IsNullOrEmpty(c) = False Then
                                                                 outputBuilder.Append(c)
                                                                 timer.Start()
                                                             End If
                                                             tbxOutputMutext.ReleaseMutex()
                                                         End While
                                                     Catch ex As Exception
                                                     End Try
                                                 End Sub))
            ' Background threads do not keep the application alive if a read is still blocked when
            ' the app exits.
            t1.IsBackground = True
            newThread.IsBackground = True
            t1.Start()
            newThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes for a Windows command line: backslashes before a quote are
    ''' doubled and the quote escaped, and trailing backslashes are doubled so they don't escape the
    ''' closing quote. E.g. a"b\ becomes "a\"b\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim escaped As String = Regex.Replace(value, "(\\*)""", "$1$1\""")
        escaped = Regex.Replace(escaped, "(\\+)$", "$1$1")
        Return """" & escaped & """"
    End Function

    Private Sub btnSelectInputKey_Click(sender As Object, e As EventArgs) Handles btnSelectInputKey.Click
        If ofdInputKey.ShowDialog = DialogResult.OK Then
            tbxInputKey.Text = ofdInputKey.FileName
        End If
    End Sub

    Private Sub btnSelectOutputKey_Click(sender As Object, e As EventArgs) Handles btnSelectOutputKey.Click
        If sfdOutputKey.ShowDialog = DialogResult.OK Then
            tbxOutputKey.Text = sfdOutputKey.FileName
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cbxEnableCustomWinSCPPath_CheckedChanged(sender As Object, e As EventArgs) Handles cbxEnableCustomWinSCPPath.CheckedChanged
        UpdateCustomWinSCPPathControls()
    End Sub

    Private Sub UpdateCustomWinSCPPathControls()
        If cbxEnableCustomWinSCPPath.Checked Then
            tbxCustomWinSCPPath.Enabled = True
            btnSelectCustomWinSCPPath.Enabled = True
        Else
            tbxCustomWinSCPPath.Enabled = False
            btnSelectCustomWinSCPPath.Enabled = False
        End If
    End Sub

    Private Sub btnSelectCustomWinSCPPath_Click(sender As Object, e As EventArgs) Handles btnSelectCustomWinSCPPath.Click
        If ofdCustomWinSCPPath.ShowDialog = DialogResult.OK Then
            tbxCustomWinSCPPath.Text = ofdCustomWinSCPPath.FileName
        End If
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        ' Writes only while a started process is still running; the text goes out with a line
        ' ending, as a typed answer would.
        If pProcess Is Nothing = False Then
            If pProcess.HasExited = False Then
                sshProcessStreamWriter.WriteLine(tbxSendString.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a timer thread, so the text box update is marshalled through Invoke; stopping first
    ''' makes one flush per batch, and a failed Invoke, for example after the form is gone, is only
    ''' logged.
    ''' </summary>
    Public Sub TimerElapsed(sender As Object, e As ElapsedEventArgs)
        timer.Stop()
        Try
            Invoke(CType(Sub()
                             tbxOutputMutext.WaitOne()
                             ' The buffer holds only new characters; ProcessText merges them into
                             ' the history and returns at most MaxOutputLength characters.
                             tbxOutput.Text = ProcessText(outputBuilder.ToString())
                             outputBuilder.Clear()
                             tbxOutputMutext.ReleaseMutex()
                             ' Moves the caret to the end so the newest output stays in view.
                             tbxOutput.SelectionStart = tbxOutput.Text.Length
                             tbxOutput.ScrollToCaret()
                         End Sub, MethodInvoker))
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Function ProcessText(ByVal output As String) As String
        ' A chunk this large replaces the history with its own last 100000 characters.
        If output.Length >= MaxOutputLength Then
            outputBuilderAll.Clear()
            outputBuilderAll.Append(output, output.Length - MaxOutputLength, MaxOutputLength)
            Return outputBuilderAll.ToString
        Else
            If outputBuilderAll.Length + output.Length > outputBuilderAll.Capacity Then
                ' Trims the front so the history holds exactly MaxOutputLength after the append:
                ' with length 180000 and a 30000 chunk, 210000 exceeds 200000, so 110000 are
                ' removed, leaving 70000, then 100000 after appending.
                outputBuilderAll.Remove(0, (outputBuilderAll.Length + output.Length) - MaxOutputLength)
            End If
            outputBuilderAll.Append(output)
            If outputBuilderAll.Length <= MaxOutputLength Then
                Return outputBuilderAll.ToString
            Else
                ' Between trims the history may exceed the cap, so only its last MaxOutputLength
                ' characters are shown.
                Return outputBuilderAll.ToString(outputBuilderAll.Length - MaxOutputLength, MaxOutputLength)
            End If
        End If
    End Function

    Private Sub ConvertKeyForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Kills PuTTYgen when the form closes, so a process waiting on a prompt does not outlive
        ' the dialog.
        KillProcess()
    End Sub

    ''' <summary>
    ''' Does nothing when no conversion has started or the process has already exited.
    ''' </summary>
    Private Sub KillProcess()
        If pProcess Is Nothing = False Then
            If pProcess.HasExited = False Then
                pProcess.Kill()
            End If
        End If
    End Sub
End Class
