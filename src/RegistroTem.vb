Option Strict Off
Option Explicit On

''' <summary>Registro temporal de licencia.</summary>
Public Class RegistroTem

End Class
