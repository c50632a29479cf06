Partial Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTel_MenuPrincipal))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuReportes = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuRepHojAse = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuRepAnaCli = New System.Windows.Forms.MenuItem()
        Me.mnuRepAnaCom = New System.Windows.Forms.MenuItem()
        Me.mnuRepAnaAse = New System.Windows.Forms.MenuItem()
        Me.mnuRepAnaSis = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuMantenimiento = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuPrm = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuConSeg = New System.Windows.Forms.MenuItem()
        Me.mnuBorSeg = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuAcercaDe = New System.Windows.Forms.MenuItem()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblNumAse = New System.Windows.Forms.Label()
        Me.lblNomAse = New System.Windows.Forms.Label()
        Me.lblNomFis = New System.Windows.Forms.Label()
        Me.lblNomCom = New System.Windows.Forms.Label()
        Me.lblNomSis = New System.Windows.Forms.Label()
        Me.lblNumCli = New System.Windows.Forms.Label()
        Me.lblNumSis = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDesAse = New ControlTextBoxString.clase_TextBoxString()
        Me.txtHorAse = New ControlTextBoxString.clase_TextBoxString()
        Me.txtTieAse = New ControlTextBoxString.clase_TextBoxString()
        Me.chkMod = New System.Windows.Forms.CheckBox()
        Me.txtNomSol = New ControlTextBoxString.clase_TextBoxString()
        Me.dtpFecAse = New System.Windows.Forms.DateTimePicker()
        Me.btnIniciar = New System.Windows.Forms.Button()
        Me.btnPausa = New System.Windows.Forms.Button()
        Me.btnCero = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdSis = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle()
        Me.grdCli = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.lblSis = New System.Windows.Forms.Label()
        Me.txtSis = New ControlTextBoxString.clase_TextBoxString()
        Me.txtCli = New ControlTextBoxString.clase_TextBoxString()
        Me.lblCli = New System.Windows.Forms.Label()
        Me.chkNomCom = New System.Windows.Forms.CheckBox()
        Me.chkSis = New System.Windows.Forms.CheckBox()
        Me.lblPerSis = New System.Windows.Forms.Label()
        Me.chkSop = New System.Windows.Forms.CheckBox()
        Me.lblPerSop = New System.Windows.Forms.Label()
        Me.txtCtoAse = New System.Windows.Forms.TextBox()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.lblChkSis = New System.Windows.Forms.Label()
        Me.lblChkSop = New System.Windows.Forms.Label()
        Me.lblCopia = New System.Windows.Forms.Label()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.chkPdf = New System.Windows.Forms.CheckBox()
        Me.chkCtoAse = New System.Windows.Forms.CheckBox()
        Me.chkPolAct = New System.Windows.Forms.CheckBox()
        Me.chkCancel = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tbaPrincipal = New System.Windows.Forms.ToolBar()
        Me.btbaSep1 = New System.Windows.Forms.ToolBarButton()
        Me.btbaSep2 = New System.Windows.Forms.ToolBarButton()
        Me.Limpiar = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.Calculadora = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.Save = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.Informacion = New System.Windows.Forms.ToolBarButton()
        Me.imlToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.sbaPrincipal = New System.Windows.Forms.StatusBar()
        Me.sbpNumeroEmpresa = New System.Windows.Forms.StatusBarPanel()
        Me.sbpNombreEmpresa = New System.Windows.Forms.StatusBarPanel()
        Me.sbpNumeroUsuario = New System.Windows.Forms.StatusBarPanel()
        Me.sbpNombreUsuario = New System.Windows.Forms.StatusBarPanel()
        Me.Version = New System.Windows.Forms.StatusBarPanel()
        Me.Conexion = New System.Windows.Forms.StatusBarPanel()
        Me.sbpServidorAutorizado = New System.Windows.Forms.StatusBarPanel()
        Me.sbpLicenciaPc = New System.Windows.Forms.StatusBarPanel()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.PicLogoF = New System.Windows.Forms.PictureBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblSaldoVencido = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ErrorProv = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.CveSis = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.DesSis = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Cve = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Nombre = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Comercial = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Ciudad = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Gpo = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Zon = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        CType(Me.grdSis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Version, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReportes, Me.mnuMantenimiento, Me.mnuAcercaDe})
        '
        'mnuReportes
        '
        Me.mnuReportes.Index = 0
        Me.mnuReportes.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem14, Me.mnuRepHojAse, Me.MenuItem21, Me.MenuItem1, Me.MenuItem8})
        Me.mnuReportes.Text = "&Reportes"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 0
        Me.MenuItem14.Text = "-"
        '
        'mnuRepHojAse
        '
        Me.mnuRepHojAse.Index = 1
        Me.mnuRepHojAse.Text = "&Hojas de asesoría telefónica"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 2
        Me.MenuItem21.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.mnuRepAnaAse, Me.mnuRepAnaSis})
        Me.MenuItem1.Text = "&Análisis de asesoria"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRepAnaCli, Me.mnuRepAnaCom})
        Me.MenuItem4.Text = "Por &cliente"
        '
        'mnuRepAnaCli
        '
        Me.mnuRepAnaCli.Index = 0
        Me.mnuRepAnaCli.Text = "Nombre &Fiscal"
        '
        'mnuRepAnaCom
        '
        Me.mnuRepAnaCom.Index = 1
        Me.mnuRepAnaCom.Text = "Nombre &comercial"
        '
        'mnuRepAnaAse
        '
        Me.mnuRepAnaAse.Index = 1
        Me.mnuRepAnaAse.Text = "Por &asesor"
        '
        'mnuRepAnaSis
        '
        Me.mnuRepAnaSis.Index = 2
        Me.mnuRepAnaSis.Text = "Por &sistema"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "-"
        '
        'mnuMantenimiento
        '
        Me.mnuMantenimiento.Index = 1
        Me.mnuMantenimiento.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.mnuPrm, Me.MenuItem2, Me.mnuConSeg, Me.mnuBorSeg, Me.MenuItem7})
        Me.mnuMantenimiento.Text = "&Mantenimiento"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "-"
        '
        'mnuPrm
        '
        Me.mnuPrm.Index = 1
        Me.mnuPrm.Text = "&Parámetros"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'mnuConSeg
        '
        Me.mnuConSeg.Index = 3
        Me.mnuConSeg.Text = "Consultar &Seguridad"
        '
        'mnuBorSeg
        '
        Me.mnuBorSeg.Index = 4
        Me.mnuBorSeg.Text = "&Borrar Seguridad"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "-"
        '
        'mnuAcercaDe
        '
        Me.mnuAcercaDe.Index = 2
        Me.mnuAcercaDe.Text = "A&cerca De"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'lblNumAse
        '
        Me.lblNumAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumAse.Location = New System.Drawing.Point(74, 16)
        Me.lblNumAse.Name = "lblNumAse"
        Me.lblNumAse.Size = New System.Drawing.Size(40, 20)
        Me.lblNumAse.TabIndex = 0
        Me.lblNumAse.Text = "999"
        Me.lblNumAse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumAse, "Número de asesor Asesor")
        '
        'lblNomAse
        '
        Me.lblNomAse.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomAse.Location = New System.Drawing.Point(114, 16)
        Me.lblNomAse.Name = "lblNomAse"
        Me.lblNomAse.Size = New System.Drawing.Size(362, 20)
        Me.lblNomAse.TabIndex = 1
        Me.lblNomAse.Text = "CARLOS RUIZ"
        Me.lblNomAse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomAse, "Nombre del asesor")
        '
        'lblNomFis
        '
        Me.lblNomFis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomFis.Location = New System.Drawing.Point(114, 36)
        Me.lblNomFis.Name = "lblNomFis"
        Me.lblNomFis.Size = New System.Drawing.Size(362, 20)
        Me.lblNomFis.TabIndex = 35
        Me.lblNomFis.Text = "EMPRESA EJEMPLO"
        Me.lblNomFis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomFis, "Nombre Fiscal del cliente")
        '
        'lblNomCom
        '
        Me.lblNomCom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomCom.Location = New System.Drawing.Point(114, 56)
        Me.lblNomCom.Name = "lblNomCom"
        Me.lblNomCom.Size = New System.Drawing.Size(362, 20)
        Me.lblNomCom.TabIndex = 36
        Me.lblNomCom.Text = "EJEMPLO & CIA"
        Me.lblNomCom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomCom, "Nombre Comercial del cliente")
        '
        'lblNomSis
        '
        Me.lblNomSis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomSis.Location = New System.Drawing.Point(114, 76)
        Me.lblNomSis.Name = "lblNomSis"
        Me.lblNomSis.Size = New System.Drawing.Size(362, 20)
        Me.lblNomSis.TabIndex = 39
        Me.lblNomSis.Text = "INVENTARIOS"
        Me.lblNomSis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblNomSis, "Descripción del sistema")
        '
        'lblNumCli
        '
        Me.lblNumCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumCli.Location = New System.Drawing.Point(74, 36)
        Me.lblNumCli.Name = "lblNumCli"
        Me.lblNumCli.Size = New System.Drawing.Size(40, 20)
        Me.lblNumCli.TabIndex = 40
        Me.lblNumCli.Text = "99999"
        Me.lblNumCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumCli, "Número de cliente")
        '
        'lblNumSis
        '
        Me.lblNumSis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumSis.Location = New System.Drawing.Point(74, 76)
        Me.lblNumSis.Name = "lblNumSis"
        Me.lblNumSis.Size = New System.Drawing.Size(40, 20)
        Me.lblNumSis.TabIndex = 41
        Me.lblNumSis.Text = "999"
        Me.lblNumSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblNumSis, "Número de Sistema")
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 20)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Asesor"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label10, "Número de asesor")
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(6, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 20)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Cliente"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label11, "Doble Clic para insertar cliente 09999 Ejemplo")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Sistema"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "Número de Sistema")
        '
        'txtDesAse
        '
        Me.txtDesAse.Location = New System.Drawing.Point(114, 116)
        Me.txtDesAse.Multiline = True
        Me.txtDesAse.Name = "txtDesAse"
        Me.txtDesAse.Size = New System.Drawing.Size(362, 59)
        Me.txtDesAse.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtDesAse, "Descripción de la Asesoría Telefónica")
        '
        'txtHorAse
        '
        Me.txtHorAse.Location = New System.Drawing.Point(6, 29)
        Me.txtHorAse.MaxLength = 80
        Me.txtHorAse.Name = "txtHorAse"
        Me.txtHorAse.Size = New System.Drawing.Size(88, 20)
        Me.txtHorAse.TabIndex = 3
        Me.txtHorAse.Text = "12:30:15"
        Me.txtHorAse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtHorAse, "Hora de inicio de Asesoría")
        '
        'txtTieAse
        '
        Me.txtTieAse.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTieAse.Location = New System.Drawing.Point(6, 8)
        Me.txtTieAse.MaxLength = 80
        Me.txtTieAse.Name = "txtTieAse"
        Me.txtTieAse.Size = New System.Drawing.Size(162, 40)
        Me.txtTieAse.TabIndex = 4
        Me.txtTieAse.Text = "12:30:15:7"
        Me.txtTieAse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTieAse, "Tiempo de Asesoría")
        '
        'chkMod
        '
        Me.chkMod.AutoSize = True
        Me.chkMod.Location = New System.Drawing.Point(120, 245)
        Me.chkMod.Name = "chkMod"
        Me.chkMod.Size = New System.Drawing.Size(15, 14)
        Me.chkMod.TabIndex = 130
        Me.ToolTip1.SetToolTip(Me.chkMod, "Permitir Modificar")
        Me.chkMod.UseVisualStyleBackColor = True
        '
        'txtNomSol
        '
        Me.txtNomSol.Location = New System.Drawing.Point(114, 96)
        Me.txtNomSol.MaxLength = 60
        Me.txtNomSol.Name = "txtNomSol"
        Me.txtNomSol.Size = New System.Drawing.Size(362, 20)
        Me.txtNomSol.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtNomSol, "Persona que solicita la asesoría")
        '
        'dtpFecAse
        '
        Me.dtpFecAse.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecAse.Location = New System.Drawing.Point(6, 9)
        Me.dtpFecAse.Name = "dtpFecAse"
        Me.dtpFecAse.Size = New System.Drawing.Size(88, 20)
        Me.dtpFecAse.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dtpFecAse, "Fecha de Asesoría")
        '
        'btnIniciar
        '
        Me.btnIniciar.Location = New System.Drawing.Point(118, 54)
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(50, 24)
        Me.btnIniciar.TabIndex = 135
        Me.btnIniciar.Text = "Iniciar"
        Me.ToolTip1.SetToolTip(Me.btnIniciar, "Iniciar / Continuar cronómetro")
        Me.btnIniciar.UseVisualStyleBackColor = True
        '
        'btnPausa
        '
        Me.btnPausa.Location = New System.Drawing.Point(62, 54)
        Me.btnPausa.Name = "btnPausa"
        Me.btnPausa.Size = New System.Drawing.Size(50, 24)
        Me.btnPausa.TabIndex = 134
        Me.btnPausa.Text = "Pausa"
        Me.ToolTip1.SetToolTip(Me.btnPausa, "Detener cronómetro")
        Me.btnPausa.UseVisualStyleBackColor = True
        '
        'btnCero
        '
        Me.btnCero.Location = New System.Drawing.Point(6, 54)
        Me.btnCero.Name = "btnCero"
        Me.btnCero.Size = New System.Drawing.Size(50, 24)
        Me.btnCero.TabIndex = 133
        Me.btnCero.Text = "Cero"
        Me.ToolTip1.SetToolTip(Me.btnCero, "Poner en cero el cronómetro")
        Me.btnCero.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(6, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Solicitante"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label1, "Persona que solicita la asesoría")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(6, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 20)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Descripción"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label2, "Descripción de la asesoría")
        '
        'grdSis
        '
        Me.grdSis.CaptionBackColor = System.Drawing.Color.Orange
        Me.grdSis.CaptionForeColor = System.Drawing.Color.White
        Me.grdSis.CaptionText = "SISTEMAS"
        Me.grdSis.DataMember = ""
        Me.grdSis.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSis.Location = New System.Drawing.Point(114, 271)
        Me.grdSis.Name = "grdSis"
        Me.grdSis.ReadOnly = True
        Me.grdSis.Size = New System.Drawing.Size(362, 232)
        Me.grdSis.TabIndex = 51
        Me.grdSis.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        Me.ToolTip1.SetToolTip(Me.grdSis, "Doble Clic para insertar Sistema")
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.grdSis
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.CveSis, Me.DesSis})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "tabSis"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'grdCli
        '
        Me.grdCli.CaptionBackColor = System.Drawing.Color.Blue
        Me.grdCli.CaptionForeColor = System.Drawing.Color.White
        Me.grdCli.CaptionText = "CLIENTES"
        Me.grdCli.DataMember = ""
        Me.grdCli.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCli.Location = New System.Drawing.Point(481, 16)
        Me.grdCli.Name = "grdCli"
        Me.grdCli.ReadOnly = True
        Me.grdCli.Size = New System.Drawing.Size(489, 487)
        Me.grdCli.TabIndex = 50
        Me.grdCli.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.grdCli, "Doble Clic para insertar cliente")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdCli
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Cve, Me.Nombre, Me.Comercial, Me.Ciudad, Me.Gpo, Me.Zon})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "tabCli"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'lblSis
        '
        Me.lblSis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSis.Location = New System.Drawing.Point(6, 10)
        Me.lblSis.Name = "lblSis"
        Me.lblSis.Size = New System.Drawing.Size(42, 20)
        Me.lblSis.TabIndex = 0
        Me.lblSis.Text = "99999"
        Me.lblSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblSis, "Número de registros")
        '
        'txtSis
        '
        Me.txtSis.Location = New System.Drawing.Point(47, 10)
        Me.txtSis.MaxLength = 60
        Me.txtSis.Name = "txtSis"
        Me.txtSis.Size = New System.Drawing.Size(181, 20)
        Me.txtSis.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSis, "Búsqueda por aproximación")
        '
        'txtCli
        '
        Me.txtCli.Location = New System.Drawing.Point(47, 10)
        Me.txtCli.MaxLength = 60
        Me.txtCli.Name = "txtCli"
        Me.txtCli.Size = New System.Drawing.Size(154, 20)
        Me.txtCli.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCli, "Búsqueda por aproximación")
        '
        'lblCli
        '
        Me.lblCli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCli.Location = New System.Drawing.Point(6, 10)
        Me.lblCli.Name = "lblCli"
        Me.lblCli.Size = New System.Drawing.Size(42, 20)
        Me.lblCli.TabIndex = 0
        Me.lblCli.Text = "99999"
        Me.lblCli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblCli, "Número de registros")
        '
        'chkNomCom
        '
        Me.chkNomCom.AutoSize = True
        Me.chkNomCom.Location = New System.Drawing.Point(210, 14)
        Me.chkNomCom.Name = "chkNomCom"
        Me.chkNomCom.Size = New System.Drawing.Size(15, 14)
        Me.chkNomCom.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.chkNomCom, "Filtrar por nombre comercial")
        Me.chkNomCom.UseVisualStyleBackColor = True
        '
        'chkSis
        '
        Me.chkSis.Location = New System.Drawing.Point(5, 35)
        Me.chkSis.Name = "chkSis"
        Me.chkSis.Size = New System.Drawing.Size(16, 16)
        Me.chkSis.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.chkSis, "Póliza de sistemas")
        '
        'lblPerSis
        '
        Me.lblPerSis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPerSis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerSis.Location = New System.Drawing.Point(73, 35)
        Me.lblPerSis.Name = "lblPerSis"
        Me.lblPerSis.Size = New System.Drawing.Size(24, 16)
        Me.lblPerSis.TabIndex = 69
        Me.lblPerSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPerSis, "Período")
        '
        'chkSop
        '
        Me.chkSop.Location = New System.Drawing.Point(5, 51)
        Me.chkSop.Name = "chkSop"
        Me.chkSop.Size = New System.Drawing.Size(16, 16)
        Me.chkSop.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.chkSop, "Póliza de soporte")
        '
        'lblPerSop
        '
        Me.lblPerSop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPerSop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerSop.Location = New System.Drawing.Point(73, 51)
        Me.lblPerSop.Name = "lblPerSop"
        Me.lblPerSop.Size = New System.Drawing.Size(24, 16)
        Me.lblPerSop.TabIndex = 87
        Me.lblPerSop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPerSop, "Período")
        '
        'txtCtoAse
        '
        Me.txtCtoAse.Location = New System.Drawing.Point(23, 136)
        Me.txtCtoAse.MaxLength = 10
        Me.txtCtoAse.Name = "txtCtoAse"
        Me.txtCtoAse.Size = New System.Drawing.Size(74, 20)
        Me.txtCtoAse.TabIndex = 88
        Me.txtCtoAse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtCtoAse, "Importe a facturar")
        '
        'lblFolio
        '
        Me.lblFolio.BackColor = System.Drawing.SystemColors.Control
        Me.lblFolio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblFolio.Location = New System.Drawing.Point(6, 243)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(95, 20)
        Me.lblFolio.TabIndex = 137
        Me.lblFolio.Text = "400000001"
        Me.lblFolio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblFolio, "Folio de asesoria telefónica")
        '
        'lblChkSis
        '
        Me.lblChkSis.AutoSize = True
        Me.lblChkSis.Location = New System.Drawing.Point(20, 36)
        Me.lblChkSis.Name = "lblChkSis"
        Me.lblChkSis.Size = New System.Drawing.Size(49, 13)
        Me.lblChkSis.TabIndex = 92
        Me.lblChkSis.Text = "Sistemas"
        Me.lblChkSis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblChkSis, "Póliza de Sistemas")
        '
        'lblChkSop
        '
        Me.lblChkSop.AutoSize = True
        Me.lblChkSop.Location = New System.Drawing.Point(20, 52)
        Me.lblChkSop.Name = "lblChkSop"
        Me.lblChkSop.Size = New System.Drawing.Size(44, 13)
        Me.lblChkSop.TabIndex = 93
        Me.lblChkSop.Text = "Soporte"
        Me.lblChkSop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblChkSop, "Póliza de Soporte")
        '
        'lblCopia
        '
        Me.lblCopia.AutoSize = True
        Me.lblCopia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCopia.ForeColor = System.Drawing.Color.Black
        Me.lblCopia.Location = New System.Drawing.Point(28, 524)
        Me.lblCopia.Name = "lblCopia"
        Me.lblCopia.Size = New System.Drawing.Size(36, 15)
        Me.lblCopia.TabIndex = 139
        Me.lblCopia.Text = "Copia"
        Me.lblCopia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblCopia, "Copia de Correo electrónico activado. ")
        Me.lblCopia.Visible = False
        '
        'lblMail
        '
        Me.lblMail.AutoSize = True
        Me.lblMail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMail.ForeColor = System.Drawing.Color.Black
        Me.lblMail.Location = New System.Drawing.Point(28, 508)
        Me.lblMail.Name = "lblMail"
        Me.lblMail.Size = New System.Drawing.Size(28, 15)
        Me.lblMail.TabIndex = 138
        Me.lblMail.Text = "Mail"
        Me.lblMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblMail, "Correo electrónico activado. ")
        Me.lblMail.Visible = False
        '
        'chkPdf
        '
        Me.chkPdf.AutoSize = True
        Me.chkPdf.Location = New System.Drawing.Point(11, 525)
        Me.chkPdf.Name = "chkPdf"
        Me.chkPdf.Size = New System.Drawing.Size(15, 14)
        Me.chkPdf.TabIndex = 140
        Me.ToolTip1.SetToolTip(Me.chkPdf, "Enviar correo electrónico")
        Me.chkPdf.UseVisualStyleBackColor = True
        '
        'chkCtoAse
        '
        Me.chkCtoAse.AutoSize = True
        Me.chkCtoAse.Location = New System.Drawing.Point(7, 139)
        Me.chkCtoAse.Name = "chkCtoAse"
        Me.chkCtoAse.Size = New System.Drawing.Size(15, 14)
        Me.chkCtoAse.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me.chkCtoAse, "Asignar el costo indicado")
        Me.chkCtoAse.UseVisualStyleBackColor = True
        '
        'chkPolAct
        '
        Me.chkPolAct.Location = New System.Drawing.Point(5, 67)
        Me.chkPolAct.Name = "chkPolAct"
        Me.chkPolAct.Size = New System.Drawing.Size(92, 16)
        Me.chkPolAct.TabIndex = 95
        Me.chkPolAct.Text = "Actualización"
        Me.ToolTip1.SetToolTip(Me.chkPolAct, "Póliza de actualización")
        '
        'chkCancel
        '
        Me.chkCancel.ForeColor = System.Drawing.Color.Red
        Me.chkCancel.Location = New System.Drawing.Point(14, 57)
        Me.chkCancel.Name = "chkCancel"
        Me.chkCancel.Size = New System.Drawing.Size(83, 16)
        Me.chkCancel.TabIndex = 144
        Me.chkCancel.Text = "Cancelada"
        Me.ToolTip1.SetToolTip(Me.chkCancel, "Hoja de servicio cancelada")
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'tbaPrincipal
        '
        Me.tbaPrincipal.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btbaSep1, Me.btbaSep2, Me.Limpiar, Me.ToolBarButton2, Me.Calculadora, Me.ToolBarButton4, Me.Save, Me.ToolBarButton3, Me.ToolBarButton5, Me.ToolBarButton1, Me.Informacion})
        Me.tbaPrincipal.DropDownArrows = True
        Me.tbaPrincipal.ImageList = Me.imlToolBar
        Me.tbaPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tbaPrincipal.Name = "tbaPrincipal"
        Me.tbaPrincipal.ShowToolTips = True
        Me.tbaPrincipal.Size = New System.Drawing.Size(1000, 28)
        Me.tbaPrincipal.TabIndex = 22
        '
        'btbaSep1
        '
        Me.btbaSep1.Name = "btbaSep1"
        Me.btbaSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btbaSep2
        '
        Me.btbaSep2.Name = "btbaSep2"
        Me.btbaSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Limpiar
        '
        Me.Limpiar.ImageIndex = 15
        Me.Limpiar.Name = "Limpiar"
        Me.Limpiar.ToolTipText = "Iniciar"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Calculadora
        '
        Me.Calculadora.ImageIndex = 9
        Me.Calculadora.Name = "Calculadora"
        Me.Calculadora.ToolTipText = "Calculadora"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Save
        '
        Me.Save.ImageIndex = 16
        Me.Save.Name = "Save"
        Me.Save.ToolTipText = "Grabar e imprimir asesoría telefónica"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 17
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.ToolTipText = "Imprimir hoja de asesoria telefónica"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Informacion
        '
        Me.Informacion.ImageIndex = 5
        Me.Informacion.Name = "Informacion"
        Me.Informacion.ToolTipText = "Infomación del sistema"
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
        Me.imlToolBar.Images.SetKeyName(15, "REFRESH.ICO")
        Me.imlToolBar.Images.SetKeyName(16, "SAVE.BMP")
        Me.imlToolBar.Images.SetKeyName(17, "pdf_review.gif")
        '
        'sbaPrincipal
        '
        Me.sbaPrincipal.Location = New System.Drawing.Point(0, 643)
        Me.sbaPrincipal.Name = "sbaPrincipal"
        Me.sbaPrincipal.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpNumeroEmpresa, Me.sbpNombreEmpresa, Me.sbpNumeroUsuario, Me.sbpNombreUsuario, Me.Version, Me.Conexion, Me.sbpServidorAutorizado, Me.sbpLicenciaPc})
        Me.sbaPrincipal.ShowPanels = True
        Me.sbaPrincipal.Size = New System.Drawing.Size(1000, 22)
        Me.sbaPrincipal.SizingGrip = False
        Me.sbaPrincipal.TabIndex = 23
        '
        'sbpNumeroEmpresa
        '
        Me.sbpNumeroEmpresa.Icon = CType(resources.GetObject("sbpNumeroEmpresa.Icon"), System.Drawing.Icon)
        Me.sbpNumeroEmpresa.Name = "sbpNumeroEmpresa"
        Me.sbpNumeroEmpresa.ToolTipText = "Número de licencia autorizada"
        Me.sbpNumeroEmpresa.Width = 65
        '
        'sbpNombreEmpresa
        '
        Me.sbpNombreEmpresa.Name = "sbpNombreEmpresa"
        Me.sbpNombreEmpresa.ToolTipText = "Nombre de empresa autorizada"
        Me.sbpNombreEmpresa.Width = 250
        '
        'sbpNumeroUsuario
        '
        Me.sbpNumeroUsuario.Icon = CType(resources.GetObject("sbpNumeroUsuario.Icon"), System.Drawing.Icon)
        Me.sbpNumeroUsuario.Name = "sbpNumeroUsuario"
        Me.sbpNumeroUsuario.ToolTipText = "Número de usuario"
        Me.sbpNumeroUsuario.Width = 55
        '
        'sbpNombreUsuario
        '
        Me.sbpNombreUsuario.Name = "sbpNombreUsuario"
        Me.sbpNombreUsuario.ToolTipText = "Nombre de usuario"
        Me.sbpNombreUsuario.Width = 250
        '
        'Version
        '
        Me.Version.Name = "Version"
        Me.Version.ToolTipText = "Versión"
        Me.Version.Width = 75
        '
        'Conexion
        '
        Me.Conexion.Icon = CType(resources.GetObject("Conexion.Icon"), System.Drawing.Icon)
        Me.Conexion.Name = "Conexion"
        Me.Conexion.ToolTipText = "Conexión"
        Me.Conexion.Width = 70
        '
        'sbpServidorAutorizado
        '
        Me.sbpServidorAutorizado.Icon = CType(resources.GetObject("sbpServidorAutorizado.Icon"), System.Drawing.Icon)
        Me.sbpServidorAutorizado.Name = "sbpServidorAutorizado"
        Me.sbpServidorAutorizado.ToolTipText = "Servidor Autorizado"
        Me.sbpServidorAutorizado.Width = 183
        '
        'sbpLicenciaPc
        '
        Me.sbpLicenciaPc.Name = "sbpLicenciaPc"
        Me.sbpLicenciaPc.ToolTipText = "Licencia Pc autorizada"
        Me.sbpLicenciaPc.Width = 45
        '
        'PicLogo
        '
        Me.PicLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(30, 573)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(96, 88)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicLogo.TabIndex = 25
        Me.PicLogo.TabStop = False
        '
        'PicLogoF
        '
        Me.PicLogoF.Image = CType(resources.GetObject("PicLogoF.Image"), System.Drawing.Image)
        Me.PicLogoF.Location = New System.Drawing.Point(133, 587)
        Me.PicLogoF.Name = "PicLogoF"
        Me.PicLogoF.Size = New System.Drawing.Size(80, 24)
        Me.PicLogoF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogoF.TabIndex = 26
        Me.PicLogoF.TabStop = False
        Me.PicLogoF.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(336, 585)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(308, 34)
        Me.PictureBox2.TabIndex = 122
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCancel)
        Me.GroupBox1.Controls.Add(Me.lblSaldoVencido)
        Me.GroupBox1.Controls.Add(Me.chkPdf)
        Me.GroupBox1.Controls.Add(Me.lblCopia)
        Me.GroupBox1.Controls.Add(Me.lblMail)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.chkMod)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNomSol)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtDesAse)
        Me.GroupBox1.Controls.Add(Me.grdSis)
        Me.GroupBox1.Controls.Add(Me.grdCli)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblNumSis)
        Me.GroupBox1.Controls.Add(Me.lblNumCli)
        Me.GroupBox1.Controls.Add(Me.lblNomSis)
        Me.GroupBox1.Controls.Add(Me.lblNomCom)
        Me.GroupBox1.Controls.Add(Me.lblNomFis)
        Me.GroupBox1.Controls.Add(Me.lblNomAse)
        Me.GroupBox1.Controls.Add(Me.lblNumAse)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(976, 545)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblSaldoVencido
        '
        Me.lblSaldoVencido.BackColor = System.Drawing.Color.White
        Me.lblSaldoVencido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoVencido.ForeColor = System.Drawing.Color.Red
        Me.lblSaldoVencido.Location = New System.Drawing.Point(367, 36)
        Me.lblSaldoVencido.Name = "lblSaldoVencido"
        Me.lblSaldoVencido.Size = New System.Drawing.Size(108, 20)
        Me.lblSaldoVencido.TabIndex = 141
        Me.lblSaldoVencido.Text = "SALDO VENCIDO"
        Me.lblSaldoVencido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSaldoVencido.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkPolAct)
        Me.GroupBox6.Controls.Add(Me.chkCtoAse)
        Me.GroupBox6.Controls.Add(Me.lblChkSop)
        Me.GroupBox6.Controls.Add(Me.lblChkSis)
        Me.GroupBox6.Controls.Add(Me.lblMsg)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.txtCtoAse)
        Me.GroupBox6.Controls.Add(Me.lblPerSop)
        Me.GroupBox6.Controls.Add(Me.chkSop)
        Me.GroupBox6.Controls.Add(Me.lblPerSis)
        Me.GroupBox6.Controls.Add(Me.chkSis)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 266)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(103, 160)
        Me.GroupBox6.TabIndex = 136
        Me.GroupBox6.TabStop = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(5, 84)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(92, 30)
        Me.lblMsg.TabIndex = 91
        Me.lblMsg.Text = "SIN POLIZA"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(5, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 14)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Costo asesoria"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 14)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Póliza"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(18, 432)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(79, 69)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 135
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(398, 190)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(42, 41)
        Me.PictureBox3.TabIndex = 134
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 139)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(95, 104)
        Me.PictureBox1.TabIndex = 133
        Me.PictureBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkNomCom)
        Me.GroupBox5.Controls.Add(Me.txtCli)
        Me.GroupBox5.Controls.Add(Me.lblCli)
        Me.GroupBox5.Location = New System.Drawing.Point(736, 503)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(234, 36)
        Me.GroupBox5.TabIndex = 124
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtHorAse)
        Me.GroupBox3.Controls.Add(Me.dtpFecAse)
        Me.GroupBox3.Location = New System.Drawing.Point(114, 181)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(101, 55)
        Me.GroupBox3.TabIndex = 132
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtSis)
        Me.GroupBox4.Controls.Add(Me.lblSis)
        Me.GroupBox4.Location = New System.Drawing.Point(242, 503)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(234, 36)
        Me.GroupBox4.TabIndex = 123
        Me.GroupBox4.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnIniciar)
        Me.GroupBox2.Controls.Add(Me.btnPausa)
        Me.GroupBox2.Controls.Add(Me.btnCero)
        Me.GroupBox2.Controls.Add(Me.txtTieAse)
        Me.GroupBox2.Location = New System.Drawing.Point(221, 181)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(171, 84)
        Me.GroupBox2.TabIndex = 131
        Me.GroupBox2.TabStop = False
        '
        'ErrorProv
        '
        Me.ErrorProv.ContainerControl = Me
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'CveSis
        '
        Me.CveSis.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CveSis.Format = ""
        Me.CveSis.FormatInfo = Nothing
        Me.CveSis.HeaderText = "Cve"
        Me.CveSis.MappingName = "aCve"
        Me.CveSis.NullText = ""
        Me.CveSis.ReadOnly = True
        Me.CveSis.Width = 30
        '
        'DesSis
        '
        Me.DesSis.Format = ""
        Me.DesSis.FormatInfo = Nothing
        Me.DesSis.HeaderText = "    Descripción del Sistema"
        Me.DesSis.MappingName = "aDes"
        Me.DesSis.NullText = ""
        Me.DesSis.ReadOnly = True
        Me.DesSis.Width = 276
        '
        'Cve
        '
        Me.Cve.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Cve.Format = ""
        Me.Cve.FormatInfo = Nothing
        Me.Cve.HeaderText = "Cve"
        Me.Cve.MappingName = "aCve"
        Me.Cve.NullText = ""
        Me.Cve.ReadOnly = True
        Me.Cve.Width = 40
        '
        'Nombre
        '
        Me.Nombre.Format = ""
        Me.Nombre.FormatInfo = Nothing
        Me.Nombre.HeaderText = "        Nombre Fiscal"
        Me.Nombre.MappingName = "aNom"
        Me.Nombre.NullText = ""
        Me.Nombre.ReadOnly = True
        Me.Nombre.Width = 335
        '
        'Comercial
        '
        Me.Comercial.Format = ""
        Me.Comercial.FormatInfo = Nothing
        Me.Comercial.HeaderText = "       Nombre Comercial"
        Me.Comercial.MappingName = "aNomCom"
        Me.Comercial.NullText = ""
        Me.Comercial.ReadOnly = True
        Me.Comercial.Width = 300
        '
        'Ciudad
        '
        Me.Ciudad.Format = ""
        Me.Ciudad.FormatInfo = Nothing
        Me.Ciudad.HeaderText = "        Ciudad"
        Me.Ciudad.MappingName = "aNoc"
        Me.Ciudad.NullText = ""
        Me.Ciudad.ReadOnly = True
        Me.Ciudad.Width = 150
        '
        'Gpo
        '
        Me.Gpo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Gpo.Format = ""
        Me.Gpo.FormatInfo = Nothing
        Me.Gpo.HeaderText = "Gpo"
        Me.Gpo.MappingName = "aGpo"
        Me.Gpo.NullText = ""
        Me.Gpo.ReadOnly = True
        Me.Gpo.Width = 30
        '
        'Zon
        '
        Me.Zon.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Zon.Format = ""
        Me.Zon.FormatInfo = Nothing
        Me.Zon.HeaderText = "Zon"
        Me.Zon.MappingName = "aZon"
        Me.Zon.NullText = ""
        Me.Zon.ReadOnly = True
        Me.Zon.Width = 30
        '
        'frmTel_MenuPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 665)
        Me.Controls.Add(Me.tbaPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PicLogoF)
        Me.Controls.Add(Me.sbaPrincipal)
        Me.Controls.Add(Me.PicLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTel_MenuPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Asesoria Telefónica  -  Menú Principal"
        CType(Me.grdSis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreEmpresa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNumeroUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpNombreUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Version, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Conexion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpServidorAutorizado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpLicenciaPc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLogoF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ErrorProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
