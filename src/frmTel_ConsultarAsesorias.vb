' Shows the rows of the vwHat view in a grid. The user can narrow them to a whole-day date range
' and to a prefix typed for one of six columns. Labels show the row count, the summed aCtoAse and
' the percentage of rows whose aCtoAse is zero, and the current rows can be printed. On load,
' Limite_Fechas bounds and fills the date pickers from PolHat, and then Exhibe_Asesorias reads
' vwHat once into a DataSet. That DataSet's default view, davCdx, is the state every other method
' shares: Ejecuta_Filtro sets its RowFilter, Procesa_grid rebinds the grid to it, Calcular_Totales
' fills the labels from it, and printing sorts it and passes it to the report form. bLoad keeps
' the change handlers from refiltering while the controls are being set up.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class frmTel_ConsultarAsesorias

    Private claExhibeLogo As New claseExhibeLogo
    Private cnnBDPol As New SqlClient.SqlConnection
    Private cnnBDCdx As New SqlClient.SqlConnection
    Private cnnBDPolFec As New SqlClient.SqlConnection
    Private cnnBDOpe As New SqlClient.SqlConnection
    Private cnnBDOpePrv As New SqlClient.SqlConnection
    Private cnnBDOpeCom As New SqlClient.SqlConnection
    Private cnnBDOpeDoc As New SqlClient.SqlConnection
    Private cnnBDOpeCdx As New SqlClient.SqlConnection
    Private cnnBDOpeCdxIns As New SqlClient.SqlConnection
    Private cnnBDOpePorIva As New SqlClient.SqlConnection
    Private cnnBDOpeIva As New SqlClient.SqlConnection
    Private cnnBDOpeAlm As New SqlClient.SqlConnection
    Private cnnBDOpeCiu As New SqlClient.SqlConnection
    Private claImpTxt As New claseImporteAtexto
    Private cmdSum As New SqlClient.SqlCommand
    Private strSum As String
    Private dapPol As New SqlClient.SqlDataAdapter
    Private dasPol As New DataSet
    Private cmdPol As New SqlClient.SqlCommand
    Private strPol As String
    Private davPol As New DataView
    Private datPol As New DataTable
    Private dapFec As New SqlClient.SqlDataAdapter
    Private dasFec As New DataSet
    Private cmdFec As New SqlClient.SqlCommand
    Private strFec As String
    Private davFec As New DataView
    Private datFec As New DataTable
    Private dapIns As New SqlClient.SqlDataAdapter
    Private cmdIns As New SqlClient.SqlCommand
    Private darIns As SqlClient.SqlDataReader
    Private dasIns As New DataSet
    Private strIns As String
    ''' <summary>
    ''' The view bound to grdCdx. It is replaced by a fresh DefaultView on each read, filtered by
    ''' Ejecuta_Filtro, summed by Calcular_Totales and sorted before printing.
    ''' </summary>
    Private davCdx As New DataView
    Private dapCdx As New SqlClient.SqlDataAdapter
    Private dasCdx As New DataSet
    Private datCdx As New DataTable
    Private strCdx As String
    Private cmdCdx As New SqlClient.SqlCommand
    Private darCdx As SqlDataReader
    Private davCdxIns As New DataView
    Private dapCdxIns As New SqlClient.SqlDataAdapter
    Private dasCdxIns As New DataSet
    Private datCdxIns As New DataTable
    Private strCdxIns As String
    Private cmdCdxIns As New SqlClient.SqlCommand
    Private darCdxIns As SqlDataReader
    Private dapAlm As New SqlClient.SqlDataAdapter
    Private cmdAlm As New SqlClient.SqlCommand
    Private darAlm As SqlClient.SqlDataReader
    Private dasAlm As New DataSet
    Private strAlm As String
    Private davDoc As New DataView
    Private dapDoc As New SqlClient.SqlDataAdapter
    Private dasDoc As New DataSet
    Private datDoc As New DataTable
    Private strDoc As String
    Private cmdDoc As New SqlClient.SqlCommand
    Private darDoc As SqlDataReader
    Private dapCompras As New SqlClient.SqlDataAdapter
    Private cmdCompras As New SqlClient.SqlCommand
    Private darCompras As SqlClient.SqlDataReader
    Private dasCompras As New DataSet
    Private strCompras As String
    Private dapCiudades As New SqlClient.SqlDataAdapter
    Private darCiudades As SqlClient.SqlDataReader
    Private cmdCiudades As New SqlClient.SqlCommand
    Private strCiudades As String
    Private strDatos As String
    Private cmdDatos As New SqlClient.SqlCommand
    Private cmdIva As New SqlClient.SqlCommand
    Private darIva As SqlClient.SqlDataReader
    Private dasIva As New DataSet
    Private dapIva As New SqlClient.SqlDataAdapter
    Private strIva As String
    Private cmdPorIva As New SqlClient.SqlCommand
    Private darPorIva As SqlClient.SqlDataReader
    Private dasPorIva As New DataSet
    Private dapPorIva As New SqlClient.SqlDataAdapter
    Private strPorIva As String
    Private dapProveedores As New SqlClient.SqlDataAdapter
    Private cmdProveedores As New SqlClient.SqlCommand
    Private darProveedores As SqlClient.SqlDataReader
    Private dasProveedores As New DataSet
    Private strProveedores As String
    Private dapSel As New SqlClient.SqlDataAdapter
    Private cmdSel As New SqlClient.SqlCommand
    Private darSel As SqlClient.SqlDataReader
    Private dasSel As New DataSet
    Private datSel As New DataTable
    Private davSel As New DataView
    Private strSel As String
    Private dapGpo As New SqlClient.SqlDataAdapter
    Private cmdGpo As New SqlClient.SqlCommand
    Private darGpo As SqlClient.SqlDataReader
    Private dasGpo As New DataSet
    Private strGpo As String
    ''' <summary>
    ''' One report form instance is created with this form and shown modally again on every print.
    ''' </summary>
    Private frmImp As New frmTel_ImpReportes
    Private bolExisteDoc As Boolean
    Private bolNuevoCdx As Boolean
    Private bolError As Boolean
    Private bolExisteAlm As Boolean
    Private bolExisteIva As Boolean
    Private bolExistePrv As Boolean
    Private bolExisteIns As Boolean
    Private bolExisteCiu As Boolean
    Private intMensaje As Integer
    Private Respuesta As Object
    Private intI As Integer
    Private intReg As Integer
    Private intDoc As Integer
    Private strGrupo As String
    Private strTemporal As String
    Private strCiu As String
    Private strTip As String
    Private strMon As String
    Private strClave As String
    Private strClaveIns As String
    ''' <summary>
    ''' Eleven slots (0 to 10). Msg_Error fills slots 0 to 7, and the others stay Nothing.
    ''' </summary>
    Private MsgErr(10) As String
    Private strZfac As String = "ZFACTURA"
    Private ctrlSel(10) As System.Windows.Forms.CheckBox
    Private intMax As Integer = 10
    Private strMax As String = "010"
    Private decIva As Decimal
    Private decPiv As Decimal
    Private decTca As Decimal
    Private decCan As Decimal
    Private decUni As Decimal
    Private decExt As Decimal
    Private decTotSub As Decimal
    Private decTotIva As Decimal
    Private decTotTot As Decimal
    Private decCto As Decimal
    Private strTabIva As String
    Private strTiv As String
    Private decPorIva As Decimal
    Private decTem As Decimal
    Private decSub As Decimal
    Private DecTipCam As Decimal
    Private decTotal As Decimal
    ''' <summary>
    ''' Percentage of visible rows with zero aCtoAse, in the range 0 to 100.
    ''' </summary>
    Private decPorZro As Decimal
    Private dr1 As DataRow
    Private dr2 As DataRow
    Private strFilNombre As String
    Private strFilTipo As String
    Private strFilFecha As String
    Private strFilFac As String
    Private strFiltro As String
    Private strFechaIni As String
    Private strFechaFin As String
    Private strTipoMov As String
    Private strClavePol As String
    Private strFecha1 As String
    Private strFecha2 As String
    ''' <summary>
    ''' Earliest and latest PolHat_FecAse, or today when a query fails. They bound both date
    ''' pickers.
    ''' </summary>
    Private datFecha1 As Date
    Private datFecha2 As Date
    ''' <summary>
    ''' Starts True so that handlers fired while the form is being built do not filter a view that
    ''' has no table yet.
    ''' </summary>
    Private bLoad As Boolean = True
    Private intAut As Integer
    Private intJ As Integer
    Private intPorZro As Integer
    Private intMaxOpc As Integer = 3
    Private ctrlMenu(3) As System.Windows.Forms.MenuItem

    Private claRegSeg As New claseRegistraSeguridad

    '*********************************************************
    ' Procedimiento para administrar el formulario
    '*********************************************************
    '
    Private Sub frmTel_ConsultarAsesorias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-------------------------------
        ' Exhibe el logotipo 
        '-------------------------------
        '
        claExhibeLogo.clase_ExhibeLogo()                ' Abre el logo
        PicLogo.Image = claExhibeLogo.clase_imgLogo     ' Pone el logotipo

        '--------------------------------
        ' Inicializa mensajes de error
        '--------------------------------
        '
        Call Msg_Error()
        '-------------------------------
        ' Inicializa campos y controles
        '-------------------------------
        '
        bLoad = True
        ' Runs with bLoad True, so clearing txtNombre and setting the pickers in Limite_Fechas do
        ' not call Procesa_grid before vwHat has been read.
        Call Inicializar_Campos()
        bLoad = False

        '-------------------------------
        ' Exhibe las Asesorías
        '-------------------------------
        '
        Call Exhibe_Asesorias()

        ' Formatea el grid
        '
        Procesa_grid()

        ' At this point Exhibe_Asesorias has totalled every row, and Procesa_grid has then applied
        ' the picker range and recomputed the labels for the filtered view.
        txtNombre.Focus()

    End Sub

    Private Sub frmTel_ConsultarAsesorias_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    ''' <summary>
    ''' Acts by the button's position in the toolbar. Only positions 2 and 4 do anything, and clicks
    ''' on any other button are ignored.
    ''' </summary>
    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        '
        '**************************************
        ' Menu Principal
        '**************************************
        '
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2  ' Inicializa campos
                ' bLoad is already False here, so each control value that the reset changes fires
                ' its handler and refilters the loaded view.
                Call Inicializar_Campos()
                txtNombre.Focus()
            Case 4  ' Imprime
                '
                Cursor.Current = Cursors.WaitCursor
                ' The filter column picks both the report mode and the sort column, in the same
                ' order as Ejecuta_Filtro. For example, index 3 gives modRep 5 sorted by aNomSol.
                Select Case cmbFil.SelectedIndex
                    Case 0
                        modRep = 2
                        davCdx.Sort = "aFolio"
                    Case 1
                        modRep = 3
                        davCdx.Sort = "aNomFis"
                    Case 2
                        modRep = 4
                        davCdx.Sort = "aNomCom"
                    Case 3
                        modRep = 5
                        davCdx.Sort = "aNomSol"
                    Case 4
                        modRep = 6
                        davCdx.Sort = "aNomAse"
                    Case 5
                        modRep = 7
                        davCdx.Sort = "aNomSis"
                End Select
                ' The report receives the view with its current RowFilter. The Sort set above
                ' stays on davCdx after printing, so the grid keeps that order.
                modDataView = davCdx
                If txtNombre.Text <> "" Then
                    ' The description is the picker range, followed, when a search text exists, by
                    ' the selected combo item's text and the trimmed search text.
                    modFiltros = dtpFechaIni.Value.ToShortDateString + " al " + dtpFechaFin.Value.ToShortDateString + ",  " & cmbFil.SelectedItem & " " + txtNombre.Text.Trim
                Else
                    modFiltros = dtpFechaIni.Value.ToShortDateString + " al " + dtpFechaFin.Value.ToShortDateString
                End If
                ' Blocks until the report form closes, and only then is the activity recorded.
                frmImp.ShowDialog()
                Cursor.Current = Cursors.Default

                ' Registra la actividad
                '------------------------------------------------
                '
                strTipo = "R"
                ' The security record carries type "R" and the same filter description given to
                ' the report.
                strActividad = "Reporte: Asesorías " + modFiltros
                Call Registra_seguridad()

        End Select
    End Sub

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' Skipped while bLoad is True, as are the two date handlers below.
        If Not bLoad Then
            Call Procesa_grid()
        End If
    End Sub

    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If Not bLoad Then
            Call Procesa_grid()
        End If
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If Not bLoad Then
            Call Procesa_grid()
        End If
    End Sub

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        ' CurrentRowIndex is -1 when the grid has no current row. Otherwise Select highlights the
        ' whole current row.
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub
    '
    '*******************************************************
    ' Procedimiento para exhibir las asesorías
    '*******************************************************
    '
    Private Sub Exhibe_Asesorias()
        '
        Try
            '
            With cnnBDCdx
                ' Uses the same connection string as Limite_Fechas.
                .ConnectionString = modstrcnnBDPol
                .Open()
            End With    ' cnnBDCdx
            ' Lee los datos de encabezado
            '
            '  Lista de asesorías
            Select Case mMisReg
                ' mMisReg "0" limits the list to rows whose aNumAse equals the current user's key,
                ' and "1" reads every row.
                Case "0"
                    strCdx = "SELECT * FROM vwHat WHERE aNumAse = @aNumAse"
                Case "1"
                    strCdx = "SELECT * FROM vwHat "
            End Select
            With dapCdx
                .SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
                ' The parameter is added in both cases. With "1" the query text has no @aNumAse,
                ' so the value plays no part. A blank key becomes DBNull through ValorParametro.
                .SelectCommand.Parameters.AddWithValue("@aNumAse", ValorParametro(modClaveUsuarioAcceso))
                ' A new DataSet on each call keeps Fill from appending to rows from an earlier
                ' read.
                dasCdx = New DataSet
                .Fill(dasCdx, "tblCdx")
                datCdx = dasCdx.Tables("tblCdx")
            End With
            If Not dasCdx Is Nothing Then
                ' Taking the fresh DefaultView drops any earlier RowFilter and Sort. The date and
                ' name filter only apply once Procesa_grid runs Ejecuta_Filtro.
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.Select(0)
                End If
            End If
        Catch exc As Exception
            ' Only shows the message. davCdx then keeps whatever view it held before this call.
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            '
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
            '
        End Try
        ' Runs after the Finally even when the read failed, and then totals the view davCdx still
        ' holds.
        Call Calcular_Totales()
    End Sub
    '
    '********************************************
    ' Procedimiento para calcular los totales
    '********************************************
    Private Sub Calcular_Totales()
        ' The accumulators are fields that outlive each call, so they are reset before summing.
        decCto = 0
        intPorZro = 0
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                ' The grid is bound to davCdx, so grid row i is view row i.
                grdCdx.CurrentRowIndex = intI
                ' aCtoAse comes back as Object, and with Option Strict Off it is converted at run
                ' time before being added.
                decCto = decCto + davCdx.Item(grdCdx.CurrentRowIndex).Item("aCtoAse")
                If davCdx.Item(grdCdx.CurrentRowIndex).Item("aCtoAse") = 0 Then
                    intPorZro = intPorZro + 1
                End If
                grdCdx.CurrentRowIndex = intI
            Next
            ' Back to the first row, the one Procesa_grid selects.
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString()
        ' Two decimals with group separators in the current culture. For example, 12345.5 shows as
        ' 12,345.50.
        lblFac.Text = Format(decCto, "#,##0.00")
        If davCdx.Count > 0 Then
            ' VB's / is floating division, so integer counts do not truncate. For example, 2
            ' zero-cost rows out of 8 gives 2/8*100 = 25, shown as 25.0.
            decPorZro = (intPorZro / davCdx.Count) * 100
        Else
            decPorZro = 0
        End If
        lblPorZro.Text = Format(decPorZro, "##0.0")
    End Sub
    '
    '********************************************
    ' Procedimiento para filtrar los datos del grid
    '********************************************
    Private Sub Procesa_grid()
        '
        ' Filtra datos
        '
        Call Ejecuta_Filtro()
        ' Formatea el grid
        '
        grdCdx.DataSource = davCdx
        ' The index is -1 when the filtered view is empty. Otherwise the grid moves to and
        ' highlights the first row.
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.CurrentRowIndex = 0
            grdCdx.Select(0)
        End If
        '
        'Calcula totales
        '
        Call Calcular_Totales()

    End Sub
    '
    '****************************************************
    ' Procedimiento para filtrar los datos
    '****************************************************
    '
    Private Sub Ejecuta_Filtro()
        '
        strFecha1 = Format(dtpFechaIni.Value.Date, "yyyy-MM-dd")
        ' .Date drops the picker's time of day. The end bound is one day past the chosen end date,
        ' so every time on that day falls inside the half-open range below.
        strFecha2 = Format(dtpFechaFin.Value.Date.AddDays(1), "yyyy-MM-dd")

        ' Both ends of the range are inclusive whole days: the end bound is the day after. The
        ' #yyyy-MM-dd# literals do not depend on the culture's day and month order. The whole
        ' filter is rebuilt on every call, replacing the previous RowFilter.
        strFilFecha = "(aFecAse >= #" & strFecha1 & "# AND aFecAse < #" & strFecha2 & "#)"
        '
        If txtNombre.Text <> "" Then
            Select Case cmbFil.SelectedIndex
                Case 0  ' Folio
                    ' The appended * makes this a prefix match. PreparaStr doubles single quotes
                    ' and wraps the text in quotes. Because * is added before PreparaStr trims,
                    ' trailing spaces typed by the user stay in the pattern, and the result is
                    ' never the NULL keyword.
                    strFilNombre = "(aFolio LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
                Case 1  ' Empresa
                    strFilNombre = "(aNomFis LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
                Case 2  ' Comercial
                    strFilNombre = "(aNomCom LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
                Case 3  ' Solicitante
                    strFilNombre = "(aNomSol LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
                Case 4  ' Asesor
                    strFilNombre = "(aNomAse LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
                Case 5  ' Sistema
                    strFilNombre = "(aNomSis LIKE " & PreparaStr(PreparaLike(Me.txtNombre.Text) & "*") & ")"
            End Select
            ' Both conditions must hold: the name prefix and the date range.
            strFiltro = strFilNombre + " AND " + strFilFecha
        Else
            strFiltro = strFilFecha
        End If
        ' Assigning RowFilter refilters the view at once, and the bound grid follows.
        davCdx.RowFilter = strFiltro
    End Sub
    '
    '********************************************************
    '     Procedimiento que obtiene las fechas límite
    '********************************************************
    '
    Private Sub Limite_Fechas()
        '
        Try     ' Conexión con la base de datos
            '
            ' Abre la conexión con la base de datos
            '---------------------------------------------
            '
            With cnnBDPolFec
                ' Opens a connection of its own, separate from the one Exhibe_Asesorias uses for
                ' the grid data.
                .ConnectionString = modstrcnnBDPol
                .Open()
            End With

            ' Obtiene la primera fecha
            strFec = "SELECT MIN(PolHat_FecAse) FROM PolHat"
            ' The range covers the whole PolHat table, whether or not mMisReg limits the grid to
            ' the current user.
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)

            Try
                ' ExecuteScalar returns Object, and Option Strict Off converts it to Date. An
                ' empty table yields DBNull, the conversion throws, and the Catch falls back to
                ' today.
                datFecha1 = cmdFec.ExecuteScalar()
            Catch excFec As Exception
                datFecha1 = Today
            Finally

            End Try

            ' Obtiene la fecha máxima
            strFec = "SELECT MAX(PolHat_FecAse) FROM PolHat"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)

            Try
                ' The same fallback applies: with no rows, or a failing query, the latest date
                ' becomes today.
                datFecha2 = cmdFec.ExecuteScalar()
            Catch excFec As Exception
                datFecha2 = Today
            Finally

            End Try
            '
            dtpFechaIni.MinDate = datFecha1
            ' MinDate is set before MaxDate. If datFecha1 ends up later than datFecha2, the
            ' MaxDate assignment throws, and the outer Catch shows it with the pickers only
            ' partly set.
            dtpFechaIni.MaxDate = datFecha2

            ' Both pickers share the same bounds, so either end can be set anywhere in the data's
            ' range.
            dtpFechaFin.MinDate = datFecha1
            dtpFechaFin.MaxDate = datFecha2

            ' Starts with the widest range. During load bLoad is True, so setting these values
            ' does not refilter.
            dtpFechaIni.Text = datFecha1.ToShortDateString
            dtpFechaFin.Text = datFecha2.ToShortDateString


        Catch excFec As Exception
            MessageBox.Show(excFec.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally     ' fecha límite
            '
            cnnBDPolFec.Close()
            ' The Finally closes the connection even when setting a picker bound threw.
            cnnBDPolFec.Dispose()
            '
        End Try
    End Sub
    '
    '***********************************************
    ' Procedimiento para inicializar campos
    '***********************************************
    '
    Private Sub Inicializar_Campos()
        '
        lblReg.Text = ""
        ' An empty search text makes Ejecuta_Filtro use the date condition alone.
        txtNombre.Text = ""
        ' Index 0 is the first filter column, matched against aFolio.
        cmbFil.SelectedIndex = 0

        ' Resets the pickers to the full date range from PolHat.
        Call Limite_Fechas()
        '
    End Sub
    '
    '************************************************
    ' Procedimiento para inicializar los errores
    '************************************************
    '
    Private Sub Msg_Error()
        ' The texts are loaded into slots 0 to 7 of MsgErr.
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub
    '
    '*********************************************
    ' Procedimiento para dar formato al string
    '*********************************************
    '
    Private Function PreparaStr(ByVal strValor As String) As String
        '
        ' Verifica si es nulo
        If strValor.Trim = "" Then
            ' A blank or all-space value returns the unquoted word NULL. Any other value has each
            ' ' doubled, is trimmed and is wrapped in single quotes, so O'Neil becomes 'O''Neil'.
            Return "NULL"
        End If

        ' Sustituye la comilla sencilla
        strValor = Replace(strValor, "'", "''")
        ' Agrega la comilla a los extremos de la cadena
        Return "'" + strValor.Trim + "'"
    End Function
    '
    '*********************************************
    ' Valor de un parámetro de consulta
    '*********************************************
    '
    Private Function ValorParametro(ByVal strValor As String) As Object
        '
        ' Verifica si es nulo
        If strValor Is Nothing OrElse strValor.Trim = "" Then
            ' Nothing or a blank value becomes DBNull, so the parameter is sent as SQL NULL rather
            ' than an empty string.
            Return DBNull.Value
        End If
        ' Any other value is sent trimmed, so spaces around the key do not affect the match.
        Return strValor.Trim
    End Function
End Class
