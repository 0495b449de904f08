Imports System.IO
Imports NPOI.XSSF.UserModel
Imports ObredexCommon

''' <summary>
''' The line tools of the order slip (FrmSiparis) opened from frmPanel: code cells and their
''' pickers, the price fetch, unit conversion, the grid's bar buttons (insert, delete, paste,
''' import, copy, move, export) and line attributes saved with the order.
''' </summary>
Public Class SiparisKalemAraclariTests
    Implements IDisposable

    ''' <summary>
    ''' A fixed reference for the opening order that TakipNoAcikSiparisSatiriniVeBasliginiGetirir
    ''' inserts directly; Temizle removes it through its TST-KA-M2 customer.
    ''' </summary>
    Private Const AcmaRef As Integer = 8010001

    ''' <summary>
    ''' Temizle runs before seeding, so rows left by an earlier run are gone first.
    ''' </summary>
    Public Sub New()
        Hazirla()
        Temizle()
        ' Only M1 has a price list code (TST-KA-FL), which the price-type test relies on; M2 has
        ' none.
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARLISFIYNO) VALUES ('TST-KA-M1', 'KA Birinci Ltd', 'TST-KA-FL'), ('TST-KA-M2', 'KA İkinci AŞ', '')")
        ' Only TST-KA-V has an automatic price type (SS) and a second unit, KOLI, with factors 1
        ' and 12; the other cards have empty units and zero factors.
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM, STKOTOCIKFIY, STKBIRIM2, STKBRM2CAR, STKBRM2BOL) VALUES " &
            "('TST-KA-V', 'KA Vida', 'ADET', 'SS', 'KOLI', 1, 12), ('TST-KA-S', 'KA Somun', 'ADET', '', '', 0, 0), ('TST-KA-P', 'KA Pul', 'KG', '', '', 0, 0), ('TST-KA-K', 'KA Koli', 'ADET', '', '', 0, 0)")
        ' Barcode TST-KA-B1 points to TST-KA-S, and detail code TST-KA-OZ1 (type 1) points to
        ' TST-KA-P.
        Sql("INSERT INTO RALROZO..STKBARKOD (STKBARKOD, STKBARSTKKOD) VALUES ('TST-KA-B1', 'TST-KA-S')")
        Sql("INSERT INTO RALROZO..STKDETAY (STKDETTIP, STKDETSKOD, STKDETBKOD) VALUES (1, 'TST-KA-P', 'TST-KA-OZ1')")
        Sql("INSERT INTO RALROZO..HIZMET (HIZKOD, HIZADI, HIZBIRIM, HIZBRMFIYAT) VALUES ('TST-KA-H', 'KA Montaj', 'SAAT', 150)")
        ' Both lots belong to TST-KA-V, so a lot code alone is enough to find that card.
        Sql("INSERT INTO RALROZO..PARTI (PARTIKAYPROG, PARTIKAYKOD, PARTIKOD) VALUES (1, 'TST-KA-V', 'TST-KA-LOT1'), (1, 'TST-KA-V', 'TST-KA-LOT2')")
        Sql("INSERT INTO RALROZO..DEPO (DEPKOD, DEPADI) VALUES ('TST-KA-D', 'KA Depo')")
    End Sub

    ''' <summary>
    ''' Child rows go first: line properties, then lines found through their slips, then the slips,
    ''' then the master data.
    ''' </summary>
    Private Shared Sub Temizle()
        Sql("DELETE FROM RALROZO..TSTKHAROZELLIK WHERE STKHAROZSTKKOD LIKE 'TST-KA%'")
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-KA%')")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-KA%'")
        ' Each entry is "TABLE WHERE COLUMN" and the loop appends " LIKE 'TST-KA%'". For example,
        ' "DEPO WHERE DEPKOD" becomes DELETE FROM RALROZO..DEPO WHERE DEPKOD LIKE 'TST-KA%'.
        ' STKHAR, STKFIYAT and CARFIYAT rows come from the price test.
        For Each t In {"CARKART WHERE CARKOD", "STKKART WHERE STKKOD", "STKBARKOD WHERE STKBARSTKKOD", "STKDETAY WHERE STKDETSKOD", "HIZMET WHERE HIZKOD",
                       "STKHAR WHERE STKHARSTKKOD", "STKFIYAT WHERE STKFIYSTKKOD", "CARFIYAT WHERE CARFIYSTKKOD", "PARTI WHERE PARTIKAYKOD", "DEPO WHERE DEPKOD"}
            Sql("DELETE FROM RALROZO.." & t & " LIKE 'TST-KA%'")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Open forms are disposed before the tables are emptied; ToList copies the collection
        ' because disposing changes Application.OpenForms.
        For Each f In Application.OpenForms.OfType(Of FrmSiparis).ToList
            f.Dispose()
        Next
        Temizle()
    End Sub

    ''' <summary>A new sales order slip as frmPanel's "Satış Siparişi" opens it, with a customer typed in.</summary>
    Private Shared Function YeniSiparis() As FrmSiparis
        Dim f = PaneldenAc(Of FrmSiparis)(Function(p) p.btnSatisSiparisi)
        ' Customer M1 is used so that its price list applies in the price-type test.
        Cari(f, "TST-KA-M1")
        ' Messages from opening the slip are cleared, so assertions see only those raised by the
        ' test itself.
        Mesajlar.Clear()
        Return f
    End Function

    ''' <summary>Types a value into a line's cell, as the grid's editor does.</summary>
    Private Shared Sub Yaz(f As FrmSiparis, satir As Integer, alan As String, deger As Object)
        f.FrmSipFisGridView1.FocusedRowHandle = satir
        f.FrmSipFisGridView1.SetRowCellValue(satir, alan, deger)
    End Sub

    Private Shared Function Hucre(f As FrmSiparis, satir As Integer, alan As String) As String
        ' A DBNull cell reads as an empty string, because DBNull.ToString returns String.Empty.
        Return f.FrmSipFisGridView1.GetRowCellValue(satir, alan).ToString
    End Function

    Private Shared Function Sayi(f As FrmSiparis, satir As Integer, alan As String) As Decimal
        Dim d = f.FrmSipFisGridView1.GetRowCellValue(satir, alan)
        ' An untouched numeric cell reads as 0, which Satirlar prints as "0".
        Return If(IsDBNull(d), 0D, CDec(d))
    End Function

    ''' <summary>The lines with a code, as "code:quantity:name".</summary>
    Private Shared Function Satirlar(f As FrmSiparis) As String()
        Dim v = f.FrmSipFisGridView1
        ' The "0.##" format drops trailing zeros and uses the current culture's separator: 3
        ' becomes "3" and 2.5 becomes "2,5", as the import test expects.
        Return Enumerable.Range(0, v.DataRowCount).Where(Function(i) v.GetRowCellValue(i, "SIPHARSTKKOD").ToString <> "").
            Select(Function(i) v.GetRowCellValue(i, "SIPHARSTKKOD").ToString & ":" & Sayi(f, i, "SIPHARMIKTAR").ToString("0.##") & ":" & v.GetRowCellValue(i, "SIPHARSTKCINS").ToString).ToArray
    End Function

    ''' <summary>In a picker's list, chooses the row whose column holds the value (Enter); Esc when none.</summary>
    Private Shared Sub Sec(p As Form, liste As DataGridView, kolon As String, deger As String)
        ' The cell text is trimmed before comparing. Focusing the row's first cell makes it the
        ' list's current row, so Enter picks it; when no row matches, Escape closes the picker
        ' without a choice.
        Dim satir = liste.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) r.Cells(kolon).Value.ToString.Trim = deger)
        If satir IsNot Nothing Then liste.CurrentCell = satir.Cells(0)
        TusBas(p, If(satir Is Nothing, Keys.Escape, Keys.Enter))
    End Sub

    <Fact>
    Public Sub EslesmeyenKodStokListesiniMetniyleAcar()
        Dim f = YeniSiparis()
        ' satirSayisi starts at -1, so the 0 check fails if the picker never opens.
        Dim arama As String = Nothing, satirSayisi = -1
        ' The handler is registered before Yaz, because typing the code is what opens the picker.
        AcilincaYap(Of ObredexStokForms.FrmListStk)(Sub(p)
                                                         arama = p.txtAra.Text
                                                         satirSayisi = p.Liste.Rows.Count
                                                         TusBas(p, Keys.Escape)
                                                     End Sub)
        ' Neither a card nor a barcode nor a detail code: the picker opens with the text; closed
        ' without a choice, the line gets no card.
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-YOK")
        Assert.Equal("TST-KA-YOK", arama)
        ' The list opened with the typed text shows no rows, since no card matches it.
        Assert.Equal(0, satirSayisi)
        Assert.Equal("", Hucre(f, 0, "SIPHARSTKCINS"))
        ' Several cards fit "TST-KA-*": the picker takes the "*" as any text, as the slip does, and lists them.
        Dim kodlar As String() = Nothing
        AcilincaYap(Of ObredexStokForms.FrmListStk)(Sub(p)
                                                         kodlar = p.Liste.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("STKKOD").Value.ToString.Trim).ToArray
                                                         TusBas(p, Keys.Escape)
                                                     End Sub)
        Yaz(f, 1, "SIPHARSTKKOD", "TST-KA-*")
        ' The four fixture cards come back in code order.
        Assert.Equal({"TST-KA-K", "TST-KA-P", "TST-KA-S", "TST-KA-V"}, kodlar)
    End Sub

    <Fact>
    Public Sub BarkodOzelKodVeHizmetKoduSatiriDoldurur()
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARBARKOD", "TST-KA-B1")
        Yaz(f, 1, "SIPHAROZDESKOD", "TST-KA-OZ1")
        ' The code type is set to 2 before the code is typed, so TST-KA-H is looked up as a
        ' service and not as a stock card.
        Yaz(f, 2, "SIPHARKODTIP", 2)
        Yaz(f, 2, "SIPHARSTKKOD", "TST-KA-H")
        ' A barcode typed in the code cell goes to the barcode cell and fills the line from it.
        Yaz(f, 3, "SIPHARSTKKOD", "TST-KA-B1")
        ' Every quantity is 0 because none was typed. Row 3 shows a code typed in the code cell
        ' resolving through the barcode table like row 0.
        Assert.Equal({"TST-KA-S:0:KA Somun", "TST-KA-P:0:KA Pul", "TST-KA-H:0:KA Montaj", "TST-KA-S:0:KA Somun"}, Satirlar(f))
        Assert.Equal({"TST-KA-B1", "KG", "SAAT", "TST-KA-B1"}, {Hucre(f, 0, "SIPHARBARKOD"), Hucre(f, 1, "SIPHARSTKBRM"), Hucre(f, 2, "SIPHARSTKBRM"), Hucre(f, 3, "SIPHARBARKOD")})
        ' The service price comes from HIZBRMFIYAT.
        Assert.Equal(150D, Sayi(f, 2, "SIPHARFIYAT"))
        ' The code cell's button opens the list of the line's code type: services here.
        AcilincaYap(Of ObredexForms.FrmListHizmet)(Sub(p) Sec(p, p.Liste, "HIZKOD", "TST-KA-H"))
        ' Code type 2 has to be on the line before the button is pressed, so that the services
        ' list opens instead of the stock list.
        Yaz(f, 4, "SIPHARKODTIP", 2)
        f.FrmSipFisGridView1.PressCellButton(4, "SIPHARSTKKOD", 0)
        Assert.Equal("KA Montaj", Hucre(f, 4, "SIPHARSTKCINS"))
        ' Emptying a barcode or detail code cell opens no picker and keeps the line's card.
        Dim acilan As New List(Of String)
        Acilinca(Of ObredexStokForms.FrmListStkBarkod)(Sub(p) acilan.Add("SIPHARBARKOD"))
        Yaz(f, 0, "SIPHARBARKOD", "")
        Acilinca(Of ObredexStokForms.FrmListStkDet)(Sub(p) acilan.Add("SIPHAROZDESKOD"))
        Yaz(f, 1, "SIPHAROZDESKOD", "")
        Acilinca(Of ObredexStokForms.FrmListStkDet)(Sub(p) acilan.Add("SIPHARBENZERKOD"))
        Yaz(f, 1, "SIPHARBENZERKOD", "")
        AcilincaBitir()
        Assert.Empty(acilan)
        ' Emptying those cells left the cards found earlier in place.
        Assert.Equal({"TST-KA-S", "TST-KA-P"}, {Hucre(f, 0, "SIPHARSTKKOD"), Hucre(f, 1, "SIPHARSTKKOD")})
    End Sub

    <Fact>
    Public Sub SatirSecicileriSecileniYazar()
        Dim f = YeniSiparis()
        Dim v = f.FrmSipFisGridView1
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        ' Each picker's handler is registered just before the cell button that opens it, and Sec
        ' chooses the row by the named column.
        AcilincaYap(Of ObredexStokForms.FrmListParti)(Sub(p) Sec(p, p.Liste, "PARTIKOD", "TST-KA-LOT2"))
        v.PressCellButton(0, "SIPHARPARTINO", 0)
        AcilincaYap(Of ObredexStokForms.FrmListStk)(Sub(p) Sec(p, p.Liste, "STKKOD", "TST-KA-K"))
        v.PressCellButton(0, "SIPHARAMBALAJ", 0)
        AcilincaYap(Of ObredexForms.FrmListDepo)(Sub(p) Sec(p, p.Liste, "DEPKOD", "TST-KA-D"))
        v.PressCellButton(0, "SIPHARDEPOKOD", 0)
        AcilincaYap(Of ObredexForms.FrmListDovizTur)(Sub(p) Sec(p, p.Liste, "DOVTURKOD", "SATIS"))
        v.PressCellButton(0, "SIPHARDOVTUR", 0)
        Assert.Equal({"TST-KA-LOT2", "TST-KA-K", "TST-KA-D", "SATIS"},
                     {Hucre(f, 0, "SIPHARPARTINO"), Hucre(f, 0, "SIPHARAMBALAJ"), Hucre(f, 0, "SIPHARDEPOKOD"), Hucre(f, 0, "SIPHARDOVTUR")})
        ' A lot typed on an empty line brings its card; the warehouse picker closed without a
        ' choice empties the cell.
        Yaz(f, 1, "SIPHARPARTINO", "TST-KA-LOT1")
        Assert.Equal("KA Vida", Hucre(f, 1, "SIPHARSTKCINS"))
        ' Escape on a cell that already holds TST-KA-D empties it rather than keeping the old
        ' value.
        AcilincaYap(Of ObredexForms.FrmListDepo)(Sub(p) TusBas(p, Keys.Escape))
        v.PressCellButton(0, "SIPHARDEPOKOD", 0)
        Assert.Equal("", Hucre(f, 0, "SIPHARDEPOKOD"))
    End Sub

    <Fact>
    Public Sub TakipNoAcikSiparisSatiriniVeBasliginiGetirir()
        ' An open sales order (GCFLAG 2, AKFLAG 1, firm, not delivered) for M2. Line T1 ordered 10
        ' with 6 left, and T2 ordered 5 with 5 left.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISKESINFLAG, SIPFISTESLIMFLAG, SIPFISACIKLAMA1, SIPFISADRES1) " &
            "VALUES (@P0, 'TST-KA-M2', 'KA İkinci AŞ', 2, 1, 1, 0, 'Peşin', 'KA Sokak 5')", AcmaRef)
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARCARKOD, SIPHARTAKIPNO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARMIKTAR, SIPHARKALMIKTAR, SIPHARFIYAT, SIPHARTUTAR) " &
            "VALUES (@P0, 1, 2, 1, 'TST-KA-M2', 'TST-KA-T1', 'TST-KA-V', 'KA Vida', 'ADET', 10, 6, 4, 40), (@P0, 2, 2, 1, 'TST-KA-M2', 'TST-KA-T2', 'TST-KA-S', 'KA Somun', 'ADET', 5, 5, 2, 10)", AcmaRef)
        ' A closing slip, as the order-line list opens it.
        Dim k As New FrmSiparis
        ' Yeni is given a slip type number whose type is 2 and whose open/close kind is 2, which
        ' the caption then shows as a sales closing.
        k.Yeni(CInt(Deger("SELECT TOP 1 SIPGENFTNO FROM RALROZO..SIPGENFISTIP WHERE SIPGENFTTIP=2 AND SIPGENFTACKAPA=2")))
        Ac(k)
        k.txtcarkod.Text = "TST-KA-M2"
        ' Enter on the customer code loads the customer, whose open lines the tracking-number list
        ' then shows.
        TusBas(k.txtcarkod, Keys.Enter)
        Assert.Equal("Sipariş (Satış Kapama )", k.Text)
        ' The tracking number's button lists the customer's waiting lines; the chosen one comes
        ' in with what is left of it, and the opening order's header follows.
        AcilincaYap(Of FrmSiparisKalemList)(Sub(l)
                                                 Dim g = l.GridViewSipKalList
                                                 Dim i = Enumerable.Range(0, g.RowCount).First(Function(r) g.GetRowCellValue(r, "SIPHARTAKIPNO").ToString = "TST-KA-T1")
                                                 g.FocusedRowHandle = i
                                                 ' SelectRow ticks the row as well as focusing it;
                                                 ' the later case only focuses.
                                                 g.SelectRow(i)
                                                 TusBas(l.GridControl2, Keys.Enter)
                                             End Sub)
        k.FrmSipFisGridView1.PressCellButton(0, "SIPHARTAKIPNO", 0)
        Assert.Equal({"TST-KA-T1", "TST-KA-V", "KA Vida"}, {Hucre(k, 0, "SIPHARTAKIPNO"), Hucre(k, 0, "SIPHARSTKKOD"), Hucre(k, 0, "SIPHARSTKCINS")})
        ' The quantity is the 6 left (SIPHARKALMIKTAR), not the 10 ordered; the price 4 comes from
        ' the order line.
        Assert.Equal({6D, 4D}, {Sayi(k, 0, "SIPHARMIKTAR"), Sayi(k, 0, "SIPHARFIYAT")})
        ' The payment text comes from SIPFISACIKLAMA1 and the delivery address from SIPFISADRES1
        ' of the opening order.
        Assert.Equal({"Peşin", "KA Sokak 5"}, {k.txtodemesekli.Text, k.txtSevkAdres.Text})
        ' A tracking number typed in the cell does the same.
        Yaz(k, 1, "SIPHARTAKIPNO", "TST-KA-T2")
        ' T2 has nothing delivered yet, so all of its 5 come in.
        Assert.Equal({"TST-KA-S", "5"}, {Hucre(k, 1, "SIPHARSTKKOD"), Sayi(k, 1, "SIPHARMIKTAR").ToString("0.##")})
        ' Enter on a line that is focused but not ticked takes that line.
        AcilincaYap(Of FrmSiparisKalemList)(Sub(l)
                                                 Dim g = l.GridViewSipKalList
                                                 g.FocusedRowHandle = Enumerable.Range(0, g.RowCount).First(Function(r) g.GetRowCellValue(r, "SIPHARTAKIPNO").ToString = "TST-KA-T2")
                                                 TusBas(l.GridControl2, Keys.Enter)
                                             End Sub)
        ' Pressing the button on row 0 replaces that row's T1 line with T2.
        k.FrmSipFisGridView1.PressCellButton(0, "SIPHARTAKIPNO", 0)
        Assert.Equal({"TST-KA-T2", "TST-KA-S"}, {Hucre(k, 0, "SIPHARTAKIPNO"), Hucre(k, 0, "SIPHARSTKKOD")})
    End Sub

    <Fact>
    Public Sub FiyatTipiSatirFiyatiniGecmistenVeFiyatListesindenGetirir()
        ' Selling history 10 (January), 14 (March), 12 (February), buying 9 (April): the last
        ' selling price is 14. The card's selling price type SS fetches it as the code is typed.
        Sql("INSERT INTO RALROZO..STKHAR (STKHARREFNO, STKHARTAR, STKHARSTKKOD, STKHARGCFLAG, STKHARDOVKOD, STKHARFIYAT) VALUES " &
            "(1, '20240110', 'TST-KA-V', 2, '', 10), (2, '20240310', 'TST-KA-V', 2, '', 14), (3, '20240210', 'TST-KA-V', 2, '', 12), (4, '20240410', 'TST-KA-V', 1, '', 9)")
        ' Price list 3 for TST-KA-V: 25 with discounts 10 and 5.
        Sql("INSERT INTO RALROZO..STKFIYAT (STKFIYSTKKOD, STKFIYNO, STKFIYTUTAR, STKFIYISKYUZ1, STKFIYISKYUZ2) VALUES ('TST-KA-V', 3, 25, 10, 5)")
        ' The customer's list TST-KA-FL has an entry for stock TST-KA-V (type 2) with discounts 20
        ' and 0.
        Sql("INSERT INTO RALROZO..CARFIYAT (CARFIYKOD, CARFIYSTKTIP, CARFIYSTKKOD, CARFIYISKYUZ1, CARFIYISKYUZ2) VALUES ('TST-KA-FL', 2, 'TST-KA-V', 20, 0)")
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        Yaz(f, 0, "SIPHARMIKTAR", 2D)
        Assert.Equal("SS", Hucre(f, 0, "SIPHARFIYTIP"))
        ' 2 x 14 = 28.
        Assert.Equal({14D, 28D}, {Sayi(f, 0, "SIPHARFIYAT"), Sayi(f, 0, "SIPHARTUTAR")})
        ' Average of the selling prices: (10 + 14 + 12) / 3 = 12.
        Yaz(f, 0, "SIPHARFIYTIP", "YOS")
        ' The purchase price 9 is left out of the average.
        Assert.Equal(12D, Sayi(f, 0, "SIPHARFIYAT"))
        ' The price type button: price list 3 gives 25; the customer's price list (CARLISFIYNO)
        ' puts its discounts 20 / 0 instead of the list's 10 / 5: 2 x 25 x 20 % = 10.
        AcilincaYap(Of ObredexForms.FrmListStkFiyat)(Sub(p) Sec(p, p.Liste, "STKFIYNO", "3"))
        f.FrmSipFisGridView1.PressCellButton(0, "SIPHARFIYTIP", 0)
        ' After the choice, the price type cell holds the list number.
        Assert.Equal("3", Hucre(f, 0, "SIPHARFIYTIP"))
        Assert.Equal({25D, 20D, 0D, 10D}, {Sayi(f, 0, "SIPHARFIYAT"), Sayi(f, 0, "SIPHARISKYUZ1"), Sayi(f, 0, "SIPHARISKYUZ2"), Sayi(f, 0, "SIPHARISKYTUT1")})
    End Sub

    <Fact>
    Public Sub BulunamayanFiyatListesiBildirilirFiyatKalir()
        Dim f = YeniSiparis()
        ' TST-KA-S has no automatic price type, so the price typed by hand is what the failed
        ' lookup has to leave alone.
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-S")
        Yaz(f, 0, "SIPHARFIYAT", 8D)
        Yaz(f, 0, "SIPHARFIYTIP", "7")
        ' The message carries the number that was typed.
        Assert.Equal({"7 Nolu Fiyat Bulunamadı ..."}, Mesajlar)
        Assert.Equal(8D, Sayi(f, 0, "SIPHARFIYAT"))
    End Sub

    <Fact>
    Public Sub IkinciBirimMiktariBirinciyeCevrilirVeTersi()
        ' TST-KA-V: 1 KOLI = 12 ADET (STKBRM2CAR 1, STKBRM2BOL 12).
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        ' 2 KOLI gives 24 ADET, and in reverse 36 ADET gives 3 KOLI, using the card's factors 1
        ' and 12.
        Yaz(f, 0, "SIPHARMIKTAR2", 2D)
        Assert.Equal(24D, Sayi(f, 0, "SIPHARMIKTAR"))
        Yaz(f, 1, "SIPHARSTKKOD", "TST-KA-V")
        Yaz(f, 1, "SIPHARMIKTAR", 36D)
        Assert.Equal(3D, Sayi(f, 1, "SIPHARMIKTAR2"))
        ' A card without a second unit converts nothing.
        Yaz(f, 2, "SIPHARSTKKOD", "TST-KA-S")
        Yaz(f, 2, "SIPHARMIKTAR", 5D)
        ' With both factors 0, the second quantity stays 0.
        Assert.Equal(0D, Sayi(f, 2, "SIPHARMIKTAR2"))
    End Sub

    <Fact>
    Public Sub YapistirPanodakiKodVeMiktarlariGetirir()
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        Yaz(f, 0, "SIPHARMIKTAR", 1D)
        ' Tab separates code and quantity, and CRLF separates lines; the trailing CRLF adds no
        ' fourth line.
        Clipboard.SetText("TST-KA-S" & vbTab & "3" & vbCrLf & "TST-KA-P" & vbTab & "7" & vbCrLf)
        ' Row 1 is the empty line after TST-KA-V, so the pasted lines follow it.
        f.FrmSipFisGridView1.FocusedRowHandle = 1
        ' In this test, BarButtonItem1 is the paste item.
        f.BarButtonItem1.PerformClick()
        Assert.Equal({"TST-KA-V:1:KA Vida", "TST-KA-S:3:KA Somun", "TST-KA-P:7:KA Pul"}, Satirlar(f))
        ' Row 2 is TST-KA-P, whose card unit is KG.
        Assert.Equal("KG", Hucre(f, 2, "SIPHARSTKBRM"))
    End Sub

    <Fact>
    Public Sub DisardanAlXlsxSatirlariniKartlariylaGetirir()
        ' An xlsx is built with NPOI: a header row, then three rows of code in column 0 and
        ' quantity in column 1. The 2.5 shows that fractional quantities come through.
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-KA-aktar.xlsx")
        Dim kitap As New XSSFWorkbook
        Dim sayfa = kitap.CreateSheet("Satırlar")
        Dim baslik = sayfa.CreateRow(0)
        baslik.CreateCell(0).SetCellValue("Ürün Kodu")
        baslik.CreateCell(1).SetCellValue("Miktar")
        Dim kodlar = {"TST-KA-V", "TST-KA-S", "TST-KA-P"}, miktarlar = {4.0, 6.0, 2.5}
        For i = 0 To 2
            Dim r = sayfa.CreateRow(i + 1)
            r.CreateCell(0).SetCellValue(kodlar(i))
            r.CreateCell(1).SetCellValue(miktarlar(i))
        Next
        ' Using closes the stream, so the file is complete before the import reads it.
        Using fs As New FileStream(dosya, FileMode.Create)
            kitap.Write(fs)
        End Using
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-S")
        Yaz(f, 0, "SIPHARMIKTAR", 1D)
        ' "Dışardan Al": the open-file dialog (Mono's own) is closed, the file is loaded as its
        ' choice would load it, then "Aktar".
        Dim bekle As EventHandler = Nothing
        bekle = Sub()
                    Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = "Aktarılacak Dosya")
                    If d Is Nothing Then Return
                    RemoveHandler Application.Idle, bekle
                    d.DialogResult = DialogResult.Cancel
                    AcilincaYap(Of ObredexForms.FrmImports)(Sub(imp)
                                                                 imp.Yukle(dosya)
                                                                 imp.btnAktar.PerformClick()
                                                             End Sub)
                End Sub
        AddHandler Application.Idle, bekle
        ' The dialog, the import form and the transfer all happen inside this click.
        f.btnExcel.PerformClick()
        ' The imported lines are added after the existing TST-KA-S:1 line, which stays, and the
        ' 2.5 reads back as "2,5".
        Assert.Equal({"TST-KA-S:1:KA Somun", "TST-KA-V:4:KA Vida", "TST-KA-S:6:KA Somun", "TST-KA-P:2,5:KA Pul"}, Satirlar(f))
        Assert.Equal("KG", Hucre(f, 3, "SIPHARSTKBRM"))
    End Sub

    <Fact>
    Public Sub KopyalaVeSatirYukariAsagiTasir()
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V") : Yaz(f, 0, "SIPHARMIKTAR", 1D)
        Yaz(f, 1, "SIPHARSTKKOD", "TST-KA-S") : Yaz(f, 1, "SIPHARMIKTAR", 2D)
        Yaz(f, 2, "SIPHARSTKKOD", "TST-KA-P") : Yaz(f, 2, "SIPHARMIKTAR", 3D)
        f.FrmSipFisGridView1.FocusedRowHandle = 0
        ' The copy is inserted right below row 0, and the focus moves onto it.
        f.btnCopy.PerformClick()
        Assert.Equal({"TST-KA-V:1:KA Vida", "TST-KA-V:1:KA Vida", "TST-KA-S:2:KA Somun", "TST-KA-P:3:KA Pul"}, Satirlar(f))
        Assert.Equal(1, f.FrmSipFisGridView1.FocusedRowHandle)
        ' Alt+W moves the focused line up, Alt+S down; the focus follows it.
        f.FrmSipFisGridView1.FocusedRowHandle = 3
        ' Alt+W swaps row 3 (TST-KA-P) with row 2.
        TusBas(f, Keys.Alt Or Keys.W)
        Assert.Equal({"TST-KA-V:1:KA Vida", "TST-KA-V:1:KA Vida", "TST-KA-P:3:KA Pul", "TST-KA-S:2:KA Somun"}, Satirlar(f))
        Assert.Equal(2, f.FrmSipFisGridView1.FocusedRowHandle)
        f.FrmSipFisGridView1.FocusedRowHandle = 0
        ' Trace: from [V,V,P,S] with focus 0, the first Alt+S swaps the two identical V lines and
        ' moves focus to 1; the second gives [V,P,V,S] with focus 2.
        TusBas(f, Keys.Alt Or Keys.S)
        TusBas(f, Keys.Alt Or Keys.S)
        Assert.Equal({"TST-KA-V:1:KA Vida", "TST-KA-P:3:KA Pul", "TST-KA-V:1:KA Vida", "TST-KA-S:2:KA Somun"}, Satirlar(f))
        Assert.Equal(2, f.FrmSipFisGridView1.FocusedRowHandle)
    End Sub

    <Fact>
    Public Sub SatirEklenirSilinirTeslimEdilenSilinmez()
        Dim f = YeniSiparis()
        Dim v = f.FrmSipFisGridView1
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        Yaz(f, 1, "SIPHARSTKKOD", "TST-KA-S")
        Dim sayi = v.DataRowCount
        ' "Satır Ekle" puts an empty line in front of the focused one.
        v.FocusedRowHandle = 1
        ' In this test, BarButtonItem7 inserts a line and BarButtonItem8 deletes the focused one.
        f.BarButtonItem7.PerformClick()
        Assert.Equal(sayi + 1, v.DataRowCount)
        Assert.Equal({"", "TST-KA-S"}, {Hucre(f, 1, "SIPHARSTKKOD"), Hucre(f, 2, "SIPHARSTKKOD")})
        v.FocusedRowHandle = 1
        f.BarButtonItem8.PerformClick()
        Assert.Equal(sayi, v.DataRowCount)
        Assert.Equal({"TST-KA-V:0:KA Vida", "TST-KA-S:0:KA Somun"}, Satirlar(f))
        ' A delivered line stays.
        v.SetRowCellValue(0, "SIPHARTESFLAG2", True)
        v.FocusedRowHandle = 0
        f.BarButtonItem8.PerformClick()
        Assert.Equal({"Teslim edilmiş satırlar silinemez!"}, Mesajlar)
        Assert.Equal(sayi, v.DataRowCount)
    End Sub

    <Fact>
    Public Sub DisaVerSatirlariDosyayaYazar()
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-KA-satirlar.csv")
        ' The old file is deleted, so the checks read only this run's output.
        File.Delete(dosya)
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-P")
        f.btnExport.PerformClick()
        ' CsvOlarak(dosya) gives something that is applied to the export form just opened, the
        ' last one in OpenForms, and the file is written as CSV.
        CsvOlarak(dosya)(Application.OpenForms.OfType(Of ObredexForms.FrmExport).Last)
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("Ürün Kodu", metin)
        Assert.Contains("TST-KA-P", metin)
        Assert.Contains("KA Pul", metin)
    End Sub

    <Fact>
    Public Sub SatirOzellikleriSiparisleKaydedilir()
        Dim f = YeniSiparis()
        Yaz(f, 0, "SIPHARSTKKOD", "TST-KA-V")
        Yaz(f, 0, "SIPHARMIKTAR", 3D)
        Yaz(f, 0, "SIPHARFIYAT", 5D)
        AcilincaYap(Of ObredexForms.FrmOzellik)(Sub(o)
                                                     ' The property row holds the name Renk and the value
                                                     ' Siyah, with the stock code TST-KA-V in the last
                                                     ' column.
                                                     DirectCast(o.Liste.DataSource, DataTable).Rows.Add("Renk", "Siyah", "", "", "", "", "TST-KA-V")
                                                     o.btnTamam.PerformClick()
                                                 End Sub)
        f.FrmSipFisGridView1.PressCellButton(0, "SIPHARSTKOZELLIK", 0)
        f.btnKaydet.PerformClick()
        Assert.Contains("Kayıt Başarıyla Kaydedildi ...", Mesajlar)
        Dim refNo = CInt(f.txtsipfisrefno.Text)
        ' STKFISID holds the slip's reference number, which links the saved property to this
        ' order.
        Assert.Equal("Siyah", Deger("SELECT STKHARDEGER FROM RALROZO..TSTKHAROZELLIK WHERE STKFISID=@P0 AND STKHAROZSTKKOD='TST-KA-V' AND STKHAROZELLIK='Renk'", refNo))
        ' Opened again, the order shows them.
        Dim g As New FrmSiparis
        ' A second form loads the saved order through Eski, and its DtOzellik shows the property
        ' read back; this form is disposed directly at the end.
        g.Eski(refNo)
        Assert.Equal({"Renk:Siyah"}, g.DtOzellik.Rows.Cast(Of DataRow).Select(Function(r) r("STKHAROZELLIK").ToString.Trim & ":" & r("STKHARDEGER").ToString.Trim).ToArray)
        g.Dispose()
    End Sub
End Class
