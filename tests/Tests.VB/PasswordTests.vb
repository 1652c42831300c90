''' <summary>
''' Encrypts a password with umlauts through modPublic and through Crypto, and checks that each side
''' decrypts the other's output and that the stored form differs from the plain text.
''' </summary>
Public Class PasswordTests

    <Fact>
    Public Sub CryptoAndModPublicReadEachOthersPasswords()
        Dim stored As String = SimplyShipping.modPublic.Encrypt("Geheim-Äß1")

        Assert.NotEqual("Geheim-Äß1", stored)
        Assert.Equal("Geheim-Äß1", TELTATRA.PELSALIA.App.Security.Crypto.Decrypt(stored))
        Assert.Equal("Geheim-Äß1", SimplyShipping.modPublic.Decrypt(TELTATRA.PELSALIA.App.Security.Crypto.Encrypt("Geheim-Äß1")))
    End Sub

End Class
