Option Strict Off
Option Explicit On

''' <summary>Licencia temporal.</summary>
Public Class LicenciaTemporal

End Class
