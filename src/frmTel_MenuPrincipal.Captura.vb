' Supports capturing a service sheet on the main form: it prepares a local and optionally a server
' folder tree, reads the selected client's policy row to set the policy checkboxes and banner,
' loads a list from view vwSis and a client list into two grids, resets and enables the capture
' fields, and validates them before saving. The grids are bound to the module-level DataViews
' davSis and davCli, which Exhibe_Sis and Exhibe_Cli create. The filter routines and TextChanged
' handlers only change RowFilter on those views, so the Exhibe routines must run before any
' filtering. Connections, adapters and readers are shared form fields that each routine opens,
' then closes and disposes in its Finally block.
Imports ControlTextBoxString
Imports System.Data.SqlClient

Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Crear Carpetas de Trabajos Realizados"

    ''' <summary>
    ''' Builds the SierraDocs\HojasDeServicio folder set on the drive of the current directory.
    ''' Mid(CurDir(), 1, 2) keeps the first two characters, so a current directory of "D:\Apps"
    ''' gives "D:\SierraDocs". Each folder is checked before it is created, and every creation error
    ''' is swallowed, so a failure on one folder does not stop the attempts on the rest.
    ''' </summary>
    Private Sub Verificar_Carpeta()
        'Crear carpeta raíz de documentacion.
        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\HojasDeServicio"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        'Creando carpetas para clasificar lo que se asesoria.
        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\HojasDeServicio\Sistemas"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\HojasDeServicio\Reparaciones"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\HojasDeServicio\Mantenimiento"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        strPath = Mid(CurDir(), 1, 2) + "\SierraDocs\HojasDeServicio\Telefono"
        If Not System.IO.Directory.Exists(strPath) Then
            Try
                System.IO.Directory.CreateDirectory(strPath)
            Catch ex As Exception
            End Try
        End If

        '*************************************************
        'Creación de carpeta de docs a nivel de servidor
        'para guardar movimientos de servidor.
        '*************************************************

        Select modCnx
            ' Only connection mode 1 creates the server-side copy of the tree; modes 0 and 2 and
            ' any other value create nothing remote.
            Case 0

            Case 2
            Case 1
                ' Forms a UNC path with modNomSvrSql as the host and "c" as the share, for example
                ' "\\SRV01\c\SierraDocs" when the server name is SRV01.
                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs\HojasDeServicio"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                'Creando carpetas para clasificar lo que se asesoria.
                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs\HojasDeServicio\Sistemas"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs\HojasDeServicio\Reparaciones"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs\HojasDeServicio\Mantenimiento"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If

                strPath = "\\" + modNomSvrSql + "\c" + "\SierraDocs\HojasDeServicio\Telefono"
                If Not System.IO.Directory.Exists(strPath) Then
                    Try
                        System.IO.Directory.CreateDirectory(strPath)
                    Catch ex As Exception
                    End Try
                End If
        End Select
        '*************************************************
    End Sub

#End Region

#Region "Conexiones con BD de Pólizas (Lectura y escritura)"

    ''' <summary>
    ''' Reads the policy row whose PolCli_Cve matches lblNumCli and turns it into the read-only
    ''' policy checkboxes, period labels, colours and the CON/SIN POLIZA banner. Only the first
    ''' returned row is used. Columns are read by ordinal from SELECT *, so a change in the PolCli
    ''' column order changes which field each index reads.
    ''' </summary>
    Private Sub Leer_Pol()
        Try
            cnnBDPolPol.ConnectionString = modstrcnnBDPol
            cnnBDPolPol.Open()
            strPol = "SELECT * FROM PolCli WHERE PolCli_Cve = " + PreparaStr(lblNumCli.Text)
            cmdPol = New SqlCommand(strPol, cnnBDPolPol)

            dapPol.SelectCommand = New SqlCommand(strPol, cnnBDPolPol)
            darPol = cmdPol.ExecuteReader()

            If darPol.HasRows Then
                If darPol.Read Then

                    'Sistemas
                    Try
                        ' GetString throws on a NULL or non-string column, and the catch turns
                        ' that into "0", meaning not covered. Any trimmed value other than "0"
                        ' checks the box.
                        strChkPolSis = darPol.GetString(7)
                        strChkPolSis = strChkPolSis.Trim
                    Catch ex As Exception
                        strChkPolSis = "0"
                    End Try

                    If strChkPolSis = "0" Then
                        chkSis.Checked = False
                    Else
                        chkSis.Checked = True
                    End If
                    chkSis.Enabled = False

                    Try
                        ' Column 27 drives chkPolAct. It is read the same way as column 7 and
                        ' defaults to "0" on a read error.
                        strChkPolAct = darPol.GetString(27)
                        strChkPolAct = strChkPolAct.Trim
                    Catch ex As Exception
                        strChkPolAct = "0"
                    End Try

                    If strChkPolAct = "0" Then
                        chkPolAct.Checked = False
                    Else
                        chkPolAct.Checked = True
                    End If

                    chkPolAct.Enabled = False


                    If chkSis.Checked Then
                        Try
                            strPerSis = darPol.GetString(8)
                            strPerSis = strPerSis.Trim
                        Catch ex As Exception
                            strPerSis = "0"
                        End Try
                        ' Shows the next period: the stored number plus one, left-padded to two
                        ' digits. For example, a stored "3" gives "04" and "10" gives "11". Val of
                        ' a non-numeric text is 0, so that case shows "01".
                        strPerSis = (Val(strPerSis) + 1).ToString
                        lblPerSis.Text = StrDup(2 - Len(strPerSis), "0") & strPerSis
                        chkSis.ForeColor = Color.Green
                        lblPerSis.ForeColor = Color.Green
                        lblChkSis.ForeColor = Color.Green
                    Else
                        lblPerSis.Text = ""
                        chkSis.ForeColor = Color.Red
                        lblPerSis.ForeColor = Color.Red
                        lblChkSis.ForeColor = Color.Red
                    End If

                    'Soporte
                    Try
                        ' Columns 13 and 14 hold the support flag and its period, handled exactly
                        ' like the systems pair at columns 7 and 8.
                        strChkPolSop = darPol.GetString(13)
                        strChkPolSop = strChkPolSop.Trim
                    Catch ex As Exception
                        strChkPolSop = "0"
                    End Try

                    If strChkPolSop = "0" Then
                        chkSop.Checked = False
                    Else
                        chkSop.Checked = True
                    End If
                    chkSop.Enabled = False

                    If chkSop.Checked Then
                        Try
                            strPerSop = darPol.GetString(14)
                            strPerSop = strPerSop.Trim
                        Catch ex As Exception
                            strPerSop = "0"
                        End Try
                        strPerSop = (Val(strPerSop) + 1).ToString
                        lblPerSop.Text = StrDup(2 - Len(strPerSop), "0") & strPerSop
                        chkSop.ForeColor = Color.Green
                        lblPerSop.ForeColor = Color.Green
                        lblChkSop.ForeColor = Color.Green
                    Else
                        lblPerSop.Text = ""
                        chkSop.ForeColor = Color.Red
                        lblPerSop.ForeColor = Color.Red
                        lblChkSop.ForeColor = Color.Red
                    End If

                    ' The banner depends only on chkSis or chkPolAct, not on chkSop. lblChkSis is
                    ' recoloured here, so this colour overrides the one set by the chkSis block
                    ' above.
                    If (chkSis.Checked = True) Or (chkPolAct.Checked = True) Then
                        lblMsg.Visible = True
                        lblMsg.BackColor = Color.Green
                        lblMsg.ForeColor = Color.White
                        lblMsg.Text = "CON POLIZA"
                        lblChkSis.ForeColor = Color.Green
                    Else
                        Beep()
                        lblMsg.Visible = True
                        lblMsg.BackColor = Color.Red
                        lblMsg.ForeColor = Color.White
                        lblMsg.Text = "SIN POLIZA"
                        lblChkSis.ForeColor = Color.Red
                    End If

                Else
                    ' Performs the same reset as the no-rows branch below: both coverage boxes are
                    ' cleared and marked red, and the banner reads SIN POLIZA.
                    Beep()
                    chkSis.Checked = False
                    lblPerSis.Text = ""

                    chkSop.Checked = False
                    lblPerSop.Text = ""

                    chkSis.ForeColor = Color.Red
                    chkSop.ForeColor = Color.Red
                    lblChkSis.ForeColor = Color.Red
                    lblChkSop.ForeColor = Color.Red

                    lblMsg.Visible = True
                    lblMsg.BackColor = Color.Red
                    lblMsg.ForeColor = Color.White
                    lblMsg.Text = "SIN POLIZA"
                End If


            Else
                ' No policy row exists for this client key. chkPolAct is not touched here, so it
                ' keeps its previous state.
                Beep()
                chkSis.Checked = False
                lblPerSis.Text = ""

                chkSop.Checked = False
                lblPerSop.Text = ""

                chkSis.ForeColor = Color.Red
                chkSop.ForeColor = Color.Red
                lblChkSis.ForeColor = Color.Red
                lblChkSop.ForeColor = Color.Red

                lblMsg.Visible = True
                lblMsg.BackColor = Color.Red
                lblMsg.ForeColor = Color.White
                lblMsg.Text = "SIN POLIZA"
            End If

        Catch ex As Exception
            ' Any error, including a connection or query failure, is only shown in a message box.
            ' The Finally block still runs the cleanup.
            MessageBox.Show(ex.Message.ToString)
        Finally
            cmdPol.Dispose()
            dapPol.Dispose()
            ' The reader is closed before the connection closes. The connection is then disposed,
            ' which is why every routine assigns ConnectionString again before calling Open.
            If Not darPol Is Nothing Then darPol.Close()
            cnnBDPolPol.Close()
            cnnBDPolPol.Dispose()
        End Try
    End Sub

#End Region

#Region "Carga de Fallas..."

    ''' <summary>
    ''' Loads all rows of view vwSis into a fresh DataSet and binds its DefaultView to grdSis.
    ''' davSis keeps that view, so later filtering works on it without another query.
    ''' </summary>
    Private Sub Exhibe_Sis()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strSis = "SELECT * FROM vwSis "

            dapSis.SelectCommand = New SqlClient.SqlCommand(strSis, cnnBDPol)
            dasSis = New DataSet
            dapSis.Fill(dasSis, "tabSis")
            datSis = dasSis.Tables("tabSis")

            If Not dasSis Is Nothing Then
                davSis = dasSis.Tables("tabSis").DefaultView
                grdSis.DataSource = davSis
                ' Moves to the first row only when the grid reports a current row, because an
                ' empty grid reports -1.
                If grdSis.CurrentRowIndex <> -1 Then
                    grdSis.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Disposing the adapter and the DataSet does not clear the loaded table, so davSis
            ' stays bound and keeps its rows after the connection closes.
            dapSis.Dispose()
            dasSis.Dispose()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
        ' Runs after the Try block, so the count shows the rows in the view even when an error was
        ' reported.
        lblSis.Text = davSis.Count.ToString
    End Sub

#End Region

#Region "Carga de Clientes"

    ''' <summary>
    ''' Loads the client list joined to its city into grdCli through davCli. The aliases aNom and
    ''' aNomCom are the column names the client filter uses.
    ''' </summary>
    Private Sub Exhibe_Cli()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            ' When mZon is "1", only clients in zones mZon1 through mZon8 are listed. Both
            ' branches exclude names whose first character is "*" and sort by name.
            If mZon = "1" Then
                strCli = "SELECT OpeCli.OpeCli_Cve AS aCve, OpeCli.OpeCli_Rfc AS aRfc, OpeCli.OpeCli_Nom AS aNom, OpeCli.OpeCli_Ciu AS aCiu, OpeCiu.OpeCiu_Ciu AS aNoc, OpeCiu.OpeCiu_Edo AS aEdo, OpeCli.OpeCli_Gpo AS aGpo, OpeCli.OpeCli_Zon AS aZon, OpeCli.OpeCli_NomCom AS aNomCom FROM OpeCli INNER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve " +
               "WHERE (OpeCli.OpeCli_Zon = " + PreparaStr(mZon1) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon2) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon3) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon4) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon5) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon6) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon7) + " OR OpeCli.OpeCli_Zon = " + PreparaStr(mZon8) + ") AND NOT LEFT(OpeCli_Nom,1) = " + PreparaStr("*") + " ORDER BY OpeCli.OpeCli_Nom"
            Else
                ' This branch has no zone limit. The "*" exclusion is appended to the ON clause of
                ' the inner join, which filters the same rows that a WHERE condition would.
                strCli = "SELECT OpeCli.OpeCli_Cve AS aCve, OpeCli.OpeCli_Rfc AS aRfc, OpeCli.OpeCli_Nom AS aNom, OpeCli.OpeCli_Ciu AS aCiu, OpeCiu.OpeCiu_Ciu AS aNoc, OpeCiu.OpeCiu_Edo AS aEdo, OpeCli.OpeCli_Gpo AS aGpo, OpeCli.OpeCli_Zon AS aZon, OpeCli.OpeCli_NomCom AS aNomCom FROM OpeCli INNER JOIN OpeCiu ON OpeCli.OpeCli_Ciu = OpeCiu.OpeCiu_Cve " + " AND NOT LEFT(OpeCli_Nom,1) = " + PreparaStr("*") + "ORDER BY OpeCli.OpeCli_Nom"
            End If


            dapCli.SelectCommand() = New SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")

            If Not dasCli Is Nothing Then
                davCli = dasCli.Tables("tabCli").DefaultView
                grdCli.DataSource = davCli
                If grdCli.CurrentRowIndex <> -1 Then
                    grdCli.Select(0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
        ' Shows the size of the unfiltered list. Procesa_gridCli refreshes the count after
        ' filtering.
        lblCli.Text = davCli.Count.ToString
    End Sub

#End Region

#Region "Inicializa Campos & manejo de controles"

    ''' <summary>
    ''' Returns the capture area to a blank state for a new sheet. A running overdue-balance message
    ''' is stopped first, and only then is its flag cleared; clearing the flag first would skip the
    ''' stop.
    ''' </summary>
    Private Sub Inicializar_Campos()
        If bolStaSalVenc = True Then Detener_MensajeSaldoVencido()

        'Instanciar variables de estado.
        bolStaSalVenc = False

        chkCancel.Checked = False
        lblNumCli.Text = ""
        lblNomFis.Text = ""
        lblNomCom.Text = ""
        lblNumSis.Text = ""
        lblNomSis.Text = ""
        txtDesAse.Text = ""
        txtNomSol.Text = ""
        lblFolio.Text = ""
        lblSis.Text = ""
        lblCli.Text = ""
        txtSis.Text = ""
        txtCli.Text = ""

        'Mail al Cliente
        txtCtoAse.Text = ""
        chkCtoAse.Checked = False
        lblMail.Text = ""
        lblCopia.Text = ""
        lblMail.Visible = False
        lblCopia.Visible = False

        chkPdf.Checked = True

        chkSis.Enabled = False
        chkPolAct.Enabled = False
        chkSop.Enabled = False

        lblChkSis.ForeColor = Color.Black
        lblChkSop.ForeColor = Color.Black

        ErrorProv.SetError(lblNumCli, "")
        ErrorProv.SetError(lblNumSis, "")
        ErrorProv.SetError(txtNomSol, "")
        ErrorProv.SetError(txtDesAse, "")

        lblMsg.Text = ""
        lblMsg.Visible = False
        chkSis.Checked = False
        chkSop.Checked = False
        lblPerSis.Text = ""
        lblPerSop.Text = ""
        ' Starts the sheet's date and hour at the current moment. These fields can only be edited
        ' after chkMod enables them.
        dtpFecAse.Value = Today.ToShortDateString
        txtHorAse.Text = TimeOfDay.ToShortTimeString
        txtTieAse.Text = ""

        Timer3.Enabled = False

        chkNomCom.Checked = False
    End Sub

    ''' <summary>
    ''' Switches the editable capture controls together. The date, hour and elapsed-time fields and
    ''' the three policy checkboxes are disabled on every call. Because chkMod's handler only reacts
    ''' to a change, a chkMod that is already checked does not re-enable the date fields after this
    ''' call until it is toggled.
    ''' </summary>
    Private Sub ActivarInactivar_controles(ByVal bolValor As Boolean)
        btnCero.Enabled = bolValor
        btnPausa.Enabled = bolValor
        btnIniciar.Enabled = bolValor
        txtDesAse.Enabled = bolValor
        txtNomSol.Enabled = bolValor
        chkCancel.Enabled = bolValor
        chkMod.Enabled = bolValor
        txtCtoAse.Enabled = bolValor
        chkCtoAse.Enabled = bolValor
        dtpFecAse.Enabled = False
        txtHorAse.Enabled = False
        txtTieAse.Enabled = False
        chkSis.Enabled = False
        chkPolAct.Enabled = False
        chkSop.Enabled = False
    End Sub

#End Region

#Region "Cambia valor chkMod."

    ''' <summary>
    ''' Lets the user correct the date, hour and elapsed time by hand while chkMod is checked.
    ''' Unchecking it locks them again.
    ''' </summary>
    Private Sub chkMod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMod.CheckedChanged
        If chkMod.Checked Then
            dtpFecAse.Enabled = True
            txtHorAse.Enabled = True
            txtTieAse.Enabled = True
        Else
            dtpFecAse.Enabled = False
            txtHorAse.Enabled = False
            txtTieAse.Enabled = False
        End If
    End Sub

#End Region

#Region "Proceso Busqueda y filtado en grid y los textbox."

#Region "Proceso general fallas"
    ''' <summary>
    ''' Applies the current filter, rebinds the grid, refreshes the row count and selects the first
    ''' remaining row. The TextChanged handler only filters, without updating the count or the
    ''' selection.
    ''' </summary>
    Private Sub Procesa_gridSis()
        Ejecuta_ProcesoSis()
        grdSis.DataSource = davSis
        lblSis.Text = davSis.Count.ToString
        If grdSis.CurrentRowIndex <> -1 Then
            grdSis.Select(0)
        End If
    End Sub
#End Region

#Region "Proceso Filtado en grid y los textbox."

    ''' <summary>
    ''' Builds a prefix match on aDes with the DataView LIKE wildcard "*". For example, typing "Imp"
    ''' keeps only rows whose aDes starts with "Imp". An empty box sets an empty RowFilter, which
    ''' shows all rows again.
    ''' </summary>
    Private Sub Ejecuta_ProcesoSis()
        strFilNom = "(aDes LIKE " & PreparaStr(PreparaLike(txtSis.Text) & "*") & ")"
        strFiltro = ""
        If txtSis.Text <> "" Then
            strFiltro = strFilNom
        End If
        davSis.RowFilter = strFiltro
    End Sub

#End Region

#Region "Proceso general clientes."
    Private Sub Procesa_gridCli()
        Ejecuta_ProcesoCli()
        grdCli.DataSource = davCli
        lblCli.Text = davCli.Count.ToString
        If grdCli.CurrentRowIndex <> -1 Then
            grdCli.Select(0)
        End If
    End Sub
#End Region

#Region "Proceso Filtado en grid y los textbox del cliente."

    ''' <summary>
    ''' chkNomCom chooses the column to match: aNomCom when checked, otherwise aNom. The prefix rule
    ''' and the empty-text reset are the same as in the filter above.
    ''' </summary>
    Private Sub Ejecuta_ProcesoCli()
        If chkNomCom.Checked Then
            strFilNom = "(aNomCom LIKE " & PreparaStr(PreparaLike(txtCli.Text) & "*") & ")"
        Else
            strFilNom = "(aNom LIKE " & PreparaStr(PreparaLike(txtCli.Text) & "*") & ")"
        End If
        strFiltro = ""
        If txtCli.Text <> "" Then
            strFiltro = strFilNom
        End If
        davCli.RowFilter = strFiltro
    End Sub

    ''' <summary>
    ''' Filters as the user types. It requires davSis to exist already, which means Exhibe_Sis must
    ''' have run.
    ''' </summary>
    Private Sub txtSis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSis.TextChanged
        Ejecuta_ProcesoSis()
    End Sub

    ''' <summary>
    ''' Filters the client grid as the user types. It requires davCli from Exhibe_Cli.
    ''' </summary>
    Private Sub txtCli_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCli.TextChanged
        Ejecuta_ProcesoCli()
    End Sub

#End Region

#End Region

#Region "Valida campos antes de grabar."

    ''' <summary>
    ''' Checks the fields in a fixed order: adviser, client, system, description, then requester. It
    ''' stops at the first field that is empty after trimming, beeping and marking that field with
    ''' ErrorProv. Fields that pass have their marker cleared. For example, with the adviser and
    ''' client filled but the system empty, the first two markers are cleared, lblNumSis is flagged,
    ''' False is returned, and the description and requester are not checked.
    ''' </summary>
    Private Function Validar_Grabar() As Boolean
        If Len(lblNumAse.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(lblNumAse, "Debe asignar un asesor.")
            Return False
        End If
        ErrorProv.SetError(lblNumAse, "")

        If Len(lblNumCli.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(lblNumCli, "Debe asignar un cliente.")
            Return False
        End If
        ErrorProv.SetError(lblNumCli, "")

        If Len(lblNumSis.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(lblNumSis, "Debe asignar un sistema.")
            Return False
        End If
        ErrorProv.SetError(lblNumSis, "")

        If Len(txtDesAse.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtDesAse, "Debe describir la asesoría.")
            Return False
        End If
        ErrorProv.SetError(txtDesAse, "")

        If Len(txtNomSol.Text.Trim) = 0 Then
            Beep()
            ErrorProv.SetError(txtNomSol, "Debe describir la persona solicitante.")
            Return False
        End If
        ErrorProv.SetError(txtNomSol, "")

        Return True
    End Function

#End Region

End Class
