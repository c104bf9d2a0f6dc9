Imports System.Security
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Namespace Tools
''' <summary>
''' Encrypts and decrypts stored strings with 256-bit AES, whose key and IV come from PBKDF2
''' (Rfc2898DeriveBytes), and keeps a two-way cache of the results. The key source is either the
''' shared PasswordKey and SaltKey, or a master password passed as a SecureString. Init must run
''' before any cached method, and PasswordKey and SaltKey must be set before any call made without a
''' master password. replaceTemplVar decrypts the stored template-variable tables through
''' DecryptCached, then expands placeholders in a text over repeated passes until it stops changing.
''' The other helpers move text into and out of SecureString through BSTR buffers, which are zeroed
''' and freed in Finally blocks.
''' </summary>
Public NotInheritable Class AesCrypt
    ''' <summary>
    ''' In each key, Item1 is the input text and Item2 gives the direction: True maps plaintext to
    ''' ciphertext, False maps ciphertext to plaintext. Entries don't record which key produced
    ''' them, so FlushCache is needed whenever PasswordKey or SaltKey changes.
    ''' </summary>
    Private Shared cache As Dictionary(Of Tuple(Of String, Boolean), String)

    Public Shared Property PasswordKey As Byte()
    ' Salt needs to be at least 8 bytes
    Public Shared Property SaltKey As Byte()

    ''' <summary>
    ''' Until this runs, cache is Nothing, and EncryptCached, DecryptCached and FlushCache cannot
    ''' use it. Calling it again discards every entry.
    ''' </summary>
    Public Shared Sub Init()
        cache = New Dictionary(Of Tuple(Of String, Boolean), String)
    End Sub

    Public Shared Sub FlushCache()
        cache.Clear()
    End Sub

    ''' <summary>
    ''' PBKDF2 iteration count used by both key derivations. Encryption and decryption must use the
    ''' same count, or the derived keys differ and existing ciphertexts no longer decrypt.
    ''' </summary>
    Private Shared ReadOnly iterations As Integer = 1012
    Private Shared ReadOnly rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()

    ''' <summary>
    ''' Prefers a ciphertext that is already known: first a decrypt-direction entry whose plaintext
    ''' matches, then an earlier encryption of the same text. Empty input ends with "", because
    ''' EncryptString returns "" and nothing gets cached.
    ''' </summary>
    Public Shared Function EncryptCached(plainText As String) As String
        ' Linear scan over every entry. The reverse lookup returns the exact string that was
        ' decrypted, so saving an unchanged value gives back its stored ciphertext.
        For Each entry In cache
            If entry.Key.Item2 = False Then
                If entry.Value = plainText Then
                    Return entry.Key.Item1
                End If
            End If
        Next
        Dim cacheKey As New Tuple(Of String, Boolean)(plainText, True)
        If cache.ContainsKey(cacheKey) Then
            Return cache(cacheKey)
        End If
        Dim cipherText = EncryptString(plainText)
        If Not String.IsNullOrEmpty(cipherText) Then
            cache(cacheKey) = cipherText
            Return cipherText
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Any failure, including a wrong key, yields "" and is not cached, so a later call tries
    ''' decryption again.
    ''' </summary>
    Public Shared Function DecryptCached(cipherText As String) As String
        Dim cacheKey As New Tuple(Of String, Boolean)(cipherText, False)
        Try
            If cache.ContainsKey(cacheKey) Then
                Return cache(cacheKey)
            End If
            ' DecryptString returns Nothing for malformed Base64 or output shorter than the
            ' suffix. IsNullOrEmpty maps that case to "".
            Dim plainText = DecryptString(cipherText)
            If Not String.IsNullOrEmpty(plainText) Then
                cache(cacheKey) = plainText
                Return plainText
            End If

            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' With an empty or Nothing mp, EncryptString falls back to PasswordKey and SaltKey.
    ''' </summary>
    Public Shared Function EncryptWithMP(plainText As String, mp As SecureString) As String
        Return EncryptString(plainText, mp)
    End Function

    ''' <summary>
    ''' The parameter holds ciphertext. A CryptographicException propagates as a new exception
    ''' without details, while other errors such as bad Base64 return "", so callers can tell the
    ''' two cases apart.
    ''' </summary>
    Public Shared Function DecryptWithMP(plainText As String, mp As SecureString) As String
        Try
            Return DecryptString(plainText, mp)
        Catch ex As CryptographicException
            Throw New CryptographicException()
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Byte(31) allocates 32 bytes, which matches the 256-bit AES key size. The bytes come from the
    ''' shared random generator.
    ''' </summary>
    Public Shared Function GenerateKey() As Byte()
        Dim key = New Byte(31) {}
        rng.GetBytes(key)
        Return key
    End Function

    Public Shared Function replaceTemplVar(sText As String, connectionInfo As Core.ConnectionInfo, Optional isWslStarter As Boolean = False, Optional showPasswords As Boolean = True, Optional launchToolVars As Dictionary(Of String, String) = Nothing, Optional launchToolOpts As Dictionary(Of String, String) = Nothing) As String
        If Not String.IsNullOrEmpty(sText) Then
            ' Both stored tables are encrypted settings. They are decrypted through the cache,
            ' then decoded from Base64 into dictionaries; the hidden table's values are masked
            ' when showPasswords is False.
            Dim _connectionsSharedFileTemplVars = Misc.getDictionaryFromBase64String(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileTemplVars))
            Dim _connectionsSharedFileHiddenTemplVars = Misc.getDictionaryFromBase64String(AesCrypt.DecryptCached(My.Settings.ConnectionsSharedFileHiddenTemplVars))

            Dim doReplace As Boolean = True
            ' The counter runs from 100 down to 0, so there are at most 101 passes, and the loop
            ' stops early once a pass changes nothing. This expands values that contain other
            ' placeholders. For example, if X expands to text holding Y and Y was already handled
            ' in that pass, pass 2 replaces Y and pass 3 sees no change and stops.
            Dim counter As Integer = 100
            Dim prevText As String
            While doReplace = True And counter >= 0
                prevText = sText

                For Each item In _connectionsSharedFileTemplVars
                    ' Keys are escaped so they match literally. Values have "$" doubled so
                    ' Regex.Replace does not read sequences like "$1" as substitution references.
                    sText = Regex.Replace(sText, Regex.Escape(item.Key), item.Value.Replace("\", "\\").Replace("$", "$$"))
                Next

                For Each item In _connectionsSharedFileHiddenTemplVars
                    If showPasswords Then
                        sText = Regex.Replace(sText, Regex.Escape(item.Key), item.Value.Replace("\", "\\").Replace("$", "$$"))
                    Else
                        ' With showPasswords False, the mask text cuh replaces hidden values, so
                        ' the real value never appears in the result.
                        sText = Regex.Replace(sText, Regex.Escape(item.Key), Languages.Translation.cuh)
                    End If
                Next

                ' These Translation strings are used directly as regex patterns, unescaped. The
                ' first appends the current process id to the home path, so its value differs for
                ' each running instance.
                sText = Regex.Replace(sText, Languages.Translation.bSp, Core.Info.General.HomePath.Replace("\", "\\").Replace("$", "$$") + Languages.Translation.bSq + Process.GetCurrentProcess.Id.ToString())
                sText = Regex.Replace(sText, Languages.Translation.bSr, Core.Info.General.ToolsPath.Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSs, Misc.getConfiguredPuTTYPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSt, Misc.getConfiguredPuttygenPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSu, Misc.getConfiguredPlinkPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSv, Misc.getConfiguredWinscpPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSw, Misc.getConfiguredPageantPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSx, Misc.getConfiguredVcxsrvPath().Replace("\", "\\").Replace("$", "$$"))
                sText = Regex.Replace(sText, Languages.Translation.bSy, Misc.GetPowerShellPath().Replace("\", "\\").Replace("$", "$$"))

                If connectionInfo IsNot Nothing Then
                    ' This must run before the general username replacement below. A blank
                    ' username then gets WslStarterUser instead of being filled with an empty
                    ' string.
                    If isWslStarter And String.IsNullOrWhiteSpace(connectionInfo.Username) Then
                        sText = Regex.Replace(sText, Languages.Translation.bSz, My.Settings.WslStarterUser.Replace("\", "\\").Replace("$", "$$"))
                    End If

                    sText = Regex.Replace(sText, Languages.Translation.bS_, Misc.buildConnectionNamePrefix(connectionInfo).Replace("\", "\\").Replace("$", "$$") + connectionInfo.Name.Replace("\", "\\").Replace("$", "$$"))
                    sText = Regex.Replace(sText, Languages.Translation.bSz, connectionInfo.Username.Replace("\", "\\").Replace("$", "$$"))
                    sText = Regex.Replace(sText, Languages.Translation.bTa, connectionInfo.Hostname.Replace("\", "\\").Replace("$", "$$"))
                    sText = Regex.Replace(sText, Languages.Translation.bTb, connectionInfo.Port.Replace("\", "\\").Replace("$", "$$"))  ' Use raw port, not the computed one!
                    sText = Regex.Replace(sText, Languages.Translation.bTc, connectionInfo.LogicalHost.Replace("\", "\\").Replace("$", "$$"))

                    sText = Regex.Replace(sText, Languages.Translation.bTd, connectionInfo.Description.Replace("\", "\\").Replace("$", "$$"))
                    sText = Regex.Replace(sText, Languages.Translation.bTe, connectionInfo.CustomId.Replace("\", "\\").Replace("$", "$$"))
                    If String.IsNullOrWhiteSpace(connectionInfo.LogicalHost) Then
                        ' PhysicalHostname and PhysicalPort should be the same as Hostname and Port if there is no logical hostname
                        sText = Regex.Replace(sText, Languages.Translation.bTf, connectionInfo.Hostname.Replace("\", "\\").Replace("$", "$$"))
                        sText = Regex.Replace(sText, Languages.Translation.bTg, connectionInfo.Port.Replace("\", "\\").Replace("$", "$$"))
                    Else
                        ' Any exception here is swallowed, which leaves the physical host and port
                        ' placeholders unreplaced in this pass.
                        Try
                            Dim lh As String = connectionInfo.LogicalHost.Trim()
                            Dim hn As String = String.Empty
                            Dim pt As String = String.Empty
                            Dim pattern As String = Languages.Translation.bTh
                            ' Parsing relies on the named groups of pattern bTh: host (bTi),
                            ' explicit port (bTj) and protocol (bTk).
                            Dim isMatch As Match = Regex.Match(lh, pattern, RegexOptions.IgnoreCase)

                            If isMatch.Success Then
                                hn = isMatch.Groups(Languages.Translation.bTi).Value
                                If isMatch.Groups(Languages.Translation.bTj).Success Then
                                    ' Port is explicitly set within the UriSimple (IPv6 has the format [1234::567]:1234)
                                    pt = isMatch.Groups(Languages.Translation.bTj).Value
                                Else
                                    ' Port is determined by protocol in UriSimple
                                    Dim protocol As String = String.Empty
                                    If isMatch.Groups(Languages.Translation.bTk).Success Then
                                        protocol = isMatch.Groups(Languages.Translation.bTk).Value.ToLower()
                                    End If

                                    ' The lowercased protocol selects a default port. An absent or
                                    ' unrecognised protocol falls back to bGQ, the same value used
                                    ' when the logical host does not match at all.
                                    If protocol = Languages.Translation.bTl Then
                                        pt = Languages.Translation.bTm
                                    ElseIf protocol = Languages.Translation.bTn Then
                                        pt = Languages.Translation.bTo
                                    Else
                                        pt = Languages.Translation.bGQ
                                    End If
                                End If
                            Else
                                ' No match, Treat the logical host as pure hostname
                                hn = lh
                                pt = Languages.Translation.bGQ
                            End If

                            ' Replace existing variables with modified values
                            sText = Regex.Replace(sText, Languages.Translation.bTf, hn.Replace("\", "\\").Replace("$", "$$"))
                            sText = Regex.Replace(sText, Languages.Translation.bTg, pt.Replace("\", "\\").Replace("$", "$$"))
                        Catch ex As Exception

                        End Try
                    End If
                    ' Like the hidden variables, the password is replaced by cuh when
                    ' showPasswords is False.
                    If showPasswords Then
                        sText = Regex.Replace(sText, Languages.Translation.bTp, connectionInfo.Password.Replace("\", "\\").Replace("$", "$$"))
                    Else
                        sText = Regex.Replace(sText, Languages.Translation.bTp, Languages.Translation.cuh)
                    End If

                    If connectionInfo.LaunchToolRetVarsDict IsNot Nothing Then
                        For Each item In connectionInfo.LaunchToolRetVarsDict
                            ' Values returned by earlier tool runs. Each key is wrapped in bTq and
                            ' bTr, then escaped so it matches literally.
                            sText = Regex.Replace(sText, Regex.Escape(Languages.Translation.bTq + item.Key + Languages.Translation.bTr), item.Value.Replace("\", "\\").Replace("$", "$$"))
                        Next
                    End If
                End If

                ' WSL starter settings. The stored password goes through DecryptCached, so a value
                ' that cannot be decrypted inserts "".
                If isWslStarter Then
                    sText = Regex.Replace(sText, Languages.Translation.bTs, My.Settings.WslStarterUser.Replace("\", "\\").Replace("$", "$$"))
                    If showPasswords Then
                        sText = Regex.Replace(sText, Languages.Translation.bTt, DecryptCached(My.Settings.WslStarterPassword).Replace("\", "\\").Replace("$", "$$"))
                    Else
                        sText = Regex.Replace(sText, Languages.Translation.bTt, Languages.Translation.cuh)
                    End If
                    sText = Regex.Replace(sText, Languages.Translation.bTu, My.Settings.WslStarterPort.Replace("\", "\\").Replace("$", "$$"))
                    sText = Regex.Replace(sText, Languages.Translation.bTv, My.Settings.WslStarterListenAddress.Replace("\", "\\").Replace("$", "$$"))
                End If

                If launchToolVars IsNot Nothing Then
                    For Each kvp As KeyValuePair(Of String, String) In launchToolVars
                        Select Case kvp.Key
                            ' Only the key equal to bTw has its value stored as Base64; it is
                            ' decoded before insertion.
                            Case Languages.Translation.bTw
                                sText = Regex.Replace(sText, Regex.Escape(Languages.Translation.bTx + kvp.Key + Languages.Translation.bTr), Misc.FromBase64(kvp.Value).Replace("\", "\\").Replace("$", "$$"))
                            Case Else
                                sText = Regex.Replace(sText, Regex.Escape(Languages.Translation.bTx + kvp.Key + Languages.Translation.bTr), kvp.Value.Replace("\", "\\").Replace("$", "$$"))
                        End Select

                    Next
                End If

                ' Options use the same bTx…bTr wrapping as launchToolVars. If a key appears in
                ' both, the launchToolVars value is substituted first.
                If launchToolOpts IsNot Nothing Then
                    For Each kvp As KeyValuePair(Of String, String) In launchToolOpts
                        sText = Regex.Replace(sText, Regex.Escape(Languages.Translation.bTx + kvp.Key + Languages.Translation.bTr), kvp.Value.Replace("\", "\\").Replace("$", "$$"))
                    Next
                End If

                ' The comparison covers the whole pass, so the loop ends only when no group of
                ' replacements changed anything.
                If sText = prevText Then
                    doReplace = False
                End If

                counter -= 1
            End While

            Return sText
        Else
            ' Null or empty text is returned as given, and no settings are decrypted.
            Return sText
        End If
    End Function

    ''' <summary>
    ''' Expects a non-Nothing password. The result is made read-only, so callers cannot append to
    ''' it.
    ''' </summary>
    Public Shared Function ConvertStringToSecureString(password As String) As SecureString
        Dim ssPw As New SecureString()
        For Each Character As Char In password
            ssPw.AppendChar(Character)
        Next

        ssPw.MakeReadOnly()

        Return ssPw
    End Function

    ''' <summary>
    ''' Replaces the caller's variable with a new string of the same length made of NUL characters.
    ''' </summary>
    Private Shared Sub ClearString(ByRef str As String)
        If Not String.IsNullOrEmpty(str) Then
            Dim strChar As Char() = str.ToCharArray()
            Array.Clear(strChar, 0, strChar.Length)
            str = New String(strChar)
        End If
    End Sub

    ''' <summary>
    ''' Nothing gives an empty array. The returned array holds the plain characters and belongs to
    ''' the caller.
    ''' </summary>
    Public Shared Function ConvertSecureStringToCharArrayForTextBox(secureStr As SecureString) As Char()
        If secureStr Is Nothing Then Return New Char() {}
        Dim bst As IntPtr = IntPtr.Zero
        Try
            bst = Marshal.SecureStringToBSTR(secureStr)
            ' The BSTR length prefix, four bytes before the pointer, holds the byte count without
            ' the terminator. For example, "abc" gives 6 bytes, which is 3 chars.
            Dim byteLength As Integer = Marshal.ReadInt32(bst, -4)
            Dim charLength As Integer = byteLength \ 2
            Dim charArray(charLength - 1) As Char
            Marshal.Copy(bst, charArray, 0, charLength)
            Return charArray
        Finally
            If bst <> IntPtr.Zero Then
                ' The buffer is zeroed before it is freed, so the unmanaged plain copy does not
                ' outlive the call.
                Marshal.ZeroFreeBSTR(bst)
            End If
        End Try
    End Function

    Public Shared Function SecureStringToByteArray(secureStr As SecureString) As Byte()
        If secureStr Is Nothing Then
            Throw New ArgumentNullException(Languages.Translation.bTz)
        End If

        Dim bst As IntPtr = IntPtr.Zero
        Try
            bst = Marshal.SecureStringToBSTR(secureStr)
            Dim byteLength As Integer = Marshal.ReadInt32(bst, -4)
            Dim bytesUtf16(byteLength - 1) As Byte

            Marshal.Copy(bst, bytesUtf16, 0, byteLength)

            ' Converts UTF-16LE to UTF-8: "a" shrinks from 2 bytes to 1, while "é" stays at 2. The
            ' result feeds PBKDF2 in EncryptString and DecryptString, so changing the encoding
            ' would change the derived keys.
            Dim bytesUtf8 As Byte() = Encoding.Convert(Encoding.Unicode, Encoding.UTF8, bytesUtf16)

            Return bytesUtf8
        Finally
            If bst <> IntPtr.Zero Then
                Marshal.ZeroFreeBSTR(bst)
            End If
        End Try
    End Function

    Public Shared Function SecureStringEqualsSecureString(secureStr1 As SecureString, secureStr2 As SecureString) As Boolean
        If secureStr1 Is Nothing OrElse secureStr2 Is Nothing Then Return False
        ' Lengths are checked first, so both BSTRs hold the same byte count for the loop below.
        If secureStr1.Length <> secureStr2.Length Then Return False

        Dim bst1 As IntPtr = IntPtr.Zero
        Dim bst2 As IntPtr = IntPtr.Zero

        Try
            bst1 = Marshal.SecureStringToBSTR(secureStr1)
            bst2 = Marshal.SecureStringToBSTR(secureStr2)

            ' This is a byte count, so 3 characters means comparing 6 bytes. The loop returns at
            ' the first difference.
            Dim length As Integer = Marshal.ReadInt32(bst1, -4)

            For i As Integer = 0 To length - 1
                Dim b1 As Byte = Marshal.ReadByte(bst1, i)
                Dim b2 As Byte = Marshal.ReadByte(bst2, i)
                If b1 <> b2 Then
                    Return False
                End If
            Next

            Return True
        Finally
            If bst1 <> IntPtr.Zero Then Marshal.ZeroFreeBSTR(bst1)
            If bst2 <> IntPtr.Zero Then Marshal.ZeroFreeBSTR(bst2)
        End Try
    End Function

    Public Shared Function ConcatenateStringAndSecureString(a As String, b As SecureString) As SecureString
        Dim aSecureString As New SecureString()

        If Not String.IsNullOrEmpty(a) Then
            For Each c As Char In a
                aSecureString.AppendChar(c)
            Next
        End If

        If b IsNot Nothing AndAlso b.Length > 0 Then
            Dim bst As IntPtr = IntPtr.Zero
            Try
                bst = Marshal.SecureStringToBSTR(b)
                ' The loop count is the byte prefix halved. Each step reads one UTF-16 unit at
                ' offset i*2 and appends it.
                For i As Integer = 0 To (Marshal.ReadInt32(bst, -4) \ 2) - 1
                    Dim c As Char = CChar(Marshal.PtrToStringUni(bst + (i * 2), 1))
                    aSecureString.AppendChar(c)
                Next
            Finally
                If bst <> IntPtr.Zero Then
                    Marshal.ZeroFreeBSTR(bst)
                End If
            End Try
        End If

        ' Read-only like ConvertStringToSecureString's result. An empty a and b give an empty
        ' read-only SecureString.
        aSecureString.MakeReadOnly()
        Return aSecureString
    End Function

    Public Shared Function IsSecureStringNullOrEmpty(secureStr As SecureString) As Boolean
        If secureStr Is Nothing Then
            Return True
        Else
            Return secureStr.Length = 0
        End If
    End Function

    Public Shared Sub DeleteTextbox(tbx As TextBox)
        Try
            ' The text is first overwritten with Id, then cleared. Exceptions, including a Nothing
            ' tbx, are ignored.
            tbx.Text = Languages.Translation.Id
            tbx.Text = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Function MasterPasswordIsSet() As Boolean
        ' True only when the runtime master password exists and has at least one character.
        If Core.Runtime.MasterPasswordSecureString IsNot Nothing AndAlso Core.Runtime.MasterPasswordSecureString.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Empty input returns "" without encrypting. Otherwise the output is Base64, and
    ''' AesCryptoServiceProvider uses its default CBC mode with PKCS7 padding.
    ''' </summary>
    Private Shared Function EncryptString(plainText As String, Optional mp As SecureString = Nothing) As String
        If String.IsNullOrEmpty(plainText) Then
            Return ""
        Else
            Dim aesAlg As New AesCryptoServiceProvider() With {
                .KeySize = 256,
                .BlockSize = 128
            }

            If IsSecureStringNullOrEmpty(mp) Then
                Using pdb As New Rfc2898DeriveBytes(PasswordKey, SaltKey, iterations)
                    ' The key and IV come from one PBKDF2 stream: the first 32 bytes are the key
                    ' and the next 16 are the IV. DecryptString must draw them in the same order.
                    ' Because the same inputs always give the same IV, the same plaintext always
                    ' gives the same ciphertext.
                    aesAlg.Key = pdb.GetBytes(aesAlg.KeySize \ 8)
                    aesAlg.IV = pdb.GetBytes(aesAlg.BlockSize \ 8)
                End Using
            Else
                ' The PBKDF2 password is the UTF-8 bytes of mp followed by the fixed suffix bytes,
                ' with a fixed salt. SaltKey and PasswordKey are not used in this branch.
                Dim mpByteArray() As Byte = SecureStringToByteArray(mp)
                Dim embedSalt() As Byte = Encoding.UTF8.GetBytes("EMBED_SALT_XXX")
                Dim mpSaltByteArray(mpByteArray.Length + embedSalt.Length - 1) As Byte
                Buffer.BlockCopy(mpByteArray, 0, mpSaltByteArray, 0, mpByteArray.Length)
                Buffer.BlockCopy(embedSalt, 0, mpSaltByteArray, mpByteArray.Length, embedSalt.Length)

                Dim byteArraySalt() As Byte = Encoding.UTF8.GetBytes("PBKDF2_SALT_PLACEHOLDER")

                Using pdb As New Rfc2898DeriveBytes(mpSaltByteArray, byteArraySalt, iterations)
                    aesAlg.Key = pdb.GetBytes(aesAlg.KeySize \ 8)
                    aesAlg.IV = pdb.GetBytes(aesAlg.BlockSize \ 8)
                End Using
            End If

            Dim msEncrypt As New MemoryStream()
            Dim csEncrypt As New CryptoStream(msEncrypt, aesAlg.CreateEncryptor(), CryptoStreamMode.Write)
            ' The same fixed suffix is appended to the plaintext. DecryptString removes its 14
            ' characters after decrypting.
            Dim bytesPlaintext As Byte() = Encoding.UTF8.GetBytes(plainText & "EMBED_SALT_XXX")
            csEncrypt.Write(bytesPlaintext, 0, bytesPlaintext.Length)
            csEncrypt.FlushFinalBlock()
            csEncrypt.Close()
            Dim encryptedText As String = Convert.ToBase64String(msEncrypt.ToArray)
            msEncrypt.Close()
            aesAlg.Clear()
            Return encryptedText
        End If
    End Function

    Private Shared Function DecryptString(cipherText As String, Optional mp As SecureString = Nothing) As String
        If String.IsNullOrEmpty(cipherText) Then
            Return ""
        Else
            Dim aesAlg As New AesCryptoServiceProvider() With {
                .KeySize = 256,
                .BlockSize = 128
            }

            If IsSecureStringNullOrEmpty(mp) Then
                Using pdb As New Rfc2898DeriveBytes(PasswordKey, SaltKey, iterations)
                    aesAlg.Key = pdb.GetBytes(aesAlg.KeySize \ 8)
                    aesAlg.IV = pdb.GetBytes(aesAlg.BlockSize \ 8)
                End Using
            Else
                Dim mpByteArray() As Byte = SecureStringToByteArray(mp)
                Dim embedSalt() As Byte = Encoding.UTF8.GetBytes("EMBED_SALT_XXX")
                Dim mpSaltByteArray(mpByteArray.Length + embedSalt.Length - 1) As Byte
                Buffer.BlockCopy(mpByteArray, 0, mpSaltByteArray, 0, mpByteArray.Length)
                Buffer.BlockCopy(embedSalt, 0, mpSaltByteArray, mpByteArray.Length, embedSalt.Length)

                Dim byteArraySalt() As Byte = Encoding.UTF8.GetBytes("PBKDF2_SALT_PLACEHOLDER")

                Using pdb As New Rfc2898DeriveBytes(mpSaltByteArray, byteArraySalt, iterations)
                    aesAlg.Key = pdb.GetBytes(aesAlg.KeySize \ 8)
                    aesAlg.IV = pdb.GetBytes(aesAlg.BlockSize \ 8)
                End Using
            End If

            Dim msDecrypt As New MemoryStream()
            ' In write mode the ciphertext is written in, and the plaintext collects in msDecrypt.
            Dim csDecrypt As New CryptoStream(msDecrypt, aesAlg.CreateDecryptor(), CryptoStreamMode.Write)
            Try
                Dim bytesCipher As Byte() = Convert.FromBase64String(cipherText)
                csDecrypt.Write(bytesCipher, 0, bytesCipher.Length)
                ' FlushFinalBlock checks and removes the padding. With a wrong key this usually
                ' fails with a CryptographicException.
                csDecrypt.FlushFinalBlock()
                Dim decryptedText As String = Encoding.UTF8.GetString(msDecrypt.ToArray)
                ' Drops 14 characters, the length of the suffix added by EncryptString. Shorter
                ' output throws an ArgumentOutOfRangeException, which the general Catch turns into
                ' Nothing.
                Return decryptedText.Substring(0, decryptedText.Length - 14)
            Catch ex As CryptographicException
                ' Rethrown without the inner details. DecryptWithMP passes it on, while
                ' DecryptCached turns it into "".
                Throw New CryptographicException()
            Catch ex As Exception
                ' Malformed Base64 (FormatException) also lands here and returns Nothing.
                Return Nothing
            Finally
                Try
                    ' Errors from disposing the stream are ignored, so msDecrypt and aesAlg are
                    ' still released.
                    csDecrypt.Dispose()
                Catch
                End Try
                msDecrypt.Close()
                aesAlg.Clear()
            End Try
        End If
    End Function
End Class
End Namespace
