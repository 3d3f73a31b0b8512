' Reads the first line of a .lic file next to the executable and decrypts it with
' SymmetricEncrypt. The app counts as licensed only when the decrypted text begins with tomis, and
' the text after that prefix is stored in smainame.
Option Explicit On 

Imports Microsoft.Win32
Imports System.IO

Public Class AppLicencing

    Private Shared tomis As String = "LICENSE_PREFIX_PLACEHOLDER"
    Public Shared smainame As String
    Private Shared Function getLicenseContent() As String
        Dim appname As String = Application.StartupPath & "\" & Application.ProductName & ".lic"
        If IO.File.Exists(appname) Then
            Using f As StreamReader = IO.File.OpenText(appname)
                Return f.ReadLine
            End Using
        End If
        Return ""
    End Function

    Public Shared Function chkLicensed() As Boolean
        Dim licenseString As String = getLicenseContent()
        ' A missing file and an empty first line both end up here, because ReadLine gives Nothing
        ' on an empty file and Nothing equals "" in VB, so decryption is not tried.
        If licenseString = "" Then Return False
        Dim sEncrypt As New SymmetricEncrypt
        Dim lenString As String = sEncrypt.Decrypto(licenseString)
        If Mid(lenString, 1, tomis.Length) = tomis Then
            AppLicencing.smainame = Mid$(lenString, tomis.Length + 1, lenString.Length - tomis.Length)
            Return True
        End If
        Return False
    End Function
End Class
