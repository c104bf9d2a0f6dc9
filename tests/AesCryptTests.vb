Imports WinSSHTerm.Tools

Public Class AesCryptTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test runs with freshly generated
    ''' password and salt keys.
    ''' </summary>
    Public Sub New()
        AesCrypt.PasswordKey = AesCrypt.GenerateKey()
        AesCrypt.SaltKey = AesCrypt.GenerateKey()
        AesCrypt.Init()
    End Sub

    <Fact>
    Public Sub EncryptedPasswordReadsBack()
        ' The cipher text must differ from the input and still decrypt to it under the keys set in
        ' the constructor.
        Dim cipher As String = AesCrypt.EncryptCached("s3cret")
        Assert.NotEqual("s3cret", cipher)
        Assert.Equal("s3cret", AesCrypt.DecryptCached(cipher))
    End Sub

End Class
