''' <summary>
''' A Form subclass whose body declares no members of its own.
''' </summary>
Public Class frmTel_AnoOperacion
    Inherits System.Windows.Forms.Form

End Class
