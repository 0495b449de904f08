' Stand-in for DevExpress.Export and the export engine behind the grids' ExportToXxx methods: one
' table (captions, then rows of values with the texts the control shows) written as xlsx or xls
' (NPOI), pdf (PDFsharp, with the DejaVu fonts of /usr/share/fonts), or as csv, txt, html, mht and rtf.
Imports System.IO
Imports System.Net
Imports System.Text
Imports NPOI.SS.UserModel
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace DevExpress.Export
    Public Enum ExportType
        [Default]
        DataAware
        WYSIWYG
    End Enum

    Public Class ExportSettings
        ''' <summary>
        ''' Only stored in this stub: every ExportToXxx writes the same single table whatever this
        ''' says, unlike DevExpress, where this setting chooses between the data-aware and the
        ''' WYSIWYG export engines.
        ''' </summary>
        Public Shared Property DefaultExportType As ExportType = ExportType.Default
    End Class

    ''' <summary>A cell as the exports write it: its value, its shown text and the .NET format used.</summary>
    Friend Class ExportCell
        Public ReadOnly Value As Object
        Public ReadOnly Text As String
        Public ReadOnly Format As String

        Public Sub New(value As Object, text As String, Optional format As String = "")
            Me.Value = If(IsDBNull(value), Nothing, value)
            Me.Text = If(text, "")
            Me.Format = If(format, "")
        End Sub
    End Class

    ''' <summary>What a grid shows: column captions and rows of cells; total rows are written bold.</summary>
    Friend Class ExportTable
        Public Title As String = ""
        Public ReadOnly Headers As New List(Of String)
        Public ReadOnly Rows As New List(Of ExportCell())
        Public ReadOnly TotalRows As New HashSet(Of Integer)

        Public Sub AddRow(cells As IEnumerable(Of ExportCell), Optional total As Boolean = False)
            If total Then TotalRows.Add(Rows.Count)
            Rows.Add(cells.ToArray())
        End Sub

        Private Iterator Function AllRows() As IEnumerable(Of String())
            Yield Headers.ToArray()
            For Each r In Rows
                Yield r.Select(Function(c) c.Text).ToArray()
            Next
        End Function

        Private Function Numeric(c As ExportCell) As Boolean
            Return Data.DataRows.IsNumber(c.Value)
        End Function

        ''' <summary>Writes the table as kind says: xlsx, xls, pdf, csv, txt, html, mht or rtf.</summary>
        Public Sub Save(path As String, kind As String)
            Dim folder = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(path))
            Directory.CreateDirectory(folder)
            kind = kind.ToLowerInvariant()
            Select Case kind
                Case "xlsx", "xls" : SaveExcel(path, kind = "xlsx")
                Case "pdf" : SavePdf(path)
                Case "csv" : File.WriteAllText(path, Delimited(","), New UTF8Encoding(True))
                Case "txt" : File.WriteAllText(path, Delimited(vbTab), New UTF8Encoding(True))
                Case "html" : File.WriteAllText(path, Html(), New UTF8Encoding(False))
                Case "mht" : File.WriteAllText(path, Mht(), Encoding.ASCII)
                Case "rtf" : File.WriteAllText(path, Rtf(), Encoding.ASCII)
                Case Else : Throw New NotSupportedException("Export format " & kind)
            End Select
        End Sub

        Private Function Delimited(separator As String) As String
            Dim quote = Function(s As String) If(s.IndexOfAny((separator & """" & vbCrLf).ToCharArray()) >= 0, """" & s.Replace("""", """""") & """", s)
            Return String.Join(vbCrLf, AllRows().Select(Function(r) String.Join(separator, r.Select(quote)))) & vbCrLf
        End Function

        Private Function Html() As String
            Dim sb As New StringBuilder("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""><title>" & WebUtility.HtmlEncode(Title) & "</title>")
            sb.Append("<style>table{border-collapse:collapse;font:12px sans-serif}th,td{border:1px solid #999;padding:2px 6px}th{background:#eee}.n{text-align:right}.t td{font-weight:bold}</style></head><body>" & vbLf & "<table>" & vbLf & "<tr>")
            For Each h In Headers
                sb.Append("<th>" & WebUtility.HtmlEncode(h) & "</th>")
            Next
            sb.Append("</tr>" & vbLf)
            For i = 0 To Rows.Count - 1
                sb.Append(If(TotalRows.Contains(i), "<tr class=""t"">", "<tr>"))
                For Each c In Rows(i)
                    sb.Append(If(Numeric(c), "<td class=""n"">", "<td>") & WebUtility.HtmlEncode(c.Text) & "</td>")
                Next
                sb.Append("</tr>" & vbLf)
            Next
            Return sb.Append("</table>" & vbLf & "</body></html>" & vbLf).ToString()
        End Function

        ''' <summary>The html page as a MIME multipart/related web archive.</summary>
        Private Function Mht() As String
            Const boundary = "----=_NextPart_000_DevExpressStub"
            Return "MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/related; boundary=""" & boundary & """; type=""text/html""" & vbCrLf & vbCrLf &
                "--" & boundary & vbCrLf & "Content-Type: text/html; charset=""utf-8""" & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf &
                "Content-Location: file:///export.htm" & vbCrLf & vbCrLf &
                Convert.ToBase64String(Encoding.UTF8.GetBytes(Html()), Base64FormattingOptions.InsertLineBreaks) & vbCrLf & vbCrLf & "--" & boundary & "--" & vbCrLf
        End Function

        ''' <summary>Widths of the columns in characters, from the longest text (4 to 60).</summary>
        Private Function CharWidths() As Integer()
            Return Enumerable.Range(0, Headers.Count).Select(Function(i) Math.Max(4, Math.Min(60, AllRows().Max(Function(r) If(i < r.Length, r(i).Length, 0))))).ToArray()
        End Function

        Private Function Rtf() As String
            Dim escape = Function(s As String) String.Concat(s.Select(Function(ch) If(ch = "\"c OrElse ch = "{"c OrElse ch = "}"c, "\" & ch,
                If(AscW(ch) > 126, "\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)).ToString() & "?", If(ch = vbLf, "\line ", If(ch = vbCr, "", CStr(ch)))))))
            Dim widths = CharWidths()
            Dim twips = 15600.0 / Math.Max(1, widths.Sum())
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0\fswiss Arial;}}\paperw16838\paperh11906\landscape\margl567\margr567\margt567\margb567\f0\fs16" & vbCrLf)
            If Title <> "" Then sb.Append("{\b\fs22 " & escape(Title) & "}\par" & vbCrLf)
            Dim r = 0
            For Each cells In AllRows()
                sb.Append("\trowd\trgaph60")
                Dim x = 0.0
                For i = 0 To Headers.Count - 1
                    x += widths(i) * twips
                    sb.Append("\clbrdrt\brdrs\brdrw10\clbrdrl\brdrs\brdrw10\clbrdrb\brdrs\brdrw10\clbrdrr\brdrs\brdrw10\cellx" & CInt(x))
                Next
                Dim bold = r = 0 OrElse TotalRows.Contains(r - 1)
                For i = 0 To Headers.Count - 1
                    Dim right = r > 0 AndAlso Numeric(Rows(r - 1)(i))
                    sb.Append("\pard\intbl" & If(right, "\qr", "") & If(bold, "\b ", " ") & escape(If(i < cells.Length, cells(i), "")) & If(bold, "\b0", "") & "\cell")
                Next
                sb.Append("\row" & vbCrLf)
                r += 1
            Next
            Return sb.Append("}" & vbCrLf).ToString()
        End Function

        ''' <summary>An Excel number format for a cell, from its .NET format.</summary>
        Private Shared Function ExcelFormat(c As ExportCell) As String
            Dim f = c.Format
            If f.Contains("{0:") Then f = f.Substring(f.IndexOf("{0:") + 3).Split("}"c)(0)
            If TypeOf c.Value Is Date Then Return If(f.Length > 2, f, "dd.mm.yyyy")
            If f.IndexOfAny({"#"c, "0"c}) >= 0 Then Return f
            If f.Length > 0 AndAlso "nN".Contains(f(0)) Then
                Dim places = If(f.Length > 1, CInt(Val(f.Substring(1))), 2)
                Return "#,##0" & If(places > 0, "." & New String("0"c, places), "")
            End If
            Return "General"
        End Function

        Private Sub SaveExcel(path As String, xlsx As Boolean)
            Dim book As IWorkbook = If(xlsx, CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook())
            Dim name = New String(If(Title, "").Where(Function(ch) "[]:*?/\".IndexOf(ch) < 0).Take(31).ToArray())
            Dim sheet = book.CreateSheet(If(name.Trim = "", "Sheet1", name))
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim style = Function(format As String, bold As Boolean)
                            Dim key = format & "|" & bold
                            If Not styles.ContainsKey(key) Then
                                Dim s = book.CreateCellStyle()
                                If format <> "General" Then s.DataFormat = book.CreateDataFormat().GetFormat(format)
                                If bold Then
                                    Dim f = book.CreateFont()
                                    f.IsBold = True
                                    s.SetFont(f)
                                End If
                                styles(key) = s
                            End If
                            Return styles(key)
                        End Function
            Dim header = sheet.CreateRow(0)
            For i = 0 To Headers.Count - 1
                header.CreateCell(i).SetCellValue(Headers(i))
                header.GetCell(i).CellStyle = style("General", True)
            Next
            For r = 0 To Rows.Count - 1
                Dim row = sheet.CreateRow(r + 1)
                Dim bold = TotalRows.Contains(r)
                For i = 0 To Rows(r).Length - 1
                    Dim c = Rows(r)(i)
                    Dim cell = row.CreateCell(i)
                    If Numeric(c) Then
                        cell.SetCellValue(Convert.ToDouble(c.Value))
                    ElseIf TypeOf c.Value Is Date Then
                        cell.SetCellValue(CDate(c.Value))
                    Else
                        cell.SetCellValue(c.Text)
                    End If
                    cell.CellStyle = style(If(Numeric(c) OrElse TypeOf c.Value Is Date, ExcelFormat(c), "General"), bold)
                Next
            Next
            Dim widths = CharWidths()
            For i = 0 To widths.Length - 1
                sheet.SetColumnWidth(i, (widths(i) + 2) * 256)
            Next
            Using stream = File.Create(path)
                book.Write(stream)
            End Using
        End Sub

        Private Sub SavePdf(path As String)
            PdfFonts.Install()
            Dim font As New XFont("DejaVu Sans", 7), bold As New XFont("DejaVu Sans", 7, XFontStyleEx.Bold)
            Const margin = 28.0, rowHeight = 13.0
            Using doc As New PdfDocument()
                doc.Info.Title = Title
                Dim page As PdfPage = Nothing, gfx As XGraphics = Nothing, y = 0.0
                Dim widths As Double() = Nothing
                Dim newPage = Sub()
                                  gfx?.Dispose()
                                  page = doc.AddPage()
                                  page.Size = PdfSharp.PageSize.A4
                                  page.Orientation = PdfSharp.PageOrientation.Landscape
                                  gfx = XGraphics.FromPdfPage(page)
                                  y = margin
                              End Sub
                Dim addRow = Sub(texts As String(), cells As ExportCell(), f As XFont, shade As Boolean)
                                  If y + rowHeight > page.Height.Point - margin Then newPage() : Me.DrawRow(gfx, Headers.ToArray(), Nothing, widths, margin, y, rowHeight, bold, True) : y += rowHeight
                                  Me.DrawRow(gfx, texts, cells, widths, margin, y, rowHeight, f, shade)
                                  y += rowHeight
                              End Sub
                newPage()
                Dim all = AllRows().ToList()
                widths = Enumerable.Range(0, Headers.Count).Select(Function(i) all.Max(Function(r) If(i < r.Length, gfx.MeasureString(r(i), bold).Width, 0)) + 6).ToArray()
                Dim scale = Math.Min(1.0, (page.Width.Point - 2 * margin) / Math.Max(1.0, widths.Sum()))
                widths = widths.Select(Function(w) w * scale).ToArray()
                If Title <> "" Then
                    gfx.DrawString(Title, New XFont("DejaVu Sans", 10, XFontStyleEx.Bold), XBrushes.Black, margin, y + 10)
                    y += 18
                End If
                addRow(Headers.ToArray(), Nothing, bold, True)
                For r = 0 To Rows.Count - 1
                    addRow(all(r + 1), Rows(r), If(TotalRows.Contains(r), bold, font), False)
                Next
                gfx.Dispose()
                doc.Save(path)
            End Using
        End Sub

        ''' <summary>One row of boxed cells; a text too wide for its cell is cut.</summary>
        Private Sub DrawRow(gfx As XGraphics, texts As String(), cells As ExportCell(), widths As Double(), x As Double, y As Double, h As Double, font As XFont, shade As Boolean)
            For i = 0 To widths.Length - 1
                Dim box As New XRect(x, y, widths(i), h)
                If shade Then gfx.DrawRectangle(XBrushes.Gainsboro, box)
                gfx.DrawRectangle(XPens.Gray, box)
                Dim text = If(i < texts.Length, texts(i), "")
                While text.Length > 1 AndAlso gfx.MeasureString(text, font).Width > widths(i) - 4
                    text = text.Substring(0, text.Length - 1)
                End While
                Dim right = cells IsNot Nothing AndAlso i < cells.Length AndAlso Numeric(cells(i))
                gfx.DrawString(text, font, XBrushes.Black, New XRect(x + 2, y, widths(i) - 4, h), If(right, XStringFormats.CenterRight, XStringFormats.CenterLeft))
                x += widths(i)
            Next
        End Sub
    End Class

    ''' <summary>Gives PDFsharp the DejaVu Sans font files (Debian's fonts-dejavu-core), or Arial on Windows.</summary>
    Friend Class PdfFonts
        Implements IFontResolver
        Private Shared ReadOnly Folders As String() = {"/usr/share/fonts", "/usr/local/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}

        Public Shared Sub Install()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New PdfFonts
        End Sub

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(isBold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            For Each name In {faceName & ".ttf", If(faceName.EndsWith("Bold"), "arialbd.ttf", "arial.ttf")}
                For Each folder In Folders.Where(Function(f) f <> "" AndAlso Directory.Exists(f))
                    Dim file = Directory.EnumerateFiles(folder, name, SearchOption.AllDirectories).FirstOrDefault()
                    If file IsNot Nothing Then Return System.IO.File.ReadAllBytes(file)
                Next
            Next
            Throw New FileNotFoundException("PDF export needs the font " & faceName & ".ttf under /usr/share/fonts (Debian package fonts-dejavu-core).")
        End Function
    End Class
End Namespace
