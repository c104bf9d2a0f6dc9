''' <summary>
''' Defines a grid column whose cells are the masked password text cells. The constructor installs
''' one of these cells as the template. Each mask property is stored on the column and pushed to
''' that template and to the existing cells in the column, then the grid is repainted. Clone copies
''' both settings.
''' </summary>
Public Class DataGridViewPasswordTextBoxColumn
    Inherits DataGridViewColumn

#Region "Constructors"
    Public Sub New()
        ' The grid copies the template for each new row, so new rows get this cell type and the
        ' column's current mask settings.
        MyBase.New(New DataGridViewPasswordTextBoxCell())
    End Sub
#End Region

#Region "Properties"
    Private PPasswordChar As Char

    Public Property PasswordChar() As Char
        Get
            Return PPasswordChar
        End Get
        Set(ByVal value As Char)
            ' An unchanged value skips the update and repaint. A new value goes to the template
            ' for future rows and to the existing cells in this column; TryCast skips cells of
            ' another type. Refresh repaints so the formatted values pick up the new mask.
            If PPasswordChar <> value Then

                PPasswordChar = value
                Dim S As DataGridViewPasswordTextBoxCell = TryCast(CellTemplate, DataGridViewPasswordTextBoxCell)
                If S IsNot Nothing Then
                    S.PasswordChar = value
                End If

                ' A column not yet added to a grid has only its template to update.
                If Me.DataGridView IsNot Nothing Then

                    Dim Dataam As DataGridViewRow
                    For Each Dataam In Me.DataGridView.Rows
                        S = TryCast(Dataam.Cells(Me.Index), DataGridViewPasswordTextBoxCell)
                        If S IsNot Nothing Then
                            S.PasswordChar = value
                        End If
                    Next
                    Me.DataGridView.Refresh()

                End If

            End If
        End Set
    End Property

    Private PUseSystemPasswordChar As Boolean

    Public Property UseSystemPasswordChar() As Boolean
        Get
            Return PUseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            ' Uses the same change check and propagation as PasswordChar.
            If PUseSystemPasswordChar <> value Then

                PUseSystemPasswordChar = value
                Dim S As DataGridViewPasswordTextBoxCell = TryCast(CellTemplate, DataGridViewPasswordTextBoxCell)
                If S IsNot Nothing Then
                    S.UseSystemPasswordChar = value
                End If

                If Me.DataGridView IsNot Nothing Then

                    Dim U As DataGridViewRow
                    For Each U In Me.DataGridView.Rows
                        S = TryCast(U.Cells(Me.Index), DataGridViewPasswordTextBoxCell)
                        If S IsNot Nothing Then
                            S.UseSystemPasswordChar = value
                        End If
                    Next
                    Me.DataGridView.Refresh()

                End If

            End If
        End Set
    End Property
#End Region

    Public Overrides Function Clone() As Object

        Dim dataGridViewColumn As DataGridViewPasswordTextBoxColumn =
            CType(MyBase.Clone(), DataGridViewPasswordTextBoxColumn)
        ' The clone starts with a null char and False, so its setters act only where the source
        ' differs; the clone has no grid yet, so only its template is touched.
        dataGridViewColumn.PasswordChar = PPasswordChar
        dataGridViewColumn.UseSystemPasswordChar = PUseSystemPasswordChar

        Return dataGridViewColumn

    End Function

End Class
