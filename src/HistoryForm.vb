' Shows a borderless dialog that lists the open connections, most recently used first. Each entry
' gives the time since last use, a shortened folder path, a suffix for the window type and a
' marker if the connection is offline. Every activation sorts the shared
' Core.Runtime.IntFaceConList in place and rebinds the list box to a dictionary keyed by each
' connection's position in that list. Choosing an entry stores the connection at that position in
' Core.Runtime.HistorySwitchToIfc, so the list must not be reordered between activation and
' selection. Every way of closing through OnCancel detaches the protocol thread of the connection
' given to the constructor.
Imports WinSSHTerm.My.Resources

Public Class HistoryForm : Inherits BaseForm

    ''' <summary>
    ''' Set only when the constructor receives a connection; OnCancel skips the detach step while it
    ''' is Nothing.
    ''' </summary>
    Private lastConIFC As Core.ConnectionInterfaceControl

    Private Const MOUSE_OVER_THEADER As Integer = 16

    ''' <summary>
    ''' Client-area height, in pixels, that WndProc reports as caption, so dragging anywhere in this
    ''' top band moves the borderless window.
    ''' </summary>
    Private Const SIZE_HEIGTH_NODE_AREA As Integer = 145
    ' Separators of the entry text: age - path/name; FOLDER_SIGN stands for the folder levels left out.
    Private Const DASH As String = " - ", SLASH As String = "/", FOLDER_SIGN As String = "/.../"


    ''' <summary>
    ''' Key is an index into the sorted IntFaceConList and value is the entry text; because
    ''' ValueMember is "Key", SelectedValue returns that index.
    ''' </summary>
    Private calledNodeList As Dictionary(Of Integer, String)
    Private aNewBindingSource As BindingSource

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim Result As CreateParams = MyBase.CreateParams
            ' With this style the form and its children paint double-buffered together, which
            ' reduces flicker on redraw.
            Result.ExStyle = Result.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return Result
        End Get
    End Property

    Public Sub New(currentIfc As Core.ConnectionInterfaceControl)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' With no system border, OnPaint draws its own one-pixel frame.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        DoubleBuffered = True
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False


        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If currentIfc IsNot Nothing Then
            lastConIFC = currentIfc
        End If

        listBoxHistory.SelectionMode = SelectionMode.One
        listBoxHistory.DisplayMember = "Value"
        listBoxHistory.ValueMember = "Key"
        calledNodeList = New Dictionary(Of Integer, String)
        ' Stays off until Activated finds at least one connection.
        btnOpen.Enabled = False
        btnClose.Text = Language.TextCancel
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim borderWidth As Integer = 1
        ' One pixel is taken off because DrawRectangle puts the right and bottom edges at x+width
        ' and y+height; on a 300-pixel-wide form the right line lands at x=299, the last visible
        ' column.
        Dim rect As New Rectangle(New Point(0, 0), New Size(Size.Width - borderWidth, Size.Height - borderWidth))
        Using loginPen As New Pen(System.Drawing.SystemColors.ActiveBorder, borderWidth)
            e.Graphics.DrawRectangle(loginPen, rect)
        End Using
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' WM_NCHITTEST: LParam holds screen coordinates, with x in the low 16 bits and y in the
        ' high 16 bits, so it is cut to 32 bits before it is split.
        If m.Msg = &H84 Then
            Dim lp As Integer = BitConverter.ToInt32(BitConverter.GetBytes(m.LParam.ToInt64), 0)
            Dim pos As Point = New Point((lp And 65535), (lp >> 16))
            pos = Me.PointToClient(pos)


            If pos.Y < (SIZE_HEIGTH_NODE_AREA) Then
                ' HTCAPTION: Windows treats the point as the title bar, so a drag there moves the
                ' form.
                m.Result = New IntPtr(2)
                Return
            End If
        End If
        ' WM_NCLBUTTONDBLCLK: because the top band reports itself as caption, a double click there
        ' would otherwise get the default title-bar handling.
        If (m.Msg = &HA3) Then
            ' Block double click
            m.Result = IntPtr.Zero
            Return
        End If

        MyBase.WndProc(m)
    End Sub


    Private Sub HistoryForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            calledNodeList.Clear()
            ' Sorting ascending and then reversing puts the newest access first, and the in-place
            ' order is what makes dictionary key i match IntFaceConList.Item(i) in
            ' listBoxHistory_SelectNode.
            Core.Runtime.IntFaceConList.Sort(Function(ByVal x As Core.ConnectionInterfaceControl, ByVal y As Core.ConnectionInterfaceControl) x.LastAccessTime.CompareTo(y.LastAccessTime))
            Core.Runtime.IntFaceConList.Reverse()

            Dim currentIFC As Core.ConnectionInterfaceControl = Nothing
            Dim lastUsedText As String = Language.NodeAgo
            Dim Minutes As Integer = 0
            Dim Seconds As Integer = 0
            Dim Hours As Integer = 0
            Dim counter As Integer = 0

            For Each iFC In Core.Runtime.IntFaceConList
                currentIFC = iFC
                ' Whole units, cut down: at 100 s Minutes is 1, Seconds is 40 and Hours is 0, and
                ' the entry shows 1 minute.
                Minutes = Fix(Now.Subtract(currentIFC.LastAccessTime).TotalMinutes) Mod 60
                Seconds = Fix(Now.Subtract(currentIFC.LastAccessTime).TotalSeconds) Mod 60
                ' Hours is not taken modulo 24; 150 minutes gives 2 hours.
                Hours = Fix(Now.Subtract(currentIFC.LastAccessTime).TotalHours)
                If Hours > 0 Then
                    If Hours > 99 Then
                        lastUsedText = Language.NodeAgoOver100
                    Else
                        lastUsedText = String.Format(Language.NodeAgoHrs, Hours)
                    End If
                ElseIf Minutes > 0 Then
                    lastUsedText = String.Format(Language.NodeAgoM, Minutes)
                Else
                    lastUsedText = String.Format(Language.NodeAgoS, Seconds)
                End If
                ' The first entry, the most recent one, is labelled as current whatever its
                ' elapsed time.
                If calledNodeList.Count = 0 Then
                    lastUsedText = Language.NodeAgoCurrent
                End If
                Dim itemtext As String = Language.NodeAgo
                Dim name As String
                name = currentIFC.Info.Name
                ' With chain A>B>C>D>node the text is GetPathName of A, then "/.../D/node"; with
                ' only C>D it is GetPathName of C, then "/D/node"; with just D it is "D/node".
                If currentIFC.Info.Parent IsNot Nothing Then
                    If currentIFC.Info.Parent.Parent IsNot Nothing Then
                        If currentIFC.Info.Parent.Parent.Parent IsNot Nothing Then
                            If currentIFC.Info.Parent.Parent.Parent.Parent IsNot Nothing Then
                                itemtext = lastUsedText & DASH & currentIFC.Info.Parent.Parent.Parent.Parent.GetPathName & FOLDER_SIGN & currentIFC.Info.Parent.Name & SLASH & name
                            Else
                                itemtext = lastUsedText & DASH & currentIFC.Info.Parent.Parent.Parent.GetPathName & FOLDER_SIGN & currentIFC.Info.Parent.Name & SLASH & name
                            End If
                        Else
                            itemtext = lastUsedText & DASH & currentIFC.Info.Parent.Parent.GetPathName & SLASH & currentIFC.Info.Parent.Name & SLASH & name
                        End If
                    Else
                        itemtext = lastUsedText & DASH & currentIFC.Info.Parent.Name & SLASH & name
                    End If
                Else
                    itemtext = lastUsedText & DASH & name
                End If


                ' The suffix is picked by comparing the window caption with the localized names;
                ' editor windows and any other caption get no suffix.
                If currentIFC.Protocol.ConnectionWindow.Text.ToString = Language.strconnectionWindowNameTerminal Then
                    itemtext = itemtext & Language.ViaPuTTY
                ElseIf currentIFC.Protocol.ConnectionWindow.Text.ToString = Language.strconnectionWindowNameSFTP Then
                    itemtext = itemtext & Language.ViaISC
                ElseIf currentIFC.Protocol.ConnectionWindow.Text.ToString = Language.strconnectionWindowNameRDP Then
                    itemtext = itemtext & Language.ViaRDP
                ElseIf currentIFC.Protocol.ConnectionWindow.Text.ToString = Language.strconnectionWindowNameEditor Then
                End If

                If Not currentIFC.ConnectedState Then
                    itemtext &= Language.NodeAgoOffline
                End If
                ' Keys run from 0 in list order, so they equal the positions in the just-sorted
                ' IntFaceConList.
                calledNodeList.Add(counter, itemtext)
                counter = counter + 1
            Next

            If counter > 0 Then
                aNewBindingSource = New BindingSource()
                aNewBindingSource.DataSource = calledNodeList
                listBoxHistory.DataSource = aNewBindingSource
            End If

            If calledNodeList.Count > 0 Then
                btnOpen.Enabled = True
                If calledNodeList.Count > 1 Then
                    ' The second entry is preselected because the first is the current connection,
                    ' so Enter switches straight to the previously used one.
                    listBoxHistory.SelectedIndex = 1
                Else
                    listBoxHistory.SelectedIndex = 0
                End If
            Else
                btnOpen.Enabled = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub HistoryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles listBoxHistory.KeyDown
        Try
            ' Escape and Ctrl+C both close through OnCancel, which also detaches.
            If e.KeyCode = Keys.Escape Or (e.KeyCode = Keys.C And e.Control) Then
                OnCancel()
                Return
            End If

            If e.KeyCode = Keys.Enter Then
                If Not listBoxHistory.SelectedItem Is Nothing Then
                    listBoxHistory_SelectNode()
                    Me.Close()
                End If
            ElseIf (e.KeyCode = Keys.D9 And e.Control) Or (e.KeyCode = Keys.J And e.Control) Then
                If listBoxHistory.SelectedIndex + 1 < listBoxHistory.Items.Count Then
                    listBoxHistory.SelectedIndex += 1
                End If
                e.Handled = True
            ElseIf (e.KeyCode = Keys.D0 And e.Control) Or (e.KeyCode = Keys.K And e.Control) Then
                If listBoxHistory.SelectedIndex - 1 >= 0 Then
                    listBoxHistory.SelectedIndex -= 1
                End If
                e.Handled = True
            End If

        Catch ex As Exception
            Core.Runtime.MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, Language.customConEditFailed & ex.Message, True)
        End Try
    End Sub

    Private Sub listBoxHistory_SelectNode() Handles listBoxHistory.DoubleClick, btnOpen.Click
        If Core.Runtime.IntFaceConList IsNot Nothing AndAlso Core.Runtime.IntFaceConList.Count > 0 Then
            ' SelectedValue is the dictionary key, an index into IntFaceConList.
            Core.Runtime.HistorySwitchToIfc = Core.Runtime.IntFaceConList.Item(listBoxHistory.SelectedValue)
            OnCancel()
        End If

    End Sub

    ''' <summary>
    ''' Shared by the Close button, Escape, Ctrl+C and every selection path, so the detach runs
    ''' whichever way the dialog is left.
    ''' </summary>
    Private Sub OnCancel() Handles btnClose.Click
        If lastConIFC IsNot Nothing Then
            lastConIFC.Protocol.DetachThread()
        End If
        Me.Close()
    End Sub

End Class
