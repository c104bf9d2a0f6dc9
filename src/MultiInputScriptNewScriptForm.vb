''' <summary>
''' スクリプト追加用のDialog
''' </summary>
Public Class MultiInputScriptNewScriptForm
    ''' <summary>
    ''' Holds the script name taken from tbxScriptName. It starts as
    ''' Strings.Members.Groupコントロール.Text, and that value is kept on Cancel.
    ''' </summary>
    Private groupName As String

    ''' <summary>
    ''' コンストラクタです
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        groupName = Strings.Members.Groupコントロール.Text
    End Sub

    ''' <summary>  
    ''' 作成されたスクリプト名を返します
    ''' </summary>
    Public Function getGroupName() As String
        ' Returns a value after Cancel too, so DialogResult tells whether the name was entered.
        Return groupName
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
        ' Whitespace-only input leaves the dialog open with no message. Accepted text is stored
        ' untrimmed.
        If Not String.IsNullOrEmpty(Me.tbxScriptName.Text.Trim) Then
            'スクリプト名をメンバー変数に控える
            groupName = Me.tbxScriptName.Text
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
    Private Sub tbxGroupName_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxScriptName.KeyDown
        'Enterが押されたらOK
        If e.KeyCode = Keys.Enter Then
            ' Enter follows the same path as OK.
            OK()
        End If
    End Sub
End Class
