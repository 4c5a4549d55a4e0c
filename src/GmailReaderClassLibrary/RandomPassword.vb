Imports System.Security.Cryptography

''' <summary>
''' Makes the random pass phrase, salt and initialization vector that protect the saved credentials.
''' </summary>
Public Class RandomPassword
    Private Const Characters As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

    Public Shared Function Generate(ByVal Length As Integer) As String
        Dim RandomBytes(Length - 1) As Byte
        Using Generator As New RNGCryptoServiceProvider
            Generator.GetBytes(RandomBytes)
        End Using
        Dim Password As New System.Text.StringBuilder
        For Each RandomByte As Byte In RandomBytes
            Password.Append(Characters(RandomByte Mod Characters.Length))
        Next
        Return Password.ToString
    End Function
End Class
