Imports System.Globalization

''' <summary>
''' A kind of document that orders turn into: delivery notes (IRSFIS/IRSHAR, slip types IRSFISTIP)
''' and invoices (FATFIS/FATHAR, FATFISTIP). Both tables have the same shape under their prefix; the
''' order header keeps the last one made in SIPFIS&lt;prefix&gt;FLAG / REFNO / TAR.
''' </summary>
Public Class EvrakTanim
    ''' <summary>Table and column prefix: IRS or FAT.</summary>
    Public ReadOnly Property Onek As String
    ''' <summary>The document's name: İrsaliye or Fatura.</summary>
    Public ReadOnly Property Ad As String
    ''' <summary>The module written on the stock movements the document makes (STKHARMODUL).</summary>
    Public ReadOnly Property Modul As Integer
    ''' <summary>"İrsaliyeleşecek" / "Faturalaşacak": what an order line about to become one is.</summary>
    Public ReadOnly Property Olacak As String

    ''' <summary>
    ''' The constructor is private, so these two shared instances are the only document kinds: every
    ''' form and SQL builder below takes one of them and reads the table prefix, the name and the
    ''' stock-movement module from it.
    ''' </summary>
    Public Shared ReadOnly Irsaliye As New EvrakTanim("IRS", "İrsaliye", "İrsaliyeleşecek", Obredex.Enums.Design.Moduller.Irsaliye)
    Public Shared ReadOnly Fatura As New EvrakTanim("FAT", "Fatura", "Faturalaşacak", Obredex.Enums.Design.Moduller.Fatura)

    ''' <summary>
    ''' Modul ends up in STKHARMODUL of each stock movement a document of this kind writes; Olacak
    ''' only appears in the "nothing found" message of the create form.
    ''' </summary>
    Private Sub New(onek As String, ad As String, olacak As String, modul As Integer)
        Me.Onek = onek
        Me.Ad = ad
        Me.Olacak = olacak
        Me.Modul = modul
    End Sub

    ''' <summary>Shows a document form's list with only the captioned columns, under their captions, amounts as N2 at the right.</summary>
    Friend Shared Sub Kolonlar(liste As DataGridView, basliklar As Dictionary(Of String, String))
        ' Each grid column is matched to a caption by its DataPropertyName: a column missing from
        ' basliklar is hidden, a listed one shows under its caption. The callers build their
        ' dictionaries with the default comparer, so field names must match in case.
        For Each k As DataGridViewColumn In liste.Columns
            Dim baslik As String = Nothing
            k.Visible = basliklar.TryGetValue(k.DataPropertyName, baslik)
            If k.Visible Then k.HeaderText = baslik
            ' Decimal columns get N2 and right alignment whether visible or not, so showing a
            ' hidden amount column later needs no extra formatting.
            If k.ValueType Is GetType(Decimal) Then
                k.DefaultCellStyle.Format = "N2"
                k.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
    End Sub

    ''' <summary>
    ''' The three table names come from the prefix: IRS gives IRSFIS (headers), IRSHAR (lines) and
    ''' IRSFISTIP (slip types); FAT gives the FAT equivalents.
    ''' </summary>
    Public ReadOnly Property FisTablo As String
        Get
            Return Onek & "FIS"
        End Get
    End Property

    Public ReadOnly Property HarTablo As String
        Get
            Return Onek & "HAR"
        End Get
    End Property

    Public ReadOnly Property TipTablo As String
        Get
            Return Onek & "FISTIP"
        End Get
    End Property

    ''' <summary>
    ''' The SQL of an order line's open quantity: what no document of this kind holds yet (the line
    ''' is H, the company database db).
    ''' </summary>
    Public Function AcikMiktarSql(db As String) As String
        ' Order quantity minus the quantities of this kind's document lines that point back to the
        ' order line through SIPREFNO and SIPSIRANO; ISNULL turns "no such lines" into 0. Example:
        ' ordered 10, two invoice lines of 3 and 4 give an open 3 for invoices, while
        ' delivery-note lines do not lower it. The text expects the outer query to alias SIPHAR as
        ' H.
        Return "(H.SIPHARMIKTAR-ISNULL((SELECT SUM(X." & Onek & "HARMIKTAR) FROM " & db & ".." & HarTablo & " X WHERE X." & Onek &
               "HARSIPREFNO=H.SIPHARREFNO AND X." & Onek & "HARSIPSIRANO=H.SIPHARSIRANO),0))"
    End Function

    ''' <summary>
    ''' The next document number of the year: the prefix, the year and a 9-digit sequence
    ''' (IRS2025000000001), one more than the highest of that form in the table.
    ''' </summary>
    Public Function SonrakiEvrakNo(kmt As SqlCommand, db As String, tarih As Date) As String
        ' bas is always 7 characters (3-letter prefix plus 4-digit year), so with the 9-digit
        ' sequence a number has 16 characters.
        Dim bas = Onek & tarih.Year.ToString("0000")
        ' Only numbers starting with bas and exactly 16 long count, so hand-typed numbers of other
        ' shapes are ignored. MAX compares text, which gives numeric order here only because every
        ' counted number has the same width and zero padding.
        Dim enBuyuk = Veri.Metin(Veri.Deger(kmt, "SELECT MAX(" & Onek & "FISEVRAKNO) FROM " & db & ".." & FisTablo & " WHERE " & Onek &
                                            "FISEVRAKNO LIKE @BAS AND LEN(" & Onek & "FISEVRAKNO)=16", "@BAS", bas & "%"))
        Dim sira As Long = 0
        ' The 9-digit tail after bas is parsed; with no number of that form yet, sira stays 0.
        ' When TryParse fails it also sets sira to 0.
        If enBuyuk <> "" Then Long.TryParse(enBuyuk.Substring(bas.Length), sira)
        ' Example: a highest tail of 000000041 gives sira 41 and a new tail of 000000042.
        Return bas & (sira + 1).ToString("000000000")
    End Function
End Class

''' <summary>A slip type picked from a document's type list.</summary>
Public Class FisTipSonuc
    Public Property FisTipNo As Integer
    Public Property Aciklama As String
End Class

''' <summary>
''' The slip types of a document kind for an order direction (types marked 0 serve both); the type
''' handed in is selected when the list opens.
''' </summary>
Public Class FisTipListesi
    Inherits ObredexCommon.Obredex.Forms.ListeFormu(Of FisTipSonuc)
    ''' <summary>
    ''' The FisTipNo made current when the list loads.
    ''' </summary>
    Private ReadOnly _secili As Integer

    ''' <summary>
    ''' FTGCFLAG 0 marks types for both directions, so the list holds those plus the ones of the
    ''' order's direction; the aliases FisTipNo and Aciklama match the properties of FisTipSonuc.
    ''' The direction goes in as its integer value.
    ''' </summary>
    Public Sub New(tanim As EvrakTanim, gcFlag As Obredex.Enums.Eta.Gcflag, secili As Integer)
        MyBase.New(tanim.Ad & " Fiş Tipleri", "SELECT " & tanim.Onek & "FTNO AS FisTipNo, " & tanim.Onek & "FTACIKLAMA AS Aciklama FROM " &
                   Veri.Db(tanim.TipTablo) & " WITH(NOLOCK) WHERE " & tanim.Onek & "FTGCFLAG IN (0, @GCFLAG)",
                   {tanim.Onek & "FTACIKLAMA"}, tanim.Onek & "FTNO", False)
        Parametre("@GCFLAG", CInt(gcFlag))
        _secili = secili
    End Sub

    ''' <summary>
    ''' After the base load, the first row whose FisTipNo equals the wanted type becomes current;
    ''' when none matches, the grid keeps its own current cell.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        For Each satir As DataGridViewRow In Liste.Rows
            ' Each row must be bound to a DataRowView with a FisTipNo column, otherwise the cast
            ' or the lookup throws.
            If CInt(DirectCast(satir.DataBoundItem, DataRowView)("FisTipNo")) = _secili Then
                Liste.CurrentCell = satir.Cells(0)
                Exit For
            End If
        Next
    End Sub
End Class

''' <summary>
''' Turns orders into documents: shows the open lines of the firm orders handed in (the quantity no
''' document of this kind holds yet) and, on confirm, writes one document per customer and direction
''' (header and lines) in one transaction. Each line delivers what of its order line is not delivered
''' yet: added to SIPHARTESMIKTAR (SIPHARKALMIKTAR, SIPHARTESFLAG, SIPHARTESSONTAR follow), kept in
''' the line's TESMIKTAR and written as a stock movement for stock lines. SIPFIS gets the document's
''' flag, reference and date, and SIPFISTESLIMFLAG when nothing remains to deliver; then the form
''' closes with OK. In full mode every open line goes in with its whole open quantity; otherwise
''' lines can be left out and quantities lowered.
''' </summary>
Public Class FrmEvrakOlustur
    Inherits DevExpress.XtraEditors.XtraForm
    Public ReadOnly Tanim As EvrakTanim
    ''' <summary>
    ''' Full mode: Kolonlar makes every column read-only, so each open line goes in ticked with its
    ''' whole open quantity.
    ''' </summary>
    Public ReadOnly Tam As Boolean
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public ReadOnly dtTarih As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 120}
    Public ReadOnly txtEvrakNo As New TextBox With {.Width = 160}
    Public ReadOnly txtAciklama As New TextBox With {.Width = 360}
    Public ReadOnly btnOnayla As New Button With {.AutoSize = True}
    Public ReadOnly btnVazgec As New Button With {.Text = "Vazgeç", .AutoSize = True, .DialogResult = DialogResult.Cancel}
    Private ReadOnly lblToplam As New Label With {.AutoSize = True, .Padding = New Padding(12, 8, 0, 0)}
    ''' <summary>The document numbers of the documents made by the last confirm.</summary>
    Public ReadOnly Property OlusanEvrakNolar As New List(Of String)
    Protected ReadOnly Msg As Messages
    ''' <summary>
    ''' The order references (SIPFISREFNO) whose lines are offered.
    ''' </summary>
    Private ReadOnly _refNolar As List(Of Integer)
    ''' <summary>
    ''' Opened and closed around each use in Getir and Kaydet, never kept open between them.
    ''' </summary>
    Private ReadOnly _baglan As SqlConnection
    Private ReadOnly _db As String
    ''' <summary>
    ''' Written to the TIPI column of every document this form makes.
    ''' </summary>
    Private ReadOnly _fisTipi As Integer
    ''' <summary>
    ''' The order lines plus the SEC and MIKTAR columns; the grid is bound to it, so ticks and
    ''' quantities typed in land here and Kaydet reads them back.
    ''' </summary>
    Private _satirlar As New DataTable

    Public Sub New(tanim As EvrakTanim, refNolar As List(Of Integer), baglan As SqlConnection, tam As Boolean, sirket As String, fisTipi As Integer)
        Me.Tanim = tanim
        Me.Tam = tam
        ' A null list is treated as empty: Getir then queries nothing and OnShown reports that
        ' nothing was found.
        _refNolar = If(refNolar, New List(Of Integer))
        ' A connection of its own on the caller's database: the caller's may be busy (an open reader).
        _baglan = If(baglan Is Nothing OrElse baglan.ConnectionString = "", Veri.YeniBaglanti(), New SqlConnection(baglan.ConnectionString))
        ' An empty company name falls back to the program's current company database.
        _db = If(String.IsNullOrEmpty(sirket), Islemler.SirketName, sirket)
        _fisTipi = fisTipi
        Msg = New Messages(Islemler.ApplicationName, Me)
        Text = "Siparişten " & tanim.Ad & " Oluştur"
        Size = New Size(1100, 560)
        StartPosition = FormStartPosition.CenterParent
        btnOnayla.Text = tanim.Ad & " Oluştur (F2)"
        ' KeyPreview lets F2 reach OnKeyDown while the grid has the focus; CancelButton maps
        ' Escape to btnVazgec, whose DialogResult closes the dialog as Cancel.
        KeyPreview = True
        CancelButton = btnVazgec
        Dim ust As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        ust.Controls.AddRange({Etiket("Tarih"), dtTarih, Etiket("Evrak No"), txtEvrakNo, Etiket("Açıklama"), txtAciklama})
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        alt.Controls.AddRange({btnOnayla, btnVazgec, lblToplam})
        ' The filled grid is added first and so sits at the front of the z-order: the top and
        ' bottom panels dock first and the grid fills the space between them.
        Controls.Add(Liste)
        Controls.Add(ust)
        Controls.Add(alt)
        AddHandler btnOnayla.Click, Sub() Onayla()
        ' Any edited cell recomputes the count and amount below the grid.
        AddHandler Liste.CellValueChanged, Sub() ToplamGoster()
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
        ' A checkbox edit only raises CellValueChanged once committed; committing as soon as the
        ' cell turns dirty makes ticking SEC update the totals at once.
        AddHandler Liste.CurrentCellDirtyStateChanged, Sub() If Liste.IsCurrentCellDirty Then Liste.CommitEdit(DataGridViewDataErrorContexts.Commit)
        ' A value the column cannot take (letters in MIKTAR) is reported in the program's message
        ' box instead of the grid's own error dialog.
        AddHandler Liste.DataError, Sub(s, e)
                                        Msg.Mesaj("Geçersiz değer: " & e.Exception.Message, True)
                                        e.Cancel = True
                                    End Sub
        ' A failing load is shown here and leaves _satirlar as its empty initial table, so OnShown
        ' then cancels the form.
        Try
            Getir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Shared Function Etiket(metin As String) As Label
        Return New Label With {.Text = metin, .AutoSize = True, .Padding = New Padding(6, 6, 0, 0)}
    End Function

    ''' <summary>Reads the open lines of the firm orders handed in.</summary>
    Public Sub Getir()
        ' Parameters go as alternating name and value (@R0, ref, @R1, ref ...), the form every
        ' Veri call in this file takes.
        Dim dt As New DataTable
        If _refNolar.Count > 0 Then
            Dim acik = Tanim.AcikMiktarSql(_db)
            Dim prm As New List(Of Object)
            For i = 0 To _refNolar.Count - 1
                prm.Add("@R" & i)
                prm.Add(_refNolar(i))
            Next
            _baglan.Open()
            Try
                ' Only firm orders (SIPFISKESINFLAG=1), lines that are not KODTIP 3, have a stock
                ' code and still have an open quantity. The open-quantity expression appears twice
                ' because a SELECT alias cannot be used in WHERE.
                dt = Veri.Tablo(New SqlCommand With {.Connection = _baglan},
                    "SELECT F.SIPFISREFNO, F.SIPFISEVRAKNO1, F.SIPFISTAR, F.SIPFISGCFLAG, F.SIPFISCARKOD, F.SIPFISCARUNVAN, F.SIPFISANADEPO," &
                    " H.SIPHARSIRANO, H.SIPHARKODTIP, H.SIPHARSTKKOD, H.SIPHARSTKCINS, H.SIPHARSTKBRM, H.SIPHARDEPOKOD, H.SIPHARTAKIPNO, H.SIPHARPARTINO," &
                    " H.SIPHARMIKTAR, H.SIPHARTESMIKTAR, " & acik & " AS ACIKMIKTAR, H.SIPHARFIYAT, H.SIPHARNETFIYAT, H.SIPHARKDVYUZ," &
                    " H.SIPHARDOVKOD, H.SIPHARDOVKUR, H.SIPHARDOVFIYAT" &
                    " FROM " & _db & "..SIPFIS F INNER JOIN " & _db & "..SIPHAR H ON H.SIPHARREFNO=F.SIPFISREFNO" &
                    " WHERE F.SIPFISREFNO IN (" & String.Join(",", Enumerable.Range(0, _refNolar.Count).Select(Function(i) "@R" & i)) & ")" &
                    " AND F.SIPFISKESINFLAG=1 AND H.SIPHARKODTIP<>3 AND H.SIPHARSTKKOD<>'' AND " & acik & ">0" &
                    " ORDER BY F.SIPFISREFNO, H.SIPHARSIRANO", prm.ToArray)
            Finally
                _baglan.Close()
            End Try
        End If
        ' SEC goes to ordinal 0 so the tick box is the grid's first column.
        dt.Columns.Add("SEC", GetType(Boolean)).SetOrdinal(0)
        dt.Columns.Add("MIKTAR", GetType(Decimal))
        For Each r As DataRow In dt.Rows
            r("SEC") = True
            ' Each line starts ticked with its whole open quantity, which is what full mode
            ' writes.
            r("MIKTAR") = Veri.Sayi(r("ACIKMIKTAR"))
        Next
        _satirlar = dt
        Liste.DataSource = _satirlar
        ToplamGoster()
    End Sub

    ''' <summary>
    ''' Runs at each DataBindingComplete, so captions and read-only states are reapplied every time
    ''' the grid is rebound.
    ''' </summary>
    Private Sub Kolonlar()
        Dim basliklar As New Dictionary(Of String, String) From {
            {"SEC", "Seç"}, {"SIPFISEVRAKNO1", "Sipariş No"}, {"SIPFISTAR", "Sipariş Tarihi"}, {"SIPFISCARKOD", "Cari Kodu"},
            {"SIPFISCARUNVAN", "Cari Ünvanı"}, {"SIPHARSTKKOD", "Kod"}, {"SIPHARSTKCINS", "Cinsi"}, {"SIPHARSTKBRM", "Birim"},
            {"SIPHARDEPOKOD", "Depo"}, {"SIPHARMIKTAR", "Sipariş Miktarı"}, {"SIPHARTESMIKTAR", "Teslim Edilen"},
            {"ACIKMIKTAR", "Açık Miktar"}, {"MIKTAR", Tanim.Ad & " Miktarı"}, {"SIPHARFIYAT", "Fiyat"}, {"SIPHARDOVKOD", "Döviz"}}
        EvrakTanim.Kolonlar(Liste, basliklar)
        For Each k As DataGridViewColumn In Liste.Columns
            k.ReadOnly = Tam OrElse Not (k.DataPropertyName = "SEC" OrElse k.DataPropertyName = "MIKTAR")
        Next
    End Sub

    Private Function Secilenler() As List(Of DataRow)
        ' A line counts only when ticked and its quantity is above 0, so setting a quantity to 0
        ' has the same effect as unticking it.
        Return _satirlar.Rows.Cast(Of DataRow).Where(Function(r) CBool(r("SEC")) AndAlso Veri.Sayi(r("MIKTAR")) > 0).ToList
    End Function

    Private Sub ToplamGoster()
        Dim secilen = Secilenler()
        ' The amount shown is before KDV: the sum of each taken line's rounded quantity × price.
        Dim toplam = secilen.Sum(Function(r) Tutar(r))
        lblToplam.Text = "Kalem: " & secilen.Count & "    Tutar: " & toplam.ToString("N2")
    End Sub

    ''' <summary>A line's price: the net price (after discounts) when there is one, else the price.</summary>
    Private Shared Function Fiyat(r As DataRow) As Decimal
        Dim net = Veri.Sayi(r("SIPHARNETFIYAT"))
        Return If(net <> 0, net, Veri.Sayi(r("SIPHARFIYAT")))
    End Function

    Private Shared Function Tutar(r As DataRow) As Decimal
        ' Rounded per line with the default to-even rounding: 3 × 12.345 = 37.035 gives 37.04.
        Return Math.Round(Veri.Sayi(r("MIKTAR")) * Fiyat(r), 2)
    End Function

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Nothing to offer: the message is shown and setting DialogResult closes the form when it
        ' runs as a dialog.
        If _satirlar.Rows.Count = 0 Then
            Msg.Mesaj(Tanim.Olacak & " Açık Sipariş Kalemi Bulunamadı ...", True)
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.F2 Then
            e.Handled = True
            Onayla()
        End If
    End Sub

    ''' <summary>Writes the documents and closes with OK; shows why when it cannot.</summary>
    Public Sub Onayla()
        Try
            ' EndEdit pushes a cell still being edited into _satirlar before Kaydet reads it.
            Liste.EndEdit()
            ' Only a True result closes with OK; a False one has already shown its reason, and an
            ' exception is shown below, both leaving the form open.
            If Kaydet() Then
                Msg.Mesaj(Tanim.Ad & " Oluşturuldu: " & String.Join(", ", OlusanEvrakNolar), False)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one document per customer and direction from the taken lines, in one transaction on
    ''' the connection handed in; False (with a message) when there is nothing valid to write.
    ''' </summary>
    Public Function Kaydet() As Boolean
        ' Cleared first, so after a refused or failed confirm the list holds no numbers.
        OlusanEvrakNolar.Clear()
        Dim secilen = Secilenler()
        If secilen.Count = 0 Then
            Msg.Mesaj(Tanim.Ad & " İçin Seçili Kalem Yok ...", True)
            Return False
        End If
        ' A quantity above the open one refuses the whole confirm before anything is written: open
        ' 5, typed 6 gives the message and False.
        For Each r In secilen
            If Veri.Sayi(r("MIKTAR")) > Veri.Sayi(r("ACIKMIKTAR")) Then
                Msg.Mesaj(Veri.Metin(r("SIPHARSTKKOD")) & " kaleminin miktarı açık miktarı (" & Veri.Sayi(r("ACIKMIKTAR")).ToString("N2") & ") aşıyor.", True)
                Return False
            End If
        Next
        ' Key is customer code and direction flag, e.g. "C1|1" and "C1|2" make two documents; each
        ' group becomes one document.
        Dim gruplar = secilen.GroupBy(Function(r) Veri.Metin(r("SIPFISCARKOD")) & "|" & Veri.Metin(r("SIPFISGCFLAG"))).ToList
        Dim evrakNo = txtEvrakNo.Text.Trim
        ' A typed number would go on every group, and the duplicate check would refuse the second,
        ' so a typed number is only allowed when a single document results.
        If evrakNo <> "" AndAlso gruplar.Count > 1 Then
            Msg.Mesaj("Seçili kalemler " & gruplar.Count & " ayrı " & Tanim.Ad.ToLower(New CultureInfo("tr-TR")) &
                      " oluşturacak; numaralar otomatik verilecek, evrak numarası boş bırakılmalı.", True)
            Return False
        End If
        Dim tarih = dtTarih.Value.Date
        _baglan.Open()
        Try
            ' All documents of one confirm commit together or not at all; the command carries the
            ' transaction, which SqlClient requires on a connection with one open.
            Using tr = _baglan.BeginTransaction, kmt As New SqlCommand With {.Connection = _baglan, .Transaction = tr}
                Try
                    For Each grup In gruplar
                        ' Numbering runs inside the transaction, so a later group sees the header
                        ' just written by an earlier one: two groups get tails 000000042 and
                        ' 000000043.
                        Dim no = If(evrakNo <> "", evrakNo, Tanim.SonrakiEvrakNo(kmt, _db, tarih))
                        If CInt(Veri.Deger(kmt, "SELECT COUNT(*) FROM " & Tablo(Tanim.FisTablo) & " WHERE " & Kolon("FISEVRAKNO") & "=@NO", "@NO", no)) > 0 Then
                            Throw New InvalidOperationException("Bu evrak numarası kullanılmış: " & no)
                        End If
                        EvrakYaz(kmt, grup.ToList, no, tarih)
                        OlusanEvrakNolar.Add(no)
                    Next
                    tr.Commit()
                Catch
                    tr.Rollback()
                    OlusanEvrakNolar.Clear()
                    Throw
                End Try
            End Using
        Finally
            _baglan.Close()
        End Try
        Return True
    End Function

    Private Function Tablo(ad As String) As String
        Return _db & ".." & ad
    End Function

    Private Function Kolon(ad As String) As String
        Return Tanim.Onek & ad
    End Function

    ''' <summary>Writes one document from lines of one customer and direction.</summary>
    Private Sub EvrakYaz(kmt As SqlCommand, satirlar As List(Of DataRow), evrakNo As String, tarih As Date)
        ' The header's customer and direction come from the first line, which the grouping makes
        ' the same for all lines; the header's currency also comes from this first line.
        Dim ilk = satirlar(0)
        Dim gcFlag = CInt(Veri.Sayi(ilk("SIPFISGCFLAG")))
        ' The next header reference is MAX+1, 1 for an empty table; UPDLOCK inside the transaction
        ' keeps update locks on what it reads until commit or rollback.
        Dim refNo = CInt(Veri.Sayi(Veri.Deger(kmt, "SELECT ISNULL(MAX(" & Kolon("FISREFNO") & "),0)+1 FROM " & Tablo(Tanim.FisTablo) & " WITH(UPDLOCK)"))) 
        Dim araToplam = 0D, kdvToplam = 0D, sira = 0
        For Each r In satirlar
            ' Line numbers run 1, 2, 3 ... per document and are reused as STKHARSIRANO of the
            ' line's stock movement.
            sira += 1
            Dim miktar = Veri.Sayi(r("MIKTAR"))
            Dim tutar = FrmEvrakOlustur.Tutar(r)
            ' KDV per line, rounded: an amount of 37.04 at 18 % gives 6.6672, written as 6.67;
            ' header totals are sums of these rounded values.
            Dim kdv = Math.Round(tutar * Veri.Sayi(r("SIPHARKDVYUZ")) / 100D, 2)
            Dim depo = Veri.Metin(r("SIPHARDEPOKOD"))
            ' A line without its own depot uses the order header's main depot.
            If depo = "" Then depo = Veri.Metin(r("SIPFISANADEPO"))
            araToplam += tutar
            kdvToplam += kdv
            ' What of the order line is not delivered yet is delivered by this document line.
            Dim teslim = Math.Min(miktar, Math.Max(0D, Veri.Sayi(r("SIPHARMIKTAR")) - Veri.Sayi(r("SIPHARTESMIKTAR"))))
            Dim p = Tanim.Onek & "HAR"
            Veri.Calistir(kmt, "INSERT INTO " & Tablo(Tanim.HarTablo) & " (" & p & "REFNO, " & p & "SIRANO, " & p & "KODTIP, " & p & "STKKOD, " & p & "STKCINS, " &
                          p & "STKBRM, " & p & "DEPOKOD, " & p & "MIKTAR, " & p & "FIYAT, " & p & "TUTAR, " & p & "KDVYUZ, " & p & "KDVTUTAR, " & p & "DOVKOD, " &
                          p & "DOVKUR, " & p & "DOVFIYAT, " & p & "SIPREFNO, " & p & "SIPSIRANO, " & p & "TAKIPNO, " & p & "PARTINO, " & p & "TESMIKTAR)" &
                          " VALUES (@REFNO, @SIRA, @KODTIP, @STKKOD, @STKCINS, @STKBRM, @DEPO, @MIKTAR, @FIYAT, @TUTAR, @KDVYUZ, @KDV, @DOVKOD, @DOVKUR, @DOVFIYAT, @SIPREF, @SIPSIRA, @TAKIPNO, @PARTINO, @TESLIM)",
                          "@REFNO", refNo, "@SIRA", sira, "@KODTIP", CInt(Veri.Sayi(r("SIPHARKODTIP"))), "@STKKOD", Veri.Metin(r("SIPHARSTKKOD")),
                          "@STKCINS", Veri.Metin(r("SIPHARSTKCINS")), "@STKBRM", Veri.Metin(r("SIPHARSTKBRM")), "@DEPO", depo, "@MIKTAR", miktar,
                          "@FIYAT", Fiyat(r), "@TUTAR", tutar, "@KDVYUZ", Veri.Sayi(r("SIPHARKDVYUZ")), "@KDV", kdv, "@DOVKOD", Veri.Metin(r("SIPHARDOVKOD")),
                          "@DOVKUR", Veri.Sayi(r("SIPHARDOVKUR")), "@DOVFIYAT", Veri.Sayi(r("SIPHARDOVFIYAT")), "@SIPREF", CInt(Veri.Sayi(r("SIPFISREFNO"))),
                          "@SIPSIRA", CInt(Veri.Sayi(r("SIPHARSIRANO"))), "@TAKIPNO", Veri.Metin(r("SIPHARTAKIPNO")), "@PARTINO", Veri.Metin(r("SIPHARPARTINO")), "@TESLIM", teslim)
            If teslim > 0 Then
                ' SET expressions see the row's old values: MIKTAR 10, TESMIKTAR 4 and @Q 6 give
                ' TESMIKTAR 10, KALMIKTAR 10-4-6 = 0 and TESFLAG 1.
                Veri.Calistir(kmt, "UPDATE " & Tablo("SIPHAR") & " SET SIPHARTESMIKTAR=SIPHARTESMIKTAR+@Q, SIPHARKALMIKTAR=SIPHARMIKTAR-SIPHARTESMIKTAR-@Q," &
                              " SIPHARTESSONTAR=@TARIH, SIPHARTESFLAG=CASE WHEN SIPHARTESMIKTAR+@Q>=SIPHARMIKTAR THEN 1 ELSE 0 END" &
                              " WHERE SIPHARREFNO=@SIPREF AND SIPHARSIRANO=@SIPSIRA",
                              "@Q", teslim, "@TARIH", tarih, "@SIPREF", CInt(Veri.Sayi(r("SIPFISREFNO"))), "@SIPSIRA", CInt(Veri.Sayi(r("SIPHARSIRANO"))))
                ' Only KODTIP 1 lines move stock, by the delivered quantity rather than the
                ' document quantity, under the header's reference and document number.
                If CInt(Veri.Sayi(r("SIPHARKODTIP"))) = 1 Then
                    Veri.Calistir(kmt, "INSERT INTO " & Tablo("STKHAR") & " (STKHARREFNO, STKHARTAR, STKHARSTKKOD, STKHARGCFLAG, STKHARDOVKOD, STKHARFIYAT," &
                                  " STKHARDOVFIYAT, STKHARMIKTAR, STKHARDEPOKOD, STKHARMODUL, STKHARCARKOD, STKHAREVRAKNO, STKHARSIRANO)" &
                                  " VALUES (@REFNO, @TARIH, @STKKOD, @GCFLAG, @DOVKOD, @FIYAT, @DOVFIYAT, @Q, @DEPO, @MODUL, @CARKOD, @EVRAKNO, @SIRA)",
                                  "@REFNO", refNo, "@TARIH", tarih, "@STKKOD", Veri.Metin(r("SIPHARSTKKOD")), "@GCFLAG", gcFlag, "@DOVKOD", Veri.Metin(r("SIPHARDOVKOD")),
                                  "@FIYAT", Fiyat(r), "@DOVFIYAT", Veri.Sayi(r("SIPHARDOVFIYAT")), "@Q", teslim, "@DEPO", depo, "@MODUL", Tanim.Modul,
                                  "@CARKOD", Veri.Metin(r("SIPFISCARKOD")), "@EVRAKNO", evrakNo, "@SIRA", sira)
                End If
            End If
        Next
        ' The header is written after the lines because its subtotal and KDV totals are summed in
        ' the loop above.
        Dim f = Tanim.Onek & "FIS"
        Veri.Calistir(kmt, "INSERT INTO " & Tablo(Tanim.FisTablo) & " (" & f & "REFNO, " & f & "TAR, " & f & "TIPI, " & f & "GCFLAG, " & f & "EVRAKNO, " & f & "CARKOD, " &
                      f & "CARUNVAN, " & f & "ACIKLAMA, " & f & "DOVKOD, " & f & "ARATOPLAM, " & f & "KDVTUTARI, " & f & "GENTOPLAM, " & f & "EKLEYEN, " & f & "EKLEMETAR)" &
                      " VALUES (@REFNO, @TARIH, @TIPI, @GCFLAG, @EVRAKNO, @CARKOD, @CARUNVAN, @ACIKLAMA, @DOVKOD, @ARA, @KDV, @GENEL, @KULKOD, GETDATE())",
                      "@REFNO", refNo, "@TARIH", tarih, "@TIPI", _fisTipi, "@GCFLAG", gcFlag, "@EVRAKNO", evrakNo, "@CARKOD", Veri.Metin(ilk("SIPFISCARKOD")),
                      "@CARUNVAN", Veri.Metin(ilk("SIPFISCARUNVAN")), "@ACIKLAMA", txtAciklama.Text.Trim, "@DOVKOD", Veri.Metin(ilk("SIPHARDOVKOD")),
                      "@ARA", araToplam, "@KDV", kdvToplam, "@GENEL", araToplam + kdvToplam, "@KULKOD", Islemler.KulKod)
        ' Each order once: it records this document as its latest of the kind and sets
        ' SIPFISTESLIMFLAG to 1 when no counted line (not KODTIP 3, with a stock code and
        ' quantity) still has TESFLAG 0. It runs after the line updates in the same transaction
        ' and so sees them.
        For Each sipRef In satirlar.Select(Function(r) CInt(Veri.Sayi(r("SIPFISREFNO")))).Distinct
            Veri.Calistir(kmt, "UPDATE " & Tablo("SIPFIS") & " SET SIPFIS" & Tanim.Onek & "FLAG=1, SIPFIS" & Tanim.Onek & "REFNO=@REFNO, SIPFIS" & Tanim.Onek & "TAR=@TARIH," &
                          " SIPFISTESLIMFLAG=CASE WHEN EXISTS (SELECT 1 FROM " & Tablo("SIPHAR") & " H WHERE H.SIPHARREFNO=@SIPREF AND H.SIPHARKODTIP<>3" &
                          " AND H.SIPHARSTKKOD<>'' AND H.SIPHARMIKTAR>0 AND H.SIPHARTESFLAG=0) THEN 0 ELSE 1 END WHERE SIPFISREFNO=@SIPREF",
                          "@REFNO", refNo, "@TARIH", tarih, "@SIPREF", sipRef)
        Next
    End Sub
End Class

''' <summary>Shows a document made from orders: its header and its lines.</summary>
Public Class FrmEvrakGoster
    Inherits DevExpress.XtraEditors.XtraForm
    Public ReadOnly Tanim As EvrakTanim
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    ''' <summary>
    ''' Four columns take caption and value pairs in turn, two fields per row.
    ''' </summary>
    Private ReadOnly Ust As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 4, .Padding = New Padding(6)}
    Protected ReadOnly Msg As Messages
    Private _satirlar As New DataTable

    Public Sub New(tanim As EvrakTanim)
        Me.Tanim = tanim
        Msg = New Messages(Islemler.ApplicationName, Me)
        Text = tanim.Ad
        Size = New Size(1000, 520)
        StartPosition = FormStartPosition.CenterParent
        KeyPreview = True
        ' Added before the header panel so the panel docks at the top first and the grid fills
        ' below it.
        Controls.Add(Liste)
        Controls.Add(Ust)
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
    End Sub

    Private Sub Kolonlar()
        ' SIPARISNO is not a table column but the order number the line query adds.
        Dim h = Tanim.Onek & "HAR"
        Dim basliklar As New Dictionary(Of String, String) From {
            {h & "SIRANO", "Sıra"}, {h & "STKKOD", "Kod"}, {h & "STKCINS", "Cinsi"}, {h & "STKBRM", "Birim"}, {h & "DEPOKOD", "Depo"},
            {h & "MIKTAR", "Miktar"}, {h & "FIYAT", "Fiyat"}, {h & "TUTAR", "Tutar"}, {h & "KDVYUZ", "KDV %"}, {h & "KDVTUTAR", "KDV Tutarı"},
            {h & "DOVKOD", "Döviz"}, {"SIPARISNO", "Sipariş No"}, {h & "TAKIPNO", "Takip No"}}
        EvrakTanim.Kolonlar(Liste, basliklar)
    End Sub

    ''' <summary>The document's lines (HAR), in line order.</summary>
    Public ReadOnly Property Satirlar As DataTable
        Get
            ' An empty table until Getir has read a document.
            Return _satirlar
        End Get
    End Property

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>Reads and shows the document with the reference; says so when there is none.</summary>
    Public Sub Getir(refNo As Integer)
        Try
            Dim f = Tanim.Onek & "FIS", h = Tanim.Onek & "HAR"
            ' The slip type's description comes from the type table by the header's TIPI, empty
            ' when none matches.
            Dim fis = Veri.Tablo("SELECT F.*, ISNULL((SELECT TOP 1 T." & Tanim.Onek & "FTACIKLAMA FROM " & Veri.Db(Tanim.TipTablo) & " T WHERE T." & Tanim.Onek &
                                 "FTNO=F." & f & "TIPI),'') AS FISTIPACIKLAMA FROM " & Veri.Db(Tanim.FisTablo) & " F WITH(NOLOCK) WHERE F." & f & "REFNO=@REFNO", "@REFNO", refNo)
            _satirlar = Veri.Tablo("SELECT H.*, ISNULL((SELECT TOP 1 S.SIPFISEVRAKNO1 FROM " & Veri.Db("SIPFIS") & " S WHERE S.SIPFISREFNO=H." & h & "SIPREFNO),'') AS SIPARISNO FROM " &
                                   Veri.Db(Tanim.HarTablo) & " H WITH(NOLOCK) WHERE H." & h & "REFNO=@REFNO ORDER BY H." & h & "SIRANO", "@REFNO", refNo)
            ' No header: the title shows the reference, the grid is emptied and a message follows;
            ' lines read for it are not shown.
            Dim baslik = If(fis.Rows.Count > 0, fis.Rows(0), Nothing)
            ' Cleared before refilling so a second Getir does not stack another set of labels.
            Ust.Controls.Clear()
            If baslik Is Nothing Then
                Text = Tanim.Ad & " (" & refNo & ")"
                Liste.DataSource = Nothing
                Msg.Mesaj(refNo & " Numaralı " & Tanim.Ad & " Bulunamadı ...", True)
                Return
            End If
            Text = Tanim.Ad & " (" & Veri.Metin(baslik(f & "EVRAKNO")) & ")"
            Dim tarih = Veri.Tarih(baslik(f & "TAR"))
            ' Direction: GCFLAG 1 shows as Alış, any other value as Satış.
            For Each alan In {({"Evrak No", Veri.Metin(baslik(f & "EVRAKNO"))}), ({"Tarih", If(tarih.HasValue, tarih.Value.ToString("dd.MM.yyyy"), "")}),
                              ({"Fiş Tipi", Veri.Metin(baslik("FISTIPACIKLAMA"))}), ({"Yön", If(CInt(Veri.Sayi(baslik(f & "GCFLAG"))) = 1, "Alış", "Satış")}),
                              ({"Cari Kodu", Veri.Metin(baslik(f & "CARKOD"))}), ({"Cari Ünvanı", Veri.Metin(baslik(f & "CARUNVAN"))}),
                              ({"Açıklama", Veri.Metin(baslik(f & "ACIKLAMA"))}), ({"Ara Toplam", Veri.Sayi(baslik(f & "ARATOPLAM")).ToString("N2")}),
                              ({"KDV", Veri.Sayi(baslik(f & "KDVTUTARI")).ToString("N2")}), ({"Genel Toplam", Veri.Sayi(baslik(f & "GENTOPLAM")).ToString("N2")})}
                Ust.Controls.Add(New Label With {.Text = alan(0), .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
                ' Each value label gets a name from its caption without spaces, such as
                ' lblGenelToplam.
                Ust.Controls.Add(New Label With {.Text = alan(1), .AutoSize = True, .Name = "lbl" & alan(0).Replace(" ", "")})
            Next
            Liste.DataSource = _satirlar
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
