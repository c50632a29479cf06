Option Strict Off
Option Explicit On

''' <summary>Licencias del servidor.</summary>
Public Class claseLicsServidor

End Class
