Option Strict Off
Option Explicit On

''' <summary>Registro de la licencia.</summary>
Public Class RegistroLicencia

End Class
