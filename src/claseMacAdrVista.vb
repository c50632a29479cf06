Option Strict Off
Option Explicit On

Imports System.Net.NetworkInformation

''' <summary>
''' Como claseMacAdr, para Windows Vista en adelante: llena modLicMacAdr(1..10) desde las
''' interfaces de red de la pc.
''' </summary>
Public Class claseMacAdrVista

    Public Sub Licencia_MacAdrVista()
        Dim intI As Integer = 0
        For intJ As Integer = 1 To 10
            modLicMacAdr(intJ) = ""
        Next
        Try
            For Each nicAdaptador As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim strDireccion As String = nicAdaptador.GetPhysicalAddress().ToString
                If intI < 10 And nicAdaptador.NetworkInterfaceType <> NetworkInterfaceType.Loopback And strDireccion <> "" Then
                    intI = intI + 1
                    modLicMacAdr(intI) = claseMacAdr.Licencia_Direccion(strDireccion)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
