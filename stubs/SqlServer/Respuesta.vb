' The tokens of a TDS answer (little endian unless said), written into one buffer.
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>A result column as SQL Server types it for SqlClient.</summary>
Class Columna
    Public Nombre As String
    Public Tipo As Byte          ' &HE7 nvarchar, &H26 intn, &H6A decimaln, &H6D fltn, &H6F datetimn, &H68 bitn
    Public Largo As Integer      ' bytes (&HFFFF: nvarchar(max))
    Public Precision As Byte
    Public Escala As Byte
End Class

Module Columnas

    ''' <summary>The SQL Server type of each column of the current MariaDB result.</summary>
    Function Describir(rdr As MySqlConnector.MySqlDataReader) As List(Of Columna)
        Dim lst As New List(Of Columna)
        For Each c In rdr.GetColumnSchema()
            Dim col As New Columna With {.Nombre = c.ColumnName}
            Dim t As Type = c.DataType
            If t Is GetType(Short) OrElse t Is GetType(SByte) Then
                col.Tipo = &H26 : col.Largo = 2
            ElseIf t Is GetType(Integer) OrElse t Is GetType(UShort) OrElse t Is GetType(Byte) Then
                col.Tipo = &H26 : col.Largo = If(t Is GetType(Byte), 1, 4)
            ElseIf t Is GetType(Long) OrElse t Is GetType(UInteger) OrElse t Is GetType(ULong) Then
                col.Tipo = &H26 : col.Largo = 8
            ElseIf t Is GetType(Decimal) Then
                col.Tipo = &H6A : col.Largo = 17
                col.Precision = CByte(Math.Min(38, Math.Max(1, If(c.NumericPrecision, 18))))
                col.Escala = CByte(Math.Min(col.Precision, If(c.NumericScale, 0)))
            ElseIf t Is GetType(Double) OrElse t Is GetType(Single) Then
                col.Tipo = &H6D : col.Largo = 8
            ElseIf t Is GetType(Date) OrElse t Is GetType(DateOnly) Then
                ' MariaDB DATE values read as DateOnly also go out as datetime at midnight, where
                ' SQL Server would type a date column as date.
                col.Tipo = &H6F : col.Largo = 8
            ElseIf t Is GetType(Boolean) Then
                col.Tipo = &H68 : col.Largo = 1
            Else
                ' Columns of any other type go out as nvarchar, where SQL Server would send types
                ' such as time or varbinary in their own formats.
                col.Tipo = &HE7
                col.Largo = If(If(c.ColumnSize, 0) > 4000, &HFFFF, 8000)
            End If
            lst.Add(col)
        Next
        Return lst
    End Function

End Module

Class Respuesta
    ''' <summary>SQL_Latin1_General_CP1_CI_AS, the collation of every character column.</summary>
    Public Shared ReadOnly COLACION As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly ms As New MemoryStream

    Function ToArray() As Byte()
        Return ms.ToArray()
    End Function

    Sub B(v As Byte)
        ms.WriteByte(v)
    End Sub
    Sub Bytes(v As Byte())
        ms.Write(v, 0, v.Length)
    End Sub
    Sub U16(v As UShort)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub BVarchar(s As String)
        B(CByte(s.Length)) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVarchar(s As String)
        U16(CUShort(s.Length)) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub EnvChange(bytTipo As Byte, strNuevo As String, strAnterior As String)
        B(&HE3) : U16(CUShort(3 + 2 * (strNuevo.Length + strAnterior.Length))) : B(bytTipo)
        BVarchar(strNuevo) : BVarchar(strAnterior)
    End Sub

    Sub Done(intEstado As Integer, intComando As Integer, lngFilas As Long)
        B(&HFD) : U16(CUShort(intEstado)) : U16(CUShort(intComando)) : I64(lngFilas)
    End Sub

    Sub [Error](intNumero As Integer, bytClase As Byte, strMensaje As String)
        ' The server name is fixed, the state and line number below are always 1 and the procedure
        ' name is always empty, where SQL Server sends its instance name, the error's own state
        ' and the line of the batch that failed.
        Dim strServidor As String = "SqlServer"
        B(&HAA) : U16(CUShort(4 + 1 + 1 + 2 + strMensaje.Length * 2 + 1 + strServidor.Length * 2 + 1 + 4))
        I32(intNumero) : B(1) : B(bytClase)
        UsVarchar(strMensaje) : BVarchar(strServidor) : B(0) : I32(1)
    End Sub

    Sub Metadatos(lst As List(Of Columna))
        B(&H81) : U16(CUShort(lst.Count))
        For Each c In lst
            ' Every column is described with user type 0 and as nullable whatever the MariaDB
            ' column allows, where SQL Server reports each column's own nullability.
            I32(0) : U16(&H9)          ' user type; nullable, read/write
            B(c.Tipo)
            Select Case c.Tipo
                Case &HE7 : U16(CUShort(c.Largo)) : Bytes(COLACION)
                Case &H6A : B(17) : B(c.Precision) : B(c.Escala)
                Case Else : B(CByte(c.Largo))
            End Select
            BVarchar(c.Nombre)
        Next
    End Sub

    ''' <summary>One value of a ROW in the column's type; NULL as that type writes it.</summary>
    Sub Valor(c As Columna, v As Object)
        Dim bolNulo As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.Tipo
            Case &HE7
                If c.Largo = &HFFFF Then
                    If bolNulo Then I64(-1) : Exit Sub
                    Dim bs As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    I64(bs.Length)
                    If bs.Length > 0 Then I32(bs.Length) : Bytes(bs)
                    I32(0)
                Else
                    If bolNulo Then U16(&HFFFF) : Exit Sub
                    Dim bs As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    U16(CUShort(bs.Length)) : Bytes(bs)
                End If
            Case Else
                If bolNulo Then B(0) : Exit Sub
                B(CByte(c.Largo))
                Select Case c.Tipo
                    Case &H26
                        Dim lng As Long = Convert.ToInt64(v)
                        Bytes(BitConverter.GetBytes(lng).Take(c.Largo).ToArray())
                    Case &H68 : B(If(Convert.ToBoolean(v), CByte(1), CByte(0)))
                    Case &H6D : Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
                    Case &H6F
                        Dim f As Date = If(TypeOf v Is DateOnly, CType(v, DateOnly).ToDateTime(TimeOnly.MinValue), CDate(v))
                        I32(CInt((f.Date - New Date(1900, 1, 1)).TotalDays))
                        I32(CInt(Math.Round(f.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case &H6A : Bytes(Decimal16(CDec(v), c.Escala))
                End Select
        End Select
    End Sub

    ''' <summary>Sign byte and 16-byte magnitude of the value at the column's scale.</summary>
    Private Shared Function Decimal16(d As Decimal, bytEscala As Byte) As Byte()
        Dim bits As Integer() = Decimal.GetBits(d)
        Dim intEscala As Integer = (bits(3) >> 16) And &HFF
        Dim mag As BigInteger = (New BigInteger(CUInt(bits(2))) << 64) Or (New BigInteger(CUInt(bits(1))) << 32) Or New BigInteger(CUInt(bits(0)))
        If intEscala < bytEscala Then
            mag *= BigInteger.Pow(10, bytEscala - intEscala)
        Else
            mag /= BigInteger.Pow(10, intEscala - bytEscala)
        End If
        Dim res(16) As Byte
        res(0) = If(bits(3) < 0, CByte(0), CByte(1))
        Dim bs As Byte() = mag.ToByteArray()
        Buffer.BlockCopy(bs, 0, res, 1, Math.Min(16, bs.Length))
        Return res
    End Function

End Class
