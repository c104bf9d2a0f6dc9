' Hashes a string to a 32-bit FNV-1a value by folding in each UTF-16 character code.
Imports WinSSHTerm
Namespace Global.A
    Friend NotInheritable Class StringHasher
        Friend Shared Function ComputeFnv1aHash(text As String) As UInteger
            Dim hash As UInteger = 2166136261UI
            ' A Nothing string skips the loop, so it hashes the same as an empty string.
            If text IsNot Nothing Then
                For index As Integer = 0 To text.Length - 1
                    hash = (CUInt(AscW(text(index))) Xor hash) * 16777619UI
                Next
            End If
            Return hash
        End Function
    End Class
End Namespace
