''' <summary>
''' The first commit's own SQL through the SQL Server stand-in: the folio, the client list, the
''' user's options, and a database that does not open.
''' </summary>
Public Class BaseDatosTests

    <Fact>
    Public Sub Folio_muestra_el_siguiente_y_sp_FolioFac_lo_entrega()
        ' Asigna_Folio only shows the next folio, with its prefix, in lblFolio. Each Genera_folio
        ' runs the text held in strFolio and takes a number from the procedure, so the second call
        ' gets 124 after 123.
        Reiniciar()
        Dim frm = Principal()
        Llamar(frm, "Asigna_Folio")
        Assert.Equal("400000123", Ctl(frm, "lblFolio").Text)
        Fijar(frm, "strFolio", "EXEC dbo.sp_FolioFac ")
        Llamar(frm, "Genera_folio")
        Assert.Equal(123, Campo(frm, "intFolio"))
        Fijar(frm, "strFolio", "EXEC dbo.sp_FolioFac ")
        Llamar(frm, "Genera_folio")
        Assert.Equal(124, Campo(frm, "intFolio"))
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Exhibe_Cli_lista_con_ciudad_por_nombre_sin_vetados_y_por_zonas()
        Reiniciar()
        Dim frm = Principal()
        Dim dav As DataView = Campo(frm, "davCli")
        ' The clients come ordered by name, each with its city in aNoc, and the count label agrees
        ' with the four rows.
        Assert.Equal({"ACME SA", "BETA SC", "GAMMA SA", "PUBLICO EN GENERAL"}, dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aNom"))).ToArray())
        Assert.Equal("MONTERREY", dav(0)("aNoc"))
        Assert.Equal("4", Ctl(frm, "lblCli").Text)

        ' Setting mZon to "1" limits the list to the zones held in mZon1 to mZon8. Blank entries
        ' add nothing, so only the clients of N01 and N02 remain.
        mZon = "1" : mZon1 = "N01" : mZon2 = "N02" : mZon3 = "" : mZon4 = "" : mZon5 = "" : mZon6 = "" : mZon7 = "" : mZon8 = ""
        Llamar(frm, "Exhibe_Cli")
        dav = Campo(frm, "davCli")
        Assert.Equal({"00010", "00020"}, dav.Cast(Of DataRowView).Select(Function(r) CStr(r("aCve"))).ToArray())
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Leer_Opciones_lee_el_renglon_del_usuario_y_no_otro()
        Reiniciar()
        Dim frm = Principal("002")
        ' User 002's row gives the vector 10000010. After the user is switched to one with no row,
        ' the options fall back to 100 zero flags and intOpc falls to 0.
        Assert.Equal("10000010", Campo(frm, "strVectorOpciones"))
        Assert.Equal(2, Campo(frm, "intOpc"))
        Fijar(frm, "strUsuarioSistema", "00905")
        Fijar(frm, "strNombre", "")
        Llamar(frm, "Leer_Opciones")
        Assert.Equal(0, Campo(frm, "intOpc"))
        Assert.Equal(StrDup(100, "0"), modOpciones)
        Cerrar(frm)
    End Sub

    <Fact>
    Public Sub Una_base_que_no_abre_se_avisa_y_se_sigue_sin_sus_datos()
        Reiniciar()
        Licencia()
        ' No server listens on port 1, and the refusal comes within a second.
        modstrCnnBDSEG = Cadena("BDSeg").Replace("127.0.0.1", "127.0.0.1,1") & ";Connect Timeout=1"
        modstrcnnBDPol = modstrCnnBDSEG
        ' A window whose readers have never been opened.
        Dim frm As New frmTel_MenuPrincipal
        ' Each of the four readers meets the refused connection and shows exactly one message. The
        ' window then carries on with all-zero options and bolExisteAse false.
        Using m As New Modales()
            For Each strLectura In {"Leer_Opciones", "Leer_Folio", "Leer_Pol", "Leer_Asesor"}
                Llamar(frm, strLectura)
            Next
            Assert.Equal(4, m.Vistos.Count)
        End Using
        Assert.Equal(StrDup(100, "0"), modOpciones)
        Assert.False(Campo(frm, "bolExisteAse"))
        frm.Dispose()
    End Sub

End Class
