' Stand-in for DevExpress.XtraReports.UI.XtraReport: a plain report that lays out the rows of its
' DataSource as a table (titled with the layout file's name; the fields the layout file binds as
' [FIELD], in its order, else every column) and exports it as a PDF, previews it in a window, or
' "prints" it: the printer stand-in writes the PDF into the folder RALROZO_PRINTER names, else into
' "Yazici" beside the program.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.Utils

Namespace DevExpress.XtraReports.UI
    Public Class XtraReport
        Inherits Component
        Private ReadOnly _fields As New List(Of String)
        Private _title As String = ""
        Public Property DataSource As Object

        ''' <summary>
        ''' Takes the layout file: its name becomes the title and the [FIELD] names it binds become the
        ''' columns. A missing file leaves the plain layout (every column).
        ''' </summary>
        Public Sub LoadLayout(fileName As String)
            _title = Path.GetFileNameWithoutExtension(fileName)
            _fields.Clear()
            If Not File.Exists(fileName) Then Return
            For Each m As Match In Regex.Matches(File.ReadAllText(fileName), "\[([A-Za-z_ÇĞİÖŞÜçğıöşü][\wÇĞİÖŞÜçğıöşü]*)\]")
                If Not _fields.Contains(m.Groups(1).Value, StringComparer.OrdinalIgnoreCase) Then _fields.Add(m.Groups(1).Value)
            Next
        End Sub

        ''' <summary>The rows of the data source: a DataTable, DataView or the first table of a DataSet.</summary>
        Private Function Rows() As DataView
            Return If(TryCast(DataRows.List(DataSource), DataView), New DataTable().DefaultView)
        End Function

        ''' <summary>The columns shown: those the layout binds that the rows have, else all.</summary>
        Private Function Columns(view As DataView) As List(Of DataColumn)
            Dim all = view.Table.Columns.Cast(Of DataColumn).ToList()
            Dim bound = _fields.Select(Function(f) all.FirstOrDefault(Function(c) String.Equals(c.ColumnName, f, StringComparison.OrdinalIgnoreCase))).Where(Function(c) c IsNot Nothing).ToList()
            Return If(bound.Count > 0, bound, all)
        End Function

        Private Shared Function Text(value As Object) As String
            If TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single Then Return Convert.ToDecimal(value).ToString("N2")
            Return New FormatInfo().GetDisplayText(value)
        End Function

        Private Function Table() As ExportTable
            Dim view = Rows()
            Dim cols = Columns(view)
            Dim t As New ExportTable With {.Title = _title}
            t.Headers.AddRange(cols.Select(Function(c) If(c.Caption <> "", c.Caption, c.ColumnName)))
            For Each r As DataRowView In view
                t.AddRow(cols.Select(Function(c) New ExportCell(r(c.ColumnName), Text(r(c.ColumnName)))))
            Next
            Return t
        End Function

        Public Sub ExportToPdf(path As String)
            Table().Save(path, "pdf")
        End Sub

        ''' <summary>Sends the report to the printer stand-in: a PDF in the printer folder; gives its path.</summary>
        Public Function Print() As String
            Dim folder = Environment.GetEnvironmentVariable("RALROZO_PRINTER")
            If String.IsNullOrEmpty(folder) Then folder = IO.Path.Combine(Application.StartupPath, "Yazici")
            Directory.CreateDirectory(folder)
            Dim name = String.Concat(If(_title = "", "Rapor", _title).Split(IO.Path.GetInvalidFileNameChars()))
            Dim file = IO.Path.Combine(folder, name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss_fff") & ".pdf")
            ExportToPdf(file)
            Return file
        End Function

        ''' <summary>Shows the report's rows in a window, from which it can be printed or saved as a PDF.</summary>
        Public Sub ShowPreviewDialog()
            Dim view = Rows()
            Using f As New Form With {.Text = If(_title = "", "Önizleme", _title), .Size = New Size(900, 600), .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                   .AutoGenerateColumns = False, .RowHeadersVisible = False, .DataSource = view}
                For Each c In Columns(view)
                    grid.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = c.ColumnName, .HeaderText = If(c.Caption <> "", c.Caption, c.ColumnName), .Name = c.ColumnName})
                Next
                Dim bar As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                bar.Items.Add("Yazdır", Nothing, Sub() Print())
                bar.Items.Add("PDF Kaydet", Nothing, Sub()
                                                        Using dlg As New SaveFileDialog With {.Filter = "PDF (*.pdf)|*.pdf", .FileName = If(_title = "", "Rapor", _title) & ".pdf"}
                                                            If dlg.ShowDialog(f) = DialogResult.OK Then ExportToPdf(dlg.FileName)
                                                        End Using
                                                    End Sub)
                bar.Items.Add("Kapat", Nothing, Sub() f.Close())
                f.Controls.Add(grid)
                f.Controls.Add(bar)
                f.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
