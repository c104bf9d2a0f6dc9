' Queues proxy session values in memory and writes them to a key in HKEY_CURRENT_USER named by
' PuttyProxySessionPath followed by the suffix passed to the constructor. SetParameter only fills
' two dictionaries; Write creates or opens the key, stores all strings and then all integers, and
' clears the queues on success. Reads and Reset act on the registry directly, and
' RemoveFromRegistry deletes the key without an error when it is absent. GetRandomString hands the
' suffix back so the same key can be addressed again.
Namespace Config.Session
    Public Class PuTTYProxy
        Inherits Base

        Protected dictStringList As New Dictionary(Of String, String)
        Protected dictIntegerList As New Dictionary(Of String, Integer)
        ''' <summary>
        ''' Suffix appended to PuttyProxySessionPath; it is fixed for the object's life, so every
        ''' method addresses the same key.
        ''' </summary>
        Protected randomString As String

        ''' <summary>
        ''' The suffix is stored as given; two objects built with the same suffix share one key and
        ''' overwrite each other's values.
        ''' </summary>
        Public Sub New(randString As String)
            randomString = randString
        End Sub

        ''' <summary>
        ''' Checks if the session's registry tree exists.
        ''' </summary>
        ''' <returns>True if the tree does NOT exist.</returns>
        Public Overrides Function needsInitialization() As Boolean
            ' The path is rebuilt from the shared base path on each call, so a change to
            ' PuttyProxySessionPath points the object at another key.
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyProxySessionPath & randomString)
                Return oKey Is Nothing
            End Using
        End Function

        Public Overrides Function GetParameter(param As String) As String
            If Not needsInitialization() Then
                Try
                    Dim oKey As Microsoft.Win32.RegistryKey = openKey()

                    If oKey.GetValue(param) IsNot Nothing Then
                        Dim erg As String = abx.adn.Ck()
                        ' Only a String value is returned; a missing or non-string value gives
                        ' abx.adn.Ck().
                        If TypeOf (oKey.GetValue(param)) Is String Then erg = TryCast(oKey.GetValue(param), String)
                        oKey.Close()
                        Return erg
                    End If

                    oKey.Close()

                    Return abx.adn.Ck()

                Catch ex As Exception
                    ' A read error here returns Nothing, while a missing value above returns
                    ' abx.adn.Ck().
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kK() & ex.Message, True)
                    Return Nothing
                End Try
            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kk(), True)
                Return Nothing
            End If
        End Function

        Public Overrides Function GetParameterInt(param As String) As Integer
            If Not needsInitialization() Then
                Try
                    Dim oKey As Microsoft.Win32.RegistryKey = openKey()

                    If oKey.GetValue(param) IsNot Nothing Then
                        ' -1 means the value is missing or not an Integer; the error and
                        ' missing-tree branches below return 0 instead.
                        Dim erg As Integer = -1
                        If TypeOf (oKey.GetValue(param)) Is Integer Then erg = CInt(oKey.GetValue(param))
                        oKey.Close()
                        Return erg
                    End If

                    oKey.Close()

                    Return -1

                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kK() & ex.Message, True)
                    Return 0
                End Try
            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kk(), True)
                Return 0
            End If
        End Function

        Public Overrides Function SetParameter(param As String, value As String) As Boolean
            Try
                ' Adding a name already queued throws, so the second call returns False and the
                ' first value is the one Write stores.
                dictStringList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kL() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function SetParameter(param As String, value As Integer) As Boolean
            Try
                dictIntegerList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kl() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function Reset() As Boolean
            If Not needsInitialization() Then

                Try
                    ' Throws if the key has child keys, which sends control to the catch with the
                    ' queues untouched.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(Core.Info.General.PuttyProxySessionPath & randomString)

                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kM() & ex.Message, True)
                    Return False
                End Try

            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.km(), True)
                Return False
            End If
        End Function

        Public Overrides Function Write() As Boolean
            ' With nothing queued no key is created and False is returned without logging.
            If (dictStringList.Count > 0) Or (dictIntegerList.Count > 0) Then
                Try
                    Using oKey As Microsoft.Win32.RegistryKey = openKey()

                        For Each param As KeyValuePair(Of String, String) In dictStringList
                            oKey.SetValue(param.Key, param.Value)
                        Next

                        For Each param As KeyValuePair(Of String, Integer) In dictIntegerList
                            oKey.SetValue(param.Key, param.Value)
                        Next

                    End Using

                    ' Cleared only after all values were written; a failure partway leaves earlier
                    ' values in the registry and everything still queued.
                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kN() & ex.Message, True)
                    Return False
                End Try
            Else
                ' Richtig so aber nicht über Messagecollector loggen...
                Return False
            End If
        End Function

        Public Overrides Sub RemoveFromRegistry()
            ' Passing False suppresses the exception for a missing key, so a second call does not
            ' throw; it still throws if child keys exist, and queued values are not cleared.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(Core.Info.General.PuttyProxySessionPath & randomString, False)
        End Sub

        Public Overrides Function GetRandomString() As String
            Return randomString
        End Function

        ''' <summary>
        ''' Creates the key when absent, otherwise opens it writable; the caller owns the returned
        ''' handle.
        ''' </summary>
        Private Function openKey() As Microsoft.Win32.RegistryKey
            If needsInitialization() Then
                Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Core.Info.General.PuttyProxySessionPath & randomString)
            End If

            Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.PuttyProxySessionPath & randomString, True)
        End Function
    End Class
End Namespace
