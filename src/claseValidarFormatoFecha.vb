Option Strict Off
Option Explicit On

''' <summary>
''' El formato de fecha corta de Windows debe ser dd-MM-yyyy: los nombres de las hojas de
''' servicio en PDF llevan la fecha y no pueden tener "/".
''' </summary>
Public Class claseValidarFormatoFecha

    Public bolAutorizaFecha As Boolean

    Public Sub ValidaFormatoFecha()
        bolAutorizaFecha = (Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd-MM-yyyy")
        If Not bolAutorizaFecha Then
            Beep()
            MessageBox.Show("El formato de fecha corta debe ser dd-MM-yyyy." & Chr(13) & _
                "Corríjalo en la configuración regional de Windows.", _
                "Formato de fecha", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
