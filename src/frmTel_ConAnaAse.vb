' Summarises the records of the PolHat table over a chosen date range, grouping them by the key
' that mTip selects, then counting the records and summing PolHat_CtoAse for each group. Load
' fills the message table and sets the date pickers to the data's own limits while bLoad holds the
' change handlers back, then runs one query. A date change runs the query again through
' Exhibe_Asesorias. A name change only filters the rows already loaded, through Procesa_grid. Both
' paths share davCdx and intTot and end in Calcular_Totales and then Cargar_Vista, because the
' percentages divide by the total that Calcular_Totales leaves.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmTel_ConAnaAse
    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDPol As New SqlClient.SqlConnection
    Dim cnnBDCdx As New SqlClient.SqlConnection
    Dim cnnBDPolFec As New SqlClient.SqlConnection
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDOpePrv As New SqlClient.SqlConnection
    Dim cnnBDOpeCom As New SqlClient.SqlConnection
    Dim cnnBDOpeDoc As New SqlClient.SqlConnection
    Dim cnnBDOpeCdx As New SqlClient.SqlConnection
    Dim cnnBDOpeCdxIns As New SqlClient.SqlConnection
    Dim cnnBDOpePorIva As New SqlClient.SqlConnection
    Dim cnnBDOpeIva As New SqlClient.SqlConnection
    Dim cnnBDOpeAlm As New SqlClient.SqlConnection
    Dim cnnBDOpeCiu As New SqlClient.SqlConnection
    Dim claImpTxt As New claseImporteAtexto
    Dim cmdSum As New SqlClient.SqlCommand
    Dim strSum As String
    Dim dapPol As New SqlClient.SqlDataAdapter
    Dim dasPol As New DataSet
    Dim cmdPol As New SqlCommand
    Dim strPol As String
    Dim davPol As New DataView
    Dim datPol As New DataTable
    Dim dapFec As New SqlClient.SqlDataAdapter
    Dim dasFec As New DataSet
    Dim cmdFec As New SqlClient.SqlCommand
    Dim strFec As String
    Dim davFec As New DataView
    Dim datFec As New DataTable
    Dim dapIns As New SqlClient.SqlDataAdapter
    Dim cmdIns As New SqlClient.SqlCommand
    Dim darIns As SqlDataReader
    Dim dasIns As New DataSet
    Dim strIns As String
    ''' <summary>
    ''' Shared view of the query result: the grid shows it, Ejecuta_Filtro filters it, the totals
    ''' read it and the print button passes it to the report.
    ''' </summary>
    Dim davCdx As New DataView
    Dim dapCdx As New SqlClient.SqlDataAdapter
    Dim dasCdx As New DataSet
    Dim datCdx As New DataTable
    Dim strCdx As String
    Dim cmdCdx As New SqlClient.SqlCommand
    Dim darCdx As SqlDataReader
    Dim davCdxIns As New DataView
    Dim dapCdxIns As New SqlClient.SqlDataAdapter
    Dim dasCdxIns As New DataSet
    Dim datCdxIns As New DataTable
    Dim strCdxIns As String
    Dim cmdCdxIns As New SqlClient.SqlCommand
    Dim darCdxIns As SqlDataReader
    Dim dapAlm As New SqlClient.SqlDataAdapter
    Dim cmdAlm As New SqlClient.SqlCommand
    Dim darAlm As SqlDataReader
    Dim dasAlm As New DataSet
    Dim strAlm As String
    Dim davDoc As New DataView
    Dim dapDoc As New SqlClient.SqlDataAdapter
    Dim dasDoc As New DataSet
    Dim datDoc As New DataTable
    Dim strDoc As String
    Dim cmdDoc As New SqlClient.SqlCommand
    Dim darDoc As SqlDataReader
    Dim dapCompras As New SqlClient.SqlDataAdapter
    Dim cmdCompras As New SqlClient.SqlCommand
    Dim darCompras As SqlDataReader
    Dim dasCompras As New DataSet
    Dim strCompras As String
    Dim dapCiudades As New SqlClient.SqlDataAdapter
    Dim darCiudades As SqlDataReader
    Dim cmdCiudades As New SqlClient.SqlCommand
    Dim strCiudades As String
    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand
    Dim cmdIva As New SqlClient.SqlCommand
    Dim darIva As SqlDataReader
    Dim dasIva As New DataSet
    Dim dapIva As New SqlClient.SqlDataAdapter
    Dim strIva As String
    Dim cmdPorIva As New SqlClient.SqlCommand
    Dim darPorIva As SqlDataReader
    Dim dasPorIva As New DataSet
    Dim dapPorIva As New SqlClient.SqlDataAdapter
    Dim strPorIva As String
    Dim dapProveedores As New SqlClient.SqlDataAdapter
    Dim cmdProveedores As New SqlClient.SqlCommand
    Dim darProveedores As SqlDataReader
    Dim dasProveedores As New DataSet
    Dim strProveedores As String
    Dim dapSel As New SqlClient.SqlDataAdapter
    Dim cmdSel As New SqlClient.SqlCommand
    Dim darSel As SqlDataReader
    Dim dasSel As New DataSet
    Dim datSel As New DataTable
    Dim davSel As New DataView
    Dim strSel As String
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    Dim frmImp As New frmTel_ImpReportes
    Dim bolExisteDoc As Boolean
    Dim bolNuevoCdx As Boolean
    Dim bolError As Boolean
    Dim bolExisteAlm As Boolean
    Dim bolExisteIva As Boolean
    Dim bolExistePrv As Boolean
    Dim bolExisteIns As Boolean
    Dim bolExisteCiu As Boolean
    Dim intMensaje As Integer
    Dim Respuesta
    Dim intI As Integer
    Dim intReg As Integer
    Dim intDoc As Integer
    Dim intPorZro As Integer
    Dim strGrupo As String
    Dim strTemporal As String
    Dim strCiu As String
    Dim strTip As String
    Dim strMon As String
    Dim strClave As String
    Dim strClaveIns As String
    Dim MsgErr(10) As String
    Dim strZfac As String = "ZFACTURA"
    Dim ctrlSel(10) As CheckBox
    Dim intMax As Integer = 10
    Dim strMax As String = "010"
    Dim decIva As Decimal
    Dim decPiv As Decimal
    Dim decTca As Decimal
    Dim decCan As Decimal
    Dim decUni As Decimal
    Dim decExt As Decimal
    Dim decTotSub As Decimal
    Dim decTotIva As Decimal
    Dim decTotTot As Decimal
    Dim strTabIva As String
    Dim strTiv As String
    Dim decPorIva As Decimal
    Dim decTem As Decimal
    Dim decSub As Decimal
    Dim DecTipCam As Decimal
    Dim decTotal As Decimal
    Dim decPor As Decimal
    Dim decPorZro As Decimal
    Dim dr1 As DataRow
    Dim dr2 As DataRow
    Dim strFilNombre As String
    Dim strFilTipo As String
    Dim strFilFecha As String
    Dim strFilFac As String
    Dim strFiltro As String
    Dim strFechaIni As String
    Dim strFechaFin As String
    Dim strTipoMov As String
    Dim strClavePol As String
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    ''' <summary>
    ''' Starts True so that change events raised while the form is being built and loaded do not
    ''' query the database.
    ''' </summary>
    Dim bLoad As Boolean = True
    Dim intAut As Integer
    Dim intJ As Integer
    ''' <summary>
    ''' Record count over the filtered rows; Cargar_Vista divides each group's count by it.
    ''' </summary>
    Dim intTot As Integer
    Dim intAse As Integer
    Dim intMaxOpc As Integer = 3
    Dim ctrlMenu(3) As MenuItem
    Dim claRegSeg As New claseRegistraSeguridad
    Dim decCto As Decimal

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' bLoad is True only around Inicializar_Campos, because that call sets the name text and both
    ''' pickers, and each of those would otherwise raise a query of its own. A single query follows.
    ''' </summary>
    Private Sub frmTel_ConAnaAse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        Msg_Error()
        bLoad = True
        Inicializar_Campos()
        bLoad = False
        Exhibe_Asesorias()
        Procesa_grid()
        txtNombre.Focus()
    End Sub

    Private Sub frmTel_ConAnaAse_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

#Region " Módulo de toolBar "

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        ' Buttons are told apart by their position in the toolbar; clicks on any index other than
        ' 2 or 4 do nothing.
        Select Case tbaPrincipal.Buttons.IndexOf(e.Button)
            Case 2
                ' This call runs with bLoad False, so clearing the name and setting each picker
                ' re-filters and re-queries as each event fires.
                Inicializar_Campos()
                txtNombre.Focus()
            Case 4
                Cursor.Current = Cursors.WaitCursor
                ' modRep, modDataView and modFiltros are set before the dialog opens; the same
                ' frmImp instance is reused on every click.
                modRep = 8
                modDataView = davCdx
                ' The date range labels the report and bounds the query in Exhibe_Asesorias.
                If txtNombre.Text <> "" Then
                    modFiltros = dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString & ",  " & txtNombre.Text.Trim
                Else
                    modFiltros = dtpFechaIni.Value.ToShortDateString & " al " & dtpFechaFin.Value.ToShortDateString
                End If
                frmImp.ShowDialog()
                Cursor.Current = Cursors.Default
                strTipo = "R"
                strActividad = "Reporte: Análisis de Asesorías " & modFiltros
                Registra_seguridad()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' No database trip here: the typed text only narrows the rows already loaded.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad = False Then
            Procesa_grid()
        End If
    End Sub

#Region " Módulo de combinación "

    ''' <summary>
    ''' Each change of either picker runs the full grouped query again over the new range.
    ''' </summary>
    Private Sub dtpFechaIni_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaIni.ValueChanged
        If bLoad = False Then
            Exhibe_Asesorias()
            Procesa_grid()
        End If
    End Sub

    Private Sub dtpFechaFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaFin.ValueChanged
        If bLoad = False Then
            Exhibe_Asesorias()
            Procesa_grid()
        End If
    End Sub

#End Region

    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click, grdCdx.DoubleClick
        ' CurrentRowIndex is -1 when the grid has no rows, so selecting is skipped in that case.
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub

#Region " Módulo de exhibición para el cursor "

    ''' <summary>
    ''' If mTip is not 0 to 3, strCdx and mTit keep their earlier values. Each branch counts the
    ''' records per key and sums their cost, and returns aPor as a 0.00 column that Cargar_Vista
    ''' fills in. ORDER BY aTot DESC puts the largest groups first.
    ''' </summary>
    Private Sub Exhibe_Asesorias()
        Try
            cnnBDCdx.ConnectionString = modstrcnnBDPol
            cnnBDCdx.Open()
            Select Case mTip
                Case 0
                    strCdx = "SELECT PolHat_NumCli AS aNum, PolHat_NomFis AS aNom, COUNT(PolHat_NumCli) AS aTot, " & _
                                      "0.00 AS aPor, SUM(PolHat_CtoAse) AS aCto " & _
                                      "FROM PolHat WHERE PolHat_FecAse >= @FecIni AND PolHat_FecAse < @FecFin " & _
                                      "GROUP BY PolHat_NumCli, PolHat_NomFis " & _
                                      "ORDER BY aTot DESC"
                    mTit = "NOMBRE FISCAL DE LA EMPRESA"
                Case 1
                    strCdx = "SELECT PolHat_NumCli AS aNum, PolHat_NomCom AS aNom, COUNT(PolHat_NumCli) AS aTot, " & _
                                      "0.00 AS aPor, SUM(PolHat_CtoAse) AS aCto " & _
                                      "FROM PolHat WHERE PolHat_FecAse >= @FecIni AND PolHat_FecAse < @FecFin " & _
                                      "GROUP BY PolHat_NumCli, PolHat_NomCom " & _
                                      "ORDER BY aTot DESC"
                    mTit = "NOMBRE COMERCIAL DE LA EMPRESA"
                Case 2
                    strCdx = "SELECT PolHat_NumAse AS aNum, PolHat_NomAse AS aNom, COUNT(PolHat_NumAse) AS aTot, " & _
                                      "0.00 AS aPor, SUM(PolHat_CtoAse) AS aCto " & _
                                      "FROM PolHat WHERE PolHat_FecAse >= @FecIni AND PolHat_FecAse < @FecFin " & _
                                      "GROUP BY PolHat_NumAse, PolHat_NomAse " & _
                                      "ORDER BY aTot DESC"
                    mTit = "NOMBRE DE ASESOR"
                Case 3
                    strCdx = "SELECT PolHat_NumSis AS aNum, PolHat_NomSis AS aNom, COUNT(PolHat_NumSis) AS aTot, " & _
                                      "0.00 AS aPor, SUM(PolHat_CtoAse) AS aCto " & _
                                      "FROM PolHat WHERE PolHat_FecAse >= @FecIni AND PolHat_FecAse < @FecFin " & _
                                      "GROUP BY PolHat_NumSis, PolHat_NomSis " & _
                                      "ORDER BY aTot DESC"
                    mTit = "DESCRIPCION DEL SISTEMA"
            End Select
            ' The dates travel as parameters, so the culture's date format never enters the SQL
            ' text.
            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDCdx)
            ' The range covers whole days: the end bound is the day after the last one chosen.
            dapCdx.SelectCommand.Parameters.AddWithValue("@FecIni", dtpFechaIni.Value.Date)
            dapCdx.SelectCommand.Parameters.AddWithValue("@FecFin", dtpFechaFin.Value.Date.AddDays(1))
            ' A new DataSet on each call keeps rows from the previous range out of tblCdx.
            dasCdx = New DataSet
            dapCdx.Fill(dasCdx, "tblCdx")
            datCdx = dasCdx.Tables("tblCdx")
            If Not dasCdx Is Nothing Then
                ' The new DefaultView has no RowFilter, so the totals computed below cover every
                ' group until the caller's Procesa_grid applies the name filter and computes them
                ' again.
                davCdx = dasCdx.Tables("tblCdx").DefaultView
                grdCdx.DataSource = davCdx
                If grdCdx.CurrentRowIndex <> -1 Then
                    grdCdx.Select(0)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
        ' Runs even after a failed query, on whatever davCdx holds at that point.
        Calcular_Totales()
        Cargar_Vista()
    End Sub

#End Region

    ''' <summary>
    ''' intPorZro counts records, not groups, that belong to groups whose cost is zero. For example,
    ''' rows (aTot 6, aCto 100) and (aTot 4, aCto 0) give intTot 10, decCto 100, intPorZro 4 and a
    ''' label of 40.0.
    ''' </summary>
    Private Sub Calcular_Totales()
        intTot = 0
        intPorZro = 0
        decCto = 0
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                grdCdx.CurrentRowIndex = intI
                ' Totals run over davCdx after its RowFilter, so they follow the name search.
                ' Setting CurrentRowIndex walks the grid through every row.
                intTot = intTot + CInt(davCdx.Item(grdCdx.CurrentRowIndex)("aTot"))
                decCto = decCto + CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aCto"))
                If CDec(davCdx.Item(grdCdx.CurrentRowIndex)("aCto")) = 0 Then
                    intPorZro = intPorZro + CInt(davCdx.Item(grdCdx.CurrentRowIndex)("aTot"))
                End If
                grdCdx.CurrentRowIndex = intI
            Next
            ' Back to the first row, the one Procesa_grid selects.
            grdCdx.CurrentRowIndex = 0
        End If
        lblReg.Text = davCdx.Count.ToString
        lblTot.Text = intTot.ToString
        lblFac.Text = Format(decCto, "#,##0.00")
        If intTot > 0 Then
            ' In VB the / operator divides as floating point, so 4 / 10 gives 0.4 and not 0 before
            ' the multiplication by 100.
            decPorZro = intPorZro / intTot * 100
        Else
            decPorZro = 0
        End If
        lblPorZro.Text = Format(decPorZro, "##0.0")
    End Sub

#Region " Módulo de encabezados del grid "

    ''' <summary>
    ''' Order matters: filter, rebind and reset the position first, then totals, then percentages,
    ''' because Cargar_Vista divides by the intTot that Calcular_Totales leaves.
    ''' </summary>
    Private Sub Procesa_grid()
        Ejecuta_Filtro()
        grdCdx.DataSource = davCdx
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.CurrentRowIndex = 0
            grdCdx.Select(0)
        End If
        Calcular_Totales()
        Cargar_Vista()
    End Sub

    ''' <summary>
    ''' Writes each group's share of the filtered total into its row's aPor column, so the visible
    ''' percentages add up to about 100. A row with aTot 6 out of intTot 10 gets 60. The filter is
    ''' on aNom, so writing aPor does not change which rows the view shows.
    ''' </summary>
    Private Sub Cargar_Vista()
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                Try
                    dr1 = davCdx.Item(intI).Row
                    Try
                        ' A value that cannot convert, such as DBNull, goes to the inner catch and
                        ' leaves a share of 0. A failed write to the row is ignored by the outer
                        ' catch.
                        intAse = dr1("aTot")
                        If intTot = 0 Then
                            decPor = 0
                        Else
                            decPor = intAse / intTot * 100
                        End If
                    Catch exc As Exception
                        decPor = 0
                    End Try
                    dr1("aPor") = decPor
                Catch exc As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub Ejecuta_Filtro()
        ' Builds a prefix match with the trailing * wildcard. For the text ab, if PreparaLike
        ' returns it unchanged, the filter is (aNom LIKE 'ab*'). Empty text clears the filter and
        ' every row shows.
        strFilNombre = "(aNom LIKE " & PreparaStr(PreparaLike(txtNombre.Text) & "*") & ")"
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        Else
            strFiltro = ""
        End If
        davCdx.RowFilter = strFiltro
    End Sub

#End Region

#Region " Módulo de inicialización y alta "

    ''' <summary>
    ''' Sets both pickers to the earliest and latest PolHat_FecAse, so a range can never fall
    ''' outside the stored data.
    ''' </summary>
    Private Sub Limite_Fechas()
        Try
            cnnBDPolFec.ConnectionString = modstrcnnBDPol
            cnnBDPolFec.Open()
            strFec = "SELECT MIN(PolHat_FecAse) FROM PolHat"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)
            Try
                ' On an empty table the scalar is DBNull, the conversion to Date fails, and the
                ' catch falls back to Today. The same applies to the maximum below.
                datFecha1 = cmdFec.ExecuteScalar
            Catch exc As Exception
                datFecha1 = Today
            End Try
            strFec = "SELECT MAX(PolHat_FecAse) FROM PolHat"
            cmdFec = New SqlClient.SqlCommand(strFec, cnnBDPolFec)
            Try
                datFecha2 = cmdFec.ExecuteScalar
            Catch exc As Exception
                datFecha2 = Today
            End Try
            ' MinDate is set before MaxDate on each picker. Any range error is shown by the outer
            ' catch, and the pickers keep their previous limits.
            dtpFechaIni.MinDate = datFecha1
            dtpFechaIni.MaxDate = datFecha2
            dtpFechaFin.MinDate = datFecha1
            dtpFechaFin.MaxDate = datFecha2
            ' Setting Text raises ValueChanged; only bLoad keeps that from querying during Load.
            dtpFechaIni.Text = datFecha1.ToShortDateString
            dtpFechaFin.Text = datFecha2.ToShortDateString
        Catch exc As Exception
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDPolFec.Close()
            cnnBDPolFec.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clearing txtNombre raises TextChanged, which re-filters only when bLoad is False.
    ''' </summary>
    Private Sub Inicializar_Campos()
        lblReg.Text = ""
        txtNombre.Text = ""
        Limite_Fechas()
    End Sub

#End Region

#Region " Módulo de errores comunes "

    ''' <summary>
    ''' Fills slots 0 to 7 of the eleven-element MsgErr array.
    ''' </summary>
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' Builds a quoted SQL or filter literal. Blank or whitespace-only input returns the bare word
    ''' NULL. Otherwise each apostrophe is doubled and the value is trimmed, so "d'or " becomes
    ''' 'd''or'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            Return "'" & strValor.Trim & "'"
        End If
    End Function
#End Region

End Class
