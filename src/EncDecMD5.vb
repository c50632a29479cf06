Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Descifra las líneas cifradas de ss.dat y de los archivos de licencia: TripleDES con la llave
''' del hash MD5, texto en Base64.
''' </summary>
Public Class EncDecMD5

    Private strLlave As String = "SymeRix"

    Public Function DecryptPassword(ByVal strTexto As String) As String
        Using md5 As New MD5CryptoServiceProvider, des As New TripleDESCryptoServiceProvider
            des.Key = md5.ComputeHash(Encoding.UTF8.GetBytes(strLlave))
            des.Mode = CipherMode.ECB
            des.Padding = PaddingMode.PKCS7
            Dim bytCifrado As Byte() = Convert.FromBase64String(strTexto)
            Dim bytTexto As Byte() = des.CreateDecryptor().TransformFinalBlock(bytCifrado, 0, bytCifrado.Length)
            Return Encoding.UTF8.GetString(bytTexto)
        End Using
    End Function

End Class
