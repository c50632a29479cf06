' One client connection of the SQL Server stand-in: the TDS 7.x messages that SqlClient sends
' (PRELOGIN, LOGIN7, SQL batch, RPC sp_executesql, attention) and its answers (COLMETADATA, ROW,
' DONE, ERROR), each statement run on the session's own MariaDB connection.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

Class Sesion

    Private Const TAM_PAQUETE As Integer = 4096

    Private ReadOnly cliente As TcpClient
    Private ReadOnly flujo As NetworkStream
    Private cnn As MySqlConnection
    Private lngVersionTds As UInteger

    Sub New(cli As TcpClient)
        cliente = cli
        flujo = cli.GetStream()
    End Sub

    Sub Atender()
        Try
            Dim bytTipo As Byte, bytDatos As Byte() = Nothing
            While LeerMensaje(bytTipo, bytDatos)
                Select Case bytTipo
                    Case &H12 : Prelogin()
                    Case &H10 : If Not Login(bytDatos) Then Exit While
                    Case &H1 : Lote(bytDatos)
                    Case &H3 : Rpc(bytDatos)
                    ' An attention only gets a DONE with the attention bit set. Each request here
                    ' runs to its end before the next message is read, so nothing is ever
                    ' cancelled, unlike SQL Server, where an attention cancels the running
                    ' request.
                    Case &H6
                        Dim r As New Respuesta
                        r.Done(&H20, 0, 0)
                        Enviar(r)
                    Case Else
                        Dim r As New Respuesta
                        r.Done(0, 0, 0)
                        Enviar(r)
                End Select
            End While
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            If cnn IsNot Nothing Then cnn.Dispose()
            cliente.Close()
        End Try
    End Sub

#Region "Paquetes"

    ''' <summary>Reads the packets of one message up to the one marked end of message.</summary>
    Private Function LeerMensaje(ByRef bytTipo As Byte, ByRef bytDatos As Byte()) As Boolean
        Dim ms As New MemoryStream
        Dim encabezado(7) As Byte
        Do
            If Not LeerExacto(encabezado, 8) Then Return False
            bytTipo = encabezado(0)
            Dim intLargo As Integer = encabezado(2) * 256 + encabezado(3) - 8
            Dim cuerpo(intLargo - 1) As Byte
            If Not LeerExacto(cuerpo, intLargo) Then Return False
            ms.Write(cuerpo, 0, intLargo)
            If (encabezado(1) And 1) = 1 Then Exit Do
        Loop
        bytDatos = ms.ToArray()
        Return True
    End Function

    Private Function LeerExacto(buf As Byte(), intCuenta As Integer) As Boolean
        Dim intLeidos As Integer = 0
        While intLeidos < intCuenta
            Dim n As Integer = flujo.Read(buf, intLeidos, intCuenta - intLeidos)
            If n = 0 Then Return False
            intLeidos += n
        End While
        Return True
    End Function

    ''' <summary>Sends a tabular result (type 4) cut into packets.</summary>
    Private Sub Enviar(r As Respuesta)
        Dim bytDatos As Byte() = r.ToArray()
        Dim intPos As Integer = 0, bytId As Byte = 1
        Do
            Dim intCuenta As Integer = Math.Min(TAM_PAQUETE - 8, bytDatos.Length - intPos)
            Dim bolUltimo As Boolean = intPos + intCuenta >= bytDatos.Length
            Dim paquete(intCuenta + 7) As Byte
            paquete(0) = 4
            paquete(1) = If(bolUltimo, CByte(1), CByte(0))
            paquete(2) = CByte((intCuenta + 8) >> 8)
            paquete(3) = CByte((intCuenta + 8) And &HFF)
            paquete(6) = bytId
            Buffer.BlockCopy(bytDatos, intPos, paquete, 8, intCuenta)
            flujo.Write(paquete, 0, paquete.Length)
            intPos += intCuenta
            bytId = CByte((bytId + 1) And &HFF)
            If bolUltimo Then Exit Do
        Loop
    End Sub

#End Region

#Region "Inicio de sesión"

    Private Sub Prelogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS; then their data.
        Dim opciones As Byte()() = {New Byte() {15, 0, 7, 208, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim r As New Respuesta
        Dim intPos As Integer = opciones.Length * 5 + 1
        For i As Integer = 0 To opciones.Length - 1
            r.B(CByte(i)) : r.B(CByte(intPos >> 8)) : r.B(CByte(intPos And &HFF))
            r.B(0) : r.B(CByte(opciones(i).Length))
            intPos += opciones(i).Length
        Next
        r.B(&HFF)
        For Each o In opciones : r.Bytes(o) : Next
        Enviar(r)
    End Sub

    Private Function Login(d As Byte()) As Boolean
        lngVersionTds = BitConverter.ToUInt32(d, 4)
        Dim Campo = Function(intOffset As Integer) As String
                        Dim ib As Integer = BitConverter.ToUInt16(d, intOffset)
                        Dim cch As Integer = BitConverter.ToUInt16(d, intOffset + 2)
                        Return Encoding.Unicode.GetString(d, ib, cch * 2)
                    End Function
        Dim strUsuario As String = Campo(40)
        Dim intIbPsw As Integer = BitConverter.ToUInt16(d, 44)
        Dim psw(BitConverter.ToUInt16(d, 46) * 2 - 1) As Byte
        For i As Integer = 0 To psw.Length - 1
            Dim b As Integer = d(intIbPsw + i) Xor &HA5
            psw(i) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        Dim strPassword As String = Encoding.Unicode.GetString(psw)
        Dim strBase As String = Campo(68)

        Dim r As New Respuesta
        Try
            cnn = New MySqlConnection(Programa.CadenaMySql(strUsuario, strPassword, strBase))
            cnn.Open()
            Programa.ModoSesion(cnn)
        Catch ex As MySqlException
            If ex.Number = 1049 Then
                r.Error(4060, 11, "Cannot open database """ & strBase & """ requested by the login. The login failed.")
            End If
            r.Error(18456, 14, "Login failed for user '" & strUsuario & "'.")
            r.Done(2, 0, 0)
            Enviar(r)
            Return False
        End Try

        r.EnvChange(1, If(strBase = "", "master", strBase), "master")
        r.B(&HE3) : r.U16(8) : r.B(7) : r.B(5) : r.Bytes(Respuesta.COLACION) : r.B(0)
        ' The packet size is always reported as 4096, whatever LOGIN7 asked for, whereas SQL
        ' Server grants the size the client requested.
        r.EnvChange(4, CStr(TAM_PAQUETE), CStr(TAM_PAQUETE))
        ' LOGINACK: the client's TDS version in network order, then the server's name and version.
        Dim nombre As String = "Microsoft SQL Server"
        r.B(&HAD) : r.U16(CUShort(1 + 4 + 1 + nombre.Length * 2 + 4)) : r.B(1)
        r.B(CByte(lngVersionTds >> 24)) : r.B(CByte((lngVersionTds >> 16) And &HFF)) : r.B(CByte((lngVersionTds >> 8) And &HFF)) : r.B(CByte(lngVersionTds And &HFF))
        r.BVarchar(nombre)
        r.B(15) : r.B(0) : r.B(7) : r.B(208)
        r.Done(0, 0, 0)
        Enviar(r)
        Return True
    End Function

#End Region

#Region "Lotes y RPC"

    ''' <summary>Skips ALL_HEADERS (TDS 7.2 on) and returns where the request starts.</summary>
    Private Function SaltarEncabezados(d As Byte()) As Integer
        If lngVersionTds >= &H72000000UI AndAlso d.Length >= 4 Then
            Return CInt(BitConverter.ToUInt32(d, 0))
        End If
        Return 0
    End Function

    Private Sub Lote(d As Byte())
        Dim intInicio As Integer = SaltarEncabezados(d)
        Dim strSql As String = Encoding.Unicode.GetString(d, intInicio, d.Length - intInicio)
        Ejecutar(New MySqlCommand(Traductor.Traducir(strSql)))
    End Sub

    Private Sub Rpc(d As Byte())
        Dim intPos As Integer = SaltarEncabezados(d)
        Dim intLargoNombre As Integer = BitConverter.ToUInt16(d, intPos) : intPos += 2
        Dim strProc As String
        If intLargoNombre = &HFFFF Then
            strProc = If(BitConverter.ToUInt16(d, intPos) = 10, "sp_executesql", "")
            intPos += 2
        Else
            strProc = Encoding.Unicode.GetString(d, intPos, intLargoNombre * 2)
            intPos += intLargoNombre * 2
        End If
        intPos += 2
        Dim lstParametros As New List(Of KeyValuePair(Of String, Object))
        While intPos < d.Length AndAlso d(intPos) <> &H80 AndAlso d(intPos) <> &HFF
            Dim intNombre As Integer = d(intPos) : intPos += 1
            Dim strNombre As String = Encoding.Unicode.GetString(d, intPos, intNombre * 2)
            intPos += intNombre * 2 + 1
            lstParametros.Add(New KeyValuePair(Of String, Object)(strNombre, Parametros.Leer(d, intPos)))
        End While

        ' Only sp_executesql is run. Any other procedure gets error 2812, even one that exists in
        ' MariaDB, where SQL Server would run it. Its second parameter, the declaration, is
        ' skipped, and the values bind by the names the client sent.
        If strProc.ToLowerInvariant <> "sp_executesql" OrElse lstParametros.Count = 0 Then
            Dim r As New Respuesta
            r.Error(2812, 16, "Could not find stored procedure '" & strProc & "'.")
            r.Done(2, 0, 0)
            Enviar(r)
            Exit Sub
        End If
        Dim cmd As New MySqlCommand(Traductor.Traducir(CStr(lstParametros(0).Value)))
        For i As Integer = 2 To lstParametros.Count - 1
            cmd.Parameters.AddWithValue(lstParametros(i).Key, lstParametros(i).Value)
        Next
        Ejecutar(cmd)
    End Sub

    ''' <summary>Runs a statement on MariaDB and answers with its results, or with its error.</summary>
    Private Sub Ejecutar(cmd As MySqlCommand)
        Dim r As New Respuesta
        cmd.Connection = cnn
        Try
            Using rdr As MySqlDataReader = cmd.ExecuteReader()
                Dim bolResultado As Boolean = False
                Do
                    If rdr.FieldCount > 0 Then
                        bolResultado = True
                        Dim lstColumnas = Columnas.Describir(rdr)
                        r.Metadatos(lstColumnas)
                        Dim lngFilas As Long = 0
                        While rdr.Read()
                            r.B(&HD1)
                            For i As Integer = 0 To lstColumnas.Count - 1
                                r.Valor(lstColumnas(i), rdr.GetValue(i))
                            Next
                            lngFilas += 1
                        End While
                        Dim bolMas As Boolean = rdr.NextResult()
                        r.Done(If(bolMas, &H11, &H10), &HC1, lngFilas)
                        If Not bolMas Then Exit Do
                    ElseIf Not rdr.NextResult() Then
                        Exit Do
                    End If
                Loop
                If Not bolResultado Then
                    r.Done(&H10, 0, Math.Max(rdr.RecordsAffected, 0))
                End If
            End Using
        Catch ex As MySqlException
            ' Every MariaDB failure comes back as error 50000, severity 16, with MariaDB's text,
            ' not the number and message SQL Server would give for the same fault.
            r.Error(50000, 16, ex.Message)
            r.Done(2, 0, 0)
        End Try
        Enviar(r)
    End Sub

#End Region

End Class
