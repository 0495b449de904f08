Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports NPOI.SS.UserModel
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Import of lines from an Excel file (xlsx or xls, read with NPOI): the first sheet's first row
''' names the columns; a header that equals a grid column's field name or caption fills that
''' column. "Aktar" writes each data row into the next empty line of the grid (a line whose matched
''' cells are all empty), adding lines at the end where none is left.
''' </summary>
Public Class FrmImports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Messages and errors from this form are shown through Msg, titled with the application name
    ''' and owned by this form.
    ''' </summary>
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    ''' <summary>
    ''' The grid the import writes into: Eslesme matches file headers against its columns, and Aktar
    ''' fills its lines.
    ''' </summary>
    Private ReadOnly _view As GridView
    ''' <summary>
    ''' The rows read by Yukle. Until a file loads it is Nothing, so OnShown opens the file dialog
    ''' and Aktar returns 0.
    ''' </summary>
    Private _veri As DataTable

    ''' <summary>The number of lines written by the last Aktar.</summary>
    Public ReadOnly Property AktarilanSayisi As Integer

    Public ReadOnly txtDosya As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}
    Public ReadOnly btnSec As New Button With {.Text = "Dosya Seç...", .Dock = DockStyle.Right, .Width = 100}
    Public ReadOnly lblEslesme As New Label With {.Dock = DockStyle.Bottom, .Height = 36, .Padding = New Padding(4)}
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public ReadOnly btnAktar As New Button With {.Text = "Aktar", .Width = 90, .Enabled = False}
    Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Width = 90, .DialogResult = DialogResult.Cancel}

    Public Sub New(view As GridView, modul As Integer)
        _view = view
        Text = "Dışarıdan Al"
        Size = New Size(820, 480)
        StartPosition = FormStartPosition.CenterParent
        CancelButton = btnKapat
        Dim ust As New Panel With {.Dock = DockStyle.Top, .Height = 30, .Padding = New Padding(4)}
        ust.Controls.Add(txtDosya)
        ust.Controls.Add(btnSec)
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        alt.Controls.AddRange({btnKapat, btnAktar})
        ' Docking works from the last added control to the first. The bottom panel, then the label
        ' above it, then the top panel take their places, and Liste, added first, fills what is
        ' left.
        Controls.Add(Liste)
        Controls.Add(ust)
        Controls.Add(lblEslesme)
        Controls.Add(alt)
        AddHandler btnSec.Click, Sub() DosyaSec()
        ' As a dialog the button's DialogResult.Cancel closes the form. Only a modeless form needs
        ' the explicit Close.
        AddHandler btnKapat.Click, Sub() If Not Modal Then Close()
        AddHandler btnAktar.Click, Sub()
                                       ' Both statements belong to the single-line If, so the form
                                       ' stays open when nothing was written.
                                       If Aktar() > 0 Then DialogResult = DialogResult.OK : Close()
                                   End Sub
    End Sub

    ''' <summary>The open-file dialog comes up as soon as the form shows.</summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' A caller that ran Yukle before showing the form gets no file dialog.
        If _veri Is Nothing Then DosyaSec()
    End Sub

    Private Sub DosyaSec()
        Using dlg As New OpenFileDialog With {.Filter = "Excel Dosyaları (*.xlsx;*.xls)|*.xlsx;*.xls", .Title = "Aktarılacak Dosya"}
            ' Cancelling the dialog leaves the loaded file and its rows as they were.
            If dlg.ShowDialog(Me) = DialogResult.OK Then Yukle(dlg.FileName)
        End Using
    End Sub

    ''' <summary>Reads the file and shows its rows with the columns they go to.</summary>
    Public Sub Yukle(dosya As String)
        Try
            ' If reading throws, _veri, the path box and the list keep their previous contents.
            _veri = DosyaOku(dosya)
            txtDosya.Text = dosya
            Liste.DataSource = _veri
            Dim eslesen = Eslesme()
            lblEslesme.Text = If(eslesen.Count = 0, "Dosyanın başlıklarından hiçbiri tablonun kolonlarıyla eşleşmiyor.",
                                 "Aktarılacak kolonlar: " & String.Join(", ", eslesen.Select(Function(k) k.Key & " → " & k.Value.FieldName)) & "   (" & _veri.Rows.Count & " satır)")
            ' Aktar can be clicked only with at least one matched column and at least one data
            ' row.
            btnAktar.Enabled = eslesen.Count > 0 AndAlso _veri.Rows.Count > 0
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>The first sheet of an xlsx or xls file: the first row's texts as columns, then one row per non-empty line.</summary>
    Public Shared Function DosyaOku(dosya As String) As DataTable
        Dim dt As New DataTable
        ' FileShare.ReadWrite lets a file that another program still has open for writing be read.
        Using fs As New FileStream(dosya, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' WorkbookFactory picks the xlsx or xls reader from the file's content.
            Dim kitap = WorkbookFactory.Create(fs)
            Dim sayfa = kitap.GetSheetAt(0)
            ' The header is the sheet's first physical row, which need not be the first row of the
            ' sheet.
            Dim baslik = sayfa.GetRow(sayfa.FirstRowNum)
            ' A sheet with no rows gives a table with no columns, so nothing matches and Aktar
            ' stays disabled.
            If baslik Is Nothing Then Return dt
            Dim kolonlar As New Dictionary(Of Integer, String)
            For c = baslik.FirstCellNum To baslik.LastCellNum - 1
                If c < 0 Then Continue For
                Dim ad = If(HucreDegeri(baslik.GetCell(c)), "").ToString.Trim
                ' Blank headers and repeated headers are skipped, so of two equal headers only the
                ' leftmost column is read.
                If ad = "" OrElse dt.Columns.Contains(ad) Then Continue For
                ' Columns are typed Object, so each cell keeps the type it was read with (Double,
                ' Date, String, Boolean) until Cevir converts it.
                dt.Columns.Add(ad, GetType(Object))
                ' The map keeps each sheet column index tied to its header, so skipped header
                ' cells do not shift the values.
                kolonlar(c) = ad
            Next
            For r = sayfa.FirstRowNum + 1 To sayfa.LastRowNum
                Dim satir = sayfa.GetRow(r)
                If satir Is Nothing Then Continue For
                Dim yeni = dt.NewRow
                Dim dolu = False
                For Each k In kolonlar
                    Dim v = HucreDegeri(satir.GetCell(k.Key))
                    ' Cells that are empty or whitespace stay DBNull. A row is added only if some
                    ' cell has text, so blank lines in the sheet never take a grid line.
                    If v IsNot Nothing AndAlso v.ToString.Trim <> "" Then
                        yeni(k.Value) = v
                        dolu = True
                    End If
                Next
                If dolu Then dt.Rows.Add(yeni)
            Next
        End Using
        Return dt
    End Function

    Private Shared Function HucreDegeri(hucre As ICell) As Object
        If hucre Is Nothing Then Return Nothing
        ' Formula cells are read by the result Excel last computed and cached; the formula is not
        ' evaluated here.
        Dim tip = If(hucre.CellType = CellType.Formula, hucre.CachedFormulaResultType, hucre.CellType)
        Select Case tip
            Case CellType.Numeric
                ' Excel stores dates as numbers, so numeric cells with a date format come back as
                ' Date.
                If DateUtil.IsCellDateFormatted(hucre) Then Return hucre.DateCellValue
                Return hucre.NumericCellValue
            Case CellType.String
                Return hucre.StringCellValue
            Case CellType.Boolean
                Return hucre.BooleanCellValue
            ' Blank, error and other cell types give Nothing, which the callers treat as empty.
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>The file's headers that name a grid column (by field name or caption).</summary>
    Private Function Eslesme() As Dictionary(Of String, DevExpress.XtraGrid.Columns.GridColumn)
        Dim sonuc As New Dictionary(Of String, DevExpress.XtraGrid.Columns.GridColumn)
        If _veri Is Nothing Then Return sonuc
        For Each k As DataColumn In _veri.Columns
            Dim ad = k.ColumnName.Trim
            ' The field name is tried first, ignoring case. Captions are tried only when no field
            ' name matches.
            Dim kolon = _view.Columns.FirstOrDefault(Function(c) String.Equals(c.FieldName, ad, StringComparison.OrdinalIgnoreCase))
            ' The current-culture comparison handles Turkish i/İ casing. The invariant one is a
            ' second chance for the same caption.
            If kolon Is Nothing Then kolon = _view.Columns.FirstOrDefault(Function(c) String.Equals(If(c.Caption, "").Trim, ad, StringComparison.CurrentCultureIgnoreCase) OrElse
                                                                          String.Equals(If(c.Caption, "").Trim, ad, StringComparison.InvariantCultureIgnoreCase))
            ' Columns with no field name are skipped. The key is the untrimmed header, because
            ' Aktar reads the file row by it.
            If kolon IsNot Nothing AndAlso kolon.FieldName <> "" Then sonuc(k.ColumnName) = kolon
        Next
        Return sonuc
    End Function

    Private Shared Function Bos(v As Object) As Boolean
        ' A grid cell counts as empty when it is Nothing, DBNull, blank text or a numeric zero, so
        ' a line holding only zeros is reused.
        If v Is Nothing OrElse IsDBNull(v) Then Return True
        If TypeOf v Is String Then Return DirectCast(v, String).Trim = ""
        If IsNumeric(v) Then Return System.Convert.ToDecimal(v) = 0
        Return False
    End Function

    ''' <summary>A file value as the grid's column type.</summary>
    Private Shared Function Cevir(v As Object, tip As Type) As Object
        ' An Object column, or no known type, takes the file value unchanged.
        If tip Is Nothing OrElse tip Is GetType(Object) Then Return v
        If tip Is GetType(String) Then
            ' Whole doubles below 1e15 go through Long, so a code cell read as 1234.0 becomes
            ' "1234". Other doubles use the current culture, e.g. 12.5 gives "12,5" under Turkish
            ' settings.
            If TypeOf v Is Double AndAlso CDbl(v) = Math.Floor(CDbl(v)) AndAlso Math.Abs(CDbl(v)) < 1.0E+15 Then Return CLng(v).ToString
            Return v.ToString.Trim
        End If
        If tip Is GetType(Date) Then
            ' A number going into a date column is read as an Excel day serial.
            If TypeOf v Is Double Then Return Date.FromOADate(CDbl(v))
            Return CDate(v)
        End If
        If tip Is GetType(Boolean) Then
            If TypeOf v Is Boolean Then Return v
            ' Any non-zero number, or text that converts to one, gives True. Other text throws,
            ' and Aktar lists that cell.
            Return System.Convert.ToDecimal(v) <> 0
        End If
        If TypeOf v Is String Then
            Dim d As Decimal
            ' Current culture first, then invariant. Under Turkish settings "1.250,50" gives
            ' 1250.50.
            If Decimal.TryParse(DirectCast(v, String).Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d) OrElse
               Decimal.TryParse(DirectCast(v, String).Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d) Then v = d
        End If
        ' A value that cannot convert throws here and is reported per cell by Aktar, which then
        ' goes on.
        Return System.Convert.ChangeType(v, tip)
    End Function

    ''' <summary>Writes the file's rows into the grid; returns the number of lines written.</summary>
    Public Function Aktar() As Integer
        ' The count restarts on every call, so after a failure it holds only the lines written
        ' before it.
        _AktarilanSayisi = 0
        Try
            Dim eslesen = Eslesme()
            If _veri Is Nothing OrElse eslesen.Count = 0 Then Return 0
            ' These fields decide whether a grid line is free for the next file row.
            Dim alanlar = eslesen.Values.Select(Function(k) k.FieldName).ToList
            ' A grid line index that only moves forward, so each grid line gets at most one file
            ' row per Aktar.
            Dim siradaki = 0
            Dim hatalar As New List(Of String)
            For Each satir As DataRow In _veri.Rows
                ' the next line whose matched cells are empty, else a new line at the end
                While siradaki < _view.DataRowCount AndAlso Not alanlar.All(Function(a) Bos(_view.GetRowCellValue(siradaki, a)))
                    siradaki += 1
                End While
                If siradaki >= _view.DataRowCount Then
                    Dim once = _view.DataRowCount
                    _view.AddNewRow()
                    ' If the view does not add a line, the whole import stops here and the catch
                    ' below reports it.
                    If _view.DataRowCount = once Then Throw New InvalidOperationException("Tabloya satır eklenemiyor.")
                    ' AddNewRow focuses the line it adds, so its handle is the target.
                    siradaki = _view.FocusedRowHandle
                End If
                ' When the view has no DataRow behind the line, values go through SetRowCellValue
                ' unconverted.
                Dim hedef = _view.GetDataRow(siradaki)
                For Each k In eslesen
                    Dim v = satir(k.Key)
                    ' Empty file cells are skipped, so the target line keeps its own value there.
                    If IsDBNull(v) Then Continue For
                    Try
                        If hedef IsNot Nothing AndAlso hedef.Table.Columns.Contains(k.Value.FieldName) Then
                            hedef(k.Value.FieldName) = Cevir(v, hedef.Table.Columns(k.Value.FieldName).DataType)
                        Else
                            _view.SetRowCellValue(siradaki, k.Value.FieldName, v)
                        End If
                    Catch ex As Exception
                        hatalar.Add((_veri.Rows.IndexOf(satir) + 2) & ". satır, " & k.Key & ": " & v.ToString)
                    End Try
                Next
                siradaki += 1
                ' A line counts as written even if some of its cells failed.
                _AktarilanSayisi += 1
            Next
            ' Values written straight into DataRows are shown only after the refresh.
            _view.RefreshData()
            ' Only the first 20 failed values are listed.
            If hatalar.Count > 0 Then Msg.Mesaj("Aktarılamayan değerler:" & vbCrLf & String.Join(vbCrLf, hatalar.Take(20)), True)
        Catch ex As Exception
            ' Lines written before the error stay in the grid and are in the returned count.
            Msg.Hata(ex)
        End Try
        Return _AktarilanSayisi
    End Function
End Class
