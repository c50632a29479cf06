Option Strict Off
Option Explicit On

''' <summary>Registro de seguridad (se registra con Registra_seguridad del módulo).</summary>
Public Class claseRegistraSeguridad

End Class
