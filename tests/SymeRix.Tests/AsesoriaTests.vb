Imports System.IO

''' <summary>
''' The main window's job: a call from the choice of system and client to the saved, printed,
''' archived and mailed service sheet, and the rules it rests on.
''' </summary>
Public Class AsesoriaTests

    ''' <summary>Types in a grid's filter box and double-clicks its first row, as the adviser does.</summary>
    Private Sub Elegir(frm As Form, strGrid As String, strFiltro As String)
        Ctl(frm, "txt" & strGrid).Text = strFiltro
        ' The filter text goes in first because the double-click handler takes row 0 of the
        ' already filtered grid, so "NOM" leaves only NOMINAS to pick.
        Ctl(frm, "grd" & strGrid).CurrentRowIndex = 0
        ' The handler is called directly with no sender, so it must not rely on one.
        Llamar(frm, "grd" & strGrid & "_DoubleClick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>The call's description, requester and time; Pausa stops the clock and prices it.</summary>
    Private Sub Capturar(frm As Form, strTiempo As String)
        Ctl(frm, "txtNomSol").Text = "JUAN PEREZ"
        Ctl(frm, "txtDesAse").Text = "No imprime la nomina del 'viernes'"
        ' The time is hh:mm:ss plus one more digit, of which the sheet stores only the first eight
        ' characters.
        Ctl(frm, "txtTieAse").Text = strTiempo
        Llamar(frm, "btnPausa_Click", Nothing, EventArgs.Empty)
    End Sub

    Private Function Correos() As List(Of String)
        ' Mail lands as files in the new folder under SYMERIX_CORREO; if the variable is unset,
        ' Path.Combine throws ArgumentNullException. Files are ordered by write time, so Last is
        ' the newest.
        Dim strNuevos As String = Path.Combine(Environment.GetEnvironmentVariable("SYMERIX_CORREO"), "new")
        If Not Directory.Exists(strNuevos) Then Return New List(Of String)
        Return Directory.GetFiles(strNuevos).OrderBy(Function(f) File.GetLastWriteTime(f)).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    Private Function Pdf(strFolio As String, strCliente As String) As String
        ' This must match the file name the program writes: folio, the short date in the current
        ' culture, and the client's name.
        Return mPathPdf & strFolio & " " & Today.ToShortDateString & " " & strCliente & ".pdf"
    End Function

    <Fact>
    Public Sub Grabar_una_asesoria_registra_imprime_archiva_y_envia_la_hoja()
        Reiniciar()
        ' Mail from earlier tests stays in the folder, so the count is taken first and compared
        ' afterwards.
        Dim intCorreos As Integer = Correos().Count
        Dim frm = Principal()
        ' Deleted first, so the file checked at the end must come from this save.
        If File.Exists(Pdf("400000123", "BETA SC")) Then File.Delete(Pdf("400000123", "BETA SC"))
        Using m As New Modales()
            Elegir(frm, "Sis", "NOM")
            Assert.Equal(1, CType(Campo(frm, "davSis"), DataView).Count)
            Elegir(frm, "Cli", "BE")
            Assert.Equal(1, CType(Campo(frm, "davCli"), DataView).Count)
            ' 400000123 is the folio after OpeFol's 122; SIN POLIZA because BETA SC has no PolCli
            ' row.
            Assert.Equal({"12", "NOMINAS", "00020", "BETA SC", "ZETA", "beta@beta.test", "400000123", "SIN POLIZA"},
                         {"lblNumSis", "lblNomSis", "lblNumCli", "lblNomFis", "lblNomCom", "lblMail", "lblFolio", "lblMsg"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
            Capturar(frm, "00:45:10:3")
            ' System 12 is billed at 100.00 an hour with no policy: 45 minutes is past half an
            ' hour, so one full hour is charged.
            Assert.Equal("100.00", Ctl(frm, "txtCtoAse").Text)
            Boton(frm, 6)
            Dim hoja = m.Con("frmTel_ImpReportes")
            Assert.Single(hoja)
            Assert.Contains("Folio: 400000123", hoja(0))
            Assert.Contains("Descripcion: No imprime la nomina del 'viernes'", hoja(0))
            Assert.Contains("Mensaje2: ** SOLICITE INFORMACION DE NUESTRA POLIZA DE ASESORIA **", hoja(0))
            Assert.Contains("Correo: Documento PDF enviado a: beta@beta.test", hoja(0))
            ' A clean save raises no message box; the report form is the only dialog.
            Assert.Empty(m.Vistos.Where(Function(v) v.StartsWith("MessageBox")))
        End Using

        Dim hat = Tabla("BDPol", "SELECT * FROM PolHat").Rows
        Assert.Equal(1, hat.Count)
        Assert.Equal({"400000123", "001", "ANA ASESORA", "00020", "BETA SC", "ZETA", "12", "NOMINAS", "JUAN PEREZ"}, hat(0).ItemArray.Take(9).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal(Today, hat(0)("PolHat_FecAse"))
        ' The quotes typed in Capturar are gone from the saved description.
        Assert.Equal({"00:45:10", "100.00", "No imprime la nomina del viernes"}, {CStr(hat(0)("PolHat_TieAse")), Format(hat(0)("PolHat_CtoAse"), "0.00"), CStr(hat(0)("PolHat_DesAse"))})
        Dim hse = Tabla("BDPol", "SELECT * FROM PolHse").Rows(0).ItemArray
        ' The folio is split into the digit 4 and the eight-digit number 00000123.
        Assert.Equal({"400000123", "4", "00000123"}, hse.Take(3).Select(Function(v) CStr(v)).ToArray())
        Assert.Equal({"N02", "", "G1", "GRUPO UNO", "001", "002"}, hse.Skip(7).Take(6).Select(Function(v) If(IsDBNull(v), "", CStr(v))).ToArray())
        ' 00:45:10 is stored as 0.75 hours, and 00:12:00 as 0.2 in the cancelled-sheet test.
        Assert.Equal(0.75D, CDec(hse(13)))
        Assert.Equal({"1", "100.00", "0", "JUAN PEREZ", "12", "NOMINAS", "0", "0"}, hse.Skip(15).Take(8).Select(Function(v) If(TypeOf v Is Decimal, Format(v, "0.00"), CStr(v))).ToArray())
        Assert.Equal({Today, Today}, {CDate(hse(3)), CDate(hse(23))})
        ' 0 here means not cancelled; the cancelled-sheet test finds 1 in the same column.
        Assert.Equal("0", hse(24))
        ' The counter moved from 122 to 123.
        Assert.Equal(124, Tabla("BDPol", "SELECT OpeFol_1 FROM OpeFol").Rows(0)(0) + 1)

        ' Only A and R rows are counted, so the E row from Principal's entry is left out.
        Dim seg = Tabla("BDSeg", "SELECT SegBitacora_Tipo, SegBitacora_Actividad FROM SegBitacora WHERE SegBitacora_Tipo IN ('A', 'R')").Rows
        Assert.Equal(2, seg.Count)
        Assert.Equal("Alta: Hoja de asesoría telefónica 400000123, " & Today.ToShortDateString & ", 00020 BETA SC, 001 ANA ASESORA, NOMINAS", seg.Cast(Of DataRow).First(Function(r) r(0) = "A")(1))
        Assert.StartsWith("Reporte: Hoja de asesoría telefónica 400000123", seg.Cast(Of DataRow).First(Function(r) r(0) = "R")(1))

        Assert.StartsWith("%PDF-1.4", File.ReadAllText(Pdf("400000123", "BETA SC")))
        Dim lstCorreos = Correos()
        Assert.Equal(intCorreos + 1, lstCorreos.Count)
        Dim strCorreo As String = lstCorreos.Last()
        ' A charged sheet goes to the client, OpePrm's copy address and the zone's gz address, but
        ' not to cn; the no-charge test finds cn and dg too.
        Assert.Contains("To: beta@beta.test", strCorreo)
        Assert.Contains("copias@symerix.test", strCorreo)
        Assert.Contains("gz@symerix.test", strCorreo)
        Assert.DoesNotContain("cn@symerix.test", strCorreo)
        Assert.Contains("JVBERi0xLjQ", strCorreo)
        Dim env = Tabla(BD_OPE, "SELECT * FROM OpeEnv").Rows
        ' The subject joins folio, date and text with no space between the date and Hoja.
        Assert.Equal({"0", "00020", "BETA SC", "beta@beta.test", "400000123 " & Today.ToShortDateString & "Hoja de servicio", "Documento PDF enviado - Tel."}, env(0).ItemArray.Skip(1).Select(Function(v) CStr(v)).ToArray())

        ' The window is ready for the next call.
        Assert.Equal("", Ctl(frm, "lblNumCli").Text)
        Assert.False(Ctl(frm, "txtDesAse").Enabled)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Una_hoja_que_la_base_rechaza_avisa_y_no_se_registra_ni_se_imprime()
        Reiniciar()
        Dim frm = Principal()
        Using m As New Modales()
            Elegir(frm, "Sis", "NOM")
            Elegir(frm, "Cli", "BE")
            Capturar(frm, "00:45:10:3")
            ' PolHat_DesAse takes 1,000 characters.
            Ctl(frm, "txtDesAse").Text = StrDup(1001, "x")
            Boton(frm, 6)
            Assert.Single(m.Con("Error al actualizar datos"))
            Assert.Empty(m.Con("frmTel_ImpReportes"))
        End Using
        ' Nothing of the sheet reaches PolHat, PolHse or the log, so the save fails as a whole.
        Assert.Equal(0, Tabla("BDPol", "SELECT * FROM PolHat").Rows.Count)
        Assert.Equal(0, Tabla("BDPol", "SELECT * FROM PolHse").Rows.Count)
        Assert.Equal(0, Tabla("BDSeg", "SELECT * FROM SegBitacora WHERE SegBitacora_Tipo IN ('A', 'R')").Rows.Count)
        ' The call stays on screen to be saved again.
        Assert.Equal("00020", Ctl(frm, "lblNumCli").Text)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Validar_Grabar_se_detiene_en_el_primer_campo_vacio_y_solo_lo_marca()
        Reiniciar()
        Dim frm = Principal()
        Dim err As ErrorProvider = Ctl(frm, "ErrorProv")
        Dim Marcas = Function() {"lblNumAse", "lblNumCli", "lblNumSis", "txtDesAse", "txtNomSol"}.Select(Function(c) err.GetError(Ctl(frm, c)) <> "").ToArray()
        ' Each call clears the earlier marks and flags only the first empty field, in the order
        ' client, system, description, requester. lblNumAse is filled by Principal, so it is never
        ' marked.
        Assert.False(Llamar(frm, "Validar_Grabar"))
        Assert.Equal({False, True, False, False, False}, Marcas())
        Ctl(frm, "lblNumCli").Text = "00020"
        ' The description is blanks only, yet it is marked as empty two checks later.
        Ctl(frm, "txtDesAse").Text = "   "
        Assert.False(Llamar(frm, "Validar_Grabar"))
        Assert.Equal({False, False, True, False, False}, Marcas())
        Ctl(frm, "lblNumSis").Text = "12"
        Assert.False(Llamar(frm, "Validar_Grabar"))
        Assert.Equal({False, False, False, True, False}, Marcas())
        Ctl(frm, "txtDesAse").Text = "x"
        Assert.False(Llamar(frm, "Validar_Grabar"))
        Assert.Equal({False, False, False, False, True}, Marcas())
        Ctl(frm, "txtNomSol").Text = "y"
        Assert.True(Llamar(frm, "Validar_Grabar"))
        Assert.Equal({False, False, False, False, False}, Marcas())
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Sin_poliza_y_sin_cargo_pregunta_No_no_graba_Si_graba_con_R_y_copias()
        Reiniciar()
        Dim intCorreos As Integer = Correos().Count
        Dim frm = Principal()
        ' The first message box, the no-policy question, gets No.
        Using m As New Modales(DialogResult.No)
            Elegir(frm, "Sis", "NOM")
            Elegir(frm, "Cli", "BE")
            Capturar(frm, "00:05:00:0")
            ' A manual cost of zero on a client without a policy is what raises the question.
            Ctl(frm, "chkCtoAse").Checked = True
            Ctl(frm, "txtCtoAse").Text = "0"
            Boton(frm, 6)
            Assert.Single(m.Con("El cliente no tiene póliza"))
        End Using
        ' No kept nothing and left the call on screen, so the next save can ask again.
        Assert.Equal(0, Tabla("BDPol", "SELECT * FROM PolHat").Rows.Count)
        Assert.Equal("00020", Ctl(frm, "lblNumCli").Text)

        Using m As New Modales(DialogResult.Yes)
            Boton(frm, 6)
            ' Yes saves the sheet with the *R* message and a cost of 0.
            Assert.Contains("Mensaje2: *R*  CAPACITACION O GARANTIA.", m.Con("frmTel_ImpReportes").Single())
        End Using
        Assert.Equal(0D, CDec(Tabla("BDPol", "SELECT PolHat_CtoAse FROM PolHat").Rows(0)(0)))
        Dim strCorreo As String = Correos().Last()
        Assert.Equal(intCorreos + 1, Correos().Count)
        ' The no-charge sheet also copies dg and cn, which the charged sheet's mail leaves out.
        Assert.Contains("cn@symerix.test", strCorreo)
        Assert.Contains("dg@symerix.test", strCorreo)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Una_hoja_cancelada_pide_confirmacion_y_queda_cancelada()
        Reiniciar()
        Dim frm = Principal()
        Using m As New Modales(DialogResult.No)
            Elegir(frm, "Sis", "NOM")
            ' ACME SA holds the systems policy, hence the coverage message on the cancelled sheet.
            Elegir(frm, "Cli", "AC")
            Capturar(frm, "00:12:00:0")
            Ctl(frm, "chkCancel").Checked = True
            Boton(frm, 6)
            Assert.Single(m.Con("CANCELADA"))
        End Using
        Assert.Equal(0, Tabla("BDPol", "SELECT * FROM PolHse").Rows.Count)
        Using m As New Modales(DialogResult.Yes)
            Boton(frm, 6)
            Assert.Contains("Cancelada: HOJA DE SERVICIO CANCELADA", m.Con("frmTel_ImpReportes").Single())
            Assert.Contains("Mensaje2: SU POLIZA DE ASESORIA Y ACTUALIZACIONES, CUBRE EL COSTO DE ESTE SERVICIO.", m.Con("frmTel_ImpReportes").Single())
        End Using
        Dim hse = Tabla("BDPol", "SELECT * FROM PolHse").Rows(0).ItemArray
        ' Column 24 is 1 for the cancelled sheet, and column 15 is 0 where the charged save had 1.
        Assert.Equal({"1", "0"}, {CStr(hse(24)), CStr(hse(15))})
        Assert.Equal(0.2D, CDec(hse(13)))
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Asigna_Costo_por_sistema_poliza_media_hora_y_dias()
        Reiniciar()
        Dim frm = Principal()
        ' system, systems policy, support policy, time, cost (systems 100.00 an hour, support 80.00)
        Dim casos = {
            ({"12", "1", "0", "05:00:00:0", "0.00"}), ({"12", "0", "1", "00:10:00:0", "60.00"}),
            ({"12", "0", "0", "00:30:00:0", "100.00"}), ({"12", "0", "0", "00:29:59:0", "60.00"}),
            ({"12", "0", "0", "02:00:00:0", "300.00"}), ({"37", "0", "1", "03:00:00:0", "0.00"}),
            ({"37", "1", "0", "00:20:00:0", "48.00"}), ({"37", "0", "0", "00:31:00:0", "80.00"}),
            ({"37", "0", "0", "01:10:00:0", "160.00"})}
        ' Under 30 minutes costs 60% of the hourly rate: 10 minutes on 12 gives 60.00, and 20
        ' minutes on 37 gives 48.00. From 30 minutes on, whole hours plus one are charged: 00:30
        ' gives 100.00, 01:10 on 37 gives 2 × 80 = 160.00, and 02:00 on 12 gives 300.00. System 12
        ' is free under the systems policy, and 37 under the support policy, not the other way
        ' round.
        For Each c In casos
            Ctl(frm, "lblNumSis").Text = c(0)
            ' The policy flags are set directly, so Leer_Pol is not involved and one form serves
            ' all the cases.
            Fijar(frm, "strChkPolSis", c(1))
            Fijar(frm, "strChkPolSop", c(2))
            Ctl(frm, "txtTieAse").Text = c(3)
            Llamar(frm, "Asigna_Costo")
            Assert.Equal(c(4), Ctl(frm, "txtCtoAse").Text)
            Assert.Equal(CDec(c(4)), CDec(Campo(frm, "decCtoAse")))
        Next
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Leer_Pol_con_poliza_y_sin_poliza()
        Reiniciar()
        Dim frm = Principal()
        Using New Modales()
            Elegir(frm, "Cli", "AC")
            ' ACME SA's PolCli row gives CON POLIZA and the systems check; BETA SC has no row.
            Assert.Equal({"CON POLIZA", "05", ""}, {"lblMsg", "lblPerSis", "lblPerSop"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
            Assert.Equal({True, False, True}, {"chkSis", "chkSop", "chkPolAct"}.Select(Function(c) CBool(Ctl(frm, c).Checked)).ToArray())
            Assert.Equal(Color.Green, Ctl(frm, "lblMsg").BackColor)
            Elegir(frm, "Cli", "BE")
            Assert.Equal({"SIN POLIZA", "", ""}, {"lblMsg", "lblPerSis", "lblPerSop"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
            Assert.Equal({False, False}, {"chkSis", "chkSop"}.Select(Function(c) CBool(Ctl(frm, c).Checked)).ToArray())
            Assert.Equal(Color.Red, Ctl(frm, "lblMsg").BackColor)
        End Using
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Saldo_vencido_arriba_del_limite_avisa_y_en_el_limite_no()
        Reiniciar()
        ' Overdue charges of 00020 (due 60 days ago), and one not yet overdue that does not count.
        Ejecutar(BD_CXC, "INSERT INTO CxcCdx VALUES ('1', 'FAC', '1', '00020', 'BETA SC', '0', 1200, 200, @p0, @p0)", Today.AddDays(-60))
        Ejecutar(BD_CXC, "INSERT INTO CxcCdx VALUES ('2', 'FAC', '2', '00020', 'BETA SC', '0', 5000, 0, @p0, @p0)", Today.AddDays(-5))
        Dim frm = Principal()
        Using m As New Modales()
            Elegir(frm, "Cli", "BE")
            Assert.Empty(m.Vistos)
            ' 1200 less the 200 paid on the charge due 60 days ago is 1,000.00, and the charge due
            ' 5 days ago adds nothing. 1,000.00 equals the limit, so no warning appears.
            Assert.Equal(1000D, CDec(Campo(frm, "decSalVen")))
            Assert.False(Ctl(frm, "lblSaldoVencido").Visible)
            ' With 199.99 paid, the overdue balance rises to 1,000.01, just past the limit.
            Ejecutar(BD_CXC, "UPDATE CxcCdx SET CxcCdx_Hab = 199.99 WHERE CxcCdx_Cve = '1'")
            Elegir(frm, "Cli", "BE")
            Assert.Single(m.Con("saldo vencido de mas de 30 días"))
            Assert.True(Campo(frm, "bolStaSalVenc"))
            Assert.True(Ctl(frm, "Timer4").Enabled)
        End Using
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Un_cliente_vetado_no_se_atiende()
        Reiniciar()
        Dim frm = Principal()
        Ejecutar(BD_OPE, "UPDATE OpeCli SET OpeCli_Nom = '*ACME SA' WHERE OpeCli_Cve = '00010'")
        Using m As New Modales()
            Elegir(frm, "Cli", "AC")
            ' A leading * in the name is enough to refuse the client: nothing is shown, no folio
            ' is given and the description stays locked.
            Assert.Single(m.Con("Cliente no autorizado"))
        End Using
        Assert.Equal({"", "", ""}, {"lblNumCli", "lblNomFis", "lblNomCom"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
        Assert.False(Ctl(frm, "txtDesAse").Enabled)
        Assert.Equal("", Ctl(frm, "lblFolio").Text)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Limpiar_deja_la_ventana_lista_para_otra_llamada()
        Reiniciar()
        Dim frm = Principal()
        Using New Modales()
            Elegir(frm, "Sis", "NOM")
            Elegir(frm, "Cli", "AC")
            Capturar(frm, "00:12:00:0")
            Ctl(frm, "chkNomCom").Checked = True
            Boton(frm, 2)
        End Using
        Assert.Equal({"", "", "", "", "", "", ""}, {"lblNumCli", "lblNumSis", "txtDesAse", "txtNomSol", "lblFolio", "txtCtoAse", "txtCli"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
        Assert.Equal({False, False, False}, {"txtDesAse", "btnIniciar", "chkCancel"}.Select(Function(c) CBool(Ctl(frm, c).Enabled)).ToArray())
        Assert.False(Ctl(frm, "chkNomCom").Checked)
        ' The filter is cleared, so the view shows 4 of the 5 clients Reiniciar inserted.
        Assert.Equal(4, CType(Campo(frm, "davCli"), DataView).Count)
        Assert.False(Ctl(frm, "Timer3").Enabled)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Doble_click_en_Cliente_atiende_al_publico_en_general()
        Reiniciar()
        Dim frm = Principal()
        Using New Modales()
            Llamar(frm, "Label11_DoubleClick", Nothing, EventArgs.Empty)
        End Using
        ' The folio shown is the next one after OpeFol's 122, as when a client is picked from the
        ' grid.
        Assert.Equal({"09999", "PUBLICO EN GENERAL", "MOSTRADOR", "400000123", "SIN POLIZA"}, {"lblNumCli", "lblNomFis", "lblNomCom", "lblFolio", "lblMsg"}.Select(Function(c) CStr(Ctl(frm, c).Text)).ToArray())
        Assert.True(Ctl(frm, "txtDesAse").Enabled)
        Assert.True(Ctl(frm, "Timer3").Enabled)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub El_costo_manual_acepta_solo_numeros_y_se_formatea_con_Enter()
        Reiniciar()
        Dim frm = Principal()
        Dim txt As TextBox = Ctl(frm, "txtCtoAse")
        For Each c In {"a"c, "1"c, "."c, "-"c, ChrW(Keys.Enter), ChrW(Keys.Back)}
            Dim e As New KeyPressEventArgs(c)
            Llamar(frm, "txtCtoAse_KeyPress", txt, e)
            ' Only the letter and Enter are swallowed; digits, point, minus and Backspace reach
            ' the box.
            Assert.Equal(c = "a"c OrElse c = ChrW(Keys.Enter), e.Handled)
        Next
        txt.Text = "1234.5"
        Llamar(frm, "txtCtoAse_KeyDown", txt, New KeyEventArgs(Keys.Enter))
        ' Enter formats the cost to two decimals with a thousands separator.
        Assert.Equal("1,234.50", txt.Text)
        txt.Text = "1-2."
        ' Down also formats, and text that is not a number becomes 0.00 and a zero cost.
        Llamar(frm, "txtCtoAse_KeyDown", txt, New KeyEventArgs(Keys.Down))
        Assert.Equal("0.00", txt.Text)
        Assert.Equal(0D, CDec(Campo(frm, "decCtoAse")))
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub chkNomCom_filtra_los_clientes_por_nombre_comercial()
        Reiniciar()
        Dim frm = Principal()
        Ctl(frm, "chkNomCom").Checked = True
        Ctl(frm, "txtCli").Text = "ZE"
        ' The view is taken once and checked after both changes, so the form must refilter this
        ' same DataView rather than replace it.
        Dim dav As DataView = Campo(frm, "davCli")
        ' ZE matches ZETA, the commercial name of BETA SC.
        Assert.Equal({"BETA SC"}, dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aNom"))).ToArray())
        Ctl(frm, "chkNomCom").Checked = False
        Ctl(frm, "txtCli").Text = "Z"
        ' No fiscal name contains Z, so the view is empty.
        Assert.Equal(0, dav.Count)
        Cerrar(frm)
    End Sub

End Class
