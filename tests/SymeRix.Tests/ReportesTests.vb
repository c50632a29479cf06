''' <summary>
''' Reports (Hojas de asesoría, Análisis de asesoría in its four groupings) and the parameters.
''' </summary>
Public Class ReportesTests

    ''' <summary>
    ''' Sets up every report test with a clean state, a licence for user 002 and four calls in
    ''' PolHat. Calls 001 and 004 bill zero and the others bill 100 and 150.5, so the billed total
    ''' is 250.50. Calls 002 and 004 belong to adviser 002, the licensed user.
    ''' </summary>
    Private Sub Llamadas()
        Reiniciar()
        Licencia("002")
        modstrcnnBDPol = Cadena("BDPol")
        Dim filas As Object()() = {
            New Object() {"400000001", "001", "ANA ASESORA", "00010", "ACME SA", "ACME", "12", "NOMINAS", "JUAN", #3/2/2026#, 0D},
            New Object() {"400000002", "002", "LUIS ASESOR", "00020", "BETA SC", "ZETA", "37", "TELEFONO", "PEDRO", #3/5/2026#, 100D},
            New Object() {"400000003", "001", "ANA ASESORA", "00020", "BETA SC", "ZETA", "12", "NOMINAS", "MARIA", #3/9/2026#, 150.5D},
            New Object() {"400000004", "002", "LUIS ASESOR", "00010", "ACME SA", "ACME", "12", "NOMINAS", "JUAN", #3/12/2026#, 0D}}
        For Each f In filas
            ' Column 9 takes the call date and column 12 the billed amount. Columns 10 and 11 get
            ' the same values in every row.
            Insertar("BDPol", "PolHat", 14, New Dictionary(Of Integer, Object) From {
                {0, f(0)}, {1, f(1)}, {2, f(2)}, {3, f(3)}, {4, f(4)}, {5, f(5)}, {6, f(6)}, {7, f(7)}, {8, f(8)},
                {9, f(9)}, {10, "10:00"}, {11, "00:10:00"}, {12, f(10)}, {13, "desc " & f(0)}})
        Next
    End Sub

    ''' <summary>
    ''' Reads one column of the form's current davCdx, so the result reflects whatever filter the
    ''' form has applied at that moment.
    ''' </summary>
    Private Function Columna(frm As Form, strColumna As String) As String()
        Dim dav As DataView = Campo(frm, "davCdx")
        Return dav.Cast(Of DataRowView).Select(Function(r) CStr(r(strColumna))).ToArray()
    End Function

    ''' <summary>
    ''' Returns the texts of the named controls in the order given, so several totals can be
    ''' compared in one assert.
    ''' </summary>
    Private Function Totales(frm As Form, ParamArray etiquetas() As String) As String()
        Return etiquetas.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray()
    End Function

    <Fact>
    Public Sub Hojas_de_asesoria_de_todos_o_solo_las_propias_con_totales()
        Llamadas()
        ' With mMisReg "1" the form lists every adviser's calls. With "0" it lists only the
        ' licensed user's own calls, 002 and 004.
        mMisReg = "1"
        Using m As New Modales()
            Dim frm As New frmTel_ConsultarAsesorias
            frm.Show()
            Assert.Equal({"400000001", "400000002", "400000003", "400000004"}, Columna(frm, "aFolio").OrderBy(Function(s) s).ToArray())
            ' Four rows give 100 + 150.5 = 250.50 billed. lblPorZro is the share of rows billed
            ' zero: 2 of 4 gives 50.0.
            Assert.Equal({"4", "250.50", "50.0"}, Totales(frm, "lblReg", "lblFac", "lblPorZro"))
            ' The date pickers open on the days of the earliest and the latest call in the table.
            Assert.Equal({#3/2/2026#, #3/12/2026#}, {Ctl(frm, "dtpFechaIni").Value.Date, Ctl(frm, "dtpFechaFin").Value.Date})
            frm.Close()
            mMisReg = "0"
            frm = New frmTel_ConsultarAsesorias
            frm.Show()
            Assert.Equal({"400000002", "400000004"}, Columna(frm, "aFolio").OrderBy(Function(s) s).ToArray())
            ' With own calls only, 100 + 0 = 100.00 is billed, and one of the two rows billed zero
            ' gives 50.0.
            Assert.Equal({"2", "100.00", "50.0"}, Totales(frm, "lblReg", "lblFac", "lblPorZro"))
            frm.Close()
            Assert.Empty(m.Vistos)
        End Using
    End Sub

    <Fact>
    Public Sub Hojas_filtra_por_el_campo_elegido_y_por_fechas()
        Llamadas()
        mMisReg = "1"
        Using m As New Modales()
            Dim frm As New frmTel_ConsultarAsesorias
            frm.Show()
            ' Index 1 searches the client name, so "BE" keeps BETA SC's two calls, both billed,
            ' which gives 0.0 at zero. Index 4 with "LU" keeps LUIS ASESOR's calls.
            Ctl(frm, "cmbFil").SelectedIndex = 1
            Ctl(frm, "txtNombre").Text = "BE"
            Assert.Equal({"400000002", "400000003"}, Columna(frm, "aFolio").OrderBy(Function(s) s).ToArray())
            Assert.Equal({"2", "250.50", "0.0"}, Totales(frm, "lblReg", "lblFac", "lblPorZro"))
            Ctl(frm, "cmbFil").SelectedIndex = 4
            Ctl(frm, "txtNombre").Text = "LU"
            Assert.Equal({"400000002", "400000004"}, Columna(frm, "aFolio").OrderBy(Function(s) s).ToArray())
            Ctl(frm, "txtNombre").Text = ""
            ' Whole days, whatever time of day the pickers hold.
            Ctl(frm, "dtpFechaIni").Value = #3/5/2026 9:30:00 AM#
            Ctl(frm, "dtpFechaFin").Value = #3/9/2026#
            ' A start at 9:30 still takes the call of that day, and the call on the end day is
            ' kept too.
            Assert.Equal({"400000002", "400000003"}, Columna(frm, "aFolio").OrderBy(Function(s) s).ToArray())
            Assert.Equal({"2", "250.50", "0.0"}, Totales(frm, "lblReg", "lblFac", "lblPorZro"))
            frm.Close()
            Assert.Empty(m.Vistos)
        End Using
    End Sub

    <Fact>
    Public Sub Imprimir_hojas_muestra_las_de_pantalla_ordenadas_y_registra_R()
        Llamadas()
        mMisReg = "1"
        Dim frm As New frmTel_ConsultarAsesorias
        Using m As New Modales()
            frm.Show()
            Ctl(frm, "dtpFechaIni").Value = #3/5/2026#
            ' Index 3 searches the requester. From day 5 on, only MARIA's call 003 is left, and
            ' the printed filter line repeats the range and that search.
            Ctl(frm, "cmbFil").SelectedIndex = 3
            Ctl(frm, "txtNombre").Text = "M"
            Boton(frm, 4)
            Assert.Equal(5, modRep)
            Dim strReporte As String = m.Con("frmTel_ImpReportes").Single()
            Assert.Contains("HOJAS DE ASESORIA TELEFONICA POR SOLICITANTE", strReporte)
            Assert.Contains("Filtros: 05-03-2026 al 12-03-2026,  Solicitante M", strReporte)
            Assert.Contains("400000003 | 09-03-2026", strReporte)
            Assert.DoesNotContain("400000001", strReporte)
            Ctl(frm, "txtNombre").Text = ""
            ' With the client as the field and no search, the printout lists ACME SA's call 004
            ' before BETA SC's call 002, ordered by that field.
            Ctl(frm, "cmbFil").SelectedIndex = 1
            Boton(frm, 4)
            Dim strOrden As String = m.Vistos.Last()
            Assert.True(strOrden.IndexOf("400000004 |") < strOrden.IndexOf("400000002 |"))
            frm.Close()
        End Using
        ' Each print logs one 'R' row. Ordering by activity text, descending, puts the print with
        ' the requester search at row 0.
        Dim seg = Tabla("BDSeg", "SELECT SegBitacora_Tipo, SegBitacora_Actividad FROM SegBitacora ORDER BY SegBitacora_Actividad DESC").Rows
        Assert.Equal({"R", "Reporte: Asesorías 05-03-2026 al 12-03-2026,  Solicitante M"}, seg(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        Assert.Equal(2, seg.Count)
    End Sub

    <Fact>
    Public Sub Analisis_agrupa_por_cada_campo_con_porcentajes_y_totales()
        Llamadas()
        ' grouping, names with their count, share and billed total, then lblReg, lblTot, lblFac, lblPorZro
        Dim casos = {
            ({"ACME SA 2 50.00 0.00", "BETA SC 2 50.00 250.50", "2", "4", "250.50", "50.0"}),
            ({"ACME 2 50.00 0.00", "ZETA 2 50.00 250.50", "2", "4", "250.50", "50.0"}),
            ({"ANA ASESORA 2 50.00 150.50", "LUIS ASESOR 2 50.00 100.00", "2", "4", "250.50", "0.0"}),
            ({"NOMINAS 3 75.00 150.50", "TELEFONO 1 25.00 100.00", "2", "4", "250.50", "0.0"})}
        Using m As New Modales()
            ' mTip picks the grouping: 0 client, 1 company, 2 adviser, 3 system name. lblReg
            ' counts groups, lblTot counts calls, and lblPorZro is the share of groups billed
            ' zero. In the first two groupings, ACME's 0.00 makes 1 of 2 groups, which gives 50.0.
            For intTip As Integer = 0 To 3
                mTip = intTip
                Dim frm As New frmTel_ConAnaAse
                frm.Show()
                Dim dav As DataView = Campo(frm, "davCdx")
                ' Renders each group as name, count, share and billed amount with two decimals,
                ' sorted so that the view's own order does not matter.
                Dim Filas = Function() CType(Campo(frm, "davCdx"), DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("aNom")) & " " & CStr(r("aTot")) & " " & Format(r("aPor"), "0.00") & " " & Format(r("aCto"), "0.00")).OrderBy(Function(s) s).ToArray()
                Assert.Equal(casos(intTip).Take(2).ToArray(), Filas())
                Assert.Equal(casos(intTip).Skip(2).ToArray(), Totales(frm, "lblReg", "lblTot", "lblFac", "lblPorZro"))
                If intTip = 3 Then
                    ' Searching "TEL" leaves one group, and its share becomes 100 because shares
                    ' are taken over the narrowed rows. The dav captured before the search reads
                    ' that narrowed row.
                    Ctl(frm, "txtNombre").Text = "TEL"
                    Assert.Equal({"TELEFONO"}, Columna(frm, "aNom"))
                    Assert.Equal(100D, CDec(dav(0)("aPor")))
                    Assert.Equal({"1", "1", "100.00", "0.0"}, Totales(frm, "lblReg", "lblTot", "lblFac", "lblPorZro"))
                    ' A new date reads the table again, and the range bounds the counts and the shares.
                    Ejecutar("BDPol", "UPDATE PolHat SET PolHat_NomSis = 'TEL*FONO [IP]' WHERE PolHat_NumSis = '37'")
                    Ctl(frm, "txtNombre").Text = ""
                    Ctl(frm, "dtpFechaIni").Value = #3/5/2026#
                    Ctl(frm, "dtpFechaFin").Value = #3/9/2026#
                    ' Days 5 to 9 hold calls 002 and 003, one per system, so each gets 50%. The
                    ' renamed system appears because the new date made the form read the table
                    ' again.
                    Assert.Equal({"NOMINAS 1 50.00 150.50", "TEL*FONO [IP] 1 50.00 100.00"}, Filas())
                    Assert.Equal({"2", "2", "250.50", "0.0"}, Totales(frm, "lblReg", "lblTot", "lblFac", "lblPorZro"))
                    ' Wildcards and brackets typed in the search are plain characters.
                    Ctl(frm, "txtNombre").Text = "TEL*FONO [I"
                    Assert.Equal({"TEL*FONO [IP]"}, Columna(frm, "aNom"))
                End If
                frm.Close()
            Next
            Assert.Empty(m.Vistos)
        End Using
        ' mTip is shared state, so setting it back to 0 keeps later tests on the first grouping.
        mTip = 0
    End Sub

    <Fact>
    Public Sub Imprimir_analisis_muestra_el_encabezado_y_las_filas_y_registra_R()
        Llamadas()
        ' Grouping 2 is by adviser. "LU" leaves LUIS ASESOR with 2 calls, 100% of what remains and
        ' 100.00 billed. The log line carries the default range from the first to the last call,
        ' plus the search.
        mTip = 2
        Dim frm As New frmTel_ConAnaAse
        Using m As New Modales()
            frm.Show()
            Ctl(frm, "txtNombre").Text = "LU"
            Boton(frm, 4)
            Dim strReporte As String = m.Con("frmTel_ImpReportes").Single()
            Assert.Contains("Encabezado: NOMBRE DE ASESOR", strReporte)
            Assert.Contains("002 | LUIS ASESOR | 2 | 100.00 | 100.00", strReporte)
            Assert.DoesNotContain("ANA ASESORA", strReporte)
            frm.Close()
        End Using
        Assert.Equal(8, modRep)
        Assert.Equal("Reporte: Análisis de Asesorías 02-03-2026 al 12-03-2026,  LU", Tabla("BDSeg", "SELECT SegBitacora_Actividad FROM SegBitacora WHERE SegBitacora_Tipo = 'R'").Rows(0)(0))
        mTip = 0
    End Sub

    <Fact>
    Public Sub Los_parametros_se_muestran_se_graban_y_se_leen()
        Reiniciar()
        Dim frm = Principal()
        Dim prm As New frmTel_ManPrm
        Using m As New Modales()
            prm.Show()
            ' Stored values show with two decimals and a thousands separator. Typed values may
            ' include the separator, so "1,200.00" reads back as 1200.
            Assert.Equal({"100.00", "80.00", "30", "1,000.00"}, Totales(prm, "txtHorSis", "txtHorSop", "txtDiasSalVen", "txtImpSalVen"))
            Ctl(prm, "txtHorSis").Text = "250.50"
            Ctl(prm, "txtHorSop").Text = "1,200.00"
            Ctl(prm, "txtDiasSalVen").Text = "45"
            Ctl(prm, "txtImpSalVen").Text = "500"
            Ctl(prm, "btnGrabar").PerformClick()
            Assert.Single(m.Con("Parámetros grabados."))
            prm.Close()
        End Using
        ' Leer_ParametrosPol reads the saved row back into the shared mHorSis, mHorSop,
        ' mintDiasSalVen and mdecImpSalVen.
        Llamar(frm, "Leer_ParametrosPol")
        Assert.Equal({250.5D, 1200D, 500D}, {mHorSis, mHorSop, mdecImpSalVen})
        Assert.Equal(45, mintDiasSalVen)
        Cerrar(frm)
    End Sub

End Class
