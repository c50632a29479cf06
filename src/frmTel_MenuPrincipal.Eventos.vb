' Runs the start-up, shutdown and everyday events of the main form of the telephone advisory
' program. Load works through a fixed chain of gates (single instance, license and key files,
' clock date, date format, database connectivity, license status, pc license, login, assigned
' options, database version); each gate that fails closes the form and returns. Once all gates
' pass, it builds one connection string per database from the license key and the year, writes an
' entry record and prepares the screen. The toolbar and grid handlers then drive each service
' sheet: pick a system and a client, get the next folio from the OpeFol table, save or cancel.
' Shared module-level values (the mod* and str* fields, strPF, mTip) carry state between these
' methods and the dialogs they open.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The order is load-bearing: strPF must be set before the ss.dat path is built, modAno before
    ''' the yearly database names, and the connection strings before PruebaConexion_BDOpe. Every
    ''' early Me.Close also raises the Closed event below.
    ''' </summary>
    Private Sub frmTel_MenuPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The single-instance check runs only when the marker text file is absent from
        ' strPathDocs.
        If Not File.Exists(strPathDocs & "\" & "vantora.txt") Then
            Dim procesos() As Process
            ' The returned array includes this process, so a length above one means another copy
            ' with the same process name is already running.
            procesos = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
            If procesos.Length > 1 Then
                Beep()
                MessageBox.Show("Este sistema ya está en ejecución...", _
                  "Asesoría Telefónica", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
        End If

        ' On a 64-bit processor (AMD64) the 32-bit Program Files folder is used. strPF is the
        ' prefix for the ss.dat path, the calculator and the executable whose version goes in the
        ' status bar.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        claValUtiKeyDoc.ValidarUtiKeyDoc()
        ' Here a True flag is the stop condition, unlike bolAutorizafecha and bolAutorizaLicencia,
        ' where False stops.
        If mBolValUtiKeyDoc = True Then
            Me.Close()
            Exit Sub
        End If


        InstServSierra.Instalar_ServicioSierra()

        mPathUrl = "http://" & mSvr
        ActualizaSsDat.Instalar_SsDat()

        Leer_SsDat()
        strPathSsDat = strPF & strDirUti & "ss.dat"

        ' A missing ss.dat and an empty mPswUsr (checked next) show the same message.
        If Not System.IO.File.Exists(strPathSsDat) Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        If mPswUsr = "" Then
            Beep()
            MessageBox.Show("No localizó el archivo ss.dat" & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Dim datFecha As Date
        Dim expDatAdo As Exception
        ' An mFecVal that cannot be converted falls back to today, which then passes the check
        ' below because Today < Today is False.
        Try
            datFecha = CDate(mFecVal)
        Catch expDatAdo
            datFecha = Today.Date
        End Try

        ' Stops when the stored date in mFecVal is later than the computer's current date.
        If (Today.Date < datFecha) Then
            Beep()
            MessageBox.Show("La fecha de su computadora es incorrecta..." & Chr(13) & _
                "Comuniquese a Vantora...", _
                "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        windir = Environment.GetEnvironmentVariable("windir")
        strVerSO = Environment.OSVersion.Version.Major

        strClaveAnos = "0001"
        modVectorAnos = Space(200)
        Define_conexion()

        claValFormatoFecha.ValidaFormatoFecha()
        bolAutorizafecha = claValFormatoFecha.bolAutorizaFecha
        If bolAutorizafecha = False Then
            Me.Close()
            Exit Sub
        End If

        Dim strErrorDesc As String
        strErrorDesc = PruebaConexion_BDSeg("", "", "")
        If strErrorDesc <> "" Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        Carga_ParametrosImagenes()
        Leer_LicenciaTemporal()

        Leer_Licencia_SSkey()
        If mExisteLicSs = False Then
            Me.Close()
            Exit Sub
        End If
        ' The key joins the license key and the pc license with an underscore, e.g. "A1" and "PC7"
        ' give "A1_PC7".
        strKey = modClaveLicencia & "_" & modLicPc
        ActualizaSskey.AutSsKey(strKey, modAccBD, modClaveLicencia, modNomSvrSql)

        claLeerSSkey.LeerSSkey()
        modAutorizaciones = strAutorizacionesSS
        If modCnx <> 2 Then
        End If

        InstalaLicencia.Instala_licencia()
        ' modCnx is saved in strCnx before Leer_StatusActivo and restored afterward, so a change
        ' to modCnx inside that call does not survive. mSta is preset to "1", so only an explicit
        ' "0" stops the start-up.
        strCnx = modCnx
        mSta = "1"
        Leer_StatusActivo()
        If mSta = "0" Then
            MessageBox.Show("Su licencia no está activa." & Chr(13) & _
                  "Comuniquese a Vantora...", _
                  "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        modCnx = strCnx

        ' This overrides the restored value: "010010" gives 0, "010110" gives 1, "011010" gives 2,
        ' and any other modAccBD gives 0. modCnx is therefore always 0, 1 or 2 from here on, which
        ' the PDF-path Select relies on.
        Select Case modAccBD
            Case "010010"
                modCnx = 0
            Case "010110"
                modCnx = 1
            Case "011010"
                modCnx = 2
            Case Else
                modCnx = 0
        End Select

        claLeerLicmacAdr.Leer_LicenciaMac()
        ' The message shows this pc's license value so the user can report it.
        If mLicPc <> mLicAutPc Then
            MessageBox.Show("Este sistema no está autorizado" & Chr(13) & _
               "para operar en esta pc." & Chr(13) & _
               "La licencia de esta pc es " & mLicPc.ToString & "", _
               "Sistema no autorizado ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        sbaPrincipal.Panels(7).Text = mLicPc

        modAutorizaLicencia = False
        claLic.ClaveLicencia = modClaveLicencia
        claLic.NombreFiscal = modNombreEmpresa
        claLic.Codigo = modCodigo
        claLic.Sistema = modSistema
        claLic.Autoriza_Licencia()
        bolAutorizaLicencia = claLic.bolAutorizaLicencia
        If bolAutorizaLicencia = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        claVersionAut.Validar_VersionAut()
        If modAccesoAutorizado = False Then
            Me.Close()
            Exit Sub
        End If

        ' Both dialogs are modal. The login result comes back only through modPassword.
        frmSplash.ShowDialog()
        frmAcceso.ShowDialog()

        If modPassword = False Then
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        Timer2.Enabled = True
        sbaPrincipal.Panels(0).Text = modClaveLicencia
        sbaPrincipal.Panels(1).Text = modNombreEmpresa
        sbaPrincipal.Panels(2).Text = modClaveUsuarioAcceso
        sbaPrincipal.Panels(3).Text = modNombreUsuarioAcceso
        strUsuarioSistema = modClaveUsuario & modSistema

        Leer_Opciones()
        If intOpc = 0 Then
            MessageBox.Show("No tiene opciones asignadas." & Chr(13) & _
                  "El supervisor debe autorizarle opciones, " & Chr(13) & _
                  "en el Sistema de Seguridad.", _
                  "Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        strVectorOpciones = modOpciones
        Leer_VectorAnos()
        ' Takes the 4-character slot for modSistema from strVectorAnos. For example, modSistema 3
        ' starts at 4*(3-1)+1 = 9 and reads characters 9 to 12.
        modAno = Mid(strVectorAnos, 4 * (modSistema - 1) + 1, 4)

        ' BDPol is one shared database. BDDot carries the license key, and BDOpe, BDCxc and BDCnt
        ' carry the license key plus modAno (e.g. "BDOpe_A1_" followed by the four year
        ' characters). POOLING=FALSE makes every Open create a new physical connection.
        modstrBDDot = "BDDot_" & modClaveLicencia
        modstrcnnBDDot = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDDot & ";POOLING=FALSE"

        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDPol & ";POOLING=FALSE"

        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDOpe & ";POOLING=FALSE"

        modstrBDCxc = "BDCxc_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCxc = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCxc & ";POOLING=FALSE"

        modstrBDCnt = "BDCnt_" & modClaveLicencia & "_" & modAno
        modstrcnnBDCnt = "Data Source=" & modSvrSql & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=" & modstrBDCnt & ";POOLING=FALSE"

        Dim strError As String
        ' On failure the connection-message form is closed together with the main form.
        strError = PruebaConexion_BDOpe("", "", "")
        If strError <> "" Then
            frmMsgConecSql.Close()
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        ' AutVerOpe and AutVerPol return True when the database is incompatible, so True blocks
        ' the start-up.
        bolError = ActualizaBDope.AutVerOpe(modstrcnnBDCnt, modstrcnnBDOpe)
        If bolError = True Then
            Beep()
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & _
                            "Instale la versión mas actualizada de software.", _
                            "Versión de software no compatible")
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        bolError = ActualizaBDpol.AutVerPol(modstrcnnBDCnt, modstrcnnBDOpe, modstrcnnBDPol)
        If bolError = True Then
            Beep()
            MessageBox.Show("La versión instalada de su software no puede operar con esta Base de Datos." & Chr(13) & _
                            "Instale la versión mas actualizada de software.", _
                            "Versión de software no compatible")
            modAccesoAutorizado = False
            Me.Close()
            Exit Sub
        End If

        Carga_controles()
        Autoriza_Opciones()

        ' The entry record uses type "E". modCnx 2 logs "Entradas" and other modes log "Entrada".
        strTipo = "E"
        If modCnx = 2 Then
            strActividad = "Entradas"
        Else
            strActividad = "Entrada"
        End If

        Registra_seguridad()
        ' modAccesoAutorizado becomes True only after the entry is logged. Closed therefore writes
        ' an exit record only for sessions that wrote an entry.
        modAccesoAutorizado = True
        Leer_ParametrosOpe()
        Leer_ParametrosPol()
        Nombre_Mes()
        Calcular_UltDia()
        Autoriza_botones()

        ' strPF is set again by the same architecture rule as at the top of Load, before the
        ' executable path below is built.
        strPF2 = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF2 = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If

        mSta = "0"
        Inicializar_Campos()
        ActivarInactivar_controles(False)

        Exhibe_Sis()
        Exhibe_Cli()
        lblNumAse.Text = modClaveUsuarioAcceso
        lblNomAse.Text = modNombreUsuarioAcceso
        Leer_Asesor()

        Verificar_Carpeta()
        Select Case modCnx
            Case 0, 2
                ' Mid(CurDir,1,2) keeps the drive, e.g. "C:", so sheets go to C:\SierraDocs\... on
                ' the local drive. Mode 1 uses the c share on modNomSvrSql.
                mPathPdf = Mid(CurDir, 1, 2) & "\SierraDocs\HojasDeServicio\Telefono\"
            Case 1
                mPathPdf = "\\" & modNomSvrSql & "\c\SierraDocs\HojasDeServicio\Telefono\"
        End Select
        chkPdf.Checked = True

        strPath = "\Vantora\Asesoria Telefónica\"
        strSft = "SymeRix.Exe"
        strSft = strPF & strPath & strSft
        ' The path is built from strPF. If SymeRix.Exe is not there, GetVersionInfo throws.
        sbaPrincipal.Panels(4).Text = FileVersionInfo.GetVersionInfo(strSft).FileVersion
        Tool_tips()

    End Sub
    ' Cierra forma ---------------------------------------------------------------------------------
    Private Sub frmTel_MenuPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Closed also fires after every failed gate in Load. The flag keeps those runs from
        ' logging an "S" exit, and the timers are stopped before the modal closing form appears.
        If modAccesoAutorizado = True Then
            strTipo = "S"
            strActividad = "Salida"
            Registra_seguridad()
        End If
        Me.Visible = False
        Timer1.Stop()
        Timer2.Stop()
        Timer3.Stop()
        frmfin.ShowDialog()
        Beep()
    End Sub
    ''' <summary>
    ''' The first character of modOpciones decides whether button 6, which runs the save path in
    ''' ButtonClick, is enabled.
    ''' </summary>
    Private Sub Autoriza_botones()

        ' Asesorias
        If Mid(modOpciones, 1, 1) = "1" Then
            tbaPrincipal.Buttons(6).Enabled = True
        Else
            tbaPrincipal.Buttons(6).Enabled = False
        End If

    End Sub
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick

        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            ' Clears the sheet, disables the entry controls and reloads the system and client data
            ' through the two Ejecuta_Proceso calls.
            Case 2
                ' Cancela
                Cursor.Current = Cursors.WaitCursor
                Inicializar_Campos()
                ActivarInactivar_controles(False)
                Ejecuta_ProcesoSis()
                Ejecuta_ProcesoCli()
                Cursor.Current = Cursors.Default
            Case 4
                ' Calculadora
                strPathCalc = strPF + strDirSie & "\Asesoría Telefónica\Calc.exe"
                Try
                    Process.Start(strPathCalc)
                Catch ex As Exception

                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 6
                Cursor.Current = Cursors.WaitCursor
                ' The save runs in this order: policy check, field validation, confirmation for a
                ' cancelled sheet, then Grabar. Any failed step exits before Grabar.
                If Not Valida_Poliza() Then
                    Beep()
                    Exit Sub
                End If
                If Not Validar_Grabar() Then
                    Beep()
                    Exit Sub
                End If
                If chkCancel.Checked = True Then
                    Beep()
                    Respuesta = MessageBox.Show("Esta hoja de servicio se registrará como CANCELADA." & Chr(13) & _
                     "Confirmar... ?", _
                     "Hoja Cancelada...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                     MessageBoxDefaultButton.Button2)

                    ' MsgBoxResult.No and DialogResult.No share the value 7, so this comparison
                    ' matches a No answer.
                    If Respuesta = MsgBoxResult.No Then
                        Exit Sub
                    End If

                End If

                Grabar()
                ' A failed save keeps the call on screen.
                If bolError Then Exit Sub

                ' After a successful save the sheet is cleared and the controls stay disabled
                ' until the next client double-click.
                Beep()
                Inicializar_Campos()
                ActivarInactivar_controles(False)
                Cursor.Current = Cursors.Default
            Case 8
                ' Consulta hoja anterior
                opfExplorador.Reset()
                opfExplorador.InitialDirectory = mPathPdf
                opfExplorador.Filter = "key files (*.pdf)|*.pdf"
                opfExplorador.FilterIndex = 2
                opfExplorador.RestoreDirectory = True
                If opfExplorador.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    stmRuta = opfExplorador.OpenFile()
                    If Not (stmRuta Is Nothing) Then
                        strPdf = opfExplorador.FileName.Trim()
                        stmRuta.Close()
                        Try
                            proProc = New System.Diagnostics.Process()
                            proProc.StartInfo.FileName = strPdf
                            proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                            proProc.Start()
                            proProc.Close()
                        Catch expSystem As Exception
                            MessageBox.Show(expSystem.Message.ToString)
                        End Try
                    End If
                End If
            Case 10
                ' Acerca de sistema
                Cursor.Current = Cursors.WaitCursor
                ' Any exception from the about box is ignored.
                Try
                    frmAcercaDe.ShowDialog()
                Catch exp As Exception
                End Try
                Cursor.Current = Cursors.Default
        End Select

    End Sub
    Private Sub mnuRepHojAse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepHojAse.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConsultarAsesorias
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuRepAnaCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepAnaCli.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConAnaAse
        mTip = 0
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuRepAnaCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepAnaCom.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConAnaAse
        ' frmTel_ConAnaAse reads mTip. Each report handler sets 0 to 3 before showing it, and the
        ' last three reset it to 0 afterward.
        mTip = 1
        frm.ShowDialog()
        mTip = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuRepAnaAse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepAnaAse.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConAnaAse
        mTip = 2
        frm.ShowDialog()
        mTip = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuRepAnaSis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepAnaSis.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConAnaAse
        mTip = 3
        frm.ShowDialog()
        mTip = 0
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuRepAnaSol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cursor.Current = Cursors.WaitCursor
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuConSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ConsultarSeguridad
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuBorSeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBorSeg.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmPol_BorrarSeguridad
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub mnuPrm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrm.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm = New frmTel_ManPrm
        frm.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub txtCtoAse_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCtoAse.KeyDown
        ' Enter or Down parses the text as Decimal, and unparseable text becomes 0. Formatting
        ' then follows the current culture, e.g. "1234.5" becomes "1,234.50" with US separators.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Dim expEval As Exception
            Try
                decCtoAse = CDec(txtCtoAse.Text)
            Catch expEval
                decCtoAse = 0
            End Try
            txtCtoAse.Text = Format(decCtoAse, "#,##0.00")
            txtCtoAse.Focus()
        End If
    End Sub
    Private Sub txtCtoAse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCtoAse.KeyPress
        ' Enter, Tab and Escape are swallowed. Otherwise only digits, control keys, "." and "-"
        ' reach the box, though text like "1-2" can still be typed and later parse to 0.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Or e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            e.Handled = True
        Else
            If Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.Click
        ' CurrentRowIndex is -1 when the grid has no current row.
        If grdCli.CurrentRowIndex = -1 Then Exit Sub
        grdCli.Select(grdCli.CurrentRowIndex)
    End Sub
    Private Sub grdCli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick
        intCRI = grdCli.CurrentRowIndex
        grdCli.CurrentRowIndex = intCRI
        If davCli.Count <= 0 Then Exit Sub
        ' The grid's row index is used directly as the index into davCli, so the grid must show
        ' that view in the same order.
        lblNumCli.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
        lblNomFis.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aNom").ToString.Trim
        lblNomCom.Text = davCli.Item(grdCli.CurrentRowIndex).Item("aNomCom").ToString.Trim
        grdCli.Select(grdCli.CurrentRowIndex)
        Leer_Cli()
        ' A fiscal name starting with "*" marks the client as not authorized. The labels are
        ' cleared and the sheet stays inactive.
        If Mid(lblNomFis.Text, 1, 1) = "*" Then
            Beep()
            MessageBox.Show("Cliente no autorizado...", _
                                "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            lblNumCli.Text = ""
            lblNomFis.Text = ""
            lblNomCom.Text = ""
            Exit Sub
        End If
        ' Only an authorized client enables the controls, loads the policy, resets the timer
        ' count, sets cost and folio, checks overdue balance and starts Timer3.
        ActivarInactivar_controles(True)
        Leer_Pol()
        Cronometro_Cero()
        Asigna_Costo()
        Asigna_Folio()
        Verifica_SaldoVencido()
        ErrorProv.SetError(lblNumCli, "")
        chkMod.Checked = False
        Timer3.Enabled = True
    End Sub
    Private Sub grdSis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSis.Click
        If grdSis.CurrentRowIndex = -1 Then Exit Sub
        grdSis.Select(grdSis.CurrentRowIndex)
    End Sub
    Private Sub grdSis_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdSis.DoubleClick
        intCRI = grdSis.CurrentRowIndex
        grdSis.CurrentRowIndex = intCRI
        If davSis.Count <= 0 Then Exit Sub
        ' Takes the key (aCve) and description (aDes) from the davSis row at the grid's current
        ' index.
        lblNumSis.Text = davSis.Item(grdSis.CurrentRowIndex).Item("aCve").ToString.Trim
        lblNomSis.Text = davSis.Item(grdSis.CurrentRowIndex).Item("aDes").ToString.Trim
        grdSis.Select(grdSis.CurrentRowIndex)
        ErrorProv.SetError(lblNumSis, "")
    End Sub
    Private Sub Asigna_Folio()
        Leer_Folio()

        ' The folio is the stored number plus one, zero-padded to 8 digits behind a leading "4".
        ' For example, 123 gives "124" and then "4" & "00000" & "124" = "400000124". A number
        ' longer than 8 digits makes the StrDup count negative, and StrDup throws on that. Nothing
        ' here writes the incremented value back.
        strFolio = (CStr(intFolio + 1)).Trim
        strFolio = "4" & StrDup((8 - Len(strFolio)), "0") & strFolio
        lblFolio.Text = strFolio

    End Sub
    ''' <summary>
    ''' Reads the OpeFol row with key "0001" from BDPol and takes column 1 as Int32. A value that is
    ''' not Int32 gives 0, and a missing row leaves intFolio unchanged. strFolio briefly holds the
    ''' SQL text before Asigna_Folio overwrites it.
    ''' </summary>
    Private Sub Leer_Folio()
        strClave = "0001"
        Try
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            strFolio = "SELECT * FROM OpeFol" & " WHERE OpeFol_Cve = " & PreparaStr(strClave)
            cmdFolio = New SqlClient.SqlCommand(strFolio, cnnBDFolio)
            dapFolio.SelectCommand = New SqlCommand(strFolio, cnnBDFolio)

            darFolio = cmdFolio.ExecuteReader()
            If darFolio.HasRows Then
                If darFolio.Read Then
                    Try
                        intFolio = darFolio.GetInt32(1)
                    Catch expDatAdo As Exception
                        intFolio = 0
                    End Try
                End If
            End If
        Catch expSystem As Exception
            MessageBox.Show(expSystem.Message.ToString)
        Finally
            cmdFolio.Dispose()
            dapFolio.Dispose()
            If Not darFolio Is Nothing Then darFolio.Close()
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs whatever SQL is currently in strFolio against BDPol and stores the scalar result in
    ''' intFolio, so the caller must place the query in strFolio first. On an error intFolio keeps
    ''' its previous value.
    ''' </summary>
    Private Sub Genera_folio()
        Try
            cnnBDFolio.ConnectionString = modstrcnnBDPol
            cnnBDFolio.Open()
            cmdFolio = New SqlClient.SqlCommand(strFolio, cnnBDFolio)
            intFolio = cmdFolio.ExecuteScalar
        Catch expSystem As Exception
            MessageBox.Show(expSystem.Message.ToString)
        Finally
            cmdFolio.Dispose()
            cnnBDFolio.Close()
            cnnBDFolio.Dispose()
        End Try
    End Sub

End Class
