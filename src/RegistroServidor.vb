Option Strict Off
Option Explicit On

''' <summary>Registro del servidor de licencias.</summary>
Public Class RegistroServidor

End Class
