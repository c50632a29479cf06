Option Strict Off
Option Explicit On

''' <summary>
''' Obtiene la licencia de esta pc (mLicPc) de sus direcciones de red: la que coincide con la pc
''' autorizada (mLicAutPc) o, si ninguna, la primera.
''' </summary>
Public Class claseLeerLicMacAdr

    Private claMacAdrVista As New claseMacAdrVista

    Public Sub Leer_LicenciaMac()
        claMacAdrVista.Licencia_MacAdrVista()
        mLicPc = modLicMacAdr(1) & ""
        For intI As Integer = 1 To 10
            If modLicMacAdr(intI) <> "" And modLicMacAdr(intI) = mLicAutPc Then
                mLicPc = mLicAutPc
            End If
        Next
        If mLicPc = "" Then
            Beep()
            MessageBox.Show("No localizó la dirección de red de esta pc.", _
                "Licencia de pc", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
