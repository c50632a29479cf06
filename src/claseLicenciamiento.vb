Option Strict Off
Option Explicit On

''' <summary>
''' Lee de la configuración los servidores y autoriza la licencia: la clave, el nombre fiscal y
''' el código de la licencia temporal deben coincidir con el archivo llave (mCod).
''' </summary>
Public Class claseLicenciamiento

    Public ClaveLicencia As String
    Public NombreFiscal As String
    Public Codigo As String
    Public Sistema As String
    Public bolAutorizaLicencia As Boolean

    Public Sub Leer_servidor()
        modSvrSql = My.Settings.SvrSql
        modNomSvrSql = My.Settings.NomSvrSql
        modAccBD = My.Settings.AccBD
        mSvr = My.Settings.Svr
    End Sub

    Public Sub Autoriza_Licencia()
        bolAutorizaLicencia = (ClaveLicencia <> "" And NombreFiscal <> "" And Codigo <> "" And Codigo = mCod)
        If Not bolAutorizaLicencia Then
            Beep()
            MessageBox.Show("La licencia " & ClaveLicencia & " no está autorizada" & Chr(13) & _
                "para el sistema " & Sistema & "." & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        modAutorizaLicencia = bolAutorizaLicencia
    End Sub

End Class
