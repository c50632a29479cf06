Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Vuelve a leer el archivo llave de la licencia (SS&lt;licencia&gt;.key), que la autorización
''' del servidor pudo actualizar: las autorizaciones y la licencia de la pc autorizada.
''' </summary>
Public Class claseLeerSSkey

    Private FuncCls As New EncDecMD5

    Public Sub LeerSSkey()
        Dim strLinea As String
        Try
            Using objStreamReader As New StreamReader(modPathLics & "\SS" & modClaveLicencia & ".key")
                strLinea = FuncCls.DecryptPassword(objStreamReader.ReadLine())
            End Using
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            mLicAutPc = Mid(strLinea, 710, 6).Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & Chr(13) & "Archivo llave de la licencia.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
