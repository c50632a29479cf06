<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTel_ConsultarSeguridad
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dtpFechaIni = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpFechaFin = New System.Windows.Forms.DateTimePicker()
        Me.lblReg = New System.Windows.Forms.Label()
        Me.grdSeg = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.Tfecha = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Tusuario = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Tnombre = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Tsistema = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Ttipo = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.Tactividad = New SymeRix.DataGridTextBoxColumnNoActiveCell()
        Me.GroupBox7.SuspendLayout()
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.dtpFechaIni)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.dtpFechaFin)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(380, 48)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Periodo"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 20)
        Me.Label14.Text = "Del"
        '
        'dtpFechaIni
        '
        Me.dtpFechaIni.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaIni.Location = New System.Drawing.Point(50, 18)
        Me.dtpFechaIni.Name = "dtpFechaIni"
        Me.dtpFechaIni.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaIni.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(190, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 20)
        Me.Label17.Text = "al"
        '
        'dtpFechaFin
        '
        Me.dtpFechaFin.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFechaFin.Location = New System.Drawing.Point(232, 18)
        Me.dtpFechaFin.Name = "dtpFechaFin"
        Me.dtpFechaFin.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaFin.TabIndex = 2
        '
        'lblReg
        '
        Me.lblReg.Location = New System.Drawing.Point(400, 24)
        Me.lblReg.Name = "lblReg"
        Me.lblReg.Size = New System.Drawing.Size(80, 20)
        Me.lblReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grdSeg
        '
        Me.grdSeg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSeg.CaptionText = "BITACORA DE SEGURIDAD"
        Me.grdSeg.DataMember = ""
        Me.grdSeg.Location = New System.Drawing.Point(8, 60)
        Me.grdSeg.Name = "grdSeg"
        Me.grdSeg.ReadOnly = True
        Me.grdSeg.Size = New System.Drawing.Size(864, 480)
        Me.grdSeg.TabIndex = 3
        Me.grdSeg.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.grdSeg
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Tfecha, Me.Tusuario, Me.Tnombre, Me.Tsistema, Me.Ttipo, Me.Tactividad})
        Me.DataGridTableStyle1.MappingName = "tblSeg"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'Tfecha
        '
        Me.Tfecha.HeaderText = "Fecha"
        Me.Tfecha.MappingName = "aFecha"
        Me.Tfecha.Width = 120
        '
        'Tusuario
        '
        Me.Tusuario.HeaderText = "Usuario"
        Me.Tusuario.MappingName = "aClaveUsuario"
        Me.Tusuario.Width = 60
        '
        'Tnombre
        '
        Me.Tnombre.HeaderText = "Nombre"
        Me.Tnombre.MappingName = "aNombreUsuario"
        Me.Tnombre.Width = 150
        '
        'Tsistema
        '
        Me.Tsistema.HeaderText = "Sistema"
        Me.Tsistema.MappingName = "aSistema"
        Me.Tsistema.Width = 50
        '
        'Ttipo
        '
        Me.Ttipo.HeaderText = "Tipo"
        Me.Ttipo.MappingName = "aTipo"
        Me.Ttipo.Width = 40
        '
        'Tactividad
        '
        Me.Tactividad.HeaderText = "Actividad"
        Me.Tactividad.MappingName = "aActividad"
        Me.Tactividad.Width = 400
        '
        'frmTel_ConsultarSeguridad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 548)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.lblReg)
        Me.Controls.Add(Me.grdSeg)
        Me.Name = "frmTel_ConsultarSeguridad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema Asesoria Telefónica - Consultar seguridad"
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.grdSeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaIni As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReg As System.Windows.Forms.Label
    Friend WithEvents grdSeg As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Tfecha As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tusuario As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tnombre As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tsistema As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ttipo As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Tactividad As SymeRix.DataGridTextBoxColumnNoActiveCell
End Class
