' Stand-in for the PSTaskDialog library (a task-dialog message box), which is not to be had here.
' Only what the program calls: cTaskDialog.MessageBox with its ten arguments, VerificationChecked, and the two enums.
' A plain Windows Forms dialog shows the texts, the verification check box and the buttons.
Namespace PSTaskDialog

    Public Enum eTaskDialogButtons
        YesNo
        YesNoCancel
        OKCancel
        OK
        Close
        Cancel
        None
    End Enum

    Public Enum eSysIcons
        Information
        Question
        Warning
        [Error]
    End Enum

    Public Class cTaskDialog

        Public Shared Property VerificationChecked As Boolean

        ''' <summary>
        ''' This stub ignores mainIcon and footerIcon and draws no icon, unlike PSTaskDialog, which
        ''' shows both. It also shows expandedInfo as a plain label from the start, where the real
        ''' dialog keeps it behind an expander.
        ''' </summary>
        Public Shared Function MessageBox(owner As IWin32Window, title As String, mainInstruction As String, content As String,
                                          expandedInfo As String, footer As String, verificationText As String,
                                          buttons As eTaskDialogButtons, mainIcon As eSysIcons, footerIcon As eSysIcons) As DialogResult
            VerificationChecked = False
            Using dlg As New Form()
                dlg.Text = title
                dlg.FormBorderStyle = FormBorderStyle.FixedDialog
                dlg.StartPosition = FormStartPosition.CenterParent
                dlg.MinimizeBox = False
                dlg.MaximizeBox = False
                dlg.ShowInTaskbar = False
                dlg.AutoSize = True
                dlg.AutoSizeMode = AutoSizeMode.GrowAndShrink
                Dim layout As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(10)}
                For Each text As String In {mainInstruction, content, expandedInfo, footer}
                    If Not String.IsNullOrEmpty(text) Then layout.Controls.Add(New Label With {.Text = text, .AutoSize = True, .MaximumSize = New Size(460, 0)})
                Next
                Dim verification As CheckBox = Nothing
                If Not String.IsNullOrEmpty(verificationText) Then
                    verification = New CheckBox With {.Text = verificationText, .AutoSize = True}
                    layout.Controls.Add(verification)
                End If
                Dim buttonRow As New FlowLayoutPanel With {.FlowDirection = FlowDirection.LeftToRight, .AutoSize = True}
                For Each result As DialogResult In ResultsOf(buttons)
                    Dim button As New Button With {.Text = result.ToString(), .DialogResult = result}
                    buttonRow.Controls.Add(button)
                    If dlg.AcceptButton Is Nothing Then dlg.AcceptButton = button
                    If result = DialogResult.Cancel OrElse result = DialogResult.No Then dlg.CancelButton = button
                Next
                layout.Controls.Add(buttonRow)
                dlg.Controls.Add(layout)
                Dim answer As DialogResult = dlg.ShowDialog(owner)
                If verification IsNot Nothing Then VerificationChecked = verification.Checked
                Return answer
            End Using
        End Function

        Private Shared Function ResultsOf(buttons As eTaskDialogButtons) As DialogResult()
            Select Case buttons
                Case eTaskDialogButtons.YesNo : Return {DialogResult.Yes, DialogResult.No}
                Case eTaskDialogButtons.YesNoCancel : Return {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case eTaskDialogButtons.OKCancel : Return {DialogResult.OK, DialogResult.Cancel}
                Case eTaskDialogButtons.Cancel : Return {DialogResult.Cancel}
                Case Else : Return {DialogResult.OK}
            End Select
        End Function

    End Class

End Namespace
