' Yeni loads the handed-in order lines into a DataTable that the grid shows, and each row keeps
' its line's index in a hidden SIRA column. Kaydet, run from the button or F2, reads the edited
' rows back through that index. It re-checks every tracked line against the TDEPTALHAR totals
' inside one transaction, takes the next reference, and inserts the rows. After the commit it adds
' the reference to the caller's list and closes with OK. Yeni has to run before a save, because
' rows and lines exist only after it.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.Eta.Models

''' <summary>
''' Warehouse request of order lines (TDEPTALHAR): Yeni shows the lines handed in with their order
''' and remaining quantities and what is already requested for each tracking number; the request
''' quantity starts at what is still open and can be lowered. "Kaydet" writes the request under one
''' new reference in one transaction and refuses a line whose requests would exceed its order
''' quantity.
''' </summary>
Public Class FrmDepoTalep
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    Private _modul As Integer
    Private _evrakNo As String = ""
    Private _cariKod As String = ""
    Private _refler As List(Of Integer)
    ''' <summary>
    ''' The lines handed to Yeni, in their original order; the hidden SIRA value of each grid row is
    ''' an index into this list.
    ''' </summary>
    Private ReadOnly _satirlar As New List(Of ModelSiparisGrup.SIPHAR)
    ''' <summary>
    ''' The grid's table, with one row per line; its column captions become the grid headers in
    ''' Kolonlar.
    ''' </summary>
    Private ReadOnly _dt As New DataTable

    Public ReadOnly lblBaslik As New Label With {.Dock = DockStyle.Top, .Height = 28, .Padding = New Padding(6)}
    ''' <summary>
    ''' Rows can be deleted; Kaydet skips rows whose RowState is Deleted, so a deleted line is not
    ''' requested.
    ''' </summary>
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = True, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet", .Width = 90}
    Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Width = 90}

    ''' <summary>The reference of the request saved last; 0 before a save.</summary>
    Private _RefNo As Integer

    Public Sub New()
        Text = "Depo Talebi"
        Size = New Size(980, 440)
        StartPosition = FormStartPosition.CenterScreen
        KeyPreview = True
        ' The column order here must match the argument order of Rows.Add in Yeni, because rows
        ' are added by position.
        For Each k In {Tuple.Create("TAKIPNO", "Takip No", GetType(String)), Tuple.Create("STKKOD", "Stok Kodu", GetType(String)),
                       Tuple.Create("STKCINS", "Stok Cinsi", GetType(String)), Tuple.Create("STKBRM", "Birim", GetType(String)),
                       Tuple.Create("DEPOKOD", "Depo", GetType(String)), Tuple.Create("SIPMIKTAR", "Sipariş Miktarı", GetType(Decimal)),
                       Tuple.Create("KALMIKTAR", "Kalan Miktar", GetType(Decimal)), Tuple.Create("TALEPEDILEN", "Talep Edilen", GetType(Decimal)),
                       Tuple.Create("MIKTAR", "Talep Miktarı", GetType(Decimal)), Tuple.Create("ACIKLAMA", "Açıklama", GetType(String))}
            _dt.Columns.Add(k.Item1, k.Item3).Caption = k.Item2
        Next
        ' SIRA is added after the loop so that it is the last column, matching the last value i
        ' that Yeni passes to Rows.Add.
        _dt.Columns.Add("SIRA", GetType(Integer))
        Liste.DataSource = _dt
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        alt.Controls.AddRange({btnKapat, btnKaydet})
        Controls.Add(Liste)
        Controls.Add(lblBaslik)
        Controls.Add(alt)
        ' The grid makes its columns from _dt when it binds, so headers, editability and formats
        ' can only be set once binding completes.
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
        ' This fires when a typed value does not convert to the column type, such as text in a
        ' Decimal column; cancelling keeps the cell in edit.
        AddHandler Liste.DataError, Sub(s, e)
                                        Msg.Mesaj("Geçerli bir miktar giriniz.", True)
                                        e.Cancel = True
                                    End Sub
        AddHandler btnKaydet.Click, Sub() Kaydet()
        AddHandler btnKapat.Click, Sub() Close()
    End Sub

    Private Sub Kolonlar()
        For Each k As DataGridViewColumn In Liste.Columns
            k.HeaderText = _dt.Columns(k.DataPropertyName).Caption
            ' Only the request quantity and the note are editable; the order figures and the
            ' already-requested figure stay read-only.
            k.ReadOnly = k.DataPropertyName <> "MIKTAR" AndAlso k.DataPropertyName <> "ACIKLAMA"
            k.Visible = k.DataPropertyName <> "SIRA"
            If _dt.Columns(k.DataPropertyName).DataType Is GetType(Decimal) Then k.DefaultCellStyle.Format = "N2"
        Next
    End Sub

    ''' <summary>
    ''' KeyPreview is True, so the form receives F2 and Escape even while the grid has focus.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.F2 Then
            e.Handled = True
            Kaydet()
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Each call makes a new connection with the shared command's connection string, so the form
    ''' never uses that command's own connection.
    ''' </summary>
    Private Shared Function Baglanti() As SqlConnection
        Return New SqlConnection(Islemler.Command.Connection.ConnectionString)
    End Function

    ''' <summary>The quantity already requested for a tracking number.</summary>
    Private Shared Function TalepEdilen(kmt As SqlCommand, takipNo As String) As Decimal
        ' ISNULL turns the empty SUM of a tracking number with no requests into 0.
        Return CDec(VeriErisim.Deger(kmt, "SELECT ISNULL(SUM(TALHARSTKMIKTAR),0) FROM " & VeriErisim.Sirket("TDEPTALHAR") & " WHERE TALHARTAKIPNO=@TAKIPNO", "@TAKIPNO", takipNo))
    End Function

    ''' <summary>
    ''' Shows a new request of the order lines handed in.
    ''' </summary>
    ''' <param name="modul">The module the lines come from (17 orders).</param>
    ''' <param name="evrakNo">The document number the request carries.</param>
    ''' <param name="cariKod">The customer of the lines.</param>
    ''' <param name="refler">Gets the reference of each request saved from this form.</param>
    ''' <param name="satirlar">The order lines (tracking number, stock, unit, warehouse, order and remaining quantity).</param>
    Public Sub Yeni(modul As Integer, evrakNo As String, cariKod As String, refler As List(Of Integer), satirlar As List(Of ModelSiparisGrup.SIPHAR))
        Try
            _modul = modul
            _evrakNo = If(evrakNo, "")
            _cariKod = If(cariKod, "")
            _refler = refler
            _satirlar.Clear()
            _satirlar.AddRange(satirlar)
            _RefNo = 0
            _dt.Rows.Clear()
            lblBaslik.Text = "Evrak No: " & _evrakNo & "    Cari: " & _cariKod
            Using bg = Baglanti(), kmt As New SqlCommand With {.Connection = bg}
                For i = 0 To _satirlar.Count - 1
                    Dim s = _satirlar(i)
                    ' Lines without a tracking number count as nothing requested; in Visual Basic
                    ' a Nothing string also equals "", so those lines get 0 as well.
                    Dim edilen = If(s.SIPHARTAKIPNO <> "", TalepEdilen(kmt, s.SIPHARTAKIPNO), 0D)
                    ' The open quantity is the smaller of the remaining amount and the unrequested
                    ' amount, floored at 0. For example, with an order of 10, a remaining 6 and 7
                    ' requested, it is Min(6, 3) = 3; with 12 requested it is Min(6, -2) = -2,
                    ' which becomes 0.
                    Dim acik = Math.Max(0D, Math.Min(s.SIPHARKALMIKTAR, s.SIPHARMIKTAR - edilen))
                    _dt.Rows.Add(s.SIPHARTAKIPNO, s.SIPHARSTKKOD, s.SIPHARSTKCINS, s.SIPHARSTKBRM, s.SIPHARDEPOKOD, s.SIPHARMIKTAR,
                                 s.SIPHARKALMIKTAR, edilen, acik, s.SIPHARACIKLAMA, i)
                Next
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Writes the lines with a quantity as one request; True when saved.</summary>
    Public Function Kaydet() As Boolean
        ' These two calls commit a cell still being edited and the current row, so the typed
        ' quantity is in _dt before the filter reads it.
        Liste.EndEdit()
        Liste.BindingContext(Liste.DataSource).EndCurrentEdit()
        ' Rows that were deleted, left empty, or given zero or a negative quantity are left out of
        ' the request.
        Dim satirlar = _dt.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("MIKTAR")) AndAlso CDec(r("MIKTAR")) > 0).ToList
        If satirlar.Count = 0 Then
            Msg.Mesaj("Talep Edilecek Miktar Girilmemiş ...", True)
            Return False
        End If
        Try
            Using bg = Baglanti()
                bg.Open()
                Using tr = bg.BeginTransaction, kmt As New SqlCommand With {.Connection = bg, .Transaction = tr}
                    Try
                        For Each r In satirlar
                            Dim s = _satirlar(CInt(r("SIRA")))
                            ' Untracked lines skip this check but are still inserted by the loop
                            ' below.
                            If s.SIPHARTAKIPNO = "" Then Continue For
                            ' The total is read again inside the transaction, so requests saved
                            ' after Yeni opened also count. For example, with an order of 10, 7
                            ' already requested and 4 entered, 11 > 10 refuses the save.
                            Dim edilen = TalepEdilen(kmt, s.SIPHARTAKIPNO)
                            If edilen + CDec(r("MIKTAR")) > s.SIPHARMIKTAR Then
                                ' Nothing has been inserted yet, but the transaction is rolled
                                ' back before the early return leaves it.
                                tr.Rollback()
                                Msg.Mesaj("Takip No: " & s.SIPHARTAKIPNO & " için talep edilen miktar sipariş miktarını aşıyor (sipariş " &
                                          s.SIPHARMIKTAR.ToString("N2") & ", talep edilen " & edilen.ToString("N2") & ").", True)
                                Return False
                            End If
                        Next
                        ' The new reference is the table-wide maximum plus 1 (1 for an empty
                        ' table), read on the transaction's command.
                        Dim refNo = CInt(VeriErisim.Deger(kmt, "SELECT ISNULL(MAX(TALHARREFNO),0)+1 FROM " & VeriErisim.Sirket("TDEPTALHAR")))
                        ' Sequence numbers run from 1 over the kept rows in grid order, so they
                        ' can differ from the SIRA indexes.
                        Dim sira = 0
                        For Each r In satirlar
                            Dim s = _satirlar(CInt(r("SIRA")))
                            sira += 1
                            VeriErisim.Calistir(kmt, "INSERT INTO " & VeriErisim.Sirket("TDEPTALHAR") & " (TALHARREFNO, TALHARSIRANO, TALHARTAR, TALHARMODUL, TALHAREVRAKNO, TALHARCARKOD," &
                                                " TALHARSIPREFNO, TALHARTAKIPNO, TALHARSTKKOD, TALHARSTKCINS, TALHARSTKBRM, TALHARDEPOKOD, TALHARSTKMIKTAR, TALHARACIKLAMA, TALHARKULKOD)" &
                                                " VALUES (@REFNO, @SIRANO, @TAR, @MODUL, @EVRAKNO, @CARKOD, @SIPREFNO, @TAKIPNO, @STKKOD, @STKCINS, @STKBRM, @DEPOKOD, @MIKTAR, @ACIKLAMA, @KULKOD)",
                                                "@REFNO", refNo, "@SIRANO", sira, "@TAR", Now, "@MODUL", _modul, "@EVRAKNO", _evrakNo, "@CARKOD", _cariKod,
                                                "@SIPREFNO", s.SIPHARREFNO, "@TAKIPNO", If(s.SIPHARTAKIPNO, ""), "@STKKOD", If(s.SIPHARSTKKOD, ""),
                                                "@STKCINS", If(s.SIPHARSTKCINS, ""), "@STKBRM", If(s.SIPHARSTKBRM, ""), "@DEPOKOD", If(s.SIPHARDEPOKOD, ""),
                                                "@MIKTAR", CDec(r("MIKTAR")), "@ACIKLAMA", r("ACIKLAMA").ToString.Trim, "@KULKOD", Islemler.KulKod)
                        Next
                        tr.Commit()
                        ' _RefNo changes only after a successful commit; a failed save leaves the
                        ' earlier value.
                        _RefNo = refNo
                    Catch
                        ' After a commit or rollback the transaction's Connection is Nothing, so
                        ' this avoids a second rollback before the error is rethrown to the outer
                        ' handler.
                        If tr.Connection IsNot Nothing Then tr.Rollback()
                        Throw
                    End Try
                End Using
            End Using
            _refler?.Add(_RefNo)
            Msg.Mesaj("Depo Talebi Kaydedildi. Talep No: " & _RefNo, False)
            ' Setting DialogResult lets a ShowDialog caller see that a request was saved.
            DialogResult = DialogResult.OK
            Close()
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        End Try
    End Function
End Class
