' The values of RPC parameters (sp_executesql) as SqlClient writes them: TYPE_INFO, then the value.
Imports System.Numerics
Imports System.Text

Module Parametros

    Function Leer(d As Byte(), ByRef p As Integer) As Object
        Dim bytTipo As Byte = d(p) : p += 1
        Select Case bytTipo
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24           ' intn, bitn, fltn, datetimn, moneyn, guid
                p += 1
                Dim n As Integer = d(p) : p += 1
                If n = 0 Then Return DBNull.Value
                Dim v As Object = Fijo(bytTipo, d, p, n)
                p += n
                Return v
            Case &H6A, &H6C                                     ' decimaln, numericn
                p += 1
                Dim bytEscala As Byte = d(p + 1) : p += 2
                Dim n As Integer = d(p) : p += 1
                If n = 0 Then Return DBNull.Value
                Dim mag As New BigInteger(d.Skip(p + 1).Take(n - 1).Concat({CByte(0)}).ToArray())
                Dim dec As Decimal = CDec(mag) / CDec(Math.Pow(10, bytEscala))
                If d(p) = 0 Then dec = -dec
                p += n
                Return dec
            Case &H28                                           ' daten
                Dim n As Integer = d(p) : p += 1
                If n = 0 Then Return DBNull.Value
                Dim intDias As Integer = d(p) Or (d(p + 1) << 8) Or (d(p + 2) << 16)
                p += 3
                Return New Date(1, 1, 1).AddDays(intDias)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD            ' (n)varchar, (n)char, varbinary, binary
                Dim intMax As Integer = BitConverter.ToUInt16(d, p) : p += 2
                Dim bolTexto As Boolean = bytTipo <> &HA5 AndAlso bytTipo <> &HAD
                If bolTexto Then p += 5
                Dim bs As Byte()
                If intMax = &HFFFF Then
                    Dim lngTotal As Long = BitConverter.ToInt64(d, p) : p += 8
                    If lngTotal = -1 Then Return DBNull.Value
                    Dim ms As New IO.MemoryStream
                    Do
                        Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
                        If n = 0 Then Exit Do
                        ms.Write(d, p, n) : p += n
                    Loop
                    bs = ms.ToArray()
                Else
                    Dim n As Integer = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    bs = d.Skip(p).Take(n).ToArray() : p += n
                End If
                If Not bolTexto Then Return bs
                ' The collation bytes skipped above are not used: varchar and char are always
                ' decoded as Latin-1, where SQL Server decodes them by the code page of their
                ' collation.
                Return If(bytTipo = &HE7 OrElse bytTipo = &HEF, Encoding.Unicode.GetString(bs), Encoding.Latin1.GetString(bs))
            Case &H63, &H23                                     ' ntext, text
                p += 4 + 5
                Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
                If n = -1 Then Return DBNull.Value
                Dim s As String = If(bytTipo = &H63, Encoding.Unicode.GetString(d, p, n), Encoding.Latin1.GetString(d, p, n))
                p += n
                Return s
            Case &H30, &H32, &H34, &H38, &H7F, &H3E, &H3B, &H3D  ' fixed-length types
                Dim n As Integer = Choose(Array.IndexOf(New Byte() {&H30, &H32, &H34, &H38, &H7F, &H3E, &H3B, &H3D}, bytTipo) + 1, 1, 1, 2, 4, 8, 8, 4, 8)
                Dim v As Object = Fijo(If(bytTipo = &H32, CByte(&H68), If(bytTipo = &H3E OrElse bytTipo = &H3B, CByte(&H6D), If(bytTipo = &H3D, CByte(&H6F), CByte(&H26)))), d, p, n)
                p += n
                Return v
        End Select
        ' Any type code not listed above ends here, so parameters of types SQL Server accepts,
        ' such as time, datetime2, datetimeoffset or xml, throw instead of being read.
        Throw New NotSupportedException("Tipo de parámetro TDS " & bytTipo.ToString("X2"))
    End Function

    Private Function Fijo(bytTipo As Byte, d As Byte(), p As Integer, n As Integer) As Object
        Select Case bytTipo
            Case &H26
                Select Case n
                    Case 1 : Return CShort(d(p))
                    Case 2 : Return BitConverter.ToInt16(d, p)
                    Case 4 : Return BitConverter.ToInt32(d, p)
                    Case Else : Return BitConverter.ToInt64(d, p)
                End Select
            Case &H68 : Return d(p) <> 0
            Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, p)), BitConverter.ToDouble(d, p))
            Case &H6F
                If n = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, p)).AddMinutes(BitConverter.ToUInt16(d, p + 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, p)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, p + 4) / 0.3))
            Case &H6E
                If n = 4 Then Return CDec(BitConverter.ToInt32(d, p)) / 10000D
                Return CDec((CLng(BitConverter.ToInt32(d, p)) << 32) Or BitConverter.ToUInt32(d, p + 4)) / 10000D
            Case Else : Return New Guid(d.Skip(p).Take(16).ToArray())
        End Select
    End Function

End Module
