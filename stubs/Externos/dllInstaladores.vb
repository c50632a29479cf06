' Stand-ins for the outside installer and licence-server libraries dllActualizaSsDat,
' dllActualizaSsKey and dllInstServSierra: they install nothing and authorise nothing.

Namespace dllActualizaSsDat

    Public Class claActSsDat
        ''' <summary>Would install or update ss.dat; installs nothing.</summary>
        Public Sub Instalar_SsDat()
        End Sub
    End Class

End Namespace

Namespace dllActualizaSsKey

    Public Class claActSsKey
        ''' <summary>Would ask the licence server to authorise the key; authorises nothing.</summary>
        Public Sub AutSsKey(ByVal strKey As String, ByVal strAccBD As String, ByVal strLicencia As String, ByVal strServidor As String)
        End Sub
    End Class

End Namespace

Namespace dllInstServSierra

    Public Class claInstServSierra
        ''' <summary>Would install the Sierra service; installs nothing.</summary>
        Public Sub Instalar_ServicioSierra()
        End Sub
    End Class

End Namespace
