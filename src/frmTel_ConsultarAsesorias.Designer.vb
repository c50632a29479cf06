Option Strict Off
Option Explicit On

Partial Class frmTel_ConsultarAsesorias
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmnuAlm As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConAlm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltAlm As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuIva As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConIva As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltIva As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuPrv As System.Windows.Forms.ContextMenu
    Friend WithEvents mncPrv As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAltPrv As System.Windows.Forms.MenuItem
    Friend WithEvents Insumo As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Cantidad As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Unidad As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Unitario As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Extension As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuIns As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConIns As System.Windows.Forms.MenuItem
    Friend WithEvents TablaIva As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents cmnuCom As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuConCom As System.Windows.Forms.MenuItem
    Friend WithEvents Imprimir As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Fecha As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Factura As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Numero As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombreProveedor As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Subtotal As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Iva As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Total As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Inicializar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdCdx As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents lblNomMes As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TablaIvaX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents ExtensionX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents UnitarioX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents UnidadX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents CantidadX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents NombreX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents InsumoX As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Insertar As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFil As System.Windows.Forms.ComboBox
    Friend WithEvents Tfolio As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tfecha As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Thora As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnumAse As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnomAse As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnumCli As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnomFis As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnomCom As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnomSol As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnumSis As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TnomSis As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TtieAse As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TctoAse As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents TdesAse As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents lblFac As System.Windows.Forms.Label
    Friend WithEvents lblPorZro As System.Windows.Forms.Label
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTel_ConsultarAsesorias))
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.Insertar = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Imprimir = New System.Windows.Forms.ToolBarButton
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker
        Me.lblNomMes = New System.Windows.Forms.Label
        Me.lblReg = New System.Windows.Forms.Label
        Me.grdCdx = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Tfolio = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.Tfecha = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.Thora = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TtieAse = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnumAse = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnomAse = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnumCli = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnomFis = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnomCom = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnomSol = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnumSis = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TnomSis = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TctoAse = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.TdesAse = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.lblFac = New System.Windows.Forms.Label
        Me.lblPorZro = New System.Windows.Forms.Label
        Me.cmnuAlm = New System.Windows.Forms.ContextMenu
        Me.mnuConAlm = New System.Windows.Forms.MenuItem
        Me.mnuAltAlm = New System.Windows.Forms.MenuItem
        Me.cmnuIva = New System.Windows.Forms.ContextMenu
        Me.mnuConIva = New System.Windows.Forms.MenuItem
        Me.mnuAltIva = New System.Windows.Forms.MenuItem
        Me.cmnuCom = New System.Windows.Forms.ContextMenu
        Me.mnuConCom = New System.Windows.Forms.MenuItem
        Me.cmnuPrv = New System.Windows.Forms.ContextMenu
        Me.mncPrv = New System.Windows.Forms.MenuItem
        Me.mnuAltPrv = New System.Windows.Forms.MenuItem
        Me.cmnuIns = New System.Windows.Forms.ContextMenu
        Me.mnuConIns = New System.Windows.Forms.MenuItem
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbFil = New System.Windows.Forms.ComboBox
        Me.TablaIvaX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.ExtensionX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.UnitarioX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.UnidadX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.CantidadX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.NombreX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        Me.InsumoX = New SymeRix.DataGridTextBoxColumnNoActiveCell
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton8, Me.ToolBarButton9, Me.Insertar, Me.ToolBarButton1, Me.Imprimir})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1110, 28)
        Me.tbaPrincipal.TabIndex = 31
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Insertar
        '
        Me.Insertar.ImageIndex = 11
        Me.Insertar.Name = "Insertar"
        Me.Insertar.ToolTipText = "Inicializar"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Imprimir
        '
        Me.Imprimir.ImageIndex = 13
        Me.Imprimir.Name = "Imprimir"
        Me.Imprimir.ToolTipText = "Imprimir y grabar"
        '
        'imlToolBar
        '
        Me.imlToolBar.ImageStream = CType(resources.GetObject("imlToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.imlToolBar.Images.SetKeyName(0, "")
        Me.imlToolBar.Images.SetKeyName(1, "")
        Me.imlToolBar.Images.SetKeyName(2, "")
        Me.imlToolBar.Images.SetKeyName(3, "")
        Me.imlToolBar.Images.SetKeyName(4, "")
        Me.imlToolBar.Images.SetKeyName(5, "")
        Me.imlToolBar.Images.SetKeyName(6, "")
        Me.imlToolBar.Images.SetKeyName(7, "")
        Me.imlToolBar.Images.SetKeyName(8, "")
        Me.imlToolBar.Images.SetKeyName(9, "")
        Me.imlToolBar.Images.SetKeyName(10, "")
        Me.imlToolBar.Images.SetKeyName(11, "")
        Me.imlToolBar.Images.SetKeyName(12, "")
        Me.imlToolBar.Images.SetKeyName(13, "")
        Me.imlToolBar.Images.SetKeyName(14, "")
        Me.imlToolBar.Images.SetKeyName(15, "")
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(8, 24)
        Me.txtNombre.MaxLength = 60
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(176, 20)
        Me.txtNombre.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNombre, "Nombre")
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaIni.Location = New System.Drawing.Point(8, 24)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaIni.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.dtpFechaIni, "Fecha inicial")
        Me.dtpFechaIni.Value = New Date(2000, 1, 1, 10, 39, 0, 0)
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaFin.Location = New System.Drawing.Point(96, 24)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(88, 20)
        Me.dtpFechaFin.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.dtpFechaFin, "Fecha final")
        Me.dtpFechaFin.Value = New Date(2099, 12, 31, 17, 8, 0, 0)
        '
        'lblNomMes
        '
        Me.lblNomMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomMes.ForeColor = System.Drawing.Color.Red
        Me.lblNomMes.Location = New System.Drawing.Point(336, 304)
        Me.lblNomMes.Name = "lblNomMes"
        Me.lblNomMes.Size = New System.Drawing.Size(128, 24)
        Me.lblNomMes.TabIndex = 99
        Me.lblNomMes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblNomMes, "Mes de operación")
        '
        'lblReg
        '
        Me.lblReg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReg.Location = New System.Drawing.Point(953, 620)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(46, 16)
        Me.lblReg.TabIndex = 98
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblReg, "Número de registros")
        '
        'grdCdx
        '
        Me.grdCdx.CaptionForeColor = System.Drawing.Color.White
        Me.grdCdx.DataMember = ""
        Me.grdCdx.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCdx.Location = New System.Drawing.Point(6, 19)
        Me.grdCdx.Name = "grdCdx"
        Me.grdCdx.ReadOnly = True
        Me.grdCdx.Size = New System.Drawing.Size(1074, 541)
        Me.grdCdx.TabIndex = 0
        Me.grdCdx.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdCdx, "Clic o doble clic en registro para modificar")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCdx
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Tfolio, Me.Tfecha, Me.Thora, Me.TtieAse, Me.TnumAse, Me.TnomAse, Me.TnumCli, Me.TnomFis, Me.TnomCom, Me.TnomSol, Me.TnumSis, Me.TnomSis, Me.TctoAse, Me.TdesAse})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tblCdx"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Tfolio
        '
        Me.Tfolio.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tfolio.Format = ""
        Me.Tfolio.FormatInfo = Nothing
        Me.Tfolio.HeaderText = "Folio"
        Me.Tfolio.MappingName = "aFolio"
        Me.Tfolio.NullText = ""
        Me.Tfolio.ReadOnly = True
        Me.Tfolio.Width = 80
        '
        'Tfecha
        '
        Me.Tfecha.Format = ""
        Me.Tfecha.FormatInfo = Nothing
        Me.Tfecha.HeaderText = " Fecha"
        Me.Tfecha.MappingName = "aFecAse"
        Me.Tfecha.NullText = ""
        Me.Tfecha.ReadOnly = True
        Me.Tfecha.Width = 70
        '
        'Thora
        '
        Me.Thora.Format = ""
        Me.Thora.FormatInfo = Nothing
        Me.Thora.HeaderText = "  Hora"
        Me.Thora.MappingName = "aHorAse"
        Me.Thora.NullText = ""
        Me.Thora.ReadOnly = True
        Me.Thora.Width = 70
        '
        'TtieAse
        '
        Me.TtieAse.Format = ""
        Me.TtieAse.FormatInfo = Nothing
        Me.TtieAse.HeaderText = "  Tiempo"
        Me.TtieAse.MappingName = "aTieAse"
        Me.TtieAse.NullText = ""
        Me.TtieAse.ReadOnly = True
        Me.TtieAse.Width = 75
        '
        'TnumAse
        '
        Me.TnumAse.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TnumAse.Format = ""
        Me.TnumAse.FormatInfo = Nothing
        Me.TnumAse.HeaderText = "Num"
        Me.TnumAse.MappingName = "aNumAse"
        Me.TnumAse.NullText = ""
        Me.TnumAse.ReadOnly = True
        Me.TnumAse.Width = 40
        '
        'TnomAse
        '
        Me.TnomAse.Format = ""
        Me.TnomAse.FormatInfo = Nothing
        Me.TnomAse.HeaderText = "       Asesor"
        Me.TnomAse.MappingName = "aNomAse"
        Me.TnomAse.NullText = ""
        Me.TnomAse.ReadOnly = True
        Me.TnomAse.Width = 160
        '
        'TnumCli
        '
        Me.TnumCli.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TnumCli.Format = ""
        Me.TnumCli.FormatInfo = Nothing
        Me.TnumCli.HeaderText = "Num"
        Me.TnumCli.MappingName = "aNumCli"
        Me.TnumCli.NullText = ""
        Me.TnumCli.ReadOnly = True
        Me.TnumCli.Width = 40
        '
        'TnomFis
        '
        Me.TnomFis.Format = ""
        Me.TnomFis.FormatInfo = Nothing
        Me.TnomFis.HeaderText = "     Nombre Fiscal"
        Me.TnomFis.MappingName = "aNomFis"
        Me.TnomFis.NullText = ""
        Me.TnomFis.ReadOnly = True
        Me.TnomFis.Width = 250
        '
        'TnomCom
        '
        Me.TnomCom.Format = ""
        Me.TnomCom.FormatInfo = Nothing
        Me.TnomCom.HeaderText = "   Nombre Comercial"
        Me.TnomCom.MappingName = "aNomCom"
        Me.TnomCom.NullText = ""
        Me.TnomCom.ReadOnly = True
        Me.TnomCom.Width = 250
        '
        'TnomSol
        '
        Me.TnomSol.Format = ""
        Me.TnomSol.FormatInfo = Nothing
        Me.TnomSol.HeaderText = "Solicitante"
        Me.TnomSol.MappingName = "aNomSol"
        Me.TnomSol.NullText = ""
        Me.TnomSol.ReadOnly = True
        Me.TnomSol.Width = 160
        '
        'TnumSis
        '
        Me.TnumSis.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TnumSis.Format = ""
        Me.TnumSis.FormatInfo = Nothing
        Me.TnumSis.HeaderText = "Num"
        Me.TnumSis.MappingName = "aNumSis"
        Me.TnumSis.NullText = ""
        Me.TnumSis.ReadOnly = True
        Me.TnumSis.Width = 40
        '
        'TnomSis
        '
        Me.TnomSis.Format = ""
        Me.TnomSis.FormatInfo = Nothing
        Me.TnomSis.HeaderText = "Sistema"
        Me.TnomSis.MappingName = "aNomSis"
        Me.TnomSis.NullText = ""
        Me.TnomSis.ReadOnly = True
        Me.TnomSis.Width = 160
        '
        'TctoAse
        '
        Me.TctoAse.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.TctoAse.Format = "#,##0.00"
        Me.TctoAse.FormatInfo = Nothing
        Me.TctoAse.HeaderText = "Costo  ."
        Me.TctoAse.MappingName = "aCtoAse"
        Me.TctoAse.NullText = ""
        Me.TctoAse.ReadOnly = True
        Me.TctoAse.Width = 75
        '
        'TdesAse
        '
        Me.TdesAse.Format = ""
        Me.TdesAse.FormatInfo = Nothing
        Me.TdesAse.HeaderText = "     Descripción de la asesoria"
        Me.TdesAse.MappingName = "aDesAse"
        Me.TdesAse.NullText = ""
        Me.TdesAse.ReadOnly = True
        Me.TdesAse.Width = 500
        '
        'lblFac
        '
        Me.lblFac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFac.Location = New System.Drawing.Point(1005, 619)
        Me.lblFac.Name = "lblFac"
        Me.lblFac.Size = New System.Drawing.Size(93, 16)
        Me.lblFac.TabIndex = 101
        Me.lblFac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFac, "Total Facturado")
        '
        'lblPorZro
        '
        Me.lblPorZro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPorZro.Location = New System.Drawing.Point(953, 641)
        Me.lblPorZro.Name = "lblPorZro"
        Me.lblPorZro.Size = New System.Drawing.Size(46, 16)
        Me.lblPorZro.TabIndex = 102
        Me.lblPorZro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPorZro, "Porcentaje de cobros en cero")
        '
        'cmnuAlm
        '
        Me.cmnuAlm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConAlm, Me.mnuAltAlm})
        '
        'mnuConAlm
        '
        Me.mnuConAlm.Index = 0
        Me.mnuConAlm.Text = "&Consultar almacenes"
        '
        'mnuAltAlm
        '
        Me.mnuAltAlm.Index = 1
        Me.mnuAltAlm.Text = "&Alta de almacenes"
        '
        'cmnuIva
        '
        Me.cmnuIva.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConIva, Me.mnuAltIva})
        '
        'mnuConIva
        '
        Me.mnuConIva.Index = 0
        Me.mnuConIva.Text = "&Consultar tablas de iva"
        '
        'mnuAltIva
        '
        Me.mnuAltIva.Index = 1
        Me.mnuAltIva.Text = "&Alta de tablas de iva"
        '
        'cmnuCom
        '
        Me.cmnuCom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConCom})
        '
        'mnuConCom
        '
        Me.mnuConCom.Index = 0
        Me.mnuConCom.Text = "Consultar facturas"
        '
        'cmnuPrv
        '
        Me.cmnuPrv.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mncPrv, Me.mnuAltPrv})
        '
        'mncPrv
        '
        Me.mncPrv.Index = 0
        Me.mncPrv.Text = "Consultar proveedores"
        '
        'mnuAltPrv
        '
        Me.mnuAltPrv.Index = 1
        Me.mnuAltPrv.Text = "&Alta de proveedores"
        '
        'cmnuIns
        '
        Me.cmnuIns.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConIns})
        '
        'mnuConIns
        '
        Me.mnuConIns.Index = 0
        Me.mnuConIns.Text = "&Consultar insumos"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.dtpFechaIni)
        Me.GroupBox7.Controls.Add(Me.dtpFechaFin)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Location = New System.Drawing.Point(459, 612)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox7.TabIndex = 72
        Me.GroupBox7.TabStop = False
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 16)
        Me.Label14.TabIndex = 69
        Me.Label14.Text = "De fecha"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(96, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 70
        Me.Label17.Text = "A fecha"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.txtNombre)
        Me.GroupBox5.Location = New System.Drawing.Point(755, 612)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Búsqueda por nombre"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PicLogo
        '
        Me.PicLogo.Location = New System.Drawing.Point(12, 632)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 32)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 33
        Me.PicLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdCdx)
        Me.GroupBox1.Controls.Add(Me.lblNomMes)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1086, 568)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbFil)
        Me.GroupBox2.Location = New System.Drawing.Point(657, 612)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(92, 48)
        Me.GroupBox2.TabIndex = 99
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Filtro"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbFil
        '
        Me.cmbFil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFil.FormattingEnabled = True
        Me.cmbFil.Items.AddRange(New Object() {"Folio", "Empresa", "Comercial", "Solicitante", "Asesor", "Sistema"})
        Me.cmbFil.Location = New System.Drawing.Point(6, 24)
        Me.cmbFil.Name = "cmbFil"
        Me.cmbFil.Size = New System.Drawing.Size(77, 21)
        Me.cmbFil.TabIndex = 0
        '
        'TablaIvaX
        '
        Me.TablaIvaX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TablaIvaX.Format = ""
        Me.TablaIvaX.FormatInfo = Nothing
        Me.TablaIvaX.HeaderText = "I"
        Me.TablaIvaX.MappingName = "aTiv"
        Me.TablaIvaX.NullText = ""
        Me.TablaIvaX.ReadOnly = True
        Me.TablaIvaX.Width = 24
        '
        'ExtensionX
        '
        Me.ExtensionX.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.ExtensionX.Format = "#,##0.0000"
        Me.ExtensionX.FormatInfo = Nothing
        Me.ExtensionX.HeaderText = "Extensión  ."
        Me.ExtensionX.MappingName = "aExt"
        Me.ExtensionX.NullText = ""
        Me.ExtensionX.ReadOnly = True
        Me.ExtensionX.Width = 105
        '
        'UnitarioX
        '
        Me.UnitarioX.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.UnitarioX.Format = "#,##0.0000"
        Me.UnitarioX.FormatInfo = Nothing
        Me.UnitarioX.HeaderText = "Unitario  ."
        Me.UnitarioX.MappingName = "aUni"
        Me.UnitarioX.NullText = ""
        Me.UnitarioX.ReadOnly = True
        Me.UnitarioX.Width = 105
        '
        'UnidadX
        '
        Me.UnidadX.Format = ""
        Me.UnidadX.FormatInfo = Nothing
        Me.UnidadX.HeaderText = " Unidad"
        Me.UnidadX.MappingName = "aUco"
        Me.UnidadX.NullText = ""
        Me.UnidadX.ReadOnly = True
        Me.UnidadX.Width = 64
        '
        'CantidadX
        '
        Me.CantidadX.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.CantidadX.Format = "##0.0000"
        Me.CantidadX.FormatInfo = Nothing
        Me.CantidadX.HeaderText = "Cantidad  ."
        Me.CantidadX.MappingName = "aCan"
        Me.CantidadX.NullText = ""
        Me.CantidadX.ReadOnly = True
        Me.CantidadX.Width = 105
        '
        'NombreX
        '
        Me.NombreX.Format = ""
        Me.NombreX.FormatInfo = Nothing
        Me.NombreX.HeaderText = "         Descripción del insumo"
        Me.NombreX.MappingName = "aTxt"
        Me.NombreX.NullText = ""
        Me.NombreX.ReadOnly = True
        Me.NombreX.Width = 283
        '
        'InsumoX
        '
        Me.InsumoX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.InsumoX.Format = ""
        Me.InsumoX.FormatInfo = Nothing
        Me.InsumoX.HeaderText = "Insumo"
        Me.InsumoX.MappingName = "aIns"
        Me.InsumoX.NullText = ""
        Me.InsumoX.ReadOnly = True
        Me.InsumoX.Width = 50
        '
        'frmTel_ConsultarAsesorias
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1110, 668)
        Me.Controls.Add(Me.lblPorZro)
        Me.Controls.Add(Me.lblFac)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTel_ConsultarAsesorias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Asesoria Telefónica - Consultar asesorias"
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCdx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
