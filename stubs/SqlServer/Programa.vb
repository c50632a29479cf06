' Stand-in for SQL Server. It listens for TDS (the protocol of SQL Server's clients) on
' 127.0.0.1 and hands every statement to MariaDB through MySqlConnector; every result comes from
' MariaDB. With -i it loads a T-SQL script in batches split on GO, as sqlcmd -i does.
'
'   SqlServer [--port 1433] [--mysql 127.0.0.1:3306]
'   SqlServer [--mysql 127.0.0.1:3306] -U sa -P password -i script.sql [-v Name=Value ...]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports MySqlConnector

Module Programa

    Public strMySqlServidor As String = "127.0.0.1"
    Public intMySqlPuerto As Integer = 3306

    Function Main(args As String()) As Integer
        Dim intPuerto As Integer = 1433
        Dim strScript As String = Nothing, strUsuario As String = "sa", strPassword As String = ""
        Dim dicVariables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--port" : i += 1 : intPuerto = CInt(args(i))
                Case "--mysql"
                    i += 1
                    Dim partes = args(i).Split(":"c)
                    strMySqlServidor = partes(0)
                    If partes.Length > 1 Then intMySqlPuerto = CInt(partes(1))
                Case "-i" : i += 1 : strScript = args(i)
                Case "-U" : i += 1 : strUsuario = args(i)
                Case "-P" : i += 1 : strPassword = args(i)
                Case "-v"
                    While i + 1 < args.Length AndAlso args(i + 1).Contains("=")
                        i += 1
                        Dim intIgual = args(i).IndexOf("="c)
                        dicVariables(args(i).Substring(0, intIgual)) = args(i).Substring(intIgual + 1)
                    End While
            End Select
            i += 1
        End While

        If strScript IsNot Nothing Then
            Return CargarScript(strScript, strUsuario, strPassword, dicVariables)
        End If

        Dim escucha As New TcpListener(IPAddress.Loopback, intPuerto)
        escucha.Start()
        Console.WriteLine("SqlServer: TDS en 127.0.0.1:" & intPuerto & ", MariaDB en " & strMySqlServidor & ":" & intMySqlPuerto)
        Do
            Dim cliente As TcpClient = escucha.AcceptTcpClient()
            Dim hilo As New Thread(Sub() Call New Sesion(cliente).Atender())
            hilo.IsBackground = True
            hilo.Start()
        Loop
    End Function

    ''' <summary>The MySqlConnector connection string for a login and an optional database.</summary>
    Function CadenaMySql(strUsuario As String, strPassword As String, strBase As String) As String
        Dim csb As New MySqlConnectionStringBuilder With {
            .Server = strMySqlServidor, .Port = CUInt(intMySqlPuerto), .UserID = strUsuario, .Password = strPassword,
            .AllowUserVariables = True, .NoBackslashEscapes = True, .Pooling = False}
        If strBase <> "" Then csb.Database = strBase
        Return csb.ConnectionString
    End Function

    ''' <summary>Sessions behave as SQL Server reads quotes and backslashes.</summary>
    Sub ModoSesion(cnn As MySqlConnection)
        Using cmd As New MySqlCommand("SET SESSION sql_mode = CONCAT(@@SESSION.sql_mode, ',ANSI_QUOTES,NO_BACKSLASH_ESCAPES')", cnn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Function CargarScript(strArchivo As String, strUsuario As String, strPassword As String, dicVariables As Dictionary(Of String, String)) As Integer
        Dim strTexto As String = File.ReadAllText(strArchivo)
        ' A $(Name) with no -v value throws KeyNotFoundException, and environment variables are
        ' not looked up, where sqlcmd also takes scripting variables from the environment and
        ' reports an undefined one itself.
        strTexto = Regex.Replace(strTexto, "\$\((\w+)\)", Function(m) dicVariables(m.Groups(1).Value))
        Using cnn As New MySqlConnection(CadenaMySql(strUsuario, strPassword, ""))
            cnn.Open()
            ModoSesion(cnn)
            ' Only a bare GO line splits batches, so sqlcmd's GO followed by a repeat count stays
            ' inside the batch text.
            For Each strLote As String In Regex.Split(strTexto, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If strLote.Trim = "" Then Continue For
                Try
                    Using cmd As New MySqlCommand(Traductor.Traducir(strLote), cnn)
                        cmd.ExecuteNonQuery()
                    End Using
                Catch ex As MySqlException
                    ' The first failing batch stops the load with exit code 1, whereas sqlcmd
                    ' without -b reports the error and goes on with the next batch.
                    Console.Error.WriteLine("SqlServer: " & ex.Message & vbLf & strLote)
                    Return 1
                End Try
            Next
        End Using
        Return 0
    End Function

End Module
