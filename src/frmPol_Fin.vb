''' <summary>
''' Se muestra con ShowDialog y se cierra sola al cumplirse el Timer1, que arranca al mostrarse.
''' </summary>
Public Class frmPol_Fin

    Private Sub frmPol_Fin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Close()
    End Sub

End Class
