Imports System.Data.SqlClient
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que las pruebas comparten: las bases de datos (por el sustituto de SQL Server), los datos
''' de prueba, el acceso a miembros privados y el arranque detrás de la puerta de licencias.
''' </summary>
Public Module Apoyo

    ''' <summary>
    ''' The tests reach databases named from these two values, e.g. BDOpe_000001_2026. Principal
    ''' builds the form's names from modClaveLicencia and the year read back from SegAnos, so both
    ''' sides land on the same databases.
    ''' </summary>
    Public Const CLAVE_LICENCIA As String = "000001"
    Public Const ANO As String = "2026"
    Public ReadOnly BD_OPE As String = "BDOpe_" & CLAVE_LICENCIA & "_" & ANO
    Public ReadOnly BD_CXC As String = "BDCxc_" & CLAVE_LICENCIA & "_" & ANO

    Public Function Cadena(strBase As String) As String
        ' With pooling off, disposing a SqlConnection closes its socket, so each helper call opens
        ' and closes its own server session and none survives into the next test.
        Return "Data Source=127.0.0.1;User ID=sa;Password=" & Environment.GetEnvironmentVariable("SYMERIX_SQL_PASSWORD") & ";Initial Catalog=" & strBase & ";POOLING=FALSE"
    End Function

#Region "Bases de datos"

    ''' <summary>
    ''' Nothing becomes DBNull.Value because ADO.NET does not send a parameter whose Value is null,
    ''' and the statement would then fail for a missing parameter.
    ''' </summary>
    Private Function Comando(cnn As SqlConnection, strSql As String, valores As Object()) As SqlCommand
        Dim cmd As New SqlCommand(strSql, cnn)
        For i As Integer = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>Runs SQL with the values as @p0, @p1 ...</summary>
    Public Function Ejecutar(strBase As String, strSql As String, ParamArray valores() As Object) As Integer
        Using cnn As New SqlConnection(Cadena(strBase))
            cnn.Open()
            Return Comando(cnn, strSql, valores).ExecuteNonQuery()
        End Using
    End Function

    Public Function Tabla(strBase As String, strSql As String, ParamArray valores() As Object) As DataTable
        Using cnn As New SqlConnection(Cadena(strBase))
            cnn.Open()
            Dim dat As New DataTable
            Dim dap As New SqlDataAdapter(Comando(cnn, strSql, valores))
            dap.Fill(dat)
            Return dat
        End Using
    End Function

    ''' <summary>Inserts a row by column position; the others stay NULL.</summary>
    Public Sub Insertar(strBase As String, strTabla As String, intColumnas As Integer, valores As Dictionary(Of Integer, Object))
        ' One value per column, with Nothing where the key is absent; keys at or past intColumnas
        ' are dropped. For PolAse with 5 columns and keys 0 and 4, the statement is VALUES
        ' (@p0,@p1,@p2,@p3,@p4) with "001", NULL, NULL, NULL, "OF1". The count must match the
        ' table, since no columns are named.
        Dim lst As New List(Of Object)
        For i As Integer = 0 To intColumnas - 1
            lst.Add(If(valores.ContainsKey(i), valores(i), Nothing))
        Next
        Ejecutar(strBase, "INSERT INTO " & strTabla & " VALUES (" & String.Join(",", Enumerable.Range(0, intColumnas).Select(Function(i) "@p" & i)) & ")", lst.ToArray())
    End Sub

    ''' <summary>Empties every table and puts in the data the tests share.</summary>
    Public Sub Reiniciar()
        ' Tests never run in parallel (the assembly attribute), so clearing every table first
        ' gives each test the same data, including an empty SegBitacora for the log counts.
        For Each t In {"SegAnos", "SegOpciones", "SegUsuarios", "SegBitacora"}
            Ejecutar("BDSeg", "DELETE FROM " & t)
        Next
        For Each t In {"OpeFol", "PolCli", "PolSis", "PolAse", "PolZon", "PolPrm", "PolHat", "PolHse"}
            Ejecutar("BDPol", "DELETE FROM " & t)
        Next
        For Each t In {"OpePrm", "OpeCli", "OpeCiu", "OpeGpo", "OpeZon", "OpeEnv"}
            Ejecutar(BD_OPE, "DELETE FROM " & t)
        Next
        Ejecutar(BD_CXC, "DELETE FROM CxcCdx")

        ' El año de operación del sistema 05 ocupa las posiciones 17 a 20.
        Ejecutar("BDSeg", "INSERT INTO SegAnos VALUES ('0001', @p0)", Space(16) & ANO)
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES ('001', 'ANA ASESORA', 'clave1', '1', '0', NULL, NULL, NULL, NULL, NULL, NULL, NULL, NULL)")
        Ejecutar("BDSeg", "INSERT INTO SegUsuarios VALUES ('002', 'LUIS ASESOR', 'clave2', '0', '1', 'N01', 'N02', NULL, NULL, NULL, NULL, NULL, NULL)")
        Ejecutar("BDSeg", "INSERT INTO SegOpciones VALUES ('00105', 'ANA ASESORA', '11111111')")
        Ejecutar("BDSeg", "INSERT INTO SegOpciones VALUES ('00205', 'LUIS ASESOR', '10000010')")

        ' 122 here makes the next sheet's folio 400000123 and leaves 123 stored after one save.
        Ejecutar("BDPol", "INSERT INTO OpeFol VALUES ('0001', 122)")
        ' Columns 6 and 7 hold the 100.00 and 80.00 that match the cost cases' hourly rates; 15
        ' and 16 hold the 30 days and 1,000.00 of the overdue balance warning.
        Insertar("BDPol", "PolPrm", 17, New Dictionary(Of Integer, Object) From {{0, "0001"}, {6, 100D}, {7, 80D}, {15, 30}, {16, 1000D}})
        Ejecutar("BDPol", "INSERT INTO PolSis VALUES ('12', 'NOMINAS'), ('37', 'TELEFONO'), ('042', 'LICENCIAS')")
        Insertar("BDPol", "PolAse", 5, New Dictionary(Of Integer, Object) From {{0, "001"}, {4, "OF1"}})
        Ejecutar("BDPol", "INSERT INTO PolZon VALUES ('OF1', 'OFICINA', 'gz@symerix.test', 'gg@symerix.test', 'cn@symerix.test', 'dg@symerix.test')")
        ' 00010 tiene póliza de sistemas (periodo 04) y no de soporte.
        Insertar("BDPol", "PolCli", 28, New Dictionary(Of Integer, Object) From {{0, "00010"}, {7, "1"}, {8, "04"}, {13, "0"}, {27, "1"}})

        ' Correo por el servidor SMTP local, sin SSL.
        Insertar(BD_OPE, "OpePrm", 107, New Dictionary(Of Integer, Object) From {
            {0, "0001"}, {7, "12"}, {32, StrDup(250, "0")}, {93, "C01"}, {94, "127.0.0.1"}, {96, "1"}, {97, "2525"},
            {98, "asesoria@symerix.test"}, {99, "x"}, {100, "Hoja de servicio"}, {101, "Hoja de servicio"}, {102, "copias@symerix.test"}})
        Ejecutar(BD_OPE, "INSERT INTO OpeCiu VALUES ('C01', 'MONTERREY', 'NUEVO LEON', 'MEXICO')")
        Ejecutar(BD_OPE, "INSERT INTO OpeGpo VALUES ('G1', 'GRUPO UNO')")
        ' A leading * marks a vetoed client, as the vetoed-client test shows with '*ACME SA';
        ' 09999 is the client that double-clicking Label11 picks.
        Cliente("00010", "ACME SA", "ACME", "N01", "cliente@acme.test", "copia@acme.test")
        Cliente("00020", "BETA SC", "ZETA", "N02", "beta@beta.test", Nothing)
        Cliente("00030", "*VETADO SA", "VETADO", "N01", Nothing, Nothing)
        Cliente("00040", "GAMMA SA", "GAMMA", "N09", Nothing, Nothing)
        Cliente("09999", "PUBLICO EN GENERAL", "MOSTRADOR", "N09", Nothing, Nothing)
    End Sub

    Public Sub Cliente(strCve As String, strNom As String, strNomCom As String, strZon As String, strMail As String, strMail2 As String)
        Insertar(BD_OPE, "OpeCli", 29, New Dictionary(Of Integer, Object) From {
            {0, strCve}, {1, "RFC" & strCve}, {2, strNom}, {5, "C01"}, {9, strMail}, {12, "G1"}, {24, strZon}, {25, strNomCom}, {28, strMail2}})
    End Sub

#End Region

#Region "Licencia, acceso y arranque"

    ''' <summary>The values that the start's licence part and the login set.</summary>
    Public Sub Licencia(Optional strUsuario As String = "001")
        Dim claLic As New claseLicenciamiento
        claLic.Leer_servidor()
        modClaveLicencia = CLAVE_LICENCIA
        modNombreEmpresa = "SISTEMAS SIERRA"
        modCodigo = "C0DIG0"
        modPswSql = Environment.GetEnvironmentVariable("SYMERIX_SQL_PASSWORD")
        modstrCnnBDSEG = Cadena("BDSeg")
        modCnx = 0
        mLicPc = "ABC123"
        modPassword = True
        modClaveUsuario = strUsuario
        modClaveUsuarioAcceso = strUsuario
        ' Only "001" gets ANA ASESORA; any other key is named LUIS ASESOR.
        modNombreUsuarioAcceso = If(strUsuario = "001", "ANA ASESORA", "LUIS ASESOR")
        mMisReg = If(strUsuario = "001", "1", "0")
        mZon = "0"
        modAccesoAutorizado = False
    End Sub

    ''' <summary>
    ''' frmTel_MenuPrincipal shown without its Load (the licence gate), then the start's steps after
    ''' the login, as Load runs them.
    ''' </summary>
    Public Function Principal(Optional strUsuario As String = "001") As frmTel_MenuPrincipal
        Licencia(strUsuario)
        Dim frm As New frmTel_MenuPrincipal
        ' CreateDelegate builds a delegate to frmTel_MenuPrincipal_Load on this form, and
        ' RemoveEventHandler drops the equal handler (same target and method), so Show skips the
        ' licence gate.
        GetType(Form).GetEvent("Load").RemoveEventHandler(frm, [Delegate].CreateDelegate(GetType(EventHandler), frm, "frmTel_MenuPrincipal_Load"))
        frm.Show()
        Dim m As New Modales()
        Fijar(frm, "strClaveAnos", "0001")
        modVectorAnos = Space(200)
        Llamar(frm, "Define_conexion")
        Ctl(frm, "Timer2").Enabled = True
        Fijar(frm, "strUsuarioSistema", modClaveUsuario & modSistema)
        Llamar(frm, "Leer_Opciones")
        Fijar(frm, "strVectorOpciones", modOpciones)
        Llamar(frm, "Leer_VectorAnos")
        ' Four characters per system: with modSistema 5 this is Mid(vector, 17, 4), where
        ' Reiniciar put ANO, so modstrBDOpe and modstrBDCxc equal BD_OPE and BD_CXC.
        modAno = Mid(Campo(frm, "strVectorAnos"), 4 * (modSistema - 1) + 1, 4)
        modstrBDPol = "BDPol"
        modstrcnnBDPol = Cadena(modstrBDPol)
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = Cadena(modstrBDOpe)
        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCxc = Cadena(modstrBDCxc)
        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCnt = Cadena(modstrBDCnt)
        Llamar(frm, "Carga_controles")
        Llamar(frm, "Autoriza_Opciones")
        strTipo = "E"
        strActividad = "Entrada"
        ' Logs type E; the tests count only A and R rows, so this entry does not upset them.
        Registra_seguridad()
        modAccesoAutorizado = True
        Llamar(frm, "Leer_ParametrosOpe")
        Llamar(frm, "Leer_ParametrosPol")
        Llamar(frm, "Nombre_Mes")
        Llamar(frm, "Calcular_UltDia")
        Llamar(frm, "Autoriza_botones")
        mSta = "0"
        Llamar(frm, "Inicializar_Campos")
        Llamar(frm, "ActivarInactivar_controles", False)
        Llamar(frm, "Exhibe_Sis")
        Llamar(frm, "Exhibe_Cli")
        Ctl(frm, "lblNumAse").Text = modClaveUsuarioAcceso
        Ctl(frm, "lblNomAse").Text = modNombreUsuarioAcceso
        Llamar(frm, "Leer_Asesor")
        Llamar(frm, "Verificar_Carpeta")
        mPathPdf = Mid(CurDir, 1, 2) & "\SierraDocs\HojasDeServicio\Telefono\"
        Ctl(frm, "chkPdf").Checked = True
        Fijar(frm, "strPF", Environment.GetEnvironmentVariable("programfiles"))
        ' GetVersionInfo throws FileNotFoundException for a missing file, so the program's
        ' executable must be installed there for any test to start.
        Ctl(frm, "sbaPrincipal").Panels(4).Text = Diagnostics.FileVersionInfo.GetVersionInfo(Campo(frm, "strPF") & "\Vantora\Asesoria Telefónica\SymeRix.Exe").FileVersion
        Llamar(frm, "Tool_tips")
        m.Dispose()
        ' Vistos must be empty: the start steps may show no dialog at all.
        Assert.Empty(m.Vistos)
        Return frm
    End Function

    ''' <summary>Closes the main form the way its user does, answering frmPol_Fin.</summary>
    Public Sub Cerrar(frm As Form)
        ' Message boxes raised while closing get OK, and other forms, such as frmPol_Fin, get
        ' Cancel.
        Using New Modales()
            frm.Close()
        End Using
    End Sub

#End Region

#Region "Miembros privados"

    ''' <summary>
    ''' There is no Static flag, so shared members are not found. An unknown name gives Nothing and
    ''' the callers throw NullReferenceException, and an overloaded method name makes GetMethod
    ''' throw AmbiguousMatchException.
    ''' </summary>
    Private Const TODO As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function Llamar(obj As Object, strNombre As String, ParamArray args() As Object) As Object
        Try
            Return obj.GetType().GetMethod(strNombre, TODO).Invoke(obj, args)
        Catch ex As TargetInvocationException
            ' Rethrowing the inner exception lets a test see the form's own exception, not the
            ' reflection wrapper.
            Throw ex.InnerException
        End Try
    End Function

    Public Function Campo(obj As Object, strNombre As String) As Object
        Return obj.GetType().GetField(strNombre, TODO).GetValue(obj)
    End Function

    Public Sub Fijar(obj As Object, strNombre As String, valor As Object)
        obj.GetType().GetField(strNombre, TODO).SetValue(obj, valor)
    End Sub

    ''' <summary>A form's control (Friend WithEvents) by name, late bound.</summary>
    Public Function Ctl(obj As Object, strNombre As String) As Object
        ' A WithEvents variable is exposed as a property, hence GetProperty; the Object result is
        ' used late bound.
        Return obj.GetType().GetProperty(strNombre, TODO).GetValue(obj)
    End Function

    ''' <summary>Clicks a toolbar button by its position, as tbaPrincipal_ButtonClick sees it.</summary>
    Public Sub Boton(frm As Form, intIndice As Integer)
        Dim tba As ToolBar = Ctl(frm, "tbaPrincipal")
        ' The tests use index 6 to save the sheet and index 2 to clear the window.
        Llamar(frm, "tbaPrincipal_ButtonClick", tba, New ToolBarButtonClickEventArgs(tba.Buttons(intIndice)))
    End Sub

#End Region

End Module

''' <summary>
''' Answers the modal windows (ShowDialog, MessageBox) while it lives: a timer on the test thread
''' notes each one (its type and texts) and closes it with the given answer.
''' </summary>
Public Class Modales
    Implements IDisposable

    Public ReadOnly Vistos As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the test thread only while messages are pumped. ShowDialog
    ''' and MessageBox run their own loop, so Revisar runs while the dialog is open, and the blocked
    ''' call returns once it closes.
    ''' </summary>
    Private ReadOnly tmr As New Timer With {.Interval = 100}
    Private ReadOnly respuestas As Queue(Of DialogResult)

    ''' <summary>MessageBoxes get these answers in turn, then OK; other modal forms are closed.</summary>
    Public Sub New(ParamArray resp() As DialogResult)
        respuestas = New Queue(Of DialogResult)(resp)
        AddHandler tmr.Tick, AddressOf Revisar
        tmr.Start()
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs)
        ' The list is copied first because closing a dialog removes it from OpenForms during the
        ' loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not frm.Modal OrElse Not frm.Visible Then Continue For
            If frm.GetType().Name = "MessageBoxForm" Then
                ' The text comes from the private field msgbox_text of the message box form;
                ' without that field GetField gives Nothing and the tick throws.
                Vistos.Add("MessageBox: " & CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                ' Setting DialogResult on a form shown modally closes it and makes ShowDialog
                ' return that value.
                frm.DialogResult = If(respuestas.Count > 0, respuestas.Dequeue(), DialogResult.OK)
            Else
                ' The texts are noted before the form closes, which is how tests read a report
                ' form's fields.
                Vistos.Add(frm.GetType().Name & ": " & Textos(frm))
                frm.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Shared Function Textos(c As System.Windows.Forms.Control) As String
        ' Depth first: each control's text is followed by its children's, so a form titled A
        ' holding one label B gives "A B ".
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of System.Windows.Forms.Control).Select(Function(h) Textos(h)))
    End Function

    ''' <summary>The noted windows whose texts hold the given text.</summary>
    Public Function Con(strTexto As String) As List(Of String)
        ' String.Contains is ordinal and case-sensitive, so capitals and accents must match.
        Return Vistos.Where(Function(v) v.Contains(strTexto)).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' After this, dialogs are no longer answered, so one shown later blocks the test.
        tmr.Stop()
        tmr.Dispose()
    End Sub

End Class
