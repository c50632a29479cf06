Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Verifica que la licencia quedó instalada: el archivo llave de la licencia en la carpeta de
''' licencias. Si falta, avisa.
''' </summary>
Public Class claseInstalaLicencia

    Public Sub Instala_licencia()
        If Not File.Exists(modPathLics & "\SS" & modClaveLicencia & ".key") Then
            Beep()
            MessageBox.Show("La licencia " & modClaveLicencia & " no está instalada en " & modPathLics & Chr(13) & _
                "Comuniquese a Vantora...", _
                "Licencia", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
