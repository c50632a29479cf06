''' <summary>
''' Nombre del programa, su versión y la empresa.
''' </summary>
Public Class frmTel_AcercaDe

    Private Sub frmTel_AcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblSistema.Text = "Sistema Asesoría Telefónica"
        lblVersion.Text = "Versión " & My.Application.Info.Version.ToString
        lblEmpresa.Text = My.Application.Info.CompanyName
    End Sub

End Class
