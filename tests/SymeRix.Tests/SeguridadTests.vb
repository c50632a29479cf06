''' <summary>
''' Login, the options the supervisor granted, and the security log with its two menu entries.
''' </summary>
Public Class SeguridadTests

    ''' <summary>
    ''' Logs in through the login window. modPassword and modClaveUsuario are cleared first so the
    ''' asserts see only what this attempt set, and the form is returned for further checks.
    ''' </summary>
    Private Function Acceso(strUsuario As String, strPassword As String) As Form
        Licencia()
        modPassword = False
        modClaveUsuario = Nothing
        Dim frm As New frmTel_Acceso
        frm.Show()
        Ctl(frm, "txtUsuario").Text = strUsuario
        Ctl(frm, "txtPassword").Text = strPassword
        Ctl(frm, "btnAceptar").PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub Acceso_correcto_toma_los_datos_del_usuario_y_cierra()
        Reiniciar()
        ' A good login loads the user's row into shared state: key, name, mMisReg "0" and the
        ' zones N01 and N02, with the remaining zones blank.
        Dim frm = Acceso("002", "clave2")
        Assert.True(modPassword)
        Assert.Equal("002", modClaveUsuario)
        Assert.Equal("002", modClaveUsuarioAcceso)
        Assert.Equal("LUIS ASESOR", modNombreUsuarioAcceso)
        Assert.Equal("0", mMisReg)
        Assert.Equal({"1", "N01", "N02", ""}, {mZon, mZon1, mZon2, mZon8})
        ' The login window may end up either closed or just hidden, so the assert accepts both.
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub Acceso_incorrecto_avisa_en_la_forma_y_Cancelar_niega_el_acceso()
        Reiniciar()
        ' A wrong password keeps the window up with the message and clears the password box.
        ' Cancel then hides the window without granting access.
        Dim frm = Acceso("002", "clave1")
        Assert.False(modPassword)
        Assert.True(frm.Visible)
        Assert.Equal("Usuario o contraseña incorrectos.", Ctl(frm, "lblMensaje").Text)
        Assert.Equal("", Ctl(frm, "txtPassword").Text)
        Ctl(frm, "btnCancelar").PerformClick()
        Assert.False(modPassword)
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub El_vector_de_opciones_habilita_menus_y_Grabar()
        Reiniciar()
        Dim frm = Principal("002")
        Dim menus = {"mnuRepHojAse", "mnuRepAnaCli", "mnuRepAnaCom", "mnuRepAnaAse", "mnuRepAnaSis", "mnuPrm", "mnuConSeg", "mnuBorSeg"}
        ' Each menu follows one flag of the vector by position, so 10000010 enables the first and
        ' the seventh menus.
        Assert.Equal({True, False, False, False, False, False, True, False}, menus.Select(Function(m) CBool(Ctl(frm, m).Enabled)).ToArray())
        Assert.True(Ctl(frm, "tbaPrincipal").Buttons(6).Enabled)

        ' The changed stored vector takes effect only after these steps run in order:
        ' Leer_Opciones fills modOpciones, the result is copied into strVectorOpciones, then
        ' Autoriza_Opciones and Autoriza_botones apply it.
        Ejecutar("BDSeg", "UPDATE SegOpciones SET SegOpciones_2 = '01000001' WHERE SegOpciones_ClaveUsuarioSistema = '00205'")
        Llamar(frm, "Leer_Opciones")
        Fijar(frm, "strVectorOpciones", modOpciones)
        Llamar(frm, "Autoriza_Opciones")
        Llamar(frm, "Autoriza_botones")
        Assert.Equal({False, True, False, False, False, False, False, True}, menus.Select(Function(m) CBool(Ctl(frm, m).Enabled)).ToArray())
        Assert.False(Ctl(frm, "tbaPrincipal").Buttons(6).Enabled)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub La_entrada_y_la_salida_quedan_en_la_bitacora()
        Reiniciar()
        Dim frm = Principal()
        Dim dat = Tabla("BDSeg", "SELECT * FROM SegBitacora")
        Assert.Equal(1, dat.Rows.Count)
        ' Opening the main window writes one 'E' row for user 001, stamped with the current time.
        ' Closing the window adds the 'S' row.
        Assert.Equal({"001", "ANA ASESORA", "05", "E", "Entrada"}, dat.Rows(0).ItemArray.Skip(1).Select(Function(v) CStr(v)).ToArray())
        Assert.True(Math.Abs((CDate(dat.Rows(0)(0)) - Now).TotalMinutes) < 2)
        Cerrar(frm)
        ' Ordering by type after date keeps E before S when both rows share a timestamp.
        dat = Tabla("BDSeg", "SELECT SegBitacora_Tipo, SegBitacora_Actividad FROM SegBitacora ORDER BY SegBitacora_Fecha, SegBitacora_Tipo")
        Assert.Equal({"E", "S"}, dat.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal("Salida", dat.Rows(1)(1))
    End Sub

    Private Sub Bitacora(datFecha As Date, strActividad As String)
        ' Adds an 'R' row for user 001 at the given moment, so each test controls the dates it
        ' filters on.
        Ejecutar("BDSeg", "INSERT INTO SegBitacora VALUES (@p0, '001', 'ANA ASESORA', '05', 'R', @p1)", datFecha, strActividad)
    End Sub

    <Fact>
    Public Sub Consultar_Seguridad_lista_el_periodo_la_mas_reciente_primero()
        Reiniciar()
        Licencia()
        modstrCnnBDSEG = Cadena("BDSeg")
        Bitacora(#3/1/2026 9:00:00 AM#, "antes")
        Bitacora(#3/2/2026 8:00:00 AM#, "primera")
        ' The 23:59 entry falls inside the end day, and the midnight entry of the next day falls
        ' outside. The list shows the newest entry first, and lblReg counts 2.
        Bitacora(#3/3/2026 11:59:00 PM#, "ultima")
        Bitacora(#3/4/2026#, "despues")
        Using m As New Modales()
            Dim frm As New frmTel_ConsultarSeguridad
            frm.Show()
            Ctl(frm, "dtpFechaIni").Value = #3/2/2026#
            Ctl(frm, "dtpFechaFin").Value = #3/3/2026#
            Dim dav As DataView = Campo(frm, "davSeg")
            Assert.Equal({"ultima", "primera"}, dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aActividad"))).ToArray())
            Assert.Equal("2", Ctl(frm, "lblReg").Text)
            frm.Close()
            Assert.Empty(m.Vistos)
        End Using
    End Sub

    <Fact>
    Public Sub Borrar_Seguridad_con_Si_borra_hasta_la_fecha_y_con_No_nada()
        Reiniciar()
        Licencia()
        modstrCnnBDSEG = Cadena("BDSeg")
        Bitacora(#3/1/2026 9:00:00 AM#, "uno")
        Bitacora(#3/2/2026 11:59:00 PM#, "dos")
        Bitacora(#3/3/2026#, "tres")
        Dim frm As New frmPol_BorrarSeguridad
        frm.Show()
        Ctl(frm, "dtpFecha").Value = #3/2/2026#
        ' Answering No leaves all three rows after a single prompt. Answering Yes deletes
        ' everything through the end of the chosen day, the 9:00 and 23:59 entries, and keeps the
        ' midnight entry after it.
        Using m As New Modales(DialogResult.No)
            Ctl(frm, "btnBorrar").PerformClick()
            Assert.Single(m.Vistos)
        End Using
        Assert.Equal(3, Tabla("BDSeg", "SELECT * FROM SegBitacora").Rows.Count)
        Using m As New Modales(DialogResult.Yes)
            Ctl(frm, "btnBorrar").PerformClick()
            Assert.Single(m.Con("Se borraron 2 registros."))
        End Using
        Dim dat = Tabla("BDSeg", "SELECT SegBitacora_Actividad FROM SegBitacora")
        Assert.Equal({"tres"}, dat.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        frm.Close()
    End Sub

End Class
