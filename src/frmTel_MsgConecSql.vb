''' <summary>
''' A form with no code of its own beyond inheriting Form.
''' </summary>
Public Class frmTel_MsgConecSql
    Inherits System.Windows.Forms.Form

End Class
