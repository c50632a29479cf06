''' <summary>
''' Aviso sin bloqueo mientras se envía el correo: Show(mensaje) lo muestra, Hide lo oculta.
''' </summary>
Public Class frmTel_Enviando

    Public Overloads Sub Show(ByVal strMensaje As String)
        lblMensaje.Text = strMensaje
        MyBase.Show()
        Me.Refresh()
    End Sub

End Class
