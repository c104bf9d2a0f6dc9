''' <summary>
''' A RichTextBox that, once its handle exists, re-sets AutoWordSelection when it is false.
''' </summary>
Public Class FixedRichTextBox
    Inherits RichTextBox

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        MyBase.OnHandleCreated(e)

        ' Parses as (AutoWordSelection = True) = False, so the block runs only when
        ' AutoWordSelection is false.
        If AutoWordSelection = True = False Then
            'This is the bug fix:
            AutoWordSelection = True
            AutoWordSelection = False
        End If
    End Sub


End Class
