' Stages PuTTY session values in memory and writes them under a key in HKEY_CURRENT_USER whose
' path sits in Core.Info.General.PuttySessionPath, which every registry method rereads on each
' call. SetParameter only queues values in two dictionaries; Write opens or creates the key,
' stores the queued strings and then the integers, and empties both queues only when every write
' succeeds. Reads go straight to the registry and ignore anything still queued.
' switchToKeyForUseInCurrentInstance copies the current tree to a per-process path and repoints
' the shared path, so calls meant to act on that copy must come after it. Failures are logged
' through the message collector and turned into fixed return values.
Namespace Config.Session
    Public Class PuTTY
        Inherits Base

        ''' <summary>
        ''' Queued string values keyed by registry value name; Add keeps names unique until Write or
        ''' Reset clears the queue.
        ''' </summary>
        Protected dictStringList As New Dictionary(Of String, String)
        Protected dictIntegerList As New Dictionary(Of String, Integer)

        Public Sub New()
        End Sub

        Public Overrides Sub switchToKeyForUseInCurrentInstance()
            ' Both paths are computed before the copy, so if copying throws, the empty catch
            ' leaves PuttySessionPath and PuttySessionName as they were.
            Dim oldMainKey As String = Core.Info.General.PuttySessionPath
            ' For process id 4242 the new path is WinsshtermSessionPath, then abx.adn.Eg(), then
            ' "4242", so separate running instances get separate copies.
            Dim newMainKey As String = Core.Info.General.WinsshtermSessionPath & abx.adn.Eg() & Process.GetCurrentProcess().Id.ToString()
            Try
                ' If no tree exists at the old path the copy does nothing and throws nothing, so
                ' the lines below still switch to a path with no key behind it.
                CopySessionRegkeys(oldMainKey, newMainKey)
                ' From here on needsInitialization, openKey and Reset all act on the copy.
                Core.Info.General.PuttySessionPath = newMainKey
                Core.Info.General.PuttySessionName = Core.Info.General.WinsshtermSessionName & abx.adn.Eg() & Process.GetCurrentProcess().Id.ToString()
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Depth-first copy: the values of this key first, then each child key by recursing with
        ''' the child name appended to both paths.
        ''' </summary>
        Private Sub CopySessionRegkeys(oldMainKey As String, newMainKey As String)
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(oldMainKey)
                If oKey IsNot Nothing Then
                    ' CreateSubKey opens the target if it already exists, so matching values are
                    ' overwritten and extra ones are kept.
                    Using nKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(newMainKey)
                        For Each sName As String In oKey.GetValueNames
                            ' Values pass through as plain objects, so SetValue picks the registry
                            ' kind from the .NET type that GetValue returned.
                            Dim oValue As Object = oKey.GetValue(sName)
                            nKey.SetValue(sName, oValue)
                        Next

                        For Each sKeyName As String In oKey.GetSubKeyNames
                            CopySessionRegkeys(oldMainKey & abx.adn.C() & sKeyName, newMainKey & abx.adn.C() & sKeyName)
                        Next
                    End Using
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Checks if the session's registry tree exists.
        ''' </summary>
        ''' <returns>True if the tree does NOT exist.</returns>
        Public Overrides Function needsInitialization() As Boolean
            ' Opens read-only only to test existence and disposes the handle at once.
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttySessionPath)
                Return oKey Is Nothing
            End Using
        End Function

        Public Overrides Function GetParameter(param As String) As String
            If Not needsInitialization() Then
                Try
                    ' The check above found the tree, so openKey opens it for writing rather than
                    ' creating it.
                    Dim oKey As Microsoft.Win32.RegistryKey = openKey()

                    If oKey.GetValue(param) IsNot Nothing Then
                        ' A missing value and a non-string value both yield abx.adn.Ck(); only a
                        ' String-typed value is returned as is.
                        Dim erg As String = abx.adn.Ck()
                        If TypeOf (oKey.GetValue(param)) Is String Then erg = TryCast(oKey.GetValue(param), String)
                        oKey.Close()
                        Return erg
                    End If

                    oKey.Close()

                    Return abx.adn.Ck()

                Catch ex As Exception
                    ' Any registry error is logged with its message appended, and the same result
                    ' as for a missing value is returned.
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.ks() & ex.Message, True)
                    Return abx.adn.Ck()
                End Try
            Else
                ' Without the tree nothing is read or created; the caller gets abx.adn.Ck() and an
                ' error is logged.
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kT(), True)
                Return abx.adn.Ck()
            End If
        End Function

        Public Overrides Function GetParameterInt(param As String) As Integer
            If Not needsInitialization() Then
                Try
                    Dim oKey As Microsoft.Win32.RegistryKey = openKey()

                    If oKey.GetValue(param) IsNot Nothing Then
                        ' -1 covers both a missing value and one that is not an Integer, such as a
                        ' number stored as a string; a registry DWORD comes back as Integer.
                        Dim erg As Integer = -1
                        If TypeOf (oKey.GetValue(param)) Is Integer Then erg = CInt(oKey.GetValue(param))
                        oKey.Close()
                        Return erg
                    End If

                    oKey.Close()

                    Return -1

                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.ks() & ex.Message, True)
                    Return -1
                End Try
            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kT(), True)
                Return -1
            End If
        End Function

        Public Overrides Function SetParameter(param As String, value As String) As Boolean
            Try
                ' Dictionary.Add throws on a name already queued, so setting the same string name
                ' twice before Write returns False and keeps the first value.
                dictStringList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kt() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function SetParameter(param As String, value As Integer) As Boolean
            Try
                ' Integer names are queued separately, so one name can sit in both queues; Write
                ' then stores the string first and the integer over it.
                dictIntegerList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kU() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function Reset() As Boolean
            If Not needsInitialization() Then

                Try
                    ' DeleteSubKey throws if the key still has child keys, as a tree copied with
                    ' subkeys would, which lands in the catch with both queues kept.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(Core.Info.General.PuttySessionPath)

                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.ku() & ex.Message, True)
                    Return False
                End Try

            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kV(), True)
                Return False
            End If
        End Function

        Public Overrides Function Write() As Boolean
            ' With both queues empty nothing is opened or created, and False comes back with no
            ' log entry.
            If (dictStringList.Count > 0) Or (dictIntegerList.Count > 0) Then
                Try
                    ' openKey creates the tree if it is missing, so Write is where a new session
                    ' key first appears.
                    Using oKey As Microsoft.Win32.RegistryKey = openKey()

                        For Each param As KeyValuePair(Of String, String) In dictStringList
                            oKey.SetValue(param.Key, param.Value)
                        Next

                        For Each param As KeyValuePair(Of String, Integer) In dictIntegerList
                            ' Integer values are stored as registry DWORDs, which GetParameterInt
                            ' reads back as Integer.
                            oKey.SetValue(param.Key, param.Value)
                        Next

                    End Using

                    ' Queues are cleared only after every value was written; if one SetValue
                    ' throws, earlier values stay in the registry and all entries stay queued, so
                    ' a retry writes them again.
                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kv() & ex.Message, True)
                    Return False
                End Try
            Else
                ' Richtig so aber nicht über Messagecollector loggen...
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns a writable key, creating the tree when absent; the caller owns the handle and
        ''' must close or dispose it.
        ''' </summary>
        Private Function openKey() As Microsoft.Win32.RegistryKey
            If needsInitialization() Then
                Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Core.Info.General.PuttySessionPath)
            End If

            Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttySessionPath, True)
        End Function


    End Class
End Namespace
