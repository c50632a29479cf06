Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Carga el logotipo chico (modLogoChico) para las formas. Si el archivo no existe, clase_imgLogo
''' queda en Nothing.
''' </summary>
Public Class claseExhibeLogo

    Public clase_imgLogo As Image

    Public Sub clase_ExhibeLogo()
        clase_imgLogo = Nothing
        Try
            ' Se lee por stream para no dejar el archivo bloqueado.
            Using stmLogo As New FileStream(modLogoChico, FileMode.Open, FileAccess.Read)
                clase_imgLogo = New Bitmap(Image.FromStream(stmLogo))
            End Using
        Catch ex As Exception
            clase_imgLogo = Nothing
        End Try
    End Sub

End Class
