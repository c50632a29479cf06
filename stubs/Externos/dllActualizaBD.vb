' Stand-in for the outside libraries dllActualizaBDOpe and dllActualizaBDPol, which check the
' version of the databases. Here they only check that each database they are given opens.
Imports System.Data.SqlClient

Namespace dllActualizaBDOpe

    Public Class claActBDOpe
        ''' <summary>True when one of the databases cannot be opened.</summary>
        Public Function AutVerOpe(ByVal cnnCnt As String, ByVal cnnOpe As String) As Boolean
            Return Not AbreBD.Abre(cnnCnt, cnnOpe)
        End Function
    End Class

End Namespace

Namespace dllActualizaBDPol

    Public Class claActBDPol
        ''' <summary>True when one of the databases cannot be opened.</summary>
        Public Function AutVerPol(ByVal cnnCnt As String, ByVal cnnOpe As String, ByVal cnnPol As String) As Boolean
            Return Not AbreBD.Abre(cnnCnt, cnnOpe, cnnPol)
        End Function
    End Class

End Namespace

Friend Module AbreBD
    ''' <summary>Opens and closes each connection string; False at the first that fails.</summary>
    Function Abre(ByVal ParamArray strCnn() As String) As Boolean
        For Each strCadena As String In strCnn
            Try
                Using cnn As New SqlConnection(strCadena)
                    cnn.Open()
                End Using
            Catch ex As Exception
                Return False
            End Try
        Next
        Return True
    End Function
End Module
