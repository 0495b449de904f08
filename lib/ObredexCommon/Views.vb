Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Views
    ''' <summary>The program's standard settings of a grid view, and the row tools its forms share.</summary>
    Public Class Grid
        Private ReadOnly _view As GridView

        ''' <param name="barManager">The form's bar manager; the settings here need none of its bars.</param>
        Public Sub New(view As GridView, Optional barManager As BarManager = Nothing)
            _view = view
        End Sub

        ''' <summary>Row indicators of the given width at the rows' left (none for 0).</summary>
        Public Sub Indicator(genislik As Integer)
            _view.OptionsView.ShowIndicator = genislik > 0
            If genislik > 0 Then _view.IndicatorWidth = genislik
        End Sub

        ''' <summary>A read-only list: indicators of the given width, and the auto-filter row above the rows where asked.</summary>
        Public Sub ListeAyar(gostergeGenisligi As Integer, Optional otomatikFiltre As Boolean = True)
            Indicator(gostergeGenisligi)
            _view.OptionsBehavior.Editable = False
            _view.OptionsView.ShowAutoFilterRow = otomatikFiltre
        End Sub

        ''' <summary>A data-entry grid: its cells editable, no filter row over the lines.</summary>
        Public Sub EditSettings()
            _view.OptionsBehavior.Editable = True
            _view.OptionsBehavior.ReadOnly = False
            _view.OptionsView.ShowAutoFilterRow = False
        End Sub

        ''' <summary>A document's lines: a data-entry grid with indicators of the given width.</summary>
        Public Sub VeriListeAyar(gostergeGenisligi As Integer)
            EditSettings()
            Indicator(gostergeGenisligi)
        End Sub

        ''' <summary>
        ''' Copies the focused row of the view's table into a new row right after it and focuses the
        ''' copy; key and counter columns (the table's key, auto-numbers) are left for the new row.
        ''' </summary>
        Public Shared Sub CopyRow(view As GridView)
            view.CloseEditor()
            view.UpdateCurrentRow()
            Dim kaynak = view.GetFocusedDataRow
            If kaynak Is Nothing Then Return
            Dim tablo = kaynak.Table
            Dim yeni = tablo.NewRow
            For Each kolon As DataColumn In tablo.Columns
                If kolon.AutoIncrement OrElse kolon.ReadOnly OrElse tablo.PrimaryKey.Contains(kolon) OrElse kolon.Expression <> "" Then Continue For
                yeni(kolon) = kaynak(kolon)
            Next
            tablo.Rows.InsertAt(yeni, tablo.Rows.IndexOf(kaynak) + 1)
            view.RefreshData()
            For i = 0 To view.RowCount - 1
                If view.GetDataRow(i) Is yeni Then
                    view.FocusedRowHandle = i
                    Exit For
                End If
            Next
        End Sub
    End Class

    ''' <summary>The day's exchange rates: the latest rates up to today in the master DOVHAR table.</summary>
    Public Class DovizKurlari
        ''' <summary>The rate type (DOVHARTUR) of the selling rates.</summary>
        Public Const SatisTuru As String = "SATIS"

        Public Class DovizDetay
            ''' <summary>US dollar selling rate (DOVHARKOD USD); 0 when there is none.</summary>
            Public Property UsdSatis As Decimal
            ''' <summary>Euro selling rate (DOVHARKOD EUR or EURO); 0 when there is none.</summary>
            Public Property EuroSatis As Decimal
        End Class

        Public ReadOnly Property Detay As New DovizDetay

        ''' <summary>Reads today's selling rates; a currency without a rate of today takes its latest earlier one.</summary>
        Public Sub New()
            Detay.UsdSatis = Kur("USD")
            Detay.EuroSatis = Kur("EUR", "EURO")
        End Sub

        Private Shared Function Kur(ParamArray kodlar As String()) As Decimal
            Dim prm As New List(Of Object) From {"@TUR", SatisTuru, "@TARIH", Date.Today}
            For i = 0 To kodlar.Length - 1
                prm.AddRange({"@KOD" & i, kodlar(i)})
            Next
            Dim sonuc = Data.Eta.VeriErisim.Deger("SELECT TOP 1 DOVHARTUT FROM " & Islemler.MasterName & "..DOVHAR WITH(NOLOCK) WHERE DOVHARTUR=@TUR AND DOVHARTAR<=@TARIH AND DOVHARKOD IN (" &
                                                  String.Join(",", kodlar.Select(Function(k, i) "@KOD" & i)) & ") ORDER BY DOVHARTAR DESC", prm.ToArray)
            ' Divided by one to drop the column's trailing zeros (29.500000000 shows as 29.5).
            Return If(sonuc Is Nothing, 0D, CDec(sonuc) / 1.0000000000000000000000000000D)
        End Function
    End Class

    ''' <summary>
    ''' Refreshes a list on demand and, while its toggle on the form's bar is on, every N seconds,
    ''' keeping the focused row. The toggle and the period are kept per user and key
    ''' (LayoutPath\KulKod\key.yenile, "on;seconds"), so each list keeps its own.
    ''' </summary>
    Public Class ListeYenilemeYoneticisi
        Private ReadOnly _form As Form
        Private ReadOnly _view As GridView
        Private ReadOnly _yenile As Func(Of Task)
        Private ReadOnly _dosya As String
        Private ReadOnly _saniye As Integer
        Private ReadOnly _zamanlayici As New Timer
        Private ReadOnly _otomatik As BarCheckItem
        Private ReadOnly _durum As BarStaticItem
        Private _calisan As Task

        ''' <param name="anahtar">Names the list's settings (form, direction, filter ...).</param>
        ''' <param name="yenile">Reloads the list's rows into the view.</param>
        ''' <param name="saniye">The period of the automatic refresh, unless the user's settings keep another.</param>
        ''' <param name="otomatik">Whether the automatic refresh starts on, unless the user's settings say otherwise.</param>
        Public Sub New(form As Form, barManager As BarManager, bar As Bar, view As GridView, anahtar As String, yenile As Func(Of Task), saniye As Integer, otomatik As Boolean)
            _form = form
            _view = view
            _yenile = yenile
            _dosya = IO.Path.Combine(Islemler.LayoutPath, Islemler.KulKod, String.Concat(anahtar.Split(IO.Path.GetInvalidFileNameChars)) & ".yenile")
            Dim kayit = If(IO.File.Exists(_dosya), IO.File.ReadAllText(_dosya).Trim.Split(";"c), New String() {})
            Dim kayitliSaniye As Integer
            _saniye = If(kayit.Length > 1 AndAlso Integer.TryParse(kayit(1), kayitliSaniye) AndAlso kayitliSaniye > 0, kayitliSaniye, Math.Max(1, saniye))
            If kayit.Length > 0 AndAlso kayit(0) <> "" Then otomatik = kayit(0) = "1"

            _otomatik = New BarCheckItem With {.Caption = "Otomatik Yenile (" & SureMetni(_saniye) & ")", .Name = "btnOtomatikYenile"}
            _durum = New BarStaticItem With {.Caption = "", .Name = "lblSonYenileme"}
            barManager.Items.Add(_otomatik)
            barManager.Items.Add(_durum)
            bar.LinksPersistInfo.Add(New LinkPersistInfo(_otomatik, True))
            bar.LinksPersistInfo.Add(New LinkPersistInfo(_durum))

            _zamanlayici.Interval = _saniye * 1000
            AddHandler _zamanlayici.Tick, AddressOf Zamanlayici_Tick
            _otomatik.Checked = otomatik
            _zamanlayici.Enabled = otomatik
            AddHandler _otomatik.CheckedChanged, AddressOf Otomatik_CheckedChanged
            AddHandler form.FormClosed, Sub()
                                            _zamanlayici.Stop()
                                            _zamanlayici.Dispose()
                                        End Sub
        End Sub

        Private Shared Function SureMetni(saniye As Integer) As String
            Return If(saniye Mod 60 = 0, saniye \ 60 & " dk", saniye & " sn")
        End Function

        Private Sub Otomatik_CheckedChanged(sender As Object, e As ItemClickEventArgs)
            _zamanlayici.Enabled = _otomatik.Checked
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_dosya))
            IO.File.WriteAllText(_dosya, If(_otomatik.Checked, "1", "0") & ";" & _saniye)
        End Sub

        Private Async Sub Zamanlayici_Tick(sender As Object, e As EventArgs)
            If _form.IsDisposed OrElse Not _form.Visible Then Return
            Try
                Await YenileAsync(True)
            Catch ex As Exception
                ' A failing automatic refresh stops, so the error is not shown again every period.
                _otomatik.Checked = False
                Call New Editors.Messages(Islemler.ApplicationName, _form).Hata(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reloads the list now (a refresh already running is awaited instead of started twice) and,
        ''' where odagiKoru, focuses again the row that had the focus. The next automatic refresh
        ''' counts from now.
        ''' </summary>
        Public Async Function YenileAsync(odagiKoru As Boolean) As Task
            If _calisan IsNot Nothing AndAlso Not _calisan.IsCompleted Then
                Await _calisan
                Return
            End If
            Dim anahtar = If(odagiKoru, OdakAnahtari(), Nothing)
            Dim eskiSira = _view.FocusedRowHandle
            _calisan = _yenile()
            Try
                Await _calisan
            Finally
                _calisan = Nothing
            End Try
            If _form.IsDisposed Then Return
            If odagiKoru Then OdakGeriYukle(anahtar, eskiSira)
            _durum.Caption = "Son Yenileme: " & Date.Now.ToString("HH:mm:ss")
            If _zamanlayici.Enabled Then
                _zamanlayici.Stop()
                _zamanlayici.Start()
            End If
        End Function

        ''' <summary>The focused row's key: its table's primary key, else its reference/line-number columns, else all its values.</summary>
        Private Function OdakAnahtari() As Dictionary(Of String, Object)
            Dim satir = _view.GetFocusedDataRow
            If satir Is Nothing Then Return Nothing
            Dim kolonlar As IEnumerable(Of DataColumn) = satir.Table.PrimaryKey
            If Not kolonlar.Any Then kolonlar = satir.Table.Columns.Cast(Of DataColumn).Where(Function(k) k.ColumnName.ToUpperInvariant.EndsWith("REFNO") OrElse k.ColumnName.ToUpperInvariant.EndsWith("SIRANO") OrElse k.ColumnName.ToUpperInvariant = "ID").ToList
            If Not kolonlar.Any Then kolonlar = satir.Table.Columns.Cast(Of DataColumn)()
            Return kolonlar.ToDictionary(Function(k) k.ColumnName, Function(k) satir(k))
        End Function

        Private Sub OdakGeriYukle(anahtar As Dictionary(Of String, Object), eskiSira As Integer)
            If _view.RowCount = 0 Then Return
            If anahtar IsNot Nothing Then
                For i = 0 To _view.RowCount - 1
                    Dim satir = _view.GetDataRow(i)
                    If satir IsNot Nothing AndAlso anahtar.All(Function(a) satir.Table.Columns.Contains(a.Key) AndAlso Object.Equals(satir(a.Key), a.Value)) Then
                        _view.FocusedRowHandle = i
                        Return
                    End If
                Next
            End If
            If eskiSira >= 0 Then _view.FocusedRowHandle = Math.Min(eskiSira, _view.RowCount - 1)
        End Sub
    End Class
End Namespace
