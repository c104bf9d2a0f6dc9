' Runs an action for a key only after that key has gone quiet for the set delay. Each Touch stores
' a fresh token source for the key in a concurrent dictionary and starts a background delay. A
' later Touch for the same key cancels the earlier delay, so only the last one fires.
Imports System.Collections.Concurrent
Imports System.Threading

Namespace Tools
    Public Class DebouncedActionManager(Of TKey)
        Private ReadOnly debounceDelayMs As Integer
        Private ReadOnly actionToPerform As Action(Of TKey)
        Private ReadOnly keyCancellationTokens As New ConcurrentDictionary(Of TKey, CancellationTokenSource)()

        Public Sub New(delayMs As Integer, action As Action(Of TKey))
            debounceDelayMs = delayMs
            actionToPerform = action
        End Sub

        Public Sub Touch(key As TKey)
            ' Cancel previous timer for this key
            Dim cts As New CancellationTokenSource()

            ' An existing pending token is cancelled and disposed before the new one replaces it;
            ' a new key simply gets the new token.
            keyCancellationTokens.AddOrUpdate(key, cts, Function(k, existingCts)
                                                            existingCts.Cancel()
                                                            existingCts.Dispose()
                                                            Return cts
                                                        End Function)

            ' Run debounce timer in background
            System.Threading.Tasks.Task.Run(Async Function()
                                                Try
                                                    Await System.Threading.Tasks.Task.Delay(debounceDelayMs, cts.Token)

                                                    If Not cts.Token.IsCancellationRequested Then
                                                        ' Removing the exact key/token pair leaves the entry
                                                        ' alone if a newer Touch has already replaced it.
                                                        ' With a 100 ms delay, Touches at 0 and 50 ms fire
                                                        ' the action once, near 150 ms.
                                                        DirectCast(keyCancellationTokens, ICollection(Of KeyValuePair(Of TKey, CancellationTokenSource))).Remove(New KeyValuePair(Of TKey, CancellationTokenSource)(key, cts))
                                                        actionToPerform(key)
                                                    End If

                                                Catch ex As TaskCanceledException
                                                    ' Previous timer canceled - no action needed
                                                End Try
                                            End Function)

        End Sub

    End Class
End Namespace
