''' <summary>
''' グループ追加用のDialog
''' </summary>
Public Class GroupConnectorNewGroupForm
    ''' <summary>
    ''' Starts as Strings.Members.Groupコントロール.Text, which is what gets returned if the dialog is
    ''' cancelled.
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
    ''' 作成されたグループ名を返します
    ''' </summary>
    Public Function getGroupName() As String
        ' The value is returned even after Cancel, so callers should check DialogResult first.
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
        ' Whitespace-only input keeps the dialog open without a message. A name that passes is
        ' stored untrimmed.
        If Not String.IsNullOrEmpty(Me.tbxGroupName.Text.Trim) Then
            'グループ名をメンバー変数に控える
            groupName = Me.tbxGroupName.Text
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
    Private Sub tbxGroupName_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxGroupName.KeyDown
        'Enterが押されたらOK
        If e.KeyCode = Keys.Enter Then
            ' Enter follows the same path as OK.
            OK()
        End If
    End Sub
End Class
