' Builds a write-only registry session under ScriptRunnerPuttySessionPath plus a random suffix
' made when the object is constructed. SetParameter queues values and Write stores them, creating
' the key if needed and clearing the queues on success. GetParameter always gives Nothing and,
' with no GetParameterInt override, the base version returns 0. RemoveFromRegistry and Reset both
' delete the key, Reset only after checking that it exists.
Namespace Config.Session
    Public Class ScriptRunnerPuTTY
        Inherits Base

        Protected dictStringList As New Dictionary(Of String, String)
        Protected dictIntegerList As New Dictionary(Of String, Integer)
        Protected randomString As String

        Public Sub New()
            ' The suffix is abx.adn.Eg() followed by the first 8 characters of a new GUID; for
            ' 3f2a9c1e-0b7d-4e5a-9c2f-1a2b3c4d5e6f those are 3f2a9c1e, the hex digits before the
            ' first hyphen.
            randomString = abx.adn.Eg() & Guid.NewGuid.ToString().Substring(0, 8)
        End Sub

        ''' <summary>
        ''' Checks if the session's registry tree exists.
        ''' </summary>
        ''' <returns>True if the tree does NOT exist.</returns>
        Public Overrides Function needsInitialization() As Boolean
            ' Read-only open only to test existence; the handle is disposed right away.
            Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.ScriptRunnerPuttySessionPath & randomString)
                Return oKey Is Nothing
            End Using
        End Function

        Public Overrides Function GetParameter(param As String) As String
            Return Nothing ' Read access is prohibited.
        End Function

        Public Overrides Function SetParameter(param As String, value As String) As Boolean
            Try
                ' A name already queued makes Add throw, so the call returns False and the earlier
                ' value stays.
                dictStringList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kn() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function SetParameter(param As String, value As Integer) As Boolean
            Try
                ' Integer names are queued apart from strings; a name in both ends up holding the
                ' integer after Write.
                dictIntegerList.Add(param, value)
                Return True
            Catch ex As Exception
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kO() & ex.Message, True)
                Return False
            End Try
        End Function

        Public Overrides Function Reset() As Boolean
            If Not needsInitialization() Then

                Try
                    ' Throws if child keys exist, leaving the queues as they were.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(Core.Info.General.ScriptRunnerPuttySessionPath & randomString)

                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.ko() & ex.Message, True)
                    Return False
                End Try

            Else
                Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kP(), True)
                Return False
            End If
        End Function

        Public Overrides Function Write() As Boolean
            ' With empty queues no key is created and False is returned.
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

                    ' Cleared only after every SetValue succeeded; a failure keeps all entries
                    ' queued.
                    dictIntegerList.Clear()
                    dictStringList.Clear()

                    Return True
                Catch ex As Exception
                    Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, abx.adn.kp() & ex.Message, True)
                    Return False
                End Try
            Else
                ' Richtig so aber nicht über Messagecollector loggen...
                Return False
            End If
        End Function

        Public Overrides Sub RemoveFromRegistry()
            ' No exception if the key is already gone; queued values stay, and a later Write
            ' recreates the key.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(Core.Info.General.ScriptRunnerPuttySessionPath & randomString, False)
        End Sub

        Public Overrides Function GetRandomString() As String
            Return randomString
        End Function

        ''' <summary>
        ''' Returns a writable handle, creating the key on first use; callers dispose it.
        ''' </summary>
        Private Function openKey() As Microsoft.Win32.RegistryKey
            If needsInitialization() Then
                Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Core.Info.General.ScriptRunnerPuttySessionPath & randomString)
            End If

            Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Core.Info.General.ScriptRunnerPuttySessionPath & randomString, True)
        End Function
    End Class
End Namespace
