Public Class frmTel_AnoOperacion

End Class
