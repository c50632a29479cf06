Option Strict Off
Option Explicit On

Imports System.Management

''' <summary>
''' Llena modLicMacAdr(1..10) con la licencia de cada adaptador de red de la pc (WMI): los seis
''' últimos dígitos hexadecimales de su dirección física.
''' </summary>
Public Class claseMacAdr

    Public Sub Licencia_MacAdr()
        Dim intI As Integer = 0
        For intJ As Integer = 1 To 10
            modLicMacAdr(intJ) = ""
        Next
        Try
            Dim mcAdaptadores As New ManagementClass("Win32_NetworkAdapterConfiguration")
            For Each moAdaptador As ManagementObject In mcAdaptadores.GetInstances()
                If intI < 10 AndAlso CBool(moAdaptador("IPEnabled")) Then
                    intI = intI + 1
                    modLicMacAdr(intI) = Licencia_Direccion(moAdaptador("MacAddress").ToString)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>"00:1A:2B:3C:4D:5E" da "3C4D5E".</summary>
    Public Shared Function Licencia_Direccion(ByVal strDireccion As String) As String
        strDireccion = strDireccion.Replace(":", "").Replace("-", "").Trim.ToUpper
        Return Right(strDireccion, 6)
    End Function

End Class
