''' <summary>
''' スクリプト名・ボタン名変更用のDialog
''' </summary>
Public Class MultiInputScriptRenameButtonForm
    ''' <summary>
    ''' Starts as the name passed in, so Cancel or closing the window leaves the original name to be
    ''' returned.
    ''' </summary>
    Private sbgroupName As String

    ''' <summary>
    ''' コンストラクタです
    ''' </summary>
    Public Sub New(name As String, formTitleText As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = formTitleText
        Me.tbxScriptOrButtonName.Text = name
        sbgroupName = name
    End Sub

    ''' <summary>  
    ''' 作成されたボタン名を返します
    ''' </summary>
    Public Function getScriptOrButtonName() As String
        ' Returns the stored name whatever the DialogResult was, so callers must check
        ' DialogResult to tell a rename from a cancel.
        Return sbgroupName
    End Function

    ''' <summary>  
    ''' OKボタンがクリックされた時に呼び出されます
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        OK()
    End Sub

    ''' <summary>  
    ''' OK処理
    ''' </summary>
    Private Sub OK()
        ' Whitespace-only input is ignored and the dialog stays open. The untrimmed text is what
        ' gets stored, so " a " stays " a ".
        If Not String.IsNullOrEmpty(Me.tbxScriptOrButtonName.Text.Trim) Then
            'ボタン名をメンバー変数に控える
            sbgroupName = Me.tbxScriptOrButtonName.Text
            'OKボタン押下時はDialoResult=OKで閉じる
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>  
    ''' キャンセルボタンがクリックされた時に呼び出されます
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        'キャンセルボタン押下時はDialoResult=Cancel
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>  
    ''' KeyDownイベントが発生した時に呼び出されます
    ''' </summary>
    Private Sub tbxScriptOrButtonName_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxScriptOrButtonName.KeyDown
        'Enterが押されたらOK
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same check as the OK button.
            OK()
        End If
    End Sub
End Class
