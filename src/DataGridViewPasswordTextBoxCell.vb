' Displays a grid text cell's value masked: the painted text is replaced by one mask character for
' each character of the value, and the grid's text box uses the same masking while the cell is
' edited. The cell holds the two mask settings, and Clone copies them. The editing control's own
' settings are saved when editing starts and restored when it ends, so the two editing overrides
' must run in that order.
Imports System.ComponentModel
Public Class DataGridViewPasswordTextBoxCell
    Inherits DataGridViewTextBoxCell

    Private PPasswordChar As Char
    Public Property PasswordChar() As Char
        Get
            Return PPasswordChar
        End Get
        Set(ByVal value As Char)
            PPasswordChar = value
        End Set
    End Property

    Private PUseSystemPasswordChar As Boolean
    Public Property UseSystemPasswordChar() As Boolean
        Get
            Return PUseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            PUseSystemPasswordChar = value
        End Set
    End Property

    ''' <summary>
    ''' Base Clone builds the copy but knows nothing of the two mask fields, so they are set here;
    ''' without this, cells cloned from a template would lose their masking.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim dataGridViewCell As DataGridViewPasswordTextBoxCell = CType(MyBase.Clone(), DataGridViewPasswordTextBoxCell)
        dataGridViewCell.PasswordChar = PPasswordChar
        dataGridViewCell.UseSystemPasswordChar = PUseSystemPasswordChar
        Return dataGridViewCell
    End Function

    ''' <summary>
    ''' The system flag takes priority over PasswordChar, and a null char counts as unset. For "abc"
    ''' with PasswordChar "*", the result is "***". Nothing and DBNull fall through to normal
    ''' formatting.
    ''' </summary>
    Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter, ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
        If PUseSystemPasswordChar AndAlso value IsNot Nothing AndAlso value IsNot DBNull.Value Then
            Return New String(Convert.ToChar(9679), CType(value, String).Length)
        ElseIf PPasswordChar <> Nothing AndAlso value IsNot Nothing AndAlso value IsNot DBNull.Value Then
            Return New String(PPasswordChar, CType(value, String).Length)
        Else
            Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
        End If
    End Function

    ''' <summary>
    ''' The grid can hand the same text box to other text cells, so its mask settings are saved here
    ''' and restored in DetachEditingControl.
    ''' </summary>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim passwordTextBox As TextBox = CType(DataGridView.EditingControl, TextBox)

        PreviousPasswordChar = passwordTextBox.PasswordChar
        PreviousUseSystemPasswordChar = passwordTextBox.UseSystemPasswordChar

        passwordTextBox.PasswordChar = PPasswordChar
        passwordTextBox.UseSystemPasswordChar = PUseSystemPasswordChar
    End Sub

    ''' <summary>
    ''' Only InitializeEditingControl writes these; a detach without a prior initialize restores the
    ''' null char and False.
    ''' </summary>
    Private PreviousPasswordChar As Char
    Private PreviousUseSystemPasswordChar As Boolean

    Public Overrides Sub DetachEditingControl()
        ' Taken before the base call: Mono's grid lets go of its editing control there.
        Dim passwordTextBox As TextBox = CType(DataGridView.EditingControl, TextBox)
        MyBase.DetachEditingControl()

        passwordTextBox.PasswordChar = PreviousPasswordChar
        passwordTextBox.UseSystemPasswordChar = PreviousUseSystemPasswordChar
    End Sub
End Class
