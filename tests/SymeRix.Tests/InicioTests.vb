''' <summary>
''' The start as the application framework runs it: with no licence files here it must refuse.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub Sin_licencias_avisa_cierra_sin_registrar_salida_y_muestra_frmPol_Fin()
        Reiniciar()
        ' A fresh start: nothing authorised yet, and a log that would take an exit row.
        modAccesoAutorizado = False
        modstrCnnBDSEG = Cadena("BDSeg")
        ' On a thread of its own: under Mono a form closed inside its own Load, as the start does at
        ' each refusal, ends Application.Run with a NullReferenceException from XplatUIX11.SetMenu
        ' (Windows just returns) and leaves that thread's message loop unusable.
        Dim lstVistos As List(Of String) = Nothing, excRun As Exception = Nothing, excHilo As Exception = Nothing
        Dim hilo As New Threading.Thread(
            Sub()
                Try
                    Dim app As Object = Activator.CreateInstance(GetType(frmTel_MenuPrincipal).Assembly.GetType("SymeRix.My.MyApplication"), True)
                    ' As the framework starts it: OnCreateMainForm, then the message loop of that form.
                    Llamar(app, "OnCreateMainForm")
                    Dim frm As Form = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(app)
                    Assert.IsType(Of frmTel_MenuPrincipal)(frm)
                    Using m As New Modales()
                        excRun = Record.Exception(Sub() Application.Run(frm))
                        lstVistos = m.Vistos
                    End Using
                Catch ex As Exception
                    excHilo = ex
                End Try
            End Sub)
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        Assert.Null(excHilo)
        Assert.True(excRun Is Nothing OrElse excRun.StackTrace.Contains("SetMenu"), If(excRun Is Nothing, "", excRun.ToString))
        Assert.Single(lstVistos.Where(Function(v) v.StartsWith("MessageBox:")))
        Assert.Single(lstVistos.Where(Function(v) v.Contains("No localizó los archivos de licencia")))
        Assert.Single(lstVistos.Where(Function(v) v.StartsWith("frmPol_Fin")))
        Assert.Equal(0, Tabla("BDSeg", "SELECT * FROM SegBitacora").Rows.Count)
    End Sub

    <Fact>
    Public Sub Acerca_de_muestra_el_programa_su_version_y_la_empresa()
        Reiniciar()
        Dim frm = Principal()
        Using m As New Modales()
            Boton(frm, 10)
            Dim strAcerca As String = m.Con("frmTel_AcercaDe").Single()
            Assert.Contains("Sistema Asesoría Telefónica", strAcerca)
            Assert.Contains("Versión 1.0.0", strAcerca)
            Assert.Contains("Sistemas Sierra", strAcerca)
        End Using
        Assert.Equal("1.0.0.0", Ctl(frm, "sbaPrincipal").Panels(4).Text)
        Cerrar(frm)
    End Sub

End Class
