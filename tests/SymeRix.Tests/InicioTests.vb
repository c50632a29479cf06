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
        Dim app As Object = Activator.CreateInstance(GetType(frmTel_MenuPrincipal).Assembly.GetType("SymeRix.My.MyApplication"), True)
        ' As the framework starts it: OnCreateMainForm, then the message loop of that form.
        Llamar(app, "OnCreateMainForm")
        Dim frm As Form = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(app)
        Assert.IsType(Of frmTel_MenuPrincipal)(frm)
        Using m As New Modales()
            ' Under Mono a form closed inside its own Load, as the start does at each refusal, ends
            ' Application.Run with a NullReferenceException from XplatUIX11.SetMenu; Windows returns.
            Dim ex As Exception = Record.Exception(Sub() Application.Run(frm))
            Assert.True(ex Is Nothing OrElse ex.StackTrace.Contains("SetMenu"), If(ex Is Nothing, "", ex.ToString))
            Assert.Single(m.Vistos.Where(Function(v) v.StartsWith("MessageBox:")))
            Assert.Single(m.Con("No localizó los archivos de licencia"))
            Assert.Single(m.Vistos.Where(Function(v) v.StartsWith("frmPol_Fin")))
        End Using
        Assert.Equal(0, Tabla("BDSeg", "SELECT * FROM SegBitacora").Rows.Count)
    End Sub

End Class
