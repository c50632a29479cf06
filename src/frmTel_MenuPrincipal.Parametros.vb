' Loads the operating and policy parameter rows for the key in strClave into shared module fields,
' and turns the city key in the operating row into city, state and country names.
' Leer_ParametrosOpe and Leer_ParametrosPol each open their own connection and run a SELECT *
' filtered by that key. They copy the first row's columns by ordinal position into fields and
' close everything in Finally. Leer_ParametrosOpe calls Leer_Ciudad while its own reader is still
' open, which is why the city lookup has a separate connection. Each column read is wrapped on its
' own, so a null or mistyped column gives that one field a fixed default without stopping the
' rest.
Option Strict Off
Option Explicit On 
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the operating-parameter fields from the OpePrm row whose key matches strClave. Columns
    ''' are taken by position from SELECT *, so adding, removing or reordering table columns
    ''' silently shifts which value lands in which field.
    ''' </summary>
    Private Sub Leer_ParametrosOpe()
        Try
            ' The connection string is assigned again on every call, before Open, because the same
            ' connection field is closed and disposed at the end of each call.
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()

            strPrm = "SELECT * FROM OpePrm WHERE OpePrm_Cve = " & PreparaStr(strClave)

            cmdOpe = New SqlCommand(strPrm, cnnBDOpe)
            dapOpe.SelectCommand = New SqlCommand(strPrm, cnnBDOpe)
            darOpe = cmdOpe.ExecuteReader
            ' Only the first matching row is used. When no row matches, none of the fields below
            ' are assigned, so they keep whatever values they held before, and bolExisteRegistro
            ' is left untouched here.
            If darOpe.HasRows Then
                If darOpe.Read Then
                    ' Left-pads the month to two digits: "3" becomes "03", "12" is padded with
                    ' StrDup(0) and stays "12", and an empty value becomes "00". A value longer
                    ' than two characters makes StrDup throw on the negative count, and a null
                    ' column makes GetString throw; both fall back to "01".
                    Try : modMesOpe = darOpe.GetString(7).Trim : modMesOpe = StrDup(2 - Len(modMesOpe.Trim), "0") & modMesOpe.Trim : Catch ex As Exception : modMesOpe = "01" : End Try 'Mes en que se realizar el cierre de mes
                    Try : modDom = darOpe.GetString(9).Trim : Catch ex As Exception : modDom = "" : End Try
                    Try : modCol = darOpe.GetString(10).Trim : Catch ex As Exception : modCol = "" : End Try
                    Try : modCiu = darOpe.GetString(11).Trim : Catch ex As Exception : modCiu = "" : End Try
                    Try : modRfc = darOpe.GetString(12).Trim : Catch ex As Exception : modRfc = "" : End Try
                    Try : modCp = darOpe.GetString(91).Trim : Catch ex As Exception : modCp = "" : End Try
                    'Datos Para sacar el Balance
                    Try : modTca = darOpe.GetDecimal(13) : Catch ex As Exception : modTca = 1 : End Try
                    Try : modMensaje = darOpe.GetString(14).Trim : Catch ex As Exception : modMensaje = "" : End Try
                    Try : modInteres = darOpe.GetDecimal(15) : Catch ex As Exception : modInteres = 0 : End Try
                    Try : modRevAut = darOpe.GetString(16).Trim : Catch ex As Exception : modRevAut = "" : End Try
                    'Datos del LevTex
                    Try : modAlmCom = darOpe.GetString(18) : Catch ex As Exception : modAlmCom = "001" : End Try
                    Try : modAlmVta = darOpe.GetString(19) : Catch ex As Exception : modAlmVta = "001" : End Try
                    Try : modAdu = darOpe.GetString(20) : Catch ex As Exception : modAdu = "" : End Try
                    Try : modCtaIva = darOpe.GetString(21) : Catch ex As Exception : modCtaIva = "" : End Try
                    Try : modNomCtaIva = darOpe.GetString(22) : Catch ex As Exception : modNomCtaIva = "" : End Try
                    Try : modTipo = darOpe.GetString(23) : Catch ex As Exception : modTipo = "" : End Try
                    Try : modCtaComPrv = darOpe.GetString(24) : Catch ex As Exception : modCtaComPrv = "" : End Try
                    Try : modNomComPrv = darOpe.GetString(25) : Catch ex As Exception : modNomComPrv = "" : End Try
                    ' A missing or unreadable value here becomes a string of 250 "0" characters
                    ' rather than an empty string, so code indexing into it by position still
                    ' finds characters.
                    Try : modVecCom = darOpe.GetString(26) : Catch ex As Exception : modVecCom = StrDup(250, "0") : End Try
                    Try : modCtaIvaF = darOpe.GetString(27) : Catch ex As Exception : modCtaIvaF = "" : End Try
                    Try : modNomCtaIvaF = darOpe.GetString(28) : Catch ex As Exception : modNomCtaIvaF = "" : End Try
                    Try : modTipoF = darOpe.GetString(29) : Catch ex As Exception : modTipoF = "" : End Try
                    Try : modCtaComCliF = darOpe.GetString(30) : Catch ex As Exception : modCtaComCliF = "" : End Try
                    Try : modNomComCliF = darOpe.GetString(31) : Catch ex As Exception : modNomComCliF = "" : End Try
                    Try : modVecFac = darOpe.GetString(32) : Catch ex As Exception : modVecFac = StrDup(250, "0") : End Try
                    Try : modCtaVta = darOpe.GetString(33) : Catch ex As Exception : modCtaVta = "" : End Try '142, 101, 002
                    Try : modCtaVtaNom = darOpe.GetString(34) : Catch ex As Exception : modCtaVtaNom = "" : End Try

                    Try : modLugExp = darOpe.GetString(39).Trim : Catch ex As Exception : modLugExp = "" : End Try
                    Try : modMensaje2 = darOpe.GetString(40).Trim : Catch ex As Exception : modMensaje2 = "" : End Try
                    Try : modImpNot = darOpe.GetString(41).Trim : Catch ex As Exception : modImpNot = "" : End Try
                    Try : modCliPub = darOpe.GetString(42).Trim : Catch ex As Exception : modCliPub = "" : End Try
                    Try : modComent = darOpe.GetString(43).Trim : Catch ex As Exception : modComent = "" : End Try
                    Try : modForFac = darOpe.GetString(44).Trim : Catch ex As Exception : modForFac = "" : End Try
                    Try : modForPre = darOpe.GetString(45).Trim : Catch ex As Exception : modForPre = "" : End Try
                    Try : modForNot = darOpe.GetString(46).Trim : Catch ex As Exception : modForNot = "" : End Try
                    Try : modAge = darOpe.GetString(47).Trim : Catch ex As Exception : modAge = "" : End Try
                    Try : modCarlin = darOpe.GetString(64).Trim : Catch ex As Exception : modCarlin = "" : End Try
                    ' The value set here does not last: Leer_Ciudad, called further down, first
                    ' resets bolExisteRegistro to False and sets it back to True only when the
                    ' city row is found. After this method it therefore reflects the city lookup.
                    bolExisteRegistro = True
                    Try : modLinFac = darOpe.GetString(65).Trim : Catch ex As Exception : modLinFac = "" : End Try
                    Try : modintDigFac = darOpe.GetInt32(72) : Catch ex As Exception : modintDigFac = 8 : End Try
                    Try : mFeSer = darOpe.GetString(82).Trim : Catch ex As Exception : mFeSer = "" : End Try
                    Try : mFeRutSel = darOpe.GetString(83).Trim : Catch ex As Exception : mFeRutSel = "" : End Try
                    Try : mFeSelPsw = darOpe.GetString(84).Trim : Catch ex As Exception : mFeSelPsw = "" : End Try
                    Try : mFeRutCer = darOpe.GetString(85).Trim : Catch ex As Exception : mFeRutCer = "" : End Try
                    Try : mFeNumCer = darOpe.GetString(86).Trim : Catch ex As Exception : mFeNumCer = "" : End Try
                    Try : mFeCadCer = darOpe.GetString(87).Trim : Catch ex As Exception : mFeCadCer = "" : End Try
                    Try : mFeNumApr = darOpe.GetString(88).Trim : Catch ex As Exception : mFeNumApr = "" : End Try
                    Try : mFeAnoApr = darOpe.GetString(89).Trim : Catch ex As Exception : mFeAnoApr = "" : End Try

                    Try : modNum = darOpe.GetString(90).Trim : Catch ex As Exception : modNum = "" : End Try
                    Try : modCodPos = darOpe.GetString(91).Trim : Catch ex As Exception : modCodPos = "" : End Try
                    Try : modMun = darOpe.GetString(92).Trim : Catch ex As Exception : modMun = "" : End Try
                    ' The outer Catch below runs only when reading column 93 itself fails.
                    ' Leer_Ciudad catches and reports its own errors, so a failed city query
                    ' leaves strCveCiu set and does not clear modEdo or modPai.
                    Try
                        strCveCiu = darOpe.GetString(93).Trim
                        modCveCiu = strCveCiu
                        ' Runs while darOpe is still open on cnnBDOpe. An open SqlDataReader holds
                        ' its connection, so the city query needs the separate cnnBDOpeCiu
                        ' connection. Its result replaces the modCiu value read from column 11.
                        Leer_Ciudad()
                    Catch ex As Exception : strCveCiu = "" : modCiu = "" : modEdo = "" : modPai = "" : End Try

                    ' The mail settings are kept as strings, including port and security, and get
                    ' fixed fallback values when the column is null or not a string.
                    Try : mSvrSmtp = darOpe.GetString(94).Trim : Catch ex As Exception : mSvrSmtp = "smtp.live.com" : End Try
                    Try : mCveSmtp = darOpe.GetString(95).Trim : Catch ex As Exception : mCveSmtp = "" : End Try
                    Try : mSegSmtp = darOpe.GetString(96).Trim : Catch ex As Exception : mSegSmtp = "0" : End Try
                    Try : mPtoSmtp = darOpe.GetString(97).Trim : Catch ex As Exception : mPtoSmtp = "587" : End Try

                    Try : mDeEmi = darOpe.GetString(98).Trim : Catch ex As Exception : mDeEmi = "" : End Try
                    Try : mPswEmi = darOpe.GetString(99).Trim : Catch ex As Exception : mPswEmi = "" : End Try
                    Try : mAsuEmi = darOpe.GetString(100).Trim : Catch ex As Exception : mAsuEmi = "" : End Try
                    Try : mMsgEmi = darOpe.GetString(101).Trim : Catch ex As Exception : mMsgEmi = "" : End Try
                    Try : mCopia = darOpe.GetString(102).Trim : Catch ex As Exception : mCopia = "" : End Try

                    ' The four rate fields are decimals. The first two fall back to nonzero
                    ' defaults and the last two to 0 when their column is null or of another type.
                    Try : mIva0 = darOpe.GetDecimal(103) : Catch ex As Exception : mIva0 = 16 : End Try
                    Try : mIva1 = darOpe.GetDecimal(104) : Catch ex As Exception : mIva1 = 11 : End Try
                    Try : mIva2 = darOpe.GetDecimal(105) : Catch ex As Exception : mIva2 = 0 : End Try
                    Try : mIva3 = darOpe.GetDecimal(106) : Catch ex As Exception : mIva3 = 0 : End Try


                End If
            End If

        Catch ex As Exception
            ' Exit Sub still runs the Finally block, so the objects are released whether or not an
            ' error occurred.
            MessageBox.Show(ex.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' The reader is closed before its connection is closed and disposed. The reader is
            ' checked for Nothing because ExecuteReader may not have been reached.
            cmdOpe.Dispose()
            dapOpe.Dispose()
            If Not darOpe Is Nothing Then darOpe.Close()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the policy fields from the PolPrm row for strClave on the cnnBDPol connection. It uses
    ''' the same read-first-row, default-on-failure pattern as Leer_ParametrosOpe, and it also
    ''' leaves the fields unchanged when no row matches.
    ''' </summary>
    Private Sub Leer_ParametrosPol()
        Try
            cnnBDPol.ConnectionString = modstrcnnBDPol
            cnnBDPol.Open()
            strPrm = "SELECT * FROM PolPrm WHERE PolPrm_Cve = " & PreparaStr(strClave)

            cmdPrm = New SqlCommand(strPrm, cnnBDPol)
            dapPrm.SelectCommand = New SqlCommand(strPrm, cnnBDPol)

            darPrm = cmdPrm.ExecuteReader
            If darPrm.HasRows Then
                If darPrm.Read() Then
                    Try : mHorSis = darPrm.GetDecimal(6) : Catch ex As Exception : mHorSis = 0 : End Try
                    Try : mHorSop = darPrm.GetDecimal(7) : Catch ex As Exception : mHorSop = 0 : End Try
                    ' The fallback is a string of 100 "0" characters, so callers that index into
                    ' mVecPol by position still get characters.
                    Try : mVecPol = darPrm.GetString(10) : Catch ex As Exception : mVecPol = StrDup(100, "0") : End Try
                    ' GetInt32 throws when the column is null or is stored as a type other than
                    ' int, and the day count then falls back to 0.
                    Try : mintDiasSalVen = darPrm.GetInt32(15) : Catch ex As Exception : mintDiasSalVen = 0 : End Try
                    Try : mdecImpSalVen = darPrm.GetDecimal(16) : Catch ex As Exception : mdecImpSalVen = 0 : End Try
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            Exit Sub
        Finally
            cmdPrm.Dispose()
            dapPrm.Dispose()
            If Not darPrm Is Nothing Then darPrm.Close()
            cnnBDPol.Close()
            cnnBDPol.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the OpeCiu row for the key in strCveCiu and sets modCiu, modEdo and modPai from
    ''' columns 1 to 3. Callers set strCveCiu before calling, as Leer_ParametrosOpe does.
    ''' </summary>
    Private Sub Leer_Ciudad()
        Try

            ' Reset first, so the flag is True only when a matching city row was actually read. No
            ' match, or an error before the read, leaves it False.
            bolExisteRegistro = False
            cnnBDOpeCiu.ConnectionString = modstrcnnBDOpe
            cnnBDOpeCiu.Open()
            strCiudades = "SELECT * FROM OpeCiu WHERE OpeCiu_Cve = " & PreparaStr(strCveCiu)
            cmdCiudades = New SqlCommand(strCiudades, cnnBDOpeCiu)
            dapCiudades.SelectCommand = New SqlCommand(strCiudades, cnnBDOpeCiu)
            darCiudades = cmdCiudades.ExecuteReader

            If darCiudades.HasRows Then
                If darCiudades.Read() = True Then
                    ' A null or non-string column clears only its own field. bolExisteRegistro is
                    ' still set to True once the row is read.
                    Try : modCiu = darCiudades.GetString(1).Trim : Catch ex As Exception : modCiu = "" : End Try
                    Try : modEdo = darCiudades.GetString(2).Trim : Catch ex As Exception : modEdo = "" : End Try
                    Try : modPai = darCiudades.GetString(3).Trim : Catch ex As Exception : modPai = "" : End Try
                    bolExisteRegistro = True
                End If
            End If

        Catch ex As Exception
            ' Errors are shown in a message box and swallowed here, so the calling method cannot
            ' detect a failed lookup except through bolExisteRegistro.
            MessageBox.Show(ex.Message.ToString)
            Exit Sub
        Finally
            ' Releases the city command, adapter, reader and connection in the same order as the
            ' parameter readers. The connection string is assigned again on the next call.
            cmdCiudades.Dispose()
            dapCiudades.Dispose()
            If Not darCiudades Is Nothing Then darCiudades.Close()
            cnnBDOpeCiu.Close()
            cnnBDOpeCiu.Dispose()
        End Try
    End Sub

End Class
