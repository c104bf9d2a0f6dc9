' Lists, loads, edits, saves and deletes host certificate-authority records kept as subkeys under
' a current-user registry path, and checks the public key and match expression as the user types.
' Subkey names go through Escape on every registry open and through Deescape when the list is
' filled, so the list box shows readable names. Text changes restart a 500 ms timer, and its Tick
' handler runs the check, so validation waits for a pause in typing. The key check reads the key
' type from the blob and runs an external utility on a temporary file to get a fingerprint. The
' expression check tokenizes the text and parses it with a two-stack operator-precedence
' evaluator, and Save refuses to write while either validation label begins with the failure
' prefix text.
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class PreferencesConfigureHostCasForm

    ''' <summary>
    ''' Holds the key type from the most recent key check; it prefixes a bare base64 blob before the
    ''' blob goes to the temporary file, and it labels the fingerprint result.
    ''' </summary>
    Dim defautPubKeyType As String
    ''' <summary>
    ''' Each timer works as a debouncer: every edit stops and restarts it, so Tick fires once, 500
    ''' ms after the last change. The Tick handler stops the timer again so that it does not repeat.
    ''' </summary>
    Private WithEvents validationPublicKeyTimer As New Timer
    Private WithEvents validationExpressionTimer As New Timer

    Private ReadOnly defaultPublicKey As String = adn.Gk
    ReadOnly defaultExpression As String = adn.Gl
    ReadOnly expressionValidator As String = adn.Gm
    ReadOnly expressionAllValidator As String = adn.Gn
    ''' <summary>
    ''' These are the operator tokens the parser recognises; parentheses are matched separately
    ''' before these are consulted.
    ''' </summary>
    ReadOnly validationKeywords As String() = {"&&", "||", "!"}
    ReadOnly sshKeygenPath As String = adn.Gr
    ReadOnly defaultPublicKeyValidationText As String = adn.Gs
    ReadOnly defaultExpressionValidationText As String = adn.Gt

    ''' <summary>
    ''' Backing list for lbxHostCas. It is a BindingList so that Clear and Add in UpdateHostCAsList
    ''' refresh the list box without rebinding; the instance must not be replaced once it is bound.
    ''' </summary>
    Dim hostCasRegistryKeyContent As BindingList(Of String)

    ''' <summary>
    ''' Defaults are set before binding and loading. Assigning tbxExpression.Text raises
    ''' TextChanged, which schedules an expression check as soon as the form opens.
    ''' </summary>
    Private Sub PreferencesConfigureHostCasForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.defautPubKeyType = adn.Gx
        Me.validationPublicKeyTimer.Interval = 500
        Me.validationExpressionTimer.Interval = 500
        Me.lblValidationPublicKey.Text = Me.defaultPublicKeyValidationText
        Me.lblValidationExpression.Text = Me.defaultPublicKeyValidationText

        ' Set default setting
        Me.cbxSha1.Checked = False
        Me.cbxSha256.Checked = True
        Me.cbxSha512.Checked = True
        Me.tbxExpression.Text = adn.Gv

        ' Bind to control
        Me.hostCasRegistryKeyContent = New BindingList(Of String)
        Me.lbxHostCas.DataSource = Me.hostCasRegistryKeyContent
        Me.lbxHostCas.DisplayMember = adn.HK
        Me.lbxHostCas.SelectionMode = SelectionMode.One
        Me.lbxHostCas.ScrollAlwaysVisible = True

        Me.UpdateHostCAsList()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the subkeys of the base registry path. When the base key is missing,
    ''' the current list is left as it is and a console message is written instead.
    ''' </summary>
    Private Sub UpdateHostCAsList()
        ' Load host CAs list
        Dim userKeyOfTrustedHosts As RegistryKey = Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyRegistrySshHostCAsBasePath)
        If userKeyOfTrustedHosts IsNot Nothing Then

            Dim allSubKeys As String() = userKeyOfTrustedHosts.GetSubKeyNames()

            Me.hostCasRegistryKeyContent.Clear()
            For Each subKey As String In allSubKeys
                ' A name that fails to de-escape still gets an entry, holding the fallback value
                ' from Deescape's catch.
                Me.hostCasRegistryKeyContent.Add(Me.Deescape(subKey))
            Next

            userKeyOfTrustedHosts.Close()
        Else
            Console.WriteLine(adn.Gy)
        End If
    End Sub

    Private Sub tbxPublicKey_TextChanged(sender As Object, e As EventArgs) Handles tbxPublicKey.TextChanged
        Me.ScheduleValidationOfPublicKey()
    End Sub

    Private Sub tbxExpression_TextChanged(sender As Object, e As EventArgs) Handles tbxExpression.TextChanged
        Me.ScheduleValidationOfExpression()
    End Sub

    ''' <summary>
    ''' A mouse-up while the clipboard holds text may be a paste from the context menu, so the
    ''' debounced check is restarted.
    ''' </summary>
    Private Sub tbxPublicKey_MouseUp(sender As Object, e As MouseEventArgs) Handles tbxPublicKey.MouseUp
        If Clipboard.ContainsText Then
            Me.ScheduleValidationOfPublicKey()
        End If
    End Sub

    Private Sub tbxExpression_MouseUp(sender As Object, e As MouseEventArgs) Handles tbxExpression.MouseUp
        If Clipboard.ContainsText Then
            Me.ScheduleValidationOfExpression()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the subkey named by the escaped selection. Each value is copied only if it exists, so
    ''' a missing value leaves the control showing the previous record's setting. The record name is
    ''' then taken from the selection, so a later Save writes back under the same name. Any
    ''' exception shows a critical message box.
    ''' </summary>
    Private Sub LoadSelectedHostCa()

        Try
            Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyRegistrySshHostCAsBasePath & Me.Escape(lbxHostCas.SelectedItem))
            If registryKey IsNot Nothing Then

                If registryKey.GetValue(adn.HL) IsNot Nothing Then Me.tbxPublicKey.Text = CStr(registryKey.GetValue(adn.HL))
                If registryKey.GetValue(adn.HM) IsNot Nothing Then Me.tbxExpression.Text = CStr(registryKey.GetValue(adn.HM))
                ' A stored value of 1 checks the box, and any other stored value unchecks it.
                If registryKey.GetValue(adn.HX) IsNot Nothing Then If registryKey.GetValue(adn.HX) = 1 Then Me.cbxSha1.Checked = True Else cbxSha1.Checked = False
                If registryKey.GetValue(adn.HN) IsNot Nothing Then If registryKey.GetValue(adn.HN) = 1 Then Me.cbxSha256.Checked = True Else cbxSha256.Checked = False
                If registryKey.GetValue(adn.HY) IsNot Nothing Then If registryKey.GetValue(adn.HY) = 1 Then Me.cbxSha512.Checked = True Else cbxSha512.Checked = False
                registryKey.Close()

                Me.tbxRecordName.Text = CStr(lbxHostCas.SelectedItem)
            End If

        Catch

            MsgBox(String.Format(adn.HO), MsgBoxStyle.Critical, "Load")

        End Try
    End Sub

    Private Sub BtnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        Me.LoadSelectedHostCa()
    End Sub

    ''' <summary>
    ''' Checks run in this order: the record name is nonblank; both labels lack the failure prefix
    ''' and both text boxes are nonblank; a lone blob decodes as base64; then the values are
    ''' written. A bad base64 blob throws into the outer catch, so nothing is written.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Try
            ' Checks
            If Not String.IsNullOrWhiteSpace(Me.tbxRecordName.Text) Then
                Dim recordName As String = Me.tbxRecordName.Text.Trim
                If Not Me.lblValidationPublicKey.Text.StartsWith(Me.defaultExpressionValidationText) And Not Me.lblValidationExpression.Text.StartsWith(Me.defaultExpressionValidationText) And Not String.IsNullOrWhiteSpace(Me.tbxPublicKey.Text) And Not String.IsNullOrWhiteSpace(Me.tbxExpression.Text) Then
                    ' Try split user input
                    Dim keyDataRaw As String() = Me.tbxPublicKey.Text.Trim.Split(New Char() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
                    Dim data As String = adn.Gx
                    If keyDataRaw.Length = 1 Then
                        data = keyDataRaw(0)
                        ' Public key only needs to check for valid base64. More validation impossible w/o key type
                        Convert.FromBase64String(data)
                    ElseIf keyDataRaw.Length >= 2 Then
                        data = keyDataRaw(1)
                    End If
                    ' Write registry values
                    Try
                        ' Opens the subkey writable and creates it when it does not exist; Using
                        ' disposes the key even if a SetValue call throws.
                        Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyRegistrySshHostCAsBasePath & Me.Escape(recordName), True)
                        If registryKey Is Nothing Then
                            registryKey = Registry.CurrentUser.CreateSubKey(Core.Info.General.PuttyRegistrySshHostCAsBasePath & Me.Escape(recordName), True)
                        End If
                        Using registryKey
                            If registryKey IsNot Nothing Then
                                If Not String.IsNullOrWhiteSpace(Me.tbxPublicKey.Text.Trim) Then
                                    registryKey.SetValue(adn.HL, data)
                                End If
                                If Not String.IsNullOrWhiteSpace(tbxExpression.Text.Trim) Then
                                    registryKey.SetValue(adn.HM, tbxExpression.Text.Trim)
                                End If
                                ' All three hash flags are written as 0 or 1 every time, so
                                ' LoadSelectedHostCa always finds explicit values for a saved
                                ' record.
                                Dim registryName As String = adn.HX
                                If Me.cbxSha1.Checked Then
                                    registryKey.SetValue(registryName, 1)
                                Else
                                    registryKey.SetValue(registryName, 0)
                                End If
                                registryName = adn.HN
                                If Me.cbxSha256.Checked Then
                                    registryKey.SetValue(registryName, 1)
                                Else
                                    registryKey.SetValue(registryName, 0)
                                End If
                                registryName = adn.HY
                                If Me.cbxSha512.Checked Then
                                    registryKey.SetValue(registryName, 1)
                                Else
                                    registryKey.SetValue(registryName, 0)
                                End If
                            End If
                        End Using
                        ' Refreshes the list so that a newly created record appears in it.
                        Me.UpdateHostCAsList()
                    Catch ex As UnauthorizedAccessException
                        MsgBox(String.Format(adn.HQ), MsgBoxStyle.Critical, "Save")
                    Catch ex As System.Security.SecurityException
                        MsgBox(String.Format(adn.HR), MsgBoxStyle.Critical, "Save")
                    Catch ex As Exception
                        MsgBox(String.Format(String.Format(adn.HS, ex.Message)), MsgBoxStyle.Critical, "Save")
                    End Try
                Else
                    MsgBox(String.Format(adn.HT), MsgBoxStyle.Critical, "Save")
                End If
            Else
                MsgBox(String.Format(adn.HV), MsgBoxStyle.Critical, "Save")
            End If
        Catch ex As Exception
            MsgBox(String.Format(adn.HW), MsgBoxStyle.Critical, "Save")
        End Try
    End Sub

    ''' <summary>
    ''' Each encoded character becomes the adn.Ia marker followed by two digits taken from the
    ''' adn.HZ string, indexed by the high and low nibble. For example, '?' is 63 = 0x3F, giving
    ''' indices 3 and 15. Any exception, including a Nothing input, returns the catch fallback
    ''' instead.
    ''' </summary>
    Private Function Escape(ByVal namefragment As String) As String
        Dim result As String

        Try
            Dim sb As New System.Text.StringBuilder
            Dim printhex As Boolean = False
            Dim hex As String = adn.HZ

            For Each c As Char In namefragment

                Select Case c
                    ' Space, backslash, '*', '?' and '%' are always encoded. Other printable ASCII
                    ' characters are kept, and everything outside that range is encoded.
                    Case Chr(32), "\", "*", "?", "%"
                        sb.Append(adn.Ia)
                        sb.Append(hex((AscW(c) >> 4) And 15))
                        sb.Append(hex(AscW(c) And 15))
                    Case Chr(32) To Chr(126)
                        If c <> "." OrElse printhex Then
                            sb.Append(c)
                        Else
                            sb.Append(adn.Ia)
                            sb.Append(hex((AscW(c) >> 4) And 15))
                            sb.Append(hex(AscW(c) And 15))
                        End If
                    Case Else
                        sb.Append(adn.Ia)
                        sb.Append(hex((AscW(c) >> 4) And 15))
                        sb.Append(hex(AscW(c) And 15))
                End Select

                ' printhex is False only for the first character, so only a leading '.' is
                ' encoded. For ".a.b" the first dot is encoded and the second is copied as it is.
                printhex = True
            Next

            result = sb.ToString
        Catch ex As Exception
            result = adn.Gx
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Decodes '%' plus two hex digits into the character with that code and moves past all three.
    ''' For "a%20b", at i = 1 "20" parses to 32, a space is appended, and i jumps to 4. Non-hex
    ''' digits make Convert throw, and the whole name then becomes the catch fallback.
    ''' </summary>
    Private Function Deescape(ByVal escaped As String) As String
        Dim result As String

        Try
            Dim key As New System.Text.StringBuilder

            ' Load data
            Dim i As Integer = 0
            Do While (i < escaped.Length)
                If (escaped(i) = "%"c) AndAlso (i + 2 < escaped.Length) Then
                    Dim unescapedAsc As Integer = Convert.ToInt32(escaped.Substring(i + 1, 2), 16)
                    key.Append(ChrW(unescapedAsc))
                    i += 3
                Else
                    key.Append(escaped(i))
                    i += 1
                End If
            Loop

            result = key.ToString
        Catch ex As Exception
            result = adn.Gx
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The escaped name is confirmed to exist among the base key's subkeys before DeleteSubKeyTree,
    ''' which also removes any nested subkeys. The list is refreshed even when nothing was deleted.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim hostname As String = Me.Escape(lbxHostCas.SelectedItem)
        If Not String.IsNullOrWhiteSpace(hostname) Then
            If MsgBoxResult.Ok = MsgBox(String.Format(adn.Id, Me.lbxHostCas.SelectedItem), MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Delete") Then

                Try
                    Using hostCasRegistryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyRegistrySshHostCAsBasePath, True)

                        If hostCasRegistryKey Is Nothing Then
                            Console.WriteLine(adn.Ie)
                        Else
                            If hostCasRegistryKey.GetSubKeyNames().Contains(hostname) Then
                                hostCasRegistryKey.DeleteSubKeyTree(hostname)
                                Console.WriteLine(adn.Ib)
                            Else
                                Console.WriteLine(adn.[If])
                            End If
                        End If

                    End Using
                    Me.UpdateHostCAsList()

                Catch uaex As UnauthorizedAccessException
                    MsgBox(String.Format(adn.Ig), MsgBoxStyle.Critical, "Delete")
                Catch seex As System.Security.SecurityException
                    MsgBox(String.Format(adn.Ih), MsgBoxStyle.Critical, "Delete")
                Catch ex As Exception
                    MsgBox(String.Format(String.Format(adn.Ii, ex.Message)), MsgBoxStyle.Critical, "Delete")
                End Try
            End If
        End If
    End Sub

    Private Sub BtnReadFromFile_Click(sender As Object, e As EventArgs) Handles btnReadFromFile.Click
        Using dialog As New OpenFileDialog
            dialog.Filter = adn.Ij
            dialog.Title = adn.Ik

            If dialog.ShowDialog() = DialogResult.OK Then
                Dim pubKey As String
                Try
                    pubKey = System.IO.File.ReadAllText(dialog.FileName).Trim()
                    ' Setting Text also restarts the debounce timer, so the direct call below
                    ' validates at once and the Tick validates again 500 ms later.
                    tbxPublicKey.Text = pubKey
                    ScheduleValidationOfPublicKey(pubKey)
                Catch ex As Exception
                    MessageBox.Show(String.Format(adn.Il, ex.Message), adn.Gz)
                End Try
            End If
        End Using
    End Sub

    Private Sub loadHost(sender As Object, e As EventArgs) Handles lbxHostCas.DoubleClick
        Me.LoadSelectedHostCa()
    End Sub

    ''' <summary>
    ''' The timer is stopped first so that it fires only once per pause. A blank key resets the
    ''' label instead of being checked.
    ''' </summary>
    Private Sub ValidationPublicKey(sender As Object, e As EventArgs) Handles validationPublicKeyTimer.Tick
        validationPublicKeyTimer.Stop()
        Dim pubKey As String = Me.tbxPublicKey.Text.Trim
        If Not String.IsNullOrWhiteSpace(pubKey) Then
            ScheduleValidationOfPublicKey(pubKey)
        Else
            Me.lblValidationPublicKey.Text = Me.defaultPublicKeyValidationText
        End If
    End Sub

    Private Sub ValidationExpression(sender As Object, e As EventArgs) Handles validationExpressionTimer.Tick
        validationExpressionTimer.Stop()
        Try
            If Not String.IsNullOrWhiteSpace(Me.tbxExpression.Text.Trim()) Then
                ' Tokenize throws on a lone '&' or '|'. The catch below turns that, and any stack
                ' underflow inside ApplyOperator, into the failure label.
                Dim tokens As String() = Me.Tokenize(Me.tbxExpression.Text)
                If Me.ValidateSingleHostCaRecord(tokens) Then
                    Me.lblValidationExpression.Text = adn.Im
                Else
                    Me.lblValidationExpression.Text = Me.defaultExpressionValidationText + adn.[In]
                End If
            Else
                Me.lblValidationExpression.Text = Me.defaultPublicKeyValidationText
            End If
        Catch
            Me.lblValidationExpression.Text = Me.defaultExpressionValidationText + adn.[In]
        End Try
    End Sub

    ''' <summary>
    ''' This parameterless overload only restarts the debounce timer; the overload that takes a
    ''' string runs the check immediately.
    ''' </summary>
    Private Sub ScheduleValidationOfPublicKey()
        validationPublicKeyTimer.Stop()
        validationPublicKeyTimer.Start()
    End Sub

    Private Sub ScheduleValidationOfExpression()
        validationExpressionTimer.Stop()
        validationExpressionTimer.Start()
    End Sub

    ''' <summary>
    ''' Async Sub cannot be awaited by its callers, so every failure is caught here and shown in the
    ''' label. One token is decoded, its type is read with GetKeyType, and a typed line is built
    ''' with adn.Io. Two or more tokens are written unchanged, with the first token as the type, and
    ''' no tokens throws.
    ''' </summary>
    Private Async Sub ScheduleValidationOfPublicKey(pubKey As String)

        Try
            ' Validate with external program
            If Me.FingerprintUtilExists() Then

                ' Try split user input
                Dim keyDataRaw As String() = pubKey.Split(New Char() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
                Dim keyDataDecodedString As String
                Dim keyDataString As String
                If keyDataRaw.Length = 1 Then
                    keyDataString = keyDataRaw(0)
                    ' Public key only needs to check for valid base64. More validation impossible w/o key type
                    Dim keyDataDecoded As Byte() = Convert.FromBase64String(keyDataString)
                    Me.defautPubKeyType = Me.GetKeyType(keyDataDecoded)
                    keyDataDecodedString = String.Format(adn.Io, Me.defautPubKeyType, keyDataString)
                ElseIf keyDataRaw.Length >= 2 Then
                    keyDataDecodedString = pubKey
                    keyDataString = keyDataRaw(1)
                    Me.defautPubKeyType = keyDataRaw(0)
                Else
                    Throw New Exception(adn.Ip)
                End If

                If Me.IsOnlyKeyValue(keyDataString) Then
                    Throw New Exception(adn.Iq)
                End If

                Dim tempFile As String = System.IO.Path.GetTempFileName()
                System.IO.File.WriteAllText(tempFile, keyDataDecodedString)
                ' GetFingerprint runs on a pool thread so that the form stays responsive. Await
                ' resumes on the UI synchronization context, so the label is set from the form's
                ' thread.
                Dim fingerprintPublicKey As String = Await Task.Run(Function() Me.GetFingerprint(tempFile))
                System.IO.File.Delete(tempFile)
                Me.lblValidationPublicKey.Text = String.Format(adn.Io, Me.defautPubKeyType, fingerprintPublicKey)
            Else
                Me.lblValidationPublicKey.Text = adn.Ir & String.Format(adn.[Is], Me.sshKeygenPath)
            End If

        Catch ex As Exception
            Me.lblValidationPublicKey.Text = Me.defaultExpressionValidationText + String.Format(adn.Iy, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Splits the environment variable named by adn.It on ';' and checks each directory for the
    ''' utility. An empty entry combines to the bare file name, which resolves against the current
    ''' directory. A missing variable makes Split throw, and the caller's catch handles that.
    ''' </summary>
    Private Function FingerprintUtilExists() As Boolean
        ' Check if the utility exists in any of the PATH directories
        For Each dir As String In Environment.GetEnvironmentVariable(adn.It).Split(";"c)
            If System.IO.File.Exists(System.IO.Path.Combine(dir, Me.sshKeygenPath)) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Any decode or parse failure returns False, so this check never rejects a blob for being
    ''' malformed; it rejects only a blob whose type contains adn.Iv.
    ''' </summary>
    Private Function IsOnlyKeyValue(data As String) As Boolean
        Try
            Dim raw As Byte() = Convert.FromBase64String(data)
            Dim keyType As String = Me.GetKeyType(raw)
            Return keyType.Contains(adn.Iv)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads a length-prefixed header: a 4-byte big-endian length, then that many ASCII bytes. The
    ''' bytes 00 00 00 07 reverse to 07 00 00 00, which BitConverter reads as 7 on a little-endian
    ''' machine, and the next 7 bytes form the type name. Fewer than 4 input bytes make BitConverter
    ''' throw.
    ''' </summary>
    Public Function GetKeyType(keyData As Byte()) As String
        Dim reader As New System.IO.BinaryReader(New System.IO.MemoryStream(keyData))
        Dim lengthBytes As Byte() = reader.ReadBytes(4)
        Array.Reverse(lengthBytes)
        Dim length As Integer = BitConverter.ToInt32(lengthBytes, 0)
        Dim algorithmBytes As Byte() = reader.ReadBytes(length)
        Return System.Text.Encoding.ASCII.GetString(algorithmBytes)
    End Function

    ''' <summary>
    ''' Starts the utility hidden, with the temp file path placed into the adn.Iw argument format.
    ''' It reads all of stdout and stderr, waits for exit, and throws on a nonzero exit code.
    ''' </summary>
    Private Function GetFingerprint(filePath As String) As String

        Dim process As New Process With {
            .StartInfo = New ProcessStartInfo With {
                .FileName = Me.sshKeygenPath,
                .Arguments = String.Format(adn.Iw, filePath),
                .UseShellExecute = False,
                .RedirectStandardOutput = True,
                .RedirectStandardError = True,
                .CreateNoWindow = True
            }
        }

        process.Start()

        ' Read output
        Dim output As String = process.StandardOutput.ReadToEnd()
        Dim [error] As String = process.StandardError.ReadToEnd()
        process.WaitForExit()

        If process.ExitCode <> 0 Then
            Throw New Exception(adn.Ix)
        End If

        ' Extract the fingerprint
        Dim fingerprint As String = ExtractFingerprint(output)
        Return String.Format(adn.Iy, fingerprint)
    End Function

    ''' <summary>
    ''' Splits on single spaces and joins the first two fields with adn.Ji. For "256 ABC rest" the
    ''' result is "256", then adn.Ji, then "ABC". Fewer than two fields throws.
    ''' </summary>
    Public Function ExtractFingerprint(output As String) As String
        Dim segments As String() = output.Split(Chr(32))
        If segments.Length < 2 Then
            Throw New Exception(adn.Iz)
        End If
        Return segments(0) + adn.Ji + segments(1)
    End Function

    ''' <summary>
    ''' Whitespace ends a token. '(', ')' and '!' each become their own token, and '&amp;' or '|'
    ''' must be doubled. For example, "a&amp;&amp;!(b||c)" yields a, &amp;&amp;, !, (, b, ||, c, ).
    ''' </summary>
    Private Function Tokenize(expression As String) As String()

        Dim tokens As New List(Of String)
        Dim currentToken As New System.Text.StringBuilder

        Dim i As Integer = 0
        Do While (i < expression.Length)
            Dim um As Char = expression.Chars(i)
            If Char.IsWhiteSpace(um) Then
                If currentToken.Length > 0 Then
                    tokens.Add(currentToken.ToString())
                    currentToken.Clear()
                End If
                i += 1
            ElseIf (um = "("c) Or (um = ")"c) Then
                If currentToken.Length > 0 Then
                    tokens.Add(currentToken.ToString())
                    currentToken.Clear()
                End If
                tokens.Add(um.ToString())
                i += 1
            ElseIf (um = "&"c) Or (um = "|"c) Then
                If currentToken.Length > 0 Then
                    tokens.Add(currentToken.ToString())
                    currentToken.Clear()
                End If
                If (i + 1 < expression.Length) AndAlso expression.Chars(i + 1) = um Then
                    tokens.Add(New String(um, 2))
                    i += 2
                Else
                    Throw New Exception(adn.Jb)
                End If
            ElseIf um = "!"c Then
                If currentToken.Length > 0 Then
                    tokens.Add(currentToken.ToString())
                    currentToken.Clear()
                End If
                tokens.Add(um.ToString())
                i += 1
            Else
                currentToken.Append(um)
                i += 1
            End If
        Loop
        If currentToken.Length > 0 Then tokens.Add(currentToken.ToString())
        Return tokens.ToArray()
    End Function

    ''' <summary>
    ''' Operands are checked with ValidateToken and pushed as True, while operators are applied only
    ''' to confirm the structure. expectOperand tracks whether an operand or a prefix '!' may come
    ''' next. Too few operands make Stack.Pop throw inside ApplyOperator, and the caller treats that
    ''' as invalid.
    ''' </summary>
    Private Function ValidateSingleHostCaRecord(tokens As String()) As Boolean

        Dim operatorStack As New Stack(Of String)
        Dim operandStack As New Stack(Of Boolean)
        Dim expectOperand As Boolean = True

        For Each token As String In tokens
            If token = "(" Then
                operatorStack.Push(token)
                expectOperand = True
            ElseIf token = ")" Then
                While operatorStack.Count > 0 AndAlso operatorStack.Peek() <> "("
                    ApplyOperator(operatorStack, operandStack)
                End While
                If operatorStack.Count = 0 OrElse operatorStack.Pop() <> "(" Then Return False
                expectOperand = False
            ElseIf validationKeywords.Contains(token) Then
                ' A binary operator is rejected where an operand is expected, while '!' is allowed
                ' there as a prefix.
                If expectOperand AndAlso token <> "!" Then Return False
                ' Pending operators of equal or higher precedence are applied first, and '(' has
                ' precedence 0, so it stops the loop. In "a || b && c", '&&' outranks '||' and is
                ' pushed, and both are applied after the loop.
                While operatorStack.Count > 0 AndAlso Precedence(operatorStack.Peek()) >= Precedence(token)
                    ApplyOperator(operatorStack, operandStack)
                End While
                operatorStack.Push(token)
                expectOperand = (token <> "!")
            ElseIf expectOperand Then
                If Not ValidateToken(token) Then Return False
                operandStack.Push(True)
                expectOperand = False
            Else
                Return False
            End If
        Next

        While operatorStack.Count > 0
            ' An unmatched '(' left on the stack makes the expression invalid.
            If operatorStack.Peek() = "(" Then Return False
            ApplyOperator(operatorStack, operandStack)
        End While

        ' The expression is valid only when exactly one value remains and that value is True.
        Return operandStack.Count = 1 AndAlso operandStack.Pop()
    End Function

    ''' <summary>
    ''' '!' pops one value. The binary operators pop the right operand first because it was pushed
    ''' last.
    ''' </summary>
    Private Sub ApplyOperator(operatorStack As Stack(Of String), operandStack As Stack(Of Boolean))

        Dim oprtr As String = operatorStack.Pop()

        If oprtr = "!" Then
            Dim operand As Boolean = operandStack.Pop()
            operandStack.Push(Not operand)
        Else
            Dim right As Boolean = operandStack.Pop()
            Dim left As Boolean = operandStack.Pop()

            If oprtr = "&&" Then
                operandStack.Push(left AndAlso right)
            ElseIf oprtr = "||" Then
                operandStack.Push(left OrElse right)
            End If
        End If

    End Sub

    ''' <summary>
    ''' '!' binds tightest, then '&amp;&amp;', then '||'.
    ''' </summary>
    Private Function Precedence(oprtr As String) As Integer

        Select Case oprtr
            Case "!"
                Return 3
            Case "&&"
                Return 2
            Case "||"
                Return 1
            Case Else
                Return 0 ' For parentheses and other tokens
        End Select

    End Function

    Private Function ValidateToken(token As String) As Boolean

        ' AndAlso binds tighter than OrElse in Visual Basic, so the range check applies only when
        ' the token matches expressionAllValidator.
        If token = adn.Gv OrElse Regex.IsMatch(token, Me.defaultPublicKey) _
            OrElse Regex.IsMatch(token, Me.defaultExpression) _
            OrElse Regex.IsMatch(token, Me.expressionValidator) _
            OrElse Regex.IsMatch(token, Me.expressionAllValidator) AndAlso Me.ValidatePubKeyAlgoCertToken(token) Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes the adn.Gg text, splits on '-', and requires the first number to be no greater than
    ''' the second; for example, "3-7" passes because 3 &lt;= 7. Non-numeric parts or a missing
    ''' second part throw, and ValidationExpression reports that as invalid.
    ''' </summary>
    Private Function ValidatePubKeyAlgoCertToken(token As String) As Boolean
        Dim match As Match = Regex.Match(token, Me.expressionAllValidator)

        If match.Success Then
            Dim ranges As String() = token.Replace(adn.Gg, adn.Gx).Split(Chr(45))
            Dim range0 As Integer = Convert.ToInt32(ranges(0))
            Dim range1 As Integer = Convert.ToInt32(ranges(1))

            Return range0 <= range1
        Else
            Return False
        End If
    End Function

End Class
