<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTel_ManPrm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHorSis = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHorSop = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDiasSalVen = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtImpSalVen = New System.Windows.Forms.TextBox()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Costo por hora, sistemas"
        '
        'txtHorSis
        '
        Me.txtHorSis.Location = New System.Drawing.Point(190, 12)
        Me.txtHorSis.Name = "txtHorSis"
        Me.txtHorSis.Size = New System.Drawing.Size(90, 20)
        Me.txtHorSis.TabIndex = 1
        Me.txtHorSis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Costo por hora, soporte"
        '
        'txtHorSop
        '
        Me.txtHorSop.Location = New System.Drawing.Point(190, 40)
        Me.txtHorSop.Name = "txtHorSop"
        Me.txtHorSop.Size = New System.Drawing.Size(90, 20)
        Me.txtHorSop.TabIndex = 3
        Me.txtHorSop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Días de saldo vencido"
        '
        'txtDiasSalVen
        '
        Me.txtDiasSalVen.Location = New System.Drawing.Point(190, 68)
        Me.txtDiasSalVen.Name = "txtDiasSalVen"
        Me.txtDiasSalVen.Size = New System.Drawing.Size(90, 20)
        Me.txtDiasSalVen.TabIndex = 5
        Me.txtDiasSalVen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Importe de saldo vencido"
        '
        'txtImpSalVen
        '
        Me.txtImpSalVen.Location = New System.Drawing.Point(190, 96)
        Me.txtImpSalVen.Name = "txtImpSalVen"
        Me.txtImpSalVen.Size = New System.Drawing.Size(90, 20)
        Me.txtImpSalVen.TabIndex = 7
        Me.txtImpSalVen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGrabar
        '
        Me.btnGrabar.Location = New System.Drawing.Point(205, 124)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(75, 24)
        Me.btnGrabar.TabIndex = 8
        Me.btnGrabar.Text = "Grabar"
        '
        'frmTel_ManPrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 160)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHorSis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHorSop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDiasSalVen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtImpSalVen)
        Me.Controls.Add(Me.btnGrabar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTel_ManPrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parámetros"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHorSis As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHorSop As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDiasSalVen As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtImpSalVen As System.Windows.Forms.TextBox
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
End Class
