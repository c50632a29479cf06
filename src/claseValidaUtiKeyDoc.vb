Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Verifica que la carpeta de licencias (modPathLics) tenga los documentos llave de la licencia
''' (SS*.key). Si no están, avisa y pone mBolValUtiKeyDoc en True para detener el sistema.
''' </summary>
Public Class claseValidaUtiKeyDoc

    Public Sub ValidarUtiKeyDoc()
        Dim bolExiste As Boolean
        mBolValUtiKeyDoc = False
        Try
            bolExiste = Directory.GetFiles(modPathLics, "SS*.key").Length > 0
        Catch ex As Exception
            bolExiste = False
        End Try
        If Not bolExiste Then
            Beep()
            MessageBox.Show("No localizó los archivos de licencia en " & modPathLics & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            mBolValUtiKeyDoc = True
        End If
    End Sub

End Class
