Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Muestra el reporte que indica modRep: 1 la hoja de servicio (que además se archiva en PDF en
''' mPathPdf), 2 a 7 las hojas de asesoría de modDataView, 8 el análisis de asesorías.
''' </summary>
Public Class frmTel_ImpReportes

    Private rptReporte As ReportDocument

    ''' <summary>
    ''' La misma instancia se muestra una y otra vez, así que el reporte se arma cada vez que la
    ''' forma se hace visible y no sólo en Load.
    ''' </summary>
    Private Sub frmTel_ImpReportes_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Genera_Reporte()
        End If
    End Sub

    Private Sub Genera_Reporte()
        rptReporte = New ReportDocument
        rptReporte.SetParameterValue("Empresa", modNombreEmpresa)
        Select Case modRep
            Case 1
                rptReporte.SetParameterValue("Reporte", "HOJA DE ASESORIA TELEFONICA")
                rptReporte.SetParameterValue("Folio", mFol)
                rptReporte.SetParameterValue("Fecha", mFec)
                rptReporte.SetParameterValue("Hora", mHor)
                rptReporte.SetParameterValue("Asesor", mAse)
                rptReporte.SetParameterValue("Cliente", mCli)
                rptReporte.SetParameterValue("Comercial", mCom)
                rptReporte.SetParameterValue("Sistema", mSis)
                rptReporte.SetParameterValue("Solicitante", mSol)
                rptReporte.SetParameterValue("Descripcion", mDes)
                rptReporte.SetParameterValue("Tiempo", mTie)
                rptReporte.SetParameterValue("Costo", mCto)
                rptReporte.SetParameterValue("Mensaje", mMsg)
                rptReporte.SetParameterValue("Mensaje2", mMsg2)
                rptReporte.SetParameterValue("Mensaje3", mMsg3)
                rptReporte.SetParameterValue("Correo", mMail)
                rptReporte.SetParameterValue("Cancelada", mCancel)
                ' El archivo que Enviar_Email adjunta y que abre el botón 8 de la forma principal.
                Try
                    rptReporte.ExportToDisk(ExportFormatType.PortableDocFormat, mPathPdf & mFol & " " & mFec & " " & mCli & ".pdf")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 2 To 7
                rptReporte.SetParameterValue("Reporte", "HOJAS DE ASESORIA TELEFONICA POR " & _
                    Choose(modRep - 1, "FOLIO", "EMPRESA", "COMERCIAL", "SOLICITANTE", "ASESOR", "SISTEMA"))
                rptReporte.SetParameterValue("Filtros", modFiltros)
                rptReporte.SetDataSource(modDataView)
            Case 8
                rptReporte.SetParameterValue("Reporte", "ANALISIS DE ASESORIA TELEFONICA")
                rptReporte.SetParameterValue("Encabezado", mTit)
                rptReporte.SetParameterValue("Filtros", modFiltros)
                rptReporte.SetDataSource(modDataView)
        End Select
        crvReporte.ReportSource = rptReporte
    End Sub

End Class
