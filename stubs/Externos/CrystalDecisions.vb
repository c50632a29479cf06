' Stand-in for the Crystal Reports renderer (CrystalDecisions), with only what
' frmTel_ImpReportes calls: a report is its parameter values and its rows as lines of text,
' shown in the viewer and exported as a minimal PDF.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Private ReadOnly colParametros As New List(Of KeyValuePair(Of String, String))
        Private davDatos As DataView

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            colParametros.RemoveAll(Function(p) p.Key = name)
            colParametros.Add(New KeyValuePair(Of String, String)(name, Texto(val)))
        End Sub

        ''' <summary>Takes a DataView (its filter and sort are kept) or a DataTable.</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            If TypeOf dataSource Is DataTable Then
                davDatos = CType(dataSource, DataTable).DefaultView
            Else
                ' Anything that is not a DataTable is cast to DataView, so a DataSet or a list
                ' fails here with InvalidCastException, where Crystal Reports' SetDataSource also
                ' takes a DataSet or an IEnumerable.
                davDatos = CType(dataSource, DataView)
            End If
        End Sub

        ''' <summary>The report as lines: parameters, then a heading and one line per row.</summary>
        Public Function Lineas() As List(Of String)
            Dim lst As New List(Of String)
            For Each p In colParametros
                lst.Add(p.Key & ": " & p.Value)
            Next
            If davDatos IsNot Nothing Then
                Dim lstCol As New List(Of String)
                For Each col As DataColumn In davDatos.Table.Columns
                    lstCol.Add(col.ColumnName)
                Next
                lst.Add("")
                lst.Add(String.Join(" | ", lstCol))
                For Each drv As DataRowView In davDatos
                    lstCol.Clear()
                    For Each col As DataColumn In davDatos.Table.Columns
                        lstCol.Add(Texto(drv(col.ColumnName)))
                    Next
                    lst.Add(String.Join(" | ", lstCol))
                Next
            End If
            Return lst
        End Function

        Private Shared Function Texto(ByVal val As Object) As String
            If val Is Nothing OrElse IsDBNull(val) Then Return ""
            If TypeOf val Is Date Then Return CDate(val).ToShortDateString
            If TypeOf val Is Decimal Then Return Format(val, "#,##0.00")
            Return val.ToString.Trim
        End Function

        ''' <summary>Writes the lines as a PDF of Courier text, 66 lines a page.</summary>
        Public Sub ExportToDisk(ByVal formatType As CrystalDecisions.Shared.ExportFormatType, ByVal fileName As String)
            ' formatType is ignored: the file is always this text-only PDF with no report layout,
            ' where Crystal Reports writes the designed report in the format asked for.
            Dim lst As List(Of String) = Lineas()
            Dim intPaginas As Integer = Math.Max(1, (lst.Count + 65) \ 66)
            Dim lat As Encoding = Encoding.GetEncoding("iso-8859-1")
            Dim ms As New MemoryStream
            Dim lstPos As New List(Of Long)
            Dim Escribe = Sub(s As String)
                              Dim b As Byte() = lat.GetBytes(s)
                              ms.Write(b, 0, b.Length)
                          End Sub
            Dim Objeto = Sub(s As String)
                             lstPos.Add(ms.Position)
                             Escribe(lstPos.Count & " 0 obj" & vbLf & s & vbLf & "endobj" & vbLf)
                         End Sub
            Escribe("%PDF-1.4" & vbLf)
            Objeto("<< /Type /Catalog /Pages 2 0 R >>")
            Dim sbKids As New StringBuilder
            For i As Integer = 0 To intPaginas - 1
                sbKids.Append(4 + 2 * i & " 0 R ")
            Next
            Objeto("<< /Type /Pages /Kids [" & sbKids.ToString & "] /Count " & intPaginas & " >>")
            Objeto("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For i As Integer = 0 To intPaginas - 1
                Dim sb As New StringBuilder("BT /F1 9 Tf 11 TL 36 756 Td" & vbLf)
                For Each strLinea As String In lst.GetRange(66 * i, Math.Min(66, lst.Count - 66 * i))
                    strLinea = strLinea.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
                    sb.Append("(" & strLinea & ") Tj T*" & vbLf)
                Next
                sb.Append("ET")
                Objeto("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 3 0 R >> >> /Contents " & 5 + 2 * i & " 0 R >>")
                Objeto("<< /Length " & lat.GetByteCount(sb.ToString) & " >>" & vbLf & "stream" & vbLf & sb.ToString & vbLf & "endstream")
            Next
            Dim lngXref As Long = ms.Position
            Escribe("xref" & vbLf & "0 " & lstPos.Count + 1 & vbLf & "0000000000 65535 f " & vbLf)
            For Each lngPos As Long In lstPos
                Escribe(lngPos.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            Escribe("trailer" & vbLf & "<< /Size " & lstPos.Count + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lngXref & vbLf & "%%EOF" & vbLf)
            File.WriteAllBytes(fileName, ms.ToArray)
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>Shows the report's lines as read-only text.</summary>
    Public Class CrystalReportViewer
        Inherits TextBox

        Private objReporte As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
            Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return objReporte
            End Get
            Set(ByVal value As Object)
                objReporte = value
                ' Only a ReportDocument works here, where Crystal Reports' viewer also takes the
                ' path of a report file as its ReportSource.
                Text = String.Join(vbCrLf, CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument).Lineas())
            End Set
        End Property
    End Class

End Namespace
