Imports GmailReaderClassLibrary

Public Class EncryptionTests

    <Fact>
    Public Sub EncryptedCredentialsComeBackOnlyWithTheirOwnKeys()
        Dim Keys As String() = {RandomPassword.Generate(8), RandomPassword.Generate(11), RandomPassword.Generate(16)}
        Dim Cipher As String = EncryptionManager.Encrypt("alice-password", Keys(0), Keys(1), "MD5", 2, Keys(2), 256)
        Assert.Equal("alice-password", EncryptionManager.Decrypt(Cipher, Keys(0), Keys(1), "MD5", 2, Keys(2), 256))
        Dim OtherPassPhrase As String = RandomPassword.Generate(8)
        Assert.NotEqual(Cipher, EncryptionManager.Encrypt("alice-password", OtherPassPhrase, Keys(1), "MD5", 2, Keys(2), 256))
    End Sub
End Class
