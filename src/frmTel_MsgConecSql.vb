Public Class frmTel_MsgConecSql

End Class
