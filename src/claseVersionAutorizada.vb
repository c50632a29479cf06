Option Strict Off
Option Explicit On

''' <summary>
''' La versión del sistema está autorizada cuando las autorizaciones del archivo llave
''' (modAutorizaciones) tienen "1" en la posición del sistema; si no, modAccesoAutorizado queda
''' en False.
''' </summary>
Public Class claseVersionAutorizada

    Public Sub Validar_VersionAut()
        modAccesoAutorizado = (Mid(modAutorizaciones & "", Val(modSistema), 1) = "1")
        If Not modAccesoAutorizado Then
            Beep()
            MessageBox.Show("Esta versión del sistema no está autorizada en su licencia." & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
