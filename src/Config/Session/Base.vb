' Default implementations for the session classes to override: functions with no body return their
' type's default (False, Nothing or 0), and the Subs do nothing. A subclass that skips an
' override, as PuTTY does with RemoveFromRegistry, silently gets these defaults.
Imports System
Imports Microsoft.Win32

Namespace Config.Session
    Public Class Base

        Public Overridable Function needsInitialization() As Boolean
        End Function

        Public Overridable Sub switchToKeyForUseInCurrentInstance()
        End Sub

        Public Overridable Function SetParameter(param As String, value As String) As Boolean
        End Function

        Public Overridable Function SetParameter(param As String, value As Integer) As Boolean
        End Function

        Public Overridable Function GetParameter(param As String) As String
        End Function

        Public Overridable Function GetParameterInt(param As String) As Integer
        End Function

        Public Overridable Function Reset() As Boolean
        End Function

        Public Overridable Function Write() As Boolean
        End Function

        Public Overridable Sub RemoveFromRegistry()
        End Sub

        ''' <summary>
        ''' Returns Nothing unless overridden; PuTTY does not override it.
        ''' </summary>
        Public Overridable Function GetRandomString() As String
        End Function

    End Class



End Namespace
