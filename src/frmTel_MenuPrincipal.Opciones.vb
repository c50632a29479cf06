' Partial form code that reads the user's menu permissions and license state, builds the SQL
' Server connection strings, and works out support costs from an elapsed time. Define_conexion
' assembles the BDSeg, BDPol and per-year BDOpe connection strings and then sets modCnx through
' Asigna_modCnx. Leer_mLicPc reads modCnx, so it depends on that step having run first.
' Leer_Opciones loads a string of '0'/'1' flags into strVectorOpciones. Autoriza_Opciones maps
' those flags one-to-one onto the ctrlMenu slots that Carga_controles fills.
Imports System.Data.SqlClient
Imports System.Management
Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form


    Private Sub Asigna_Costo()
        ' Timer3 is switched off before the cost is fixed; btnIniciar_Click is the member here
        ' that switches it back on.
        Timer3.Enabled = False
        ' System "37" is priced with mHorSop and the support policy flag; every other system uses
        ' mHorSis and strChkPolSis, with the same rules.
        Select Case lblNumSis.Text
            Case "37" ' Telefono
                ' A policy flag of "1" means the session is covered, so the cost is zero whatever
                ' the time.
                If strChkPolSop = "1" Then
                    txtCtoAse.Text = Format(0, "#,##0.00")
                Else
                    Select Case Mid(txtTieAse.Text, 1, 2) ' Tiempo en Dias
                        Case "00"
                            ' This is a string comparison of the characters from position 4
                            ' onward. "45" ranks above "30" and is charged a full hour, while "15"
                            ' is charged 0.6 of the hour rate.
                            Select Case Mid(txtTieAse.Text, 4, 5)
                                Case Is > "30"
                                    txtCtoAse.Text = Format(mHorSop, "#,##0.00")
                                Case Else
                                    txtCtoAse.Text = Format(0.6 * mHorSop, "#,##0.00")
                            End Select
                        Case Else
                            ' Whole days are charged per day plus one base unit; for example, "02"
                            ' with mHorSop = 100 gives 2*100+100 = 300.00.
                            txtCtoAse.Text = Format((Val(Mid(txtTieAse.Text, 1, 2)) * mHorSop) + mHorSop, "#,##0.00")
                    End Select
                End If
            Case Else ' Resto de los Sistemas
                If strChkPolSis = "1" Then
                    txtCtoAse.Text = Format(0, "#,##0.00")
                Else
                    Select Case Mid(txtTieAse.Text, 1, 2) ' Tiempo en Dias
                        Case "00"
                            Select Case Mid(txtTieAse.Text, 4, 5)
                                Case Is > "30"
                                    txtCtoAse.Text = Format(mHorSis, "#,##0.00")
                                Case Else
                                    txtCtoAse.Text = Format(0.6 * mHorSis, "#,##0.00")
                            End Select
                        Case Else
                            txtCtoAse.Text = Format((Val(Mid(txtTieAse.Text, 1, 2)) * mHorSis) + mHorSis, "#,##0.00")
                    End Select
                End If
        End Select
        ' The formatted text, with its thousands separators, is parsed back into decCtoAse; any
        ' text that cannot be parsed leaves the cost at 0.
        Try
            decCtoAse = CDec(txtCtoAse.Text)
        Catch ex As Exception
            decCtoAse = 0
        End Try
    End Sub

    Private Sub btnIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciar.Click
        Timer3.Enabled = True
    End Sub

    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
        ToolTip2.SetToolTip(grdSis, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub
    ''' <summary>
    ''' Turns a value into a SQL literal: blank input gives the unquoted word NULL, and any other
    ''' input has its quotes doubled, is trimmed and is wrapped in quotes, so " O'Neil " becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function 'PreparaStr

    Private Sub Carga_ParametrosImagenes()
        ' Every logo path is built under modPathImag, so that folder must be set before this runs.
        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"
        modSierraNet = modPathImag & "\SierraNet.png"
    End Sub

    Private Sub Leer_mLicPc()
        bolExisteLicPc = False
        ' Connection mode 1 (network, set in Asigna_modCnx) skips the MAC check and counts as
        ' licensed.
        If modCnx = 1 Then
            bolExisteLicPc = True
        Else
            claLicMacAdr.Licencia_MacAdr()
            ' Licencia_MacAdr fills modLicMacAdr; each of its 10 slots is compared with mLicPc,
            ' and the first match ends the method.
            For intI = 1 To 10
                If modLicMacAdr(intI) = mLicPc Then
                    bolExisteLicPc = True
                    Exit Sub
                End If
            Next
            ' 050923 Si es Windows Vista
            If strVerSO >= "6" Then
                claLicMacAdrVista.Licencia_MacAdrVista()
                For intI = 1 To 10
                    If modLicMacAdr(intI) = mLicPc Then
                        bolExisteLicPc = True
                        Exit For
                    End If
                Next
            End If
            ' 050923 Si es Windows Vista
        End If
    End Sub

    Private Sub Leer_Opciones()
        Try
            cnnBDSEG.ConnectionString = modstrCnnBDSEG
            cnnBDSEG.Open()
            ' The user key is passed as a parameter; a blank key becomes DBNull, which "=" never
            ' matches in SQL, so no row comes back and intOpc stays 0.
            strOpciones = "SELECT * FROM SegOpciones WHERE SegOpciones_ClaveUsuarioSistema = @ClaveUsuarioSistema"
            cmdDatos = New SqlCommand(strOpciones, cnnBDSEG)
            If strUsuarioSistema.Trim = "" Then
                cmdDatos.Parameters.AddWithValue("@ClaveUsuarioSistema", DBNull.Value)
            Else
                cmdDatos.Parameters.AddWithValue("@ClaveUsuarioSistema", strUsuarioSistema.Trim)
            End If
            darTemp = cmdDatos.ExecuteReader
            If darTemp.HasRows Then
                If darTemp.Read Then
                    ' Column 1 holds the display name and column 2 the option flag string; only
                    ' the first row read is used.
                    strNombre = darTemp.GetString(1).Trim
                    strVectorOpciones = darTemp.GetString(2)
                    intOpc = 0
                    ' intOpc counts the enabled options by adding the digits in the first
                    ' intMaxOpc positions, so "10110" gives 3.
                    For intI = 1 To intMaxOpc
                        intOpc = intOpc + Val(Mid(strVectorOpciones, intI, 1))
                    Next
                Else
                    MessageBox.Show("Error al leer registro: " & CStr(Err.Number) & " " & Err.Description, "Error", _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                intOpc = 0
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader, command and connection are released in every case, so the method always
            ' leaves cnnBDSEG closed.
            cmdDatos.Dispose()
            If Not darTemp Is Nothing Then darTemp.Close()
            cnnBDSEG.Close()
            cnnBDSEG.Dispose()
        End Try
        ' With no name found, or with an empty flag string, strVectorOpciones falls back to 100
        ' zeros, which leaves every option disabled.
        If strNombre = "" Then
            bolExisteRegistro = False
            strVectorOpciones = StrDup(100, "0")
        Else
            bolExisteRegistro = True
            If strVectorOpciones = "" Then
                strVectorOpciones = StrDup(100, "0")
            End If
        End If
        modOpciones = strVectorOpciones
    End Sub

    Private Sub Nombre_Mes()
        ' A month outside 1 to 12 matches no case and leaves modNomMes unchanged.
        Select Case Val(modMesOpe)
            Case 1
                modNomMes = "Enero"
            Case 2
                modNomMes = "Febrero"
            Case 3
                modNomMes = "Marzo"
            Case 4
                modNomMes = "Abril"
            Case 5
                modNomMes = "Mayo"
            Case 6
                modNomMes = "Junio"
            Case 7
                modNomMes = "Julio"
            Case 8
                modNomMes = "Agosto"
            Case 9
                modNomMes = "Septiembre"
            Case 10
                modNomMes = "Octubre"
            Case 11
                modNomMes = "Noviembre"
            Case 12
                modNomMes = "Diciembre"
        End Select
    End Sub

    Private Sub Calcular_UltDia()
        Select Case Val(modMesOpe)
            Case 1, 3, 5, 7, 8, 10, 12
                modDia = 31
            Case 4, 6, 9, 11
                modDia = 30
            Case 2
                ' Leap years are detected as (year - 1900) Mod 4 = 0; for example, 2024 gives 124
                ' Mod 4 = 0, so February has 29 days.
                If (Val(modAno) - 1900) Mod 4 = 0 Then
                    modDia = 29
                Else
                    modDia = 28
                End If
        End Select
    End Sub

    Private Sub Autoriza_Opciones()
        For intJ = 1 To intMaxOpc
            ' Flag character j controls ctrlMenu(j), so the order of positions must match the slot
            ' order set in Carga_controles.
            If Mid(strVectorOpciones, intJ, 1) = "1" Then
                ctrlMenu(intJ).Enabled = True
            Else
                ctrlMenu(intJ).Enabled = False
            End If
        Next intJ
    End Sub

    Public Function PruebaConexion_BDSeg(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        ' An already open connection is left alone and reported as success with an empty string.
        If cnnBDSEG.State <> ConnectionState.Open Then
            Try
                cnnBDSEG.ConnectionString = modstrCnnBDSEG
                cnnBDSEG.Open()
                Return ""
            Catch exc As Exception
                MessageBox.Show("No puede abrir la Base de Datos " & Chr(13) & cnnBDSEG.Database & Chr(13) & "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return exc.Message
            Finally
                ' Finally runs even after the Return in the Try, so a successful open is closed
                ' and disposed straight away; the call only tests that the database can be
                ' reached.
                cnnBDSEG.Close()
                cnnBDSEG.Dispose()
            End Try
        End If
        Return ""
    End Function

    Public Function PruebaConexion_BDOpe(Optional ByVal UserName As String = "", Optional ByVal Password As String = "", Optional ByVal DataSource As String = "") As String
        If cnnBDOpe.State <> ConnectionState.Open Then
            Try
                cnnBDOpe.ConnectionString = modstrcnnBDOpe
                cnnBDOpe.Open()
                Return ""
            Catch exc As Exception
                MessageBox.Show("No puede abrir la Base de Datos " & Chr(13) & cnnBDOpe.Database & Chr(13) & "Verifique que esté adjuntada.", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' On failure the user sees a message box, and the exception text is also returned
                ' to the caller.
                Return exc.Message
            Finally
                cnnBDOpe.Close()
                cnnBDOpe.Dispose()
            End Try
        End If
        Return ""
    End Function

    Private Sub Carga_controles()
        ' Slots 1 to 8 follow the same order as the flag positions in strVectorOpciones.
        ctrlMenu(1) = mnuRepHojAse
        ctrlMenu(2) = mnuRepAnaCli
        ctrlMenu(3) = mnuRepAnaCom
        ctrlMenu(4) = mnuRepAnaAse
        ctrlMenu(5) = mnuRepAnaSis
        ctrlMenu(6) = mnuPrm
        ctrlMenu(7) = mnuConSeg
        ctrlMenu(8) = mnuBorSeg
    End Sub

    Private Sub Define_conexion()
        ' Leer_servidor is called first because every connection string below uses modSvrSql and
        ' modPswSql.
        claLic.Leer_servidor()
        modstrBDSEG = "BDSeg"
        modstrCnnBDSEG = "Data Source=" & modSvrSql & _
                                        ";User ID=sa;Password=" & modPswSql & _
                                        ";Initial Catalog=" & modstrBDSEG & _
                                        ";POOLING=FALSE"
        modstrBDPol = "BDPol"
        modstrcnnBDPol = "Data Source=" & modSvrSql & _
                                        ";User ID=sa;Password=" & modPswSql & _
                                        ";Initial Catalog=" & modstrBDPol & _
                                        ";POOLING=FALSE"
        ' The operations catalog name combines the license key and modAno, so each license and
        ' year uses its own database.
        modstrBDOpe = "BDOpe_" & modClaveLicencia & "_" & modAno
        modstrcnnBDOpe = "Data Source=" & modSvrSql & _
                                        ";User ID=sa;Password=" & modPswSql & _
                                        ";Initial Catalog=" & modstrBDOpe & _
                                        ";POOLING=FALSE"
        ' Asigna_modCnx runs here, after the strings are built, so strNomSvr is set before it is
        ' shown on status panel 5.
        Asigna_modCnx()
        sbaPrincipal.Panels(5).Text = strNomSvr
        sbaPrincipal.Panels(6).Text = modSvrSql
    End Sub

    Private Sub Asigna_modCnx()
        Select Case modAccBD
            ' Each known access code sets both the mode number and its label; any other code falls
            ' back to Local (0).
            Case "010010"
                modCnx = 0
                strNomSvr = "Local"
            Case "010110"
                modCnx = 1
                strNomSvr = "Red"
            Case "011010"
                modCnx = 2
                strNomSvr = "Internet"
            Case Else
                modCnx = 0
                strNomSvr = "Local"
        End Select
    End Sub
    Private Function EliminaComillas(ByVal strValor As String) As String
        ' Unlike PreparaStr, this removes single quotes entirely and does not add surrounding
        ' quotes, though blank input still returns the word NULL.
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            Return Replace(strValor, "'", "").Trim
        End If
    End Function 'EliminaComillas

End Class
