' Extends WebClient so each request it builds gets a configurable timeout in milliseconds, applied
' in GetWebRequest.
Imports System.Net

Namespace Core

    ''' <summary>
    ''' extended Webclient with timeout idea from:
    ''' https://stackoverflow.com/questions/2955437/net-webclient-timeout
    ''' </summary>
    Public Class MyWebClient
        Inherits WebClient

        ''' <summary>
        ''' Five seconds when the parameterless constructor is used.
        ''' </summary>
        Private _timeoutms As Integer = 5000

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal TimeoutMS As Integer)
            MyBase.New()
            _timeoutms = TimeoutMS
        End Sub

        Public WriteOnly Property setTimeout() As Integer
            Set(value As Integer)
                _timeoutms = value
            End Set
        End Property

        Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
            Dim objWebRequest As WebRequest = MyBase.GetWebRequest(address)

            ' An Integer used as a condition is True when non-zero, so 0 leaves the request's own
            ' timeout, while any other value, including -1 for no limit, is applied.
            If _timeoutms Then
                objWebRequest.Timeout = _timeoutms
            End If

            Return objWebRequest

        End Function
    End Class

End Namespace
