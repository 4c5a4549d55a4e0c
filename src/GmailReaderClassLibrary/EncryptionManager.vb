Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Rijndael (AES) encryption of short texts such as the saved credentials. The key is derived from
''' the pass phrase and salt with the named hash algorithm over the given iterations; the cipher text
''' is Base64.
''' </summary>
Public Class EncryptionManager

    Public Shared Function Encrypt(ByVal PlainText As String, ByVal PassPhrase As String, ByVal SaltValue As String, ByVal HashAlgorithm As String, ByVal PasswordIterations As Integer, ByVal InitVector As String, ByVal KeySize As Integer) As String
        Dim PlainTextBytes As Byte() = Encoding.UTF8.GetBytes(PlainText)
        Using Cipher As SymmetricAlgorithm = CreateCipher(PassPhrase, SaltValue, HashAlgorithm, PasswordIterations, InitVector, KeySize)
            Return Convert.ToBase64String(Cipher.CreateEncryptor.TransformFinalBlock(PlainTextBytes, 0, PlainTextBytes.Length))
        End Using
    End Function

    Public Shared Function Decrypt(ByVal CipherText As String, ByVal PassPhrase As String, ByVal SaltValue As String, ByVal HashAlgorithm As String, ByVal PasswordIterations As Integer, ByVal InitVector As String, ByVal KeySize As Integer) As String
        Dim CipherTextBytes As Byte() = Convert.FromBase64String(CipherText)
        Using Cipher As SymmetricAlgorithm = CreateCipher(PassPhrase, SaltValue, HashAlgorithm, PasswordIterations, InitVector, KeySize)
            Return Encoding.UTF8.GetString(Cipher.CreateDecryptor.TransformFinalBlock(CipherTextBytes, 0, CipherTextBytes.Length))
        End Using
    End Function

    Private Shared Function CreateCipher(ByVal PassPhrase As String, ByVal SaltValue As String, ByVal HashAlgorithm As String, ByVal PasswordIterations As Integer, ByVal InitVector As String, ByVal KeySize As Integer) As SymmetricAlgorithm
        Dim Password As New PasswordDeriveBytes(PassPhrase, Encoding.ASCII.GetBytes(SaltValue), HashAlgorithm, PasswordIterations)
        Dim Cipher As New RijndaelManaged
        Cipher.Mode = CipherMode.CBC
        Cipher.Key = Password.GetBytes(KeySize \ 8)
        Cipher.IV = Encoding.ASCII.GetBytes(InitVector)
        Return Cipher
    End Function
End Class
