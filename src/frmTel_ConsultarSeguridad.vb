Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Lista la bitácora de seguridad (SegBitacora de BDSeg) del periodo elegido, la más reciente
''' primero. Cada cambio de fecha vuelve a leerla.
''' </summary>
Public Class frmTel_ConsultarSeguridad

    Private cnnBDSeg As New SqlConnection
    Private dapSeg As New SqlDataAdapter
    Private dasSeg As New DataSet
    Private davSeg As New DataView
    Private strSeg As String
    Private bLoad As Boolean = True

    Private Sub frmTel_ConsultarSeguridad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the pickers raises ValueChanged; bLoad holds those events off so Load queries
        ' the log once, after both dates are today.
        bLoad = True
        dtpFechaIni.Value = Today
        dtpFechaFin.Value = Today
        bLoad = False
        Exhibe_Seguridad()
    End Sub

    Private Sub dtpFecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged, dtpFechaFin.ValueChanged
        ' Either picker rereads with both current dates; a start after the end matches no row and
        ' leaves the grid empty.
        If Not bLoad Then
            Exhibe_Seguridad()
        End If
    End Sub

    Private Sub Exhibe_Seguridad()
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()
            ' Ambos extremos del periodo se incluyen: el fin se toma hasta antes del día siguiente.
            strSeg = "SELECT SegBitacora_Fecha AS aFecha, SegBitacora_ClaveUsuario AS aClaveUsuario, " & _
                     "SegBitacora_NombreUsuario AS aNombreUsuario, SegBitacora_Sistema AS aSistema, " & _
                     "SegBitacora_Tipo AS aTipo, SegBitacora_Actividad AS aActividad FROM SegBitacora " & _
                     "WHERE SegBitacora_Fecha >= @FechaIni AND SegBitacora_Fecha < @FechaFin " & _
                     "ORDER BY SegBitacora_Fecha DESC"
            dapSeg.SelectCommand = New SqlCommand(strSeg, cnnBDSeg)
            dapSeg.SelectCommand.Parameters.AddWithValue("@FechaIni", dtpFechaIni.Value.Date)
            ' Choosing day D in both pickers binds D 00:00 and D+1 00:00, so every entry of D up
            ' to but not including the next midnight is listed.
            dapSeg.SelectCommand.Parameters.AddWithValue("@FechaFin", dtpFechaFin.Value.Date.AddDays(1))
            ' A fresh DataSet each time, since Fill into the old one would add the new period's
            ' rows to the previous ones.
            dasSeg = New DataSet
            dapSeg.Fill(dasSeg, "tblSeg")
            davSeg = dasSeg.Tables("tblSeg").DefaultView
            grdSeg.DataSource = davSeg
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapSeg.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
        ' Outside the Try: after a failure davSeg still holds the previous view, or the empty one
        ' created with the form, and the count reflects that.
        lblReg.Text = davSeg.Count.ToString
    End Sub

End Class
