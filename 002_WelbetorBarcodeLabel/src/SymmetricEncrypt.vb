Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The cipher of the label document's Content node (and of the licence file): Triple DES with a
''' fixed key, the cipher text written as Base64.
''' </summary>
Public Class SymmetricEncrypt
    Private Shared ReadOnly key As Byte() = Encoding.ASCII.GetBytes("WelbetorBarcodeLabelKey1")
    Private Shared ReadOnly iv As Byte() = Encoding.ASCII.GetBytes("Welbetor")

    Public Function Encrypto(ByVal source As String) As String
        Using des As New TripleDESCryptoServiceProvider
            Dim data As Byte() = Encoding.UTF8.GetBytes(source)
            Return Convert.ToBase64String(des.CreateEncryptor(key, iv).TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>
    ''' Throws a FormatException or CryptographicException for text that is not its own cipher.
    ''' </summary>
    Public Function Decrypto(ByVal source As String) As String
        Using des As New TripleDESCryptoServiceProvider
            Dim data As Byte() = Convert.FromBase64String(source)
            Return Encoding.UTF8.GetString(des.CreateDecryptor(key, iv).TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function
End Class
