' Stand-in for SAP Crystal Reports for .NET: what the export engine would write. The layout of a .rpt file can't be
' read here, so a report is written as its name, its parameters and the rows of the data it was given, in the asked
' format: PDF (text pages), Word (RTF, which Word opens) or Excel (XML Spreadsheet 2003, which Excel opens).

Namespace CrystalDecisions.CrystalReports.Engine

    Friend NotInheritable Class ReportWriter
        Private Sub New()
        End Sub

        Friend Shared Sub Write(format As ExportFormatType, fileName As String, title As String, tables As List(Of DataTable))
            Select Case format
                Case ExportFormatType.PortableDocFormat
                    File.WriteAllBytes(fileName, Pdf(ToLines(title, tables)))
                Case ExportFormatType.WordForWindows
                    File.WriteAllText(fileName, Rtf(ToLines(title, tables)), Encoding.ASCII)
                Case ExportFormatType.Excel
                    WriteSpreadsheet(fileName, title, tables)
                Case Else
                    Throw New NotSupportedException("Export format not supported: " & format.ToString())
            End Select
        End Sub

        ''' <summary>The report as lines of text: the title, then each table with its heading, columns and rows.</summary>
        Friend Shared Function ToLines(title As String, tables As List(Of DataTable)) As List(Of String)
            Dim lines As New List(Of String) From {title, String.Empty}
            For Each table As DataTable In tables
                lines.Add(table.TableName)
                lines.Add(String.Join(vbTab, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
                For Each row As DataRow In table.Rows
                    If row.RowState <> DataRowState.Deleted Then lines.Add(String.Join(vbTab, row.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
                If table.Rows.Count = 0 Then lines.Add("(no rows)")
                lines.Add(String.Empty)
            Next
            Return lines
        End Function

        Private Shared Function Pdf(lines As List(Of String)) As Byte()
            Const PerPage As Integer = 60
            Dim latin1 As Encoding = Encoding.GetEncoding(28591)
            Dim pages As New List(Of String)
            For first As Integer = 0 To Math.Max(lines.Count - 1, 0) Step PerPage
                Dim sb As New StringBuilder("BT /F1 9 Tf 11 TL 40 800 Td" & vbLf)
                For Each line As String In lines.Skip(first).Take(PerPage)
                    sb.Append("(" & line.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)").Replace(vbTab, "    ") & ") Tj T*" & vbLf)
                Next
                sb.Append("ET")
                pages.Add(sb.ToString())
            Next
            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content stream for each page.
            Dim objects As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", Nothing, "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"}
            Dim kids As New List(Of String)
            For Each content As String In pages
                Dim pageNo As Integer = objects.Count + 1
                kids.Add(pageNo & " 0 R")
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (pageNo + 1) & " 0 R >>")
                objects.Add("<< /Length " & latin1.GetByteCount(content) & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
            Next
            objects(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
            Using ms As New MemoryStream()
                Dim put = Sub(text As String)
                              Dim bytes As Byte() = latin1.GetBytes(text)
                              ms.Write(bytes, 0, bytes.Length)
                          End Sub
                put("%PDF-1.4" & vbLf)
                Dim offsets As New List(Of Long)
                For i As Integer = 0 To objects.Count - 1
                    offsets.Add(ms.Position)
                    put((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
                Next
                Dim xref As Long = ms.Position
                Dim sb As New StringBuilder("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each offset As Long In offsets
                    sb.Append(offset.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                sb.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                put(sb.ToString())
                Return ms.ToArray()
            End Using
        End Function

        Private Shared Function Rtf(lines As List(Of String)) As String
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs18" & vbCrLf)
            For Each line As String In lines
                For Each ch As Char In line
                    Select Case ch
                        Case "\"c, "{"c, "}"c : sb.Append("\" & ch)
                        Case ControlChars.Tab : sb.Append("\tab ")
                        Case Else
                            If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                    End Select
                Next
                sb.Append("\par" & vbCrLf)
            Next
            Return sb.Append("}").ToString()
        End Function

        Private Shared Sub WriteSpreadsheet(fileName As String, title As String, tables As List(Of DataTable))
            Const Ns As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Using w As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True})
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", Ns)
                w.WriteAttributeString("xmlns", "ss", Nothing, Ns)
                Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each table As DataTable In tables
                    Dim name As String = If(String.IsNullOrEmpty(table.TableName), "Sheet", table.TableName)
                    name = New String(name.Where(Function(c) "\/?*[]:".IndexOf(c) < 0).ToArray())
                    If name.Length > 31 Then name = name.Substring(0, 31)
                    Dim unique As String = name, n As Integer = 1
                    While Not used.Add(unique)
                        n += 1
                        unique = name & n
                    End While
                    w.WriteStartElement("Worksheet", Ns)
                    w.WriteAttributeString("Name", Ns, unique)
                    w.WriteStartElement("Table", Ns)
                    WriteRow(w, Ns, table.Columns.Cast(Of DataColumn)().Select(Function(c) CObj(c.ColumnName)))
                    For Each row As DataRow In table.Rows
                        If row.RowState <> DataRowState.Deleted Then WriteRow(w, Ns, row.ItemArray)
                    Next
                    w.WriteEndElement()
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub

        Private Shared Sub WriteRow(w As XmlWriter, ns As String, values As IEnumerable(Of Object))
            w.WriteStartElement("Row", ns)
            For Each value As Object In values
                w.WriteStartElement("Cell", ns)
                w.WriteStartElement("Data", ns)
                Dim isNumber As Boolean = TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Short OrElse
                    TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Byte
                w.WriteAttributeString("Type", ns, If(isNumber, "Number", "String"))
                w.WriteString(If(isNumber, Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), Convert.ToString(value)))
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Sub
    End Class

End Namespace
