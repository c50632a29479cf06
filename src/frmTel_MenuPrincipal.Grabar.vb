' Saves a telephone advisory sheet and then prints, mails and logs it. Grabar copies the form's
' values into shared fields, and Proceso_Grabar stores them in PolHat; Proceso_GrabarHS then
' stores them in PolHse under the same folio. All SQL is built as text through PreparaStr and run
' by Actualiza_datos, which reports failure through bolError instead of throwing. Leer_Cli and its
' helpers fill the client, group, zone and mail fields from the operations and policy databases,
' and the PolHse insert later reuses those fields. A timer-driven stopwatch keeps the elapsed-time
' text that becomes the stored duration.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub Grabar()
        ' The wait cursor stays on through saving, the modal print dialog and mailing, and is
        ' reset only at the end of a run that gets past the bolError check.
        Cursor.Current = Cursors.WaitCursor
        If chkCtoAse.Checked Then
            Try
                ' The text is converted implicitly, so empty or non-numeric input throws and the
                ' cost falls back to 0, which the message and status logic below treat as a
                ' covered service.
                decCtoAse = txtCtoAse.Text
            Catch ex As Exception
                decCtoAse = 0
            End Try
        Else
            Call Asigna_Costo()
        End If
        strNumAse = lblNumAse.Text
        strNomAse = lblNomAse.Text.Trim
        strNumCli = lblNumCli.Text
        strNomFis = lblNomFis.Text.Trim
        strNomCom = lblNomCom.Text.Trim
        strNumSis = lblNumSis.Text
        strNomSis = lblNomSis.Text.Trim
        strNomSol = txtNomSol.Text.Trim
        datFecAse = dtpFecAse.Value
        strHorAse = txtHorAse.Text
        ' Keeps only "HH:MM:SS" of the stopwatch text "HH:MM:SS:t"; for example "01:05:07:3"
        ' becomes "01:05:07", which Proceso_GrabarHS later splits into hours and minutes.
        strTieAse = Mid(txtTieAse.Text, 1, 8)
        strDesAse = txtDesAse.Text.Trim
        ' Single quotes are stripped from the description before it is placed into the SQL text of
        ' both inserts.
        strDesAse = Replace(strDesAse, "'", "")
        Call Proceso_Grabar()
        ' A sheet that was not stored is neither printed nor mailed.
        If bolError Then Exit Sub
        ' The m* fields are read by the print form shown below, so they must be filled before
        ' frmImp.ShowDialog runs; mFol takes the folio that Proceso_Grabar just generated.
        mFol = strFolio
        mAse = lblNomAse.Text
        mCli = lblNomFis.Text
        mCom = lblNomCom.Text
        mSis = lblNomSis.Text
        mSol = txtNomSol.Text
        mFec = dtpFecAse.Value.ToShortDateString
        mHor = txtHorAse.Text

        mDes = txtDesAse.Text
        mTie = txtTieAse.Text
        ' The licence-request system gets a message with the date only, while every other system's
        ' message also carries the call time.
        If strNumSis = strCveTelLic Then
            mMsg = "SOLICITUD REALIZADA A " & modNombreEmpresa & ", EL DIA " & mFec
        Else
            mMsg = "LLAMADA REALIZADA A " & modNombreEmpresa & ", EL DIA " & mFec & " A LAS " & mHor
        End If

        ' System "37" gets support-policy wording that depends on chkSop and the cost; every other
        ' system gets advisory-policy wording chosen by chkSis and whether the cost is zero.
        Select Case lblNumSis.Text
            Case "37"
                ' If support is checked and there is a cost, both lines end up empty.
                If chkSop.Checked = False And decCtoAse > 0 Then
                    mMsg2 = "** SOLICITE INFORMACION DE NUESTRA POLIZA DE SOPORTE **"
                    mMsg3 = "INCLUYE REPARACIONES, Y MANTENIMIENTO PREVENTIVO. "
                Else
                    If chkSop.Checked = True And decCtoAse = 0 Then
                        mMsg2 = "SU POLIZA DE SOPORTE, CUBRE EL COSTO DE ESTE SERVICIO."
                        mMsg3 = ""
                    Else
                        mMsg2 = ""
                        mMsg3 = ""
                    End If
                End If
            Case Else
                mMsg2 = ""
                mMsg3 = ""
                Select Case chkSis.Checked
                    Case True
                        If decCtoAse = 0 Then
                            mMsg2 = "SU POLIZA DE ASESORIA Y ACTUALIZACIONES, CUBRE EL COSTO DE ESTE SERVICIO."
                            mMsg3 = ""
                        Else
                            mMsg2 = "LE SERA ENVIADA LA FACTURA POR ESTE SERVICIO."
                            mMsg3 = ""
                        End If
                    Case Else
                        If decCtoAse = 0 Then
                            ' With no advisory policy and zero cost, bolStaCnt only adds the "*R*"
                            ' prefix to the same text.
                            If bolStaCnt = True Then
                                mMsg2 = "*R*  CAPACITACION O GARANTIA."
                                mMsg3 = ""
                            Else
                                mMsg2 = "CAPACITACION O GARANTIA."
                                mMsg3 = ""
                            End If
                        Else
                            mMsg2 = "** SOLICITE INFORMACION DE NUESTRA POLIZA DE ASESORIA **"
                            mMsg3 = "INCLUYE: ASESORIA, ACTUALIZACIONES AL SOFTWARE, Y CAMBIOS DE LICENCIA NET."
                        End If
                End Select
        End Select

        mCto = decCtoAse
        mMail = ""
        ' The PDF notice needs both a non-empty first address, as set by Leer_Cli, and the PDF box
        ' to be checked.
        If Len(strEmail1.Trim) > 0 Then
            If chkPdf.Checked Then
                mMail = "Documento PDF enviado a: " & strEmail1.Trim
            End If
        End If

        mCancel = ""
        If chkCancel.Checked Then
            mCancel = "HOJA DE SERVICIO CANCELADA"
        End If

        ' ShowDialog is modal, so Enviar_Correo runs only after the print form closes.
        modRep = 1
        frmImp.ShowDialog()
        Call Enviar_Correo()

        strTipo = "R"
        strActividad = "Reporte: Hoja de asesoría telefónica " + strFolio + ", " + dtpFecAse.Value.ToShortDateString + ", " + strNumCli + " " + strNomFis + ", " + strNumAse + " " + strNomAse + ", " + strNomSis
        ' The log text is cut to its first 200 characters; the "R" entry here follows the "A"
        ' entry that Proceso_Grabar writes after a stored insert.
        If Len(strActividad) > 200 Then
            strActividad = Mid(strActividad, 1, 200)
        End If
        Call Registra_seguridad()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Proceso_Grabar()
        ' strFolio holds a stored-procedure call when Genera_folio runs; afterwards it is
        ' overwritten with the folio formatted from intFolio.
        strFolio = "EXEC dbo.sp_FolioFac "
        Call Genera_folio()
        ' The folio is "4" plus intFolio zero-padded to eight digits, so intFolio 123 gives
        ' "400000123". A value over eight digits makes the StrDup count negative, and StrDup
        ' throws on a negative count.
        strFolio = "4" & StrDup(8 - Len(intFolio.ToString.Trim), "0") & intFolio.ToString.Trim

        ' The service date is stored as eight-digit yyyyMMdd text, with no time part.
        strFechaG = Format(dtpFecAse.Value.Date, "yyyyMMdd")

        Try
            ' Values go in column order with no column list, so the order here must match the
            ' PolHat table; the cost is sent as text through CStr.
            strPol = "INSERT INTO PolHat VALUES (" & _
                    PreparaStr(strFolio) & "," & _
                    PreparaStr(strNumAse) & "," & _
                    PreparaStr(strNomAse) & "," & _
                    PreparaStr(strNumCli) & "," & _
                    PreparaStr(strNomFis) & "," & _
                    PreparaStr(strNomCom) & "," & _
                    PreparaStr(strNumSis) & "," & _
                    PreparaStr(strNomSis) & "," & _
                    PreparaStr(strNomSol) & "," & _
                    PreparaStr(strFechaG) & "," & _
                    PreparaStr(strHorAse) & "," & _
                    PreparaStr(strTieAse) & "," & _
                    PreparaStr(CStr(decCtoAse)) & "," & _
                    PreparaStr(strDesAse) & ")"

            ' The statement that actually runs is strDatos, executed by Actualiza_datos on its own
            ' command, so strDatos must hold the complete insert.
            dapPol.InsertCommand = New SqlClient.SqlCommand(strPol, cnnBDPol)
            strDatos = strPol
            Call Actualiza_datos()
            ' A failed insert ends the save here; Finally still disposes dapPol, and bolError
            ' stays True for Grabar to check.
            If bolError Then Exit Sub
            strTipo = "A"
            strActividad = "Alta: Hoja de asesoría telefónica " + strFolio + ", " + dtpFecAse.Value.ToShortDateString + ", " + strNumCli + " " + strNomFis + ", " + strNumAse + " " + strNomAse + ", " + strNomSis
            If Len(strActividad) > 200 Then
                strActividad = Mid(strActividad, 1, 200)
            End If
            Call Registra_seguridad()
            Beep()
        Catch ex As Exception
            ' An exception elsewhere in the block is shown but not recorded in bolError.
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapPol.Dispose()
        End Try

        ' This runs only when the PolHat insert above was stored.
        Call Proceso_GrabarHS()
    End Sub

    Private Sub Proceso_GrabarHS()
        ' Status "1" marks a sheet with a charge and "0" one without; strFac always starts as "0".
        If decCtoAse > 0 Then
            strSta = "1"
        Else
            strSta = "0"
        End If
        strFac = "0"

        ' The folio is rebuilt from the same intFolio, so the PolHse key equals the PolHat folio;
        ' strHoj drops the leading "4", so "400000123" gives "00000123".
        strFolio = "4" & StrDup(8 - Len(intFolio.ToString.Trim), "0") & intFolio.ToString.Trim
        strClave = strFolio
        strTip = "4"
        strHoj = Mid(strFolio, 2)
        If strNumSis = strCveTelLic Then
            strSer = strCvePolCamLic
        Else
            strSer = strCvePolAseTel
        End If
        strFechaG = Format(dtpFecAse.Value.Date, "yyyyMMdd")
        ' PolHse gets at most 200 characters of description, while the PolHat insert has already
        ' used the full text.
        If Len(strDesAse) > 200 Then
            strDesAse = Mid(strDesAse, 1, 200)
        End If
        If strNumSis = strCveTelLic Then
            ' Licence requests are always booked as a quarter hour, whatever the stopwatch shows.
            decHor = 0.25D
            decHrs = decHor
        Else
            ' Hours come from characters 1–2 and minutes from 4–5; seconds are dropped. For
            ' example "00:20:45" gives 0 + 20/60 = 0.333…, which rounds to 0.33.
            decHor = Mid(strTieAse, 1, 2)
            decMin = Mid(strTieAse, 4, 2)
            decHrs = decHor + (decMin / 60)
            decHrs = Math.Round(decHrs, 2)
        End If
        If chkSis.Checked Then
            strPolSis = "1"
        Else
            strPolSis = "0"
        End If
        If chkSop.Checked Then
            strPolSop = "1"
        Else
            strPolSop = "0"
        End If
        ' strFechaR is the day of recording, while strFechaG is the service date picked on the
        ' form.
        strFechaR = Format(Today.Date, "yyyyMMdd")

        Select Case chkCancel.Checked
            Case True
                strCancel = "1"
            Case False
                strCancel = "0"
        End Select

        Try
            ' Zone and group values come from the fields Leer_Cli filled; if the zone lookup was
            ' skipped, strNomZon is empty.
            strPol = "INSERT INTO PolHse VALUES (" & _
                    PreparaStr(strClave) & "," & _
                    PreparaStr(strTip) & "," & _
                    PreparaStr(strHoj) & "," & _
                    PreparaStr(strFechaG) & "," & _
                    PreparaStr(strNumCli) & "," & _
                    PreparaStr(strNomFis) & "," & _
                    PreparaStr(strNomCom) & "," & _
                    PreparaStr(strCveZon) & "," & _
                    PreparaStr(strNomZon) & "," & _
                    PreparaStr(strCveGpo) & "," & _
                    PreparaStr(strNomGpo) & "," & _
                    PreparaStr(strNumAse) & "," & _
                    PreparaStr(strSer) & "," & _
                    PreparaStr(CStr(decHrs)) & "," & _
                    PreparaStr(strDesAse) & "," & _
                    PreparaStr(strSta) & "," & _
                    PreparaStr(CStr(decCtoAse)) & "," & _
                    PreparaStr(strFac) & "," & _
                    PreparaStr(txtNomSol.Text.Trim) & "," & _
                    PreparaStr(lblNumSis.Text.Trim) & "," & _
                    PreparaStr(lblNomSis.Text.Trim) & "," & _
                    PreparaStr(strPolSis) & "," & _
                    PreparaStr(strPolSop) & "," & _
                    PreparaStr(strFechaR) & "," & _
                    PreparaStr(strCancel) & ")"

            dapPol.InsertCommand = New SqlClient.SqlCommand(strPol, cnnBDPol)
            strDatos = strPol
            ' bolError from this insert replaces the PolHat result, and it is the value Grabar
            ' checks afterwards.
            Call Actualiza_datos()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapPol.Dispose()
        End Try
    End Sub

    Private Sub Leer_VectorAnos()
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            ' Only the first matching row is read, and its second column becomes both
            ' strVectorAnos and modVectorAnos.
            strAnos = "SELECT * FROM SegAnos WHERE SegAnos_Clave = " & PreparaStr(strClaveAnos)
            cmdDatos = New SqlClient.SqlCommand(strAnos, cnnBDSEG)
            darTemp = cmdDatos.ExecuteReader()

            If darTemp.HasRows = True Then
                If darTemp.Read = True Then
                    strVectorAnos = darTemp.GetString(1)
                    modVectorAnos = strVectorAnos
                Else
                    MessageBox.Show("Error al leer registro: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("No existe: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch excepcion As Exception
            MessageBox.Show("Error al leer registro: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            ' The reader may never have been created if the connection or query failed, hence the
            ' Nothing check before closing.
            If Not darTemp Is Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Failures are shown here and not rethrown; bolError tells the caller that nothing was
    ''' stored.
    ''' </summary>
    Private Sub Actualiza_datos()
        ' The flag is cleared first so that a failure from an earlier call does not carry over to
        ' this statement.
        bolError = False
        Try
            ' The connection string is set and the connection opened on every call, and Finally
            ' closes it, so each statement runs on a fresh open.
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDPol)
            cmdDatos.ExecuteNonQuery()
        Catch excepcion As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            cmdDatos.Dispose()
            cnnBDPol.Close()
        End Try
    End Sub

    Private Sub Leer_Cli()
        Try
            cnnBDOpeCli.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCli.Open()
            ' The client is found by the key shown in lblNumCli; the fields below are read by
            ' fixed column position, so the OpeCli column order must stay as it is.
            strCli = "SELECT * FROM OpeCli WHERE OpeCli_Cve = " & PreparaStr(lblNumCli.Text)
            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpeCli)
            darCli = cmdCli.ExecuteReader()

            If darCli.HasRows Then
                If darCli.Read Then
                    ' Each column read has its own Try, so a null or non-string value blanks just
                    ' that field while the rest still load.
                    Try
                        lblNomFis.Text = darCli.GetString(2).Trim
                    Catch ex As Exception
                        lblNomFis.Text = ""
                    End Try
                    Try
                        lblNomCom.Text = darCli.GetString(25).Trim
                    Catch ex As Exception
                        lblNomCom.Text = ""
                    End Try
                    Try
                        strEmail = darCli.GetString(9).Trim
                    Catch ex As Exception
                        strEmail = ""
                    End Try
                    strEmail1 = strEmail
                    Try
                        strEmail2 = darCli.GetString(28).Trim
                    Catch ex As Exception
                        strEmail2 = ""
                    End Try
                    If Len(strEmail) > 0 Then
                        lblMail.Visible = True
                        lblMail.Text = strEmail.Trim
                    Else
                        lblMail.Visible = False
                    End If
                    If Len(strEmail2.Trim) > 0 Then
                        lblCopia.Visible = True
                        lblCopia.Text = strEmail2.Trim
                    Else
                        lblCopia.Visible = False
                    End If
                    Try
                        strCveGpo = darCli.GetString(12).Trim
                    Catch ex As Exception
                        strCveGpo = ""
                    End Try
                    ' Leer_Gpo uses strCveGpo, so the group key must be read before this call.
                    Call Leer_Gpo()
                    Try
                        strCveZon = darCli.GetString(24).Trim
                    Catch ex As Exception
                        strCveZon = ""
                    End Try

                    ' The zone fields are cleared first, so when the flag below is off they stay
                    ' empty for the PolHse insert.
                    strEmaZon = ""
                    strNomZon = ""
                    ' The zone lookup runs only when character 34 of modVecFac is "1".
                    If Mid(modVecFac, 34, 1) = "1" Then
                        Call Leer_Zona()
                    End If
                    ' The policy-zone lookup is keyed by strOfi, not by the client's zone, and it
                    ' fills the four mail fields used elsewhere.
                    Call Leer_ZonaPol()
                End If
            End If
        Catch excepcion As Exception
            MessageBox.Show(excepcion.Message.ToString)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
            cnnBDOpeCli.Close()
            cnnBDOpeCli.Dispose()
        End Try
    End Sub

    Private Sub Leer_Gpo()
        ' The group name is cleared first, so a missing group row leaves it empty.
        strNomGpo = ""
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strPol = "SELECT * FROM OpeGpo WHERE OpeGpo_Clave = " & PreparaStr(strCveGpo)
            cmdPol = New SqlClient.SqlCommand(strPol, cnnBDOpe)
            dapPol.SelectCommand = New SqlClient.SqlCommand(strPol, cnnBDOpe)
            darPol = cmdPol.ExecuteReader()
            If darPol.HasRows Then
                If darPol.Read Then
                    Try
                        strNomGpo = darPol.GetString(1).Trim
                    Catch ex As Exception
                        strNomGpo = ""
                    End Try
                End If
            End If
        Catch excepcion As Exception
            MessageBox.Show(excepcion.Message.ToString)
        Finally
            cmdPol.Dispose()
            dapPol.Dispose()
            If Not darPol Is Nothing Then darPol.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Leer_Zona()
        ' Both zone fields are cleared up front, so a missing row or a failed query leaves them
        ' empty instead of holding the previous client's values.
        strEmaZon = ""
        strNomZon = ""
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strZon = "SELECT * FROM OpeZon WHERE OpeZon_Cve = " & PreparaStr(strCveZon)
            cmdZon = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            dapZon.SelectCommand = New SqlClient.SqlCommand(strZon, cnnBDOpe)
            darZon = cmdZon.ExecuteReader()
            If darZon.HasRows Then
                If darZon.Read Then
                    Try
                        strNomZon = darZon.GetString(1).Trim
                    Catch ex As Exception
                        strNomZon = ""
                    End Try
                    Try
                        strEmaZon = darZon.GetString(5).Trim
                    Catch ex As Exception
                        strEmaZon = ""
                    End Try
                End If
            End If
        Catch excepcion As Exception
            MessageBox.Show(excepcion.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If Not darZon Is Nothing Then darZon.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    Private Sub Leer_ZonaPol()
        ' All four addresses are cleared first, so if no PolZon row is found every one stays
        ' empty.
        mEmaGZ = ""
        mEmaGG = ""
        mEmaCN = ""
        mEmaDG = ""
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strZon = "SELECT * FROM PolZon WHERE PolZon_Cve = " & PreparaStr(strOfi)
            cmdZon = New SqlClient.SqlCommand(strZon, cnnBDPol)
            dapZon.SelectCommand = New SqlClient.SqlCommand(strZon, cnnBDPol)
            darZon = cmdZon.ExecuteReader()
            If darZon.HasRows Then
                If darZon.Read Then
                    Try
                        mEmaGZ = darZon.GetString(2).Trim
                    Catch ex As Exception
                        mEmaGZ = ""
                    End Try
                    Try
                        mEmaGG = darZon.GetString(3).Trim
                    Catch ex As Exception
                        mEmaGG = ""
                    End Try
                    Try
                        mEmaCN = darZon.GetString(4).Trim
                    Catch ex As Exception
                        mEmaCN = ""
                    End Try
                    Try
                        mEmaDG = darZon.GetString(5).Trim
                    Catch ex As Exception
                        mEmaDG = ""
                    End Try
                End If
            End If
        Catch excepcion As Exception
            MessageBox.Show(excepcion.Message.ToString)
        Finally
            cmdZon.Dispose()
            dapZon.Dispose()
            If Not darZon Is Nothing Then darZon.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Ticks roll over after nine, so every ninth tick adds a second; seconds and minutes roll
        ' at 60, and hours keep growing.
        intMilisegundo = intMilisegundo + 1
        If intMilisegundo = 9 Then
            intMilisegundo = 0
            intSegundo = intSegundo + 1
            If intSegundo = 60 Then
                intSegundo = 0
                intMinuto = intMinuto + 1
                If intMinuto = 60 Then
                    intMinuto = 0
                    intHora = intHora + 1
                End If
            End If
        End If
        Call mostrarTiempo()
    End Sub
    Private Sub mostrarTiempo()
        '***********
        ' inicializa el tiempo en el objeto texbox tiempo
        '************
        txtTieAse.Text = intHora.ToString.PadLeft(2, "0"c) & ":"
        txtTieAse.Text = txtTieAse.Text & intMinuto.ToString.PadLeft(2, "0"c) & ":"
        txtTieAse.Text = txtTieAse.Text & intSegundo.ToString.PadLeft(2, "0"c) & ":"
        txtTieAse.Text = txtTieAse.Text & intMilisegundo.ToString.PadLeft(1, "0"c)
        txtTieAse.Refresh()
    End Sub
    Private Sub btnCero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCero.Click
        ' Resets the stopwatch and shows "00:00:00:0" right away.
        Call Cronometro_Cero()
    End Sub
    Private Sub Cronometro_Cero()
        '************
        '  inicializa tiempo a cero
        '************
        intHora = 0
        intMinuto = 0
        intSegundo = 0
        intMilisegundo = 0

        Call mostrarTiempo()
    End Sub
    Private Sub btnPausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPausa.Click
        ' The pause button recalculates the cost through Asigna_Costo, the same routine Grabar
        ' uses when the manual cost box is not checked.
        Call Asigna_Costo()
    End Sub

End Class
