' Keeps the main form's window state, its connections file name, the selected connection and
' handles to three helper processes, each exposed through a property that other parts of the form
' read and assign.
Imports WinSSHTerm.Core

Partial Public Class _MainForm
    Inherits BaseForm
#Region "Windows Controls"
#End Region

#Region " Private Members "

    ''' <summary>
    ''' Only PreviousWindowState reads and writes this field, and nothing here sets it, so it starts
    ''' as FormWindowState.Normal, the enum's zero value.
    ''' </summary>
    Private _previousWindowState As FormWindowState

    Private _connectionsFileName As String
    Private _selectedConnection As ConnectionInfo

    ''' <summary>
    ''' These setters assign without comparing, so reassigning replaces the reference and leaves the
    ''' earlier Process object as it was.
    ''' </summary>
    Private _xserverProcess As Process
    Private _pageantProcess As Process
    Private _puttygenProcess As Process

    Public Property PreviousWindowState() As FormWindowState
        Get
            Return _previousWindowState
        End Get
        Set(ByVal value As FormWindowState)
            _previousWindowState = value
        End Set
    End Property

    Public Property ConnectionsFileName() As String
        Get
            Return _connectionsFileName
        End Get
        Set(ByVal value As String)
            ' VB's string equality treats Nothing and an empty string as equal, so switching
            ' between them keeps the stored value.
            If _connectionsFileName = value Then
                Return
            End If

            _connectionsFileName = value
        End Set
    End Property

    Public Property SelectedConnection() As ConnectionInfo
        Get
            Return _selectedConnection
        End Get
        Set(ByVal value As ConnectionInfo)
            ' The check compares identity: a distinct but equal ConnectionInfo instance still
            ' replaces the field.
            If ReferenceEquals(_selectedConnection, value) Then
                Return
            End If

            _selectedConnection = value
        End Set
    End Property

    Public Property xserverProcess As Process
        Get
            Return _xserverProcess
        End Get
        Set
            _xserverProcess = value
        End Set
    End Property

    Public Property pageantProcess As Process
        Get
            Return _pageantProcess
        End Get
        Set
            _pageantProcess = value
        End Set
    End Property

    Public Property puttygenProcess As Process
        Get
            Return _puttygenProcess
        End Get
        Set
            _puttygenProcess = value
        End Set
    End Property

#End Region

End Class
