Option Strict Off
Option Explicit On

''' <summary>Importe con letra.</summary>
Public Class claseImporteAtexto

End Class
