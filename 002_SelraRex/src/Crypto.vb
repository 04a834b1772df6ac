Imports System.Security.Cryptography
Imports System.Text

Public Class Crypto

    ''' <summary>
    ''' Decrypts a Base64 TripleDES text (ECB, PKCS7) whose key is the MD5 hash of Key. Any failure,
    ''' such as a value that was never encrypted, returns "0".
    ''' </summary>
    Public Shared Function DecryptTripleDES(ByVal Encrypted As String, ByVal Key As String) As String
        Try
            Using MD5_Hash As New MD5CryptoServiceProvider, DES As New TripleDESCryptoServiceProvider
                DES.Key = MD5_Hash.ComputeHash(Encoding.UTF8.GetBytes(Key))
                DES.Mode = CipherMode.ECB
                DES.Padding = PaddingMode.PKCS7
                Dim Buffer As Byte() = Convert.FromBase64String(Encrypted)
                Return Encoding.UTF8.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
            End Using
        Catch ex As Exception
            Return "0"
        End Try
    End Function

End Class
