Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

End Class
