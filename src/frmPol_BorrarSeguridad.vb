Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Borra de la bitácora de seguridad los registros hasta la fecha elegida, incluida, después de
''' confirmarlo, y dice cuántos se borraron.
''' </summary>
Public Class frmPol_BorrarSeguridad

    Private cnnBDSeg As New SqlConnection
    Private cmdSeg As New SqlCommand
    Private Respuesta
    Private intBorrados As Integer

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Beep()
        ' No es el botón por omisión, así Enter no borra.
        Respuesta = MessageBox.Show("Se borrarán los registros de seguridad hasta el " & dtpFecha.Value.ToShortDateString & "." & Chr(13) & _
            "Confirmar... ?", "Borrar Seguridad", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If Respuesta <> DialogResult.Yes Then
            Exit Sub
        End If
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            cmdSeg = New SqlCommand("DELETE FROM SegBitacora WHERE SegBitacora_Fecha < @Fecha", cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@Fecha", dtpFecha.Value.Date.AddDays(1))
            intBorrados = cmdSeg.ExecuteNonQuery()
            MessageBox.Show("Se borraron " & intBorrados & " registros.", "Borrar Seguridad", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdSeg.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

End Class
