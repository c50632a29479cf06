Option Strict Off
Option Explicit On

''' <summary>
''' Columna de texto de sólo lectura para los grids: sus celdas nunca abren el editor, así el
''' renglón completo queda seleccionado con un click.
''' </summary>
Public Class DataGridTextBoxColumnNoActiveCell
    Inherits DataGridTextBoxColumn

    Public Sub New()
        MyBase.New()
        Me.ReadOnly = True
    End Sub

    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
        ' No se activa la celda.
    End Sub

End Class
