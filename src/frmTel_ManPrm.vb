Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Parámetros de pólizas (PolPrm "0001") que lee Leer_ParametrosPol: costo por hora de
''' sistemas (columna 6) y de soporte (7), días (15) e importe (16) de saldo vencido.
''' </summary>
Public Class frmTel_ManPrm

    Private cnnBDPol As New SqlConnection
    Private cmdPrm As New SqlCommand
    Private darPrm As SqlDataReader
    ''' <summary>
    ''' Key of the single PolPrm row that Load reads and Grabar updates or creates.
    ''' </summary>
    Private strPrmReg As String = "0001"

    Private Sub frmTel_ManPrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero defaults stay visible when the row is missing or a column cannot be read.
        txtHorSis.Text = Format(0, "#,##0.00")
        txtHorSop.Text = Format(0, "#,##0.00")
        txtDiasSalVen.Text = "0"
        txtImpSalVen.Text = Format(0, "#,##0.00")
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            ' SELECT * is read by position, so ordinals 6, 7, 15 and 16 depend on the column order
            ' of PolPrm.
            cmdPrm = New SqlCommand("SELECT * FROM PolPrm WHERE PolPrm_Cve = @Cve", cnnBDPol)
            cmdPrm.Parameters.AddWithValue("@Cve", strPrmReg)
            darPrm = cmdPrm.ExecuteReader
            If darPrm.Read Then
                ' Each read has its own Try: GetDecimal and GetInt32 throw on NULL or a different
                ' column type, and only that box keeps its default.
                Try : txtHorSis.Text = Format(darPrm.GetDecimal(6), "#,##0.00") : Catch ex As Exception : End Try
                Try : txtHorSop.Text = Format(darPrm.GetDecimal(7), "#,##0.00") : Catch ex As Exception : End Try
                Try : txtDiasSalVen.Text = darPrm.GetInt32(15).ToString : Catch ex As Exception : End Try
                Try : txtImpSalVen.Text = Format(darPrm.GetDecimal(16), "#,##0.00") : Catch ex As Exception : End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdPrm.Dispose()
            ' The reader is Nothing if the query failed before ExecuteReader assigned it.
            If darPrm IsNot Nothing Then darPrm.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdPrm = New SqlCommand("UPDATE PolPrm SET PolPrm_6 = @HorSis, PolPrm_7 = @HorSop, PolPrm_15 = @DiasSalVen, PolPrm_16 = @ImpSalVen WHERE PolPrm_Cve = @Cve", cnnBDPol)
            ' CDec and CInt parse with the current culture and throw on text such as an empty box;
            ' that happens before any statement runs, so nothing is written.
            cmdPrm.Parameters.AddWithValue("@HorSis", CDec(txtHorSis.Text))
            cmdPrm.Parameters.AddWithValue("@HorSop", CDec(txtHorSop.Text))
            cmdPrm.Parameters.AddWithValue("@DiasSalVen", CInt(txtDiasSalVen.Text))
            cmdPrm.Parameters.AddWithValue("@ImpSalVen", CDec(txtImpSalVen.Text))
            cmdPrm.Parameters.AddWithValue("@Cve", strPrmReg)
            ' Sin el registro "0001" se da de alta.
            If cmdPrm.ExecuteNonQuery() = 0 Then
                ' Same command and bound parameters with new text, so the insert stores the values
                ' just converted; columns other than these five are not set here.
                cmdPrm.CommandText = "INSERT INTO PolPrm (PolPrm_Cve, PolPrm_6, PolPrm_7, PolPrm_15, PolPrm_16) VALUES (@Cve, @HorSis, @HorSop, @DiasSalVen, @ImpSalVen)"
                cmdPrm.ExecuteNonQuery()
            End If
            ' Shown after either the update or the insert succeeds.
            MessageBox.Show("Parámetros grabados.", "Parámetros", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdPrm.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

End Class
