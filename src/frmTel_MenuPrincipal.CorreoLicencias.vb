' Handles the main menu's logo animation, the e-mailing of the service PDF and its logging,
' reading of license and settings files, and overdue-balance checks for the current client.
' Form-level fields carry state between the steps. Enviar_Correo calls Enviar_Email, which sets
' bolInter only after a successful send. Grabar_Mail then builds strDatos and Actualiza_datosOpe
' runs it. Valida_Poliza sets decCtoAse and bolStaCnt, which Enviar_Email later reads for the
' body, subject and copy list. The license readers decrypt the first line of each file and cut
' fixed-width fields with 1-based Mid, and Leer_StatusActivo uses the key and SQL password they
' leave behind.
Imports System.IO
Imports System.Net.Mail
Imports System.Net
Imports System.Data.SqlClient
Partial Public Class frmTel_MenuPrincipal
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Draws one frame of the logo animation: it copies PicLogoF.Image, rotates it by intIr degrees
    ''' about its centre into a bitmap just large enough to hold it, and shows the result in
    ''' PicLogo. intIr runs from 1 to 360, one degree per tick, so a full turn takes 360 ticks
    ''' before the timer stops itself and waits for Timer2 to restart it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim points() As System.Drawing.Point
        Dim cos_theta, a, b As Single
        Dim gr As Graphics
        Dim i As Long
        Dim sin_theta, ang As Single

        ' The angle comes from intIr before the increment and passes through strRota as text, so
        ' Single.Parse below reads the current whole-degree value.
        strRota = intIr
        intIr = intIr + 1
        ' Make a working bitmap.
        Dim img As Bitmap = New Bitmap(PicLogoF.Image)
        Dim wid As Single = img.Width
        Dim hgt As Single = img.Height

        ' Make an array of points defining the corners of the image.
        points = {New Point(0, 0), New Point(CInt(wid), 0), New Point(0, CInt(hgt)), New Point(CInt(wid), CInt(hgt))}

        ' Translate the rectangle to center it at the origin.
        a = wid / 2
        ' With an odd size the centre is a half pixel, so corners round: width 101 gives a =
        ' 50.5, and the corners become -50 and 50 under VB's round-half-to-even.
        b = hgt / 2
        For i = 0 To 3
            ' Point holds integers, so subtracting the Single half-size rounds each coordinate
            ' back to an Integer.
            points(i).X -= a
            points(i).Y -= b
        Next i

        ' Rotate.
        ang = Single.Parse(strRota) * Math.PI / 180
        sin_theta = Math.Sin(ang)
        cos_theta = Math.Cos(ang)

        Dim x, y As Single
        For i = 0 To 3
            x = points(i).X
            y = points(i).Y
            ' With Y pointing down on screen, this matrix turns the image counterclockwise as
            ' seen. Example at 90 degrees on a 100 x 60 image: corner (-50,-30) becomes (-30,50)
            ' and corner (50,-30) becomes (-30,-50).
            points(i).X = x * cos_theta + y * sin_theta
            points(i).Y = -x * sin_theta + y * cos_theta
        Next i

        ' Translate so X >= 0 and Y >= 0 for all corners.
        Dim xmin As Single = points(0).X
        Dim ymin As Single = points(0).Y
        For i = 1 To 3
            If xmin > points(i).X Then xmin = points(i).X
            If ymin > points(i).Y Then ymin = points(i).Y
        Next i

        For i = 0 To 3
            points(i).X -= xmin
            points(i).Y -= ymin
        Next i

        ' Create the result Bitmap.
        Dim bm_out As New Bitmap( _
            CInt(-2 * xmin), CInt(-2 * ymin))
        gr = Graphics.FromImage(bm_out)

        ' Drop the last corner lest we confuse DrawImage,
        ' which expects an array of three corners.
        ReDim Preserve points(2)

        gr.DrawImage(img, points)
        gr.Dispose()
        img.Dispose()

        ' The previous frame is released once it is replaced, so each tick frees its bitmap.
        Dim imgAnt As Image = PicLogo.Image
        PicLogo.Image = bm_out
        If Not imgAnt Is Nothing Then imgAnt.Dispose()
        ' After the 360th frame intIr is 361, so the timer stops and the counter restarts at 1 for
        ' the next turn.
        If intIr > 360 Then
            Timer1.Enabled = False
            intIr = 1
        End If
    End Sub
    ''' <summary>
    ''' Counts Timer2 ticks between turns; once intJr reaches intSegundos the rotation starts again.
    ''' After a reset to 1, reaching an intSegundos of 10 takes 9 ticks.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        intJr = intJr + 1

        If intJr = intSegundos Then
            Timer1.Enabled = True
            intJr = 1
        End If
    End Sub
    ''' <summary>
    ''' Sends the PDF when chkPdf is checked and chooses the status text in strMensaje from the
    ''' outcome. It always ends by logging that text through Grabar_Mail, including when nothing was
    ''' sent.
    ''' </summary>
    Private Sub Enviar_Correo()

        ' Cleared first because Enviar_Email sets bolInter to True only after Smtp.Send returns;
        ' any failure on the way leaves it False, which is reported here as an internet problem.
        bolInter = False
        modNombreEmpresa = modNombreEmpresa.Trim
        If chkPdf.Checked Then
            frmEnviando.Show("Enviando Email...")
            Enviar_Email()   'PDF
            mMsgEmi = mMsgEmi.Trim()
            If bolInter = False Then
                Beep()
                MessageBox.Show("Hay problemas con el internet." & Chr(13) & "No se envió el correo electrónico.", "Correo electrónico no enviado...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                strMensaje = "No se envió correo.  Error en internet - Tel."
            Else
                If chkPdf.Checked Then
                    strMensaje = "Documento PDF enviado - Tel."
                Else
                    strMensaje = ""
                End If
            End If
            frmEnviando.Hide()
        Else
            ' With no PDF requested, the log still distinguishes a client that has an address from
            ' one that has none.
            If Len(lblMail.Text) > 0 Then
                strMensaje = "No solicitó enviar correo."
            Else
                strMensaje = "Sin correo electrónico."
            End If
        End If
        Grabar_Mail()

    End Sub
    ''' <summary>
    ''' Builds and sends a message carrying the PDF found under mPathPdf, named from folio, date and
    ''' client. It uses the SMTP host, port, credentials and SSL setting held in form fields. Every
    ''' failure is shown in a message box and swallowed, so callers learn the result only from
    ''' bolInter.
    ''' </summary>
    Private Sub Enviar_Email()
        Dim MyMailMessage As MailMessage

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            bolInter = False
            strPath1 = mPathPdf & mFol & " " & mFec & " " & mCli & ".pdf"

            mCopia = mCopia.Trim
            modNombreEmpresa = modNombreEmpresa.Trim

            intSsl = mSegSmtp
            ' Only mSegSmtp = 1 turns SSL off; 0 and any other value leave it on.
            Select Case intSsl
                Case 0
                    bolSsl = True
                Case 1
                    bolSsl = False
                Case Else
                    bolSsl = True
            End Select
            ' Asignamos el documento a adjuntar.

            Dim attached As Attachment = New System.Net.Mail.Attachment(strPath1)
            Try
                ' Creamos una instancia de SmtpClient y MailMessage.
                Dim Smtp As New SmtpClient
                Smtp.Credentials = New System.Net.NetworkCredential(mDeEmi, mPswEmi)
                ' Definimos propiedades del objeto SMTP.
                Smtp.Port = mPtoSmtp
                Smtp.Host = mSvrSmtp
                ' SSL: Protocolo de seguridad.
                Smtp.EnableSsl = bolSsl
                ' NOS PREPARAMOS PARA CREAR EL MENSAJE.
                MyMailMessage = New MailMessage()
                With MyMailMessage
                    ' Definimos el remitente y destinatario del mensaje.
                    .From = New MailAddress(mDeEmi)

                    ' strEmail1 is the only To address; every other address goes into one
                    ' comma-separated CC string, which MailAddressCollection.Add splits.
                    .To.Add(strEmail1)
                    strEmaGrl = mCopia
                    ' Character 63 of modVecFac switches the general copy from mCopia to the zone
                    ' address, but only when strEmaZon is not blank.
                    If Mid(modVecFac, 63, 1) = "1" Then
                        If Len(strEmaZon.Trim) > 0 Then
                            strEmaGrl = strEmaZon
                        End If
                    End If
                    ' Addresses are appended in a fixed order: strEmail2, the general copy,
                    ' mEmaGZ, mEmaGG, then mEmaCN and mEmaDG only when bolStaCnt is set. A comma
                    ' is added only when the list already holds something. Example: with only
                    ' mCopia and mEmaGG set, the list is mCopia,mEmaGG.
                    strEmailX = ""
                    If Len(strEmaGrl) = 0 Then
                        If Len(strEmail2) > 0 Then
                            strEmailX = strEmail2
                        End If
                    Else
                        If Len(strEmail2) = 0 Then
                            strEmailX = strEmaGrl
                        Else
                            strEmailX = strEmail2 & "," & strEmaGrl
                        End If
                    End If
                    If Len(mEmaGZ) > 0 Then
                        If Len(strEmailX) = 0 Then
                            strEmailX = mEmaGZ
                        Else
                            strEmailX = strEmailX & "," & mEmaGZ
                        End If
                    End If
                    If Len(mEmaGG) > 0 Then
                        If Len(strEmailX) = 0 Then
                            strEmailX = mEmaGG
                        Else
                            strEmailX = strEmailX & "," & mEmaGG
                        End If
                    End If
                    'AGREGAR CUENTAS
                    If bolStaCnt = True Then
                        If Len(mEmaCN) > 0 Then
                            If Len(strEmailX) = 0 Then
                                strEmailX = mEmaCN
                            Else
                                strEmailX = strEmailX & "," & mEmaCN
                            End If
                        End If
                        If Len(mEmaDG) > 0 Then
                            If Len(strEmailX) = 0 Then
                                strEmailX = mEmaDG
                            Else
                                strEmailX = strEmailX & "," & mEmaDG
                            End If
                        End If
                    End If
                    ' The sender is copied only when there is at least one other CC address; in
                    ' the example above the CC becomes mCopia,mEmaGG,mDeEmi.
                    If Len(strEmailX) > 0 Then
                        strEmailX = strEmailX & "," & mDeEmi
                        .CC.Add(strEmailX)
                    End If

                    ' Definimos el Asunto y el Cuerpo del mensaje.
                    If bolStaCnt = True Then  'Cuentas
                        .Subject = "*R*  Asesoría Telefónica " & mFol & " " & mFec & " " & mCli
                    Else
                        .Subject = "Asesoría Telefónica " & mFol & " " & mFec & " " & mCli
                    End If

                    ' There are four bodies: chkSis marks a client with a policy, and a decCtoAse
                    ' of zero means no charge. The cost comes from Valida_Poliza, which must run
                    ' before this.
                    Select Case chkSis.Checked
                        Case False
                            If decCtoAse = 0 Then
                                .Body = "Capacitación o Garantía " & mFol
                            Else
                                .Body = "Le será enviada la factura con referencia " & mFol & ".  Solicite información de nuestra Póliza de Asesoría y Actualizaciones.  Esta incluye Asesoría, Actualizaciones al Software, y Cambios de licencia Net."
                            End If
                        Case True
                            If decCtoAse = 0 Then
                                .Body = "Su póliza de asesoría cubre el costo de este servicio " & mFol
                            Else
                                .Body = "Le será enviada la factura con referencia " & mFol
                            End If
                    End Select

                    ' Agregamos el documento a adjuntar al mensaje.
                    If chkPdf.Checked Then
                        .Attachments.Add(attached)
                    End If
                End With
                ' Enviamos el correo.
                Try
                    Smtp.Send(MyMailMessage)
                    bolInter = True
                    ' Attachments are released right after a successful send; the Finally disposes
                    ' the message and client whether or not Send threw.
                    MyMailMessage.Attachments.Dispose()
                Catch Err As Exception
                    MessageBox.Show(Err.Message.ToString)
                Finally
                    MyMailMessage.Dispose()
                    Smtp.Dispose()
                End Try
            Catch err As Exception
                MessageBox.Show(err.Message.ToString)
            End Try
            ' A failed send or message leaves the PDF open until this releases it.
            attached.Dispose()


        Catch errores As Exception
            MessageBox.Show(errores.Message.ToString)
        End Try
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes one row to OpeEnv recording the send outcome for the current client, with today's
    ''' date as yyyyMMdd and strMensaje as the status. The VALUES list names no columns, so its
    ''' seven values must stay in the table's column order.
    ''' </summary>
    Private Sub Grabar_Mail()

        strFechaG = Format(Today.Date, "yyyyMMdd")
        ' No space goes between mFec and mAsuEmi, so the stored subject is the folio, a space,
        ' then the date joined directly to mAsuEmi.
        strAsunto = mFol & " " & mFec & mAsuEmi
        strDatos = "INSERT INTO OpeEnv VALUES (" & PreparaStr(strFechaG) & "," & PreparaStr("0") & "," & PreparaStr(lblNumCli.Text) & "," & PreparaStr(lblNomFis.Text) & "," & PreparaStr(lblMail.Text) & "," & PreparaStr(strAsunto) & "," & PreparaStr(strMensaje) & ")"
        dapDatos.InsertCommand = New SqlCommand(strDatos, cnnBDOpe)
        Actualiza_datosOpe()

    End Sub
    ''' <summary>
    ''' Runs whatever statement is in strDatos against the operations database, so strDatos must be
    ''' set first. Each call sets the connection string and opens the shared cnnBDOpe itself, then
    ''' closes and disposes it in Finally, so no connection stays open between calls. Failures are
    ''' shown and not rethrown.
    ''' </summary>
    Private Sub Actualiza_datosOpe()
        Try
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            cmdDatos = New SqlCommand(strDatos, cnnBDOpe)
            cmdDatos.ExecuteNonQuery()

        Catch excepcion As Exception
            MessageBox.Show("Error al actualizar datos:" & CStr(Err.Number) & " " & Err.Description, "Error", MessageBoxButtons.OK, _
                             MessageBoxIcon.Error)
        Finally
            cmdDatos.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the service cost from txtCtoAse and returns False only when three things hold: chkSis
    ''' is unchecked, the cost is zero and the user answers No. The default button is No.
    ''' </summary>
    Private Function Valida_Poliza() As Boolean

        ' Text that does not convert to a decimal, such as an empty box, counts as zero cost and
        ' so leads to the no-policy question.
        Try
            decCtoAse = txtCtoAse.Text
        Catch ErrPol As Exception
            decCtoAse = 0
        End Try
        ' Reset on every call, so the extra copies and the *R* subject in Enviar_Email apply only
        ' after a confirmed Yes in this run.
        bolStaCnt = False 'Para envío de copia
        If chkSis.Checked = False And decCtoAse = 0 Then
            Beep()
            Respuesta = MessageBox.Show("El cliente no tiene póliza, y no se le está haciendo ningún cargo." & Chr(13) & "Es correcto ?", "Cliente sin póliza...", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If Respuesta = MsgBoxResult.Yes Then
                bolStaCnt = True 'Para envío de copia
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Loads the fixed client number 09999 and runs the same setup steps in sequence, then clears
    ''' the error shown on lblNumCli and enables Timer3.
    ''' </summary>
    Private Sub Label11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label11.DoubleClick
        lblNumCli.Text = "09999" 'Caso especial - Al dar un Doble Click en Label11
        Leer_Cli()
        ActivarInactivar_controles(True)
        Leer_Pol()
        Cronometro_Cero()
        Asigna_Costo()
        Asigna_Folio()
        ErrorProv.SetError(lblNumCli, "")
        Timer3.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads the default license file from the WinLic folder on the drive of the current directory;
    ''' Mid(CurDir(), 1, 2) keeps the drive letter and colon. The decrypted first line is
    ''' fixed-width: columns 1-6 hold the license key, 7-86 the company name and 87-94 the code. On
    ''' failure the message is shown and the previous values are kept.
    ''' </summary>
    Private Sub Leer_LicenciaTemporal()

        strLicencia = Mid(CurDir(), 1, 2) & "\WinLic\SS000000.key"

        'Cargamos los datos de la licencia
        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            modClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modCodigo = Mid(strLinea, 87, 8).Trim
            objStreamReader.Close()
        Catch excepcion As Exception
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
            MessageBox.Show(excepcion.Message.ToString & Chr(13) & "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the key file named after modClaveLicencia, so the license key must be loaded first,
    ''' for example by Leer_LicenciaTemporal. Fields are cut with 1-based Mid from the decrypted
    ''' first line, and several ranges are copied into two variables each. mExisteLicSs tells
    ''' callers whether the read succeeded.
    ''' </summary>
    Private Sub Leer_Licencia_SSkey()

        'Módulo que carga el contenido del archivo de la licencia.
        strClaveLicencia = modClaveLicencia
        strLicencia = modPathLics & "\SS" & strClaveLicencia & ".key"

        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            strLicenciaSS = Mid(strLinea, 1, 6).Trim
            strNombreFiscalSS = Mid(strLinea, 7, 80).Trim
            strCodigoSS = Mid(strLinea, 87, 8).Trim
            strClaveSS = Mid(strLinea, 95, 8).Trim
            strAutorizacionesSS = Mid(strLinea, 103, 50).Trim
            strStatusPruebaSS = Mid(strLinea, 153, 50).Trim
            ' The ranges are contiguous: 203-702, then two-character fields at 703 and 705, three
            ' characters at 707 and six at 710-715. A shorter line gives empty strings for the
            ' missing fields.
            strFechaPruebaSS = Mid(strLinea, 203, 500).Trim
            strNumeroAutSS = Mid(strLinea, 703, 2).Trim
            strNumeroStaSS = Mid(strLinea, 705, 2).Trim
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            modLicPc = Mid(strLinea, 710, 6).Trim
            modAutorizaciones = Mid(strLinea, 103, 50).Trim
            modAutorizacionesDemo = Mid(strLinea, 153, 50).Trim
            modCnr = Mid(strLinea, 707, 3).Trim
            mCod = Mid(strLinea, 87, 8).Trim
            mCve = Mid(strLinea, 95, 8).Trim

            objStreamReader.Close()
            mExisteLicSs = True
        Catch excepcion As Exception
            mExisteLicSs = False
            MessageBox.Show(excepcion.Message.ToString, "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Reads ss.dat from strPF &amp; strDirUti, decrypts its first line and cuts nine ten-character
    ''' fields starting at columns 1, 11, 21 and so on up to 81. Errors are swallowed silently.
    ''' </summary>
    Private Sub Leer_SsDat()

        ' Cleared first so a failed read leaves these six values empty instead of holding an
        ' earlier result; mPswBd, mPswSrv and mFecVal are not cleared.
        mPswUsr = "" : mPswDoc = "" : mPswSft = "" : mPswUti = "" : modPswSql = "" : mPswLic = ""
        strVerSft = strPF & strDirUti & "ss.dat"

        Try
            objStreamReader = New StreamReader(strVerSft)
            'Leemos el contenido del archivo ss.dat
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString
            mPswUsr = Mid(strLinea, 1, 10).Trim()
            mPswDoc = Mid(strLinea, 11, 10).Trim()
            mPswSft = Mid(strLinea, 21, 10).Trim()
            mPswUti = Mid(strLinea, 31, 10).Trim()
            modPswSql = Mid(strLinea, 41, 10).Trim()
            mPswBd = Mid(strLinea, 51, 10).Trim()
            mPswSrv = Mid(strLinea, 61, 10).Trim()
            mPswLic = Mid(strLinea, 71, 10).Trim()
            mFecVal = Mid(strLinea, 81, 10).Trim()
            ' Both URLs embed the user and a password as user:password@ before mSvr, so they
            ' depend on this file having been read.
            mstrPathSvrSqlSft = "http://" & mPswUsr & ":" & mPswSft & "@" & mSvr
            mstrUrl = "http://" & mPswUsr & ":" & mPswDoc & "@" & mSvr

            objStreamReader.Close()
        Catch err As Exception
            If objStreamReader IsNot Nothing Then
                objStreamReader.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Looks up this installation's license row in BDAut on mSvr, using modPswSql from Leer_SsDat
    ''' and the key plus PC license from Leer_Licencia_SSkey, so both must run first. bolError
    ''' starts True and turns False only when a row is read; every error is swallowed and leaves it
    ''' True.
    ''' </summary>
    Private Sub Leer_StatusActivo()

        bolError = True
        ' The ,1433 suffix makes SqlClient connect on that TCP port.
        strSvrSqlCnx = mSvr & ",1433"
        strCnnBDAut = "Data Source=" & strSvrSqlCnx & ";User ID=sa;Password=" & modPswSql & ";Initial Catalog=BDAut"
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()

            ' The lookup key is the two values joined; for example, a 6-character key and a
            ' 6-character PC code give a 12-character key.
            strLic = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = " & PreparaStr(modClaveLicencia & modLicPc)
            cmdLic = New SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader()
            If darLic.HasRows = True Then
                If darLic.Read = True Then
                    Try
                        ' Column 1 is read as a 16-bit integer; a NULL or another type gives
                        ' status "0" while the row still counts as found.
                        mSta = darLic.GetInt16(1).ToString
                    Catch err3 As Exception
                        mSta = "0"
                    End Try
                    bolError = False
                End If
            End If

        Catch err As Exception

        Finally
            cmdLic.Dispose()
            dapLic.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the advisor in lblNumAse in PolAse. bolExisteAse is True only when a row is read,
    ''' and strOfi gets the row's fifth column trimmed, or an empty string when that column is NULL.
    ''' </summary>
    Private Sub Leer_Asesor()
        Try
            bolExisteAse = False
            cnnBDPolAse.ConnectionString = modstrcnnBDPol
            cnnBDPolAse.Open()

            strAse = "SELECT * FROM PolAse WHERE PolAse_Cve = " & PreparaStr(lblNumAse.Text)
            cmdAse = New SqlCommand(strAse, cnnBDPolAse)
            dapAse.SelectCommand = New SqlCommand(strAse, cnnBDPolAse)
            darAse = cmdAse.ExecuteReader()
            If darAse.HasRows = True Then
                If darAse.Read = True Then
                    Try
                        strOfi = darAse.GetString(4).Trim
                    Catch errAse As Exception
                        strOfi = ""
                    End Try
                    bolExisteAse = True
                End If
            End If

        Catch excepcion As Exception
            MessageBox.Show(excepcion.Message.ToString)
        Finally
            cmdAse.Dispose()
            dapAse.Dispose()
            If Not darAse Is Nothing Then darAse.Close()
            cnnBDPolAse.Close()
            cnnBDPolAse.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the client's overdue charges, totals them and compares the balance with the limit
    ''' mdecImpSalVen. A balance above the limit starts the blinking label and shows a warning;
    ''' anything else stops the label.
    ''' </summary>
    Private Sub Verifica_SaldoVencido()

        Leer_Cargos()
        Calcular_SaldoVencido()
        Try
            If decSalVen > mdecImpSalVen Then
                ' The flag is cleared here, but Activar_MensajeSaldoVencido sets it True again
                ' before the message shows.
                bolStaSalVenc = False
                Activar_MensajeSaldoVencido()
                MessageBox.Show("AVISO: " & Chr(13) & "Este cliente tiene un saldo vencido de mas de " & mintDiasSalVen & " días." & Chr(13) & _
                                "Comentarle que se le dará la asesoría, pero informarle que debe" & Chr(13) & _
                                "comunicarse a Contabilidad para liquidar su saldo vencido." & Chr(13) & "", "Cliente con Saldo Vencido...", MessageBoxButtons.OK, _
                                 MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Beep()
            Else
                bolStaSalVenc = False
                Detener_MensajeSaldoVencido()
            End If
        Catch Err As Exception
            Exit Sub
        End Try

    End Sub
    Private Sub Activar_MensajeSaldoVencido()

        lblSaldoVencido.Visible = True
        Timer4.Enabled = True
        bolStaSalVenc = True

    End Sub
    Private Sub Detener_MensajeSaldoVencido()

        lblSaldoVencido.Visible = False
        Timer4.Enabled = False
        bolStaSalVenc = False

    End Sub
    ''' <summary>
    ''' Toggles the label on each tick, so it blinks at Timer4's interval until
    ''' Detener_MensajeSaldoVencido hides it.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        If lblSaldoVencido.Visible = True Then
            lblSaldoVencido.Visible = False
        Else
            lblSaldoVencido.Visible = True
        End If


    End Sub
    ''' <summary>
    ''' Loads into davCdx the documents of nature 0 for the client in lblNumCli whose due date falls
    ''' before the cut-off, which is mintDiasSalVen days before today. Dates are compared as
    ''' yyyyMMdd strings, which sort in date order. If the query fails, davCdx keeps whatever it
    ''' held before.
    ''' </summary>
    Private Sub Leer_Cargos()

        strFechaG = Format(Now.Date().AddDays(-mintDiasSalVen), "yyyyMMdd").ToString

        Try
            cnnBDCxc.ConnectionString = modstrcnnBDCxc
            cnnBDCxc.Open()
            strCdx = "SELECT TOP (100) PERCENT CxcCdx_Cve AS aCve, CxcCdx_Doc AS aDoc, CxcCdx_Num AS aNum, " & _
                  "CxcCdx_Cli AS aCli, CxcCdx_Nom AS aNom, CxcCdx_Nat AS aNat, CxcCdx_Deb AS aDeb, " & _
                  "CxcCdx_Hab AS aHab, CxcCdx_Fec AS aFec, CxcCdx_Ven AS aVen, 0.00 AS aSalVen " & _
                  "FROM CxcCdx WHERE CxcCdx_Nat = " & PreparaStr("0") & " AND CxcCdx_Cli = " & PreparaStr(lblNumCli.Text) & " AND CxcCdx_Ven < " & PreparaStr(strFechaG)
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCxc)
            dasCdx = New DataSet()
            dapCdx.Fill(dasCdx, "tabCdx")

            datCdx = dasCdx.Tables("tabCdx")
            If Not (dasCdx Is Nothing) Then
                davCdx = New DataView()
                davCdx = dasCdx.Tables("tabCdx").DefaultView
            End If

        Catch Err As Exception
            MessageBox.Show(Err.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCxc.Close()
            cnnBDCxc.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Example: rows with aDeb 1000 and aHab 400, and aDeb 500 and aHab 0, give decCar 1500, decAbo
    ''' 400 and decSalVen 1100. Leer_Cargos must have filled davCdx first.
    ''' </summary>
    Private Sub Calcular_SaldoVencido()

        ' Cargos (aDeb) menos abonos (aHab) de los documentos vencidos que leyó Leer_Cargos.
        decCar = 0
        decAbo = 0
        For intI = 0 To davCdx.Count - 1
            decCar = decCar + davCdx.Item(intI).Item("aDeb")
            decAbo = decAbo + davCdx.Item(intI).Item("aHab")
        Next
        decSalVen = decCar - decAbo

    End Sub
End Class
