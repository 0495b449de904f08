Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' The order-line work list (FrmSiparisKalemList) as frmPanel's "Sipariş Kalemleri" opens it, its
''' closing, warehouse request, line status (FrmSiparisKalemDurum), export and its picker uses. The
''' user is restricted to the customers of group TSTKL: sales opening order A of TST-KL1 (lines
''' TST-KL-A1 10 and TST-KL-A2 4), B of TST-KL2 (TST-KL-B1 7), and orders of TST-KL1 whose lines the
''' list leaves out: C delivered by the closing order K, D not definite, E a purchase order.
''' </summary>
Public Class SiparisKalemListTests
    Implements IDisposable
    ''' <summary>
    ''' VB runs field initializers at the start of the constructor, before its body. The user's
    ''' restriction code is therefore read before Hazirla and before the test changes it, and
    ''' Dispose puts this value back.
    ''' </summary>
    Private ReadOnly _eskiKisit As String = Islemler.KulInfo.KULKISITKOD
    ''' <summary>
    ''' Maps each order's name (A, B, C, K, D, E) to the reference number the database gave it. Fis
    ''' fills it, and the tests compare list rows and saved rows against it.
    ''' </summary>
    Private ReadOnly R As New Dictionary(Of String, Integer)

    Public Sub New()
        Hazirla()
        ' Runs before any insert. Rows left by an interrupted earlier run would otherwise be added
        ' to, and the LIKE 'TST-KL%' filters and the lookup by document number would no longer see
        ' only this class's data.
        Temizle()
        ' The restriction condition is written as a SQL literal, so its inner quotes are doubled.
        ' It limits the SIPARIS module to customers whose group code is TSTKL.
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTKL', @P0, 1, 1, 'CARGRUPKOD=''TSTKL''')", CInt(Moduller.SIPARIS))
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-KL1', 'KL Birinci Ltd', 'TSTKL'), ('TST-KL2', 'KL İkinci AŞ', 'TSTKL')")
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM) VALUES ('TST-KLV', 'KL Vida', 'ADET'), ('TST-KLS', 'KL Somun', 'ADET')")
        ' The arguments after the title are: direction (2 sales, 1 purchase), opening/closing (1
        ' opening, 2 closing) and definite flag, followed by the lines. Order A gets two lines
        ' that are still waiting, 10 and 4 of two different stocks.
        Fis("A", "TST-KL1", "KL Birinci Ltd", 2, 1, 1, {"TST-KL-A1", "TST-KLV", 10, 0}, {"TST-KL-A2", "TST-KLS", 4, 0})
        Fis("B", "TST-KL2", "KL İkinci AŞ", 2, 1, 1, {"TST-KL-B1", "TST-KLV", 7, 0})
        ' C's only line is delivered in full (5 of 5). Fis writes it with nothing remaining and
        ' its delivered flag set.
        Fis("C", "TST-KL1", "KL Birinci Ltd", 2, 1, 1, {"TST-KL-C1", "TST-KLV", 5, 5})
        ' K is a closing order (second flag 2). It carries C's tracking number TST-KL-C1 again, so
        ' C's line counts as closed.
        Fis("K", "TST-KL1", "KL Birinci Ltd", 2, 2, 1, {"TST-KL-C1", "TST-KLV", 5, 0})
        ' The definite flag 0 keeps D's line out of the list even though nothing of it is
        ' delivered.
        Fis("D", "TST-KL1", "KL Birinci Ltd", 2, 1, 0, {"TST-KL-D1", "TST-KLV", 3, 0})
        Fis("E", "TST-KL1", "KL Birinci Ltd", 1, 1, 1, {"TST-KL-E1", "TST-KLV", 2, 0})
        ' The restriction is switched to TSTKL only after all data is in place. Dispose restores
        ' the saved code.
        Islemler.KulInfo.KULKISITKOD = "TSTKL"
    End Sub

    ''' <summary>
    ''' The forms are copied with ToList before the loop because disposing a form removes it from
    ''' Application.OpenForms, and that collection would otherwise change while it is enumerated.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is FrmSiparisKalemList OrElse TypeOf x Is FrmSiparis OrElse TypeOf x Is ObredexStokForms.FrmDepoTalep).ToList
            f.Dispose()
        Next
        AcilincaBitir()
    End Sub

    ''' <summary>
    ''' Each child-table delete runs before the SIPFIS delete because the fisler subquery finds the
    ''' reference numbers in SIPFIS. Once the headers are gone, their lines and totals could no
    ''' longer be matched.
    ''' </summary>
    Private Shared Sub Temizle()
        Dim fisler = "SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-KL%'"
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..SIPFISTOPLAM WHERE SPTREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..TSIPHARTOPLAM WHERE SHTREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-KL%'")
        ' Depot requests and line statuses have no order reference here. They are matched by the
        ' tracking-number prefix that every test line shares.
        Sql("DELETE FROM RALROZO..TDEPTALHAR WHERE TALHARTAKIPNO LIKE 'TST-KL-%'")
        Sql("DELETE FROM RALROZO..TSIPHARDURUM WHERE TAKIPNO LIKE 'TST-KL-%'")
        Sql("DELETE FROM RALROZO..TCARGENEL WHERE GENCARKOD LIKE 'TST-KL%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-KL%'")
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-KL%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTKL'")
    End Sub

    ''' <summary>
    ''' An order under the next free reference (the program numbers after the highest one), named ad,
    ''' with lines {tracking no, stock, quantity, delivered quantity}.
    ''' </summary>
    Private Sub Fis(ad As String, carKod As String, unvan As String, gc As Integer, ak As Integer, kesin As Integer, ParamArray satirlar As Object()())
        ' The reference is computed inside the INSERT as the highest existing one plus 1, or 1 on
        ' an empty table. The slip type is gc for opening orders and gc + 2 for closing ones: A
        ' gives 2, E gives 1, K gives 2 + 2 = 4.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISTIPI, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISKESINFLAG, SIPFISEVRAKNO1, SIPFISACIKLAMA1)" &
            " SELECT ISNULL(MAX(SIPFISREFNO),0)+1, @P0, @P1, @P2, @P3, @P4, @P5, @P6, @P7, 'Peşin' FROM RALROZO..SIPFIS",
            Date.Today, If(ak = 1, gc, gc + 2), carKod, unvan, gc, ak, kesin, "TSTKL" & ad)
        ' The reference was made on the server, so it is read back by the document number "TSTKL"
        ' & ad. This name is unique because Temizle has removed earlier TST-KL orders.
        R(ad) = CInt(Deger("SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISEVRAKNO1=@P0", "TSTKL" & ad))
        ' Line numbers start at 1, in the order the arrays are passed.
        For i = 0 To satirlar.Length - 1
            Dim s = satirlar(i)
            ' Stock name and unit come from STKKART through the SELECT, so a stock code missing
            ' there inserts no line. Price is 5 and VAT is 20. Remaining equals quantity minus
            ' delivered, and the delivered flag is 1 once delivered reaches quantity. A1 (10, 0)
            ' gets total 50, remaining 10 and flag 0; C1 (5, 5) gets remaining 0 and flag 1.
            Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAR, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARCARKOD, SIPHARTAKIPNO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM," &
                " SIPHARMIKTAR, SIPHARFIYAT, SIPHARTUTAR, SIPHARKDVYUZ, SIPHARTESMIKTAR, SIPHARKALMIKTAR, SIPHARTESFLAG)" &
                " SELECT @P0, @P1, @P2, @P3, @P4, @P5, @P6, STKKOD, STKCINSI, STKBIRIM, @P7, 5, @P7 * 5, 20, @P8, @P7 - @P8, @P9 FROM RALROZO..STKKART WHERE STKKOD=@P10",
                R(ad), i + 1, Date.Today, gc, ak, carKod, s(0), CDec(s(2)), CDec(s(3)), If(CDec(s(3)) >= CDec(s(2)), 1, 0), s(1))
        Next
    End Sub


    ''' <summary>
    ''' Reads every row's tracking number in view order, trimmed so it compares equal to the plain
    ''' strings in the tests. The position i is passed as the row handle, so an IndexOf on this list
    ''' is used as a row handle by the callers.
    ''' </summary>
    Private Shared Function Takipler(v As GridView) As List(Of String)
        Return Enumerable.Range(0, v.RowCount).Select(Function(i) v.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim).ToList
    End Function

    ''' <summary>
    ''' Any earlier selection is cleared first, so only the named lines count. A tracking number
    ''' that is not listed gets index -1 from IndexOf.
    ''' </summary>
    Private Shared Sub Sec(v As GridView, ParamArray takipNolar As String())
        v.ClearSelection()
        For Each t In takipNolar
            v.SelectRow(Takipler(v).IndexOf(t))
        Next
    End Sub

    ''' <summary>Presses "Yenile" and waits until the list's rows are read again.</summary>
    Private Shared Sub Yenile(kl As FrmSiparisKalemList)
        ' A refresh assigns a new data source, so the old reference is kept to tell when the rows
        ' have been read again.
        Dim eski = kl.GridControl2.DataSource
        kl.BarButtonItem1.PerformClick()
        Dim sure = Stopwatch.StartNew
        ' Pumps the message loop for at most 10 seconds. A timeout does not fail here; the
        ' caller's next asserts do.
        While kl.GridControl2.DataSource Is eski AndAlso sure.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub PaneldenBekleyenKalemleriSecilenlerinToplamiylaListeler()
        ' The user's restriction and the list's own filters leave only A1, A2 and B1. C is closed
        ' by K, D is not definite and E is a purchase order.
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        Assert.Equal("Satış Açma - Bekleyen Sipariş Kalem Listesi", kl.Text)
        Dim v = kl.GridViewSipKalList
        ' Open, definite, undelivered sales lines only.
        Assert.Equal({"TST-KL-A1", "TST-KL-A2", "TST-KL-B1"}, Takipler(v).OrderBy(Function(t) t))
        ' Opening the list shows no message.
        Assert.Empty(Mesajlar)
        ' The start row's module switches show the warehouse request and the status report.
        Assert.True(kl.btnSiparisKapama.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)
        Assert.True(kl.btnDepoTalep.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)
        Assert.True(kl.btnDurumBildir.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)
        Dim miktar = v.Columns.ColumnByFieldName("SIPHARMIKTAR")
        ' With nothing selected, the quantity total covers every listed line: 10 + 4 + 7 = 21.
        Assert.Equal(21D, CDec(miktar.SummaryItem.SummaryValue))
        Sec(v, "TST-KL-A1", "TST-KL-A2")
        ' Once rows are selected, the total covers only those: A1 + A2 = 10 + 4 = 14.
        Assert.Equal(14D, CDec(miktar.SummaryItem.SummaryValue))
    End Sub

    <Fact>
    Public Sub KapamaSecilenKalemlerleKapamaFisiAcarKaydedilinceListedenCikar()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        Sec(kl.GridViewSipKalList, "TST-KL-A1", "TST-KL-A2")
        ' Starts at -1 so that a 1 afterwards proves the type picker was shown and held exactly
        ' one row.
        Dim tipler As Integer = -1
        ' The handler is set up before the click, because the type picker opens during that click.
        ' Enter takes the only type offered.
        Acilinca(Of ObredexStokForms.FrmSipFisTipList)(Sub(d)
                                                           tipler = d.Liste.Rows.Count
                                                           TusBas(d, Keys.Enter)
                                                       End Sub)
        kl.btnSiparisKapama.PerformClick()
        Application.DoEvents()
        Assert.Equal(1, tipler)
        ' Last is taken so the closing slip just opened is used, not an earlier FrmSiparis.
        Dim k = Application.OpenForms.OfType(Of FrmSiparis).Last
        Assert.Equal("Sipariş (Satış Kapama )", k.Text)
        Assert.Equal("TST-KL1", k.txtcarkod.Text)
        Dim sv = k.FrmSipFisGridView1
        ' Rows with an empty tracking number, such as the slip's blank entry row, are left out.
        ' Quantities are formatted without decimals so they compare as text.
        Dim satirlar = Enumerable.Range(0, sv.DataRowCount).Where(Function(i) sv.GetRowCellValue(i, "SIPHARTAKIPNO").ToString <> "").
            Select(Function(i) sv.GetRowCellValue(i, "SIPHARTAKIPNO").ToString & " " & sv.GetRowCellValue(i, "SIPHARSTKKOD").ToString & " " & CDec(sv.GetRowCellValue(i, "SIPHARMIKTAR")).ToString("0")).ToArray
        Assert.Equal({"TST-KL-A1 TST-KLV 10", "TST-KL-A2 TST-KLS 4"}, satirlar)
        k.btnKaydet.PerformClick()
        ' Saving writes closing lines (second flag 2) for both tracking numbers under A's
        ' customer.
        Assert.Equal(2, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPHAR WHERE SIPHARAKFLAG=2 AND SIPHARCARKOD='TST-KL1' AND SIPHARTAKIPNO IN ('TST-KL-A1','TST-KL-A2')")))
        Yenile(kl)
        ' After the rows are read again, only B1 remains; A's lines count as closed now.
        Assert.Equal({"TST-KL-B1"}, Takipler(kl.GridViewSipKalList))
    End Sub

    <Fact>
    Public Sub KapamaIkiCarininKalemleriniReddeder()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        ' A1 belongs to TST-KL1 and B1 to TST-KL2.
        Sec(kl.GridViewSipKalList, "TST-KL-A1", "TST-KL-B1")
        ' Slips already open are counted so the test can prove that no new one appears.
        Dim fisler = Application.OpenForms.OfType(Of FrmSiparis).Count
        Dim tipSoruldu = False
        Acilinca(Of ObredexStokForms.FrmSipFisTipList)(Sub(d) tipSoruldu = True)
        kl.btnSiparisKapama.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Seçmiş Olduğunuz Cari Bilgileri Uyumsuz ..."}, Mesajlar)
        ' Because of the customer mismatch, the refusal comes before the slip type is asked.
        Assert.False(tipSoruldu)
        Assert.Equal(fisler, Application.OpenForms.OfType(Of FrmSiparis).Count)
    End Sub

    <Fact>
    Public Sub KapamaNumuneOnayiZorunluykenOnaysizSiparisiReddeder()
        ' A customer setting for TST-KL1 together with the GNumuneOnayZorunlu parameter set to 1
        ' makes the closing refused. Temizle removes this TCARGENEL row before the next test.
        Sql("INSERT INTO RALROZO..TCARGENEL (GENCARKOD, GENMODUL, GENKONU, GENINT) VALUES ('TST-KL1', 2, 1, 1)")
        ' Any existing parameter row is removed first so that exactly one row, with value 1, is
        ' read.
        Sql("DELETE FROM RALROZO..PARAMETRE WHERE PARMODUL='Siparis' AND PARADI='GNumuneOnayZorunlu'")
        Sql("INSERT INTO RALROZO..PARAMETRE (PARMODUL, PARADI, PARDEGER) VALUES ('Siparis', 'GNumuneOnayZorunlu', '1')")
        Try
            Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
            Sec(kl.GridViewSipKalList, "TST-KL-A1")
            Dim tipSoruldu = False
            Acilinca(Of ObredexStokForms.FrmSipFisTipList)(Sub(d) tipSoruldu = True)
            kl.btnSiparisKapama.PerformClick()
            Application.DoEvents()
            Assert.Equal({"Numune onay zorunludur. Sipariş kapama yapamazsınız."}, Mesajlar)
            Assert.False(tipSoruldu)
        Finally
            ' The parameter is set back to 0 even when an assert fails, so that later tests can
            ' close orders.
            Sql("UPDATE RALROZO..PARAMETRE SET PARDEGER='0' WHERE PARMODUL='Siparis' AND PARADI='GNumuneOnayZorunlu'")
        End Try
    End Sub

    <Fact>
    Public Sub DepoTalebiKaydedilirAyniMiktarIkinciTalepReddedilir()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        Sec(kl.GridViewSipKalList, "TST-KL-A1")
        ' The request forms already open are saved so that Except leaves only the one this click
        ' opens. Single then requires exactly one.
        Dim vardi = Application.OpenForms.OfType(Of ObredexStokForms.FrmDepoTalep).ToList
        kl.btnDepoTalep.PerformClick()
        Application.DoEvents()
        Dim dt = Application.OpenForms.OfType(Of ObredexStokForms.FrmDepoTalep).Except(vardi).Single
        Assert.Equal("TST-KL-A1", dt.Liste.Rows(0).Cells("TAKIPNO").Value)
        ' The request takes over the line's full open quantity, 10.
        Assert.Equal(10D, CDec(dt.Liste.Rows(0).Cells("MIKTAR").Value))
        dt.btnKaydet.PerformClick()
        ' Saving writes one request row with module 17, A's customer, stock, quantity and order
        ' reference.
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..TDEPTALHAR WHERE TALHARTAKIPNO='TST-KL-A1' AND TALHARCARKOD='TST-KL1' AND TALHARMODUL=17 AND TALHARSTKKOD='TST-KLV' AND TALHARSTKMIKTAR=10 AND TALHARSIPREFNO=@P0", R("A"))))
        ' Messages are cleared so that only the second attempt's refusal is checked.
        Mesajlar.Clear()
        kl.btnDepoTalep.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Takip No: TST-KL-A1 için zaten depo talebi mevcut!"}, Mesajlar)
        ' The duplicate is refused before a request form opens, and the table still holds one row
        ' for A1.
        Assert.Empty(Application.OpenForms.OfType(Of ObredexStokForms.FrmDepoTalep).Except(vardi))
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..TDEPTALHAR WHERE TALHARTAKIPNO='TST-KL-A1'")))
    End Sub

    <Fact>
    Public Sub DurumBildirIkiDurumKalemGecmisindeGorunur()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        ' Focusing A1 in the list picks order A for the status screen; its header then shows A's
        ' reference and customer.
        kl.GridViewSipKalList.FocusedRowHandle = Takipler(kl.GridViewSipKalList).IndexOf("TST-KL-A1")
        ' The values are kept in variables because the status screen runs during the click, and
        ' the asserts can only run after it returns.
        Dim baslik = "", satirlar = 0, secimsiz As String() = Nothing
        Dim gecmis As New List(Of String)
        Acilinca(Of FrmSiparisKalemDurum)(Sub(d)
                                              baslik = d.txtRefNo.Text & " " & d.txtcarkod.Text & " " & d.txtcarunvan.Text
                                              Dim dv = d.GridViewListDurum
                                              ' The status grid lists only order A's lines, A1 and
                                              ' A2, which gives 2 rows.
                                              satirlar = dv.RowCount
                                              ' Pressing Ready with no line selected gives the
                                              ' "select a product" message and saves nothing.
                                              d.btnHazir.PerformClick()
                                              secimsiz = Mesajlar.ToArray
                                              ' Once A1 is selected, Ready saves its status with
                                              ' quantity 0, as the assert on the history shows.
                                              Dim a1 = Takipler(dv).IndexOf("TST-KL-A1")
                                              dv.SelectRow(a1)
                                              d.btnHazir.PerformClick()
                                              ' A1 is selected again before the second status,
                                              ' which carries quantity 3 and the free text typed
                                              ' into the button edit, applied through its first
                                              ' button.
                                              dv.SelectRow(Takipler(dv).IndexOf("TST-KL-A1"))
                                              d.txtMiktar.EditValue = 3
                                              d.btnDigerDurum.Text = "Paketlemede"
                                              d.btnDigerDurum.PerformClick(d.btnDigerDurum.Properties.Buttons(0))
                                              ' Focus moves to A2 and back to A1, so the history
                                              ' grid is read for A1 after both saves.
                                              dv.FocusedRowHandle = Takipler(dv).IndexOf("TST-KL-A2")
                                              dv.FocusedRowHandle = Takipler(dv).IndexOf("TST-KL-A1")
                                              Dim bv = d.GridViewListDurumBilgi
                                              For i = 0 To bv.RowCount - 1
                                                  gecmis.Add(bv.GetRowCellValue(i, "DURUM").ToString & " " & CDec(bv.GetRowCellValue(i, "MIKTAR")).ToString("0"))
                                              Next
                                              d.Close()
                                          End Sub)
        kl.btnDurumBildir.PerformClick()
        Assert.Equal(R("A") & " TST-KL1 KL Birinci Ltd", baslik)
        Assert.Equal(2, satirlar)
        Assert.Equal({"Lütfen Ürün Seçiniz ..."}, secimsiz)
        ' The history is sorted before comparing, so the order in which the grid shows the two
        ' statuses does not matter.
        Assert.Equal({"Hazır 0", "Paketlemede 3"}, gecmis.OrderBy(Function(g) g))
        ' Both status rows carry A's reference and the current user's code. A2 received none.
        Assert.Equal(2, CInt(Deger("SELECT COUNT(*) FROM RALROZO..TSIPHARDURUM WHERE TAKIPNO='TST-KL-A1' AND REFNO=@P0 AND KULKOD=@P1", R("A"), Islemler.KulKod)))
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..TSIPHARDURUM WHERE TAKIPNO='TST-KL-A2'")))
        ' The list shows the line's last status.
        Yenile(kl)
        Dim v = kl.GridViewSipKalList
        ' Either saved status is accepted as the line's last one. A2 has no status and shows an
        ' empty text.
        Assert.Contains(v.GetRowCellValue(Takipler(v).IndexOf("TST-KL-A1"), "DURUM").ToString, {"Hazır", "Paketlemede"})
        Assert.Equal("", v.GetRowCellValue(Takipler(v).IndexOf("TST-KL-A2"), "DURUM").ToString)
    End Sub

    <Fact>
    Public Sub DurumEkraniF7IleBaskaSiparisSecerDuzenleSiparisiAcar()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        kl.GridViewSipKalList.FocusedRowHandle = Takipler(kl.GridViewSipKalList).IndexOf("TST-KL-A1")
        Dim secici = "", araclar = True, yuklenen = "", acilan = ""
        Acilinca(Of FrmSiparisKalemDurum)(Sub(d)
                                              ' This handler is set up inside the status screen's
                                              ' handler, because the picker list opens from the
                                              ' status screen's button, not from the work list.
                                              Acilinca(Of FrmSiparisKalemList)(Sub(p)
                                                                                   secici = p.Text
                                                                                   araclar = p.Bar1.Visible
                                                                                   Dim pv = p.GridViewSipKalList
                                                                                   pv.FocusedRowHandle = Takipler(pv).IndexOf("TST-KL-B1")
                                                                                   ' Enter on B1 picks that line, and the status screen
                                                                                   ' loads order B with its only line.
                                                                                   TusBas(p.GridControl2, Keys.Enter)
                                                                               End Sub)
                                              d.BarButtonItem1.PerformClick()
                                              yuklenen = d.txtRefNo.Text & " " & d.txtcarkod.Text & " " & String.Join(",", Takipler(d.GridViewListDurum))
                                              ' The order slip that the status screen opens for
                                              ' the loaded order is read and closed at once.
                                              Acilinca(Of FrmSiparis)(Sub(f)
                                                                          acilan = f.txtsipfisrefno.Text & " " & f.txtcarkod.Text
                                                                          f.Close()
                                                                      End Sub)
                                              d.BarButtonItem8.PerformClick()
                                              d.Close()
                                          End Sub)
        kl.btnDurumBildir.PerformClick()
        ' The picker has its own title and a hidden toolbar.
        Assert.Equal("Satış  Kalem Listesi", secici)
        Assert.False(araclar)
        Assert.Equal(R("B") & " TST-KL2 TST-KL-B1", yuklenen)
        Assert.Equal(R("B") & " TST-KL2", acilan)
    End Sub

    <Fact>
    Public Sub CiftTiklamaSiparisiAcar()
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        kl.GridViewSipKalList.FocusedRowHandle = Takipler(kl.GridViewSipKalList).IndexOf("TST-KL-B1")
        Dim acilan = ""
        ' Double-clicking the focused line opens its order, with B1 as the slip's first line.
        Acilinca(Of FrmSiparis)(Sub(f)
                                    acilan = f.txtsipfisrefno.Text & " " & f.txtcarkod.Text & " " & Convert.ToString(f.FrmSipFisGridView1.GetRowCellValue(0, "SIPHARTAKIPNO"))
                                    f.Close()
                                End Sub)
        CiftTikla(kl.GridControl2)
        Assert.Equal(R("B") & " TST-KL2 TST-KL-B1", acilan)
    End Sub

    <Fact>
    Public Sub DisaVerListedekiKalemleriYazar()
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-KL-kalemler.csv")
        ' The file is deleted first so that the text read afterwards can only come from this
        ' export.
        File.Delete(dosya)
        Dim kl = PaneldenAc(Of FrmSiparisKalemList)(Function(p) p.btnSiparisKalemleri)
        Acilinca(CsvOlarak(dosya))
        kl.BarButtonItem3.PerformClick()
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("TST-KL-A1", metin)
        Assert.Contains("TST-KL-B1", metin)
        ' C1 is not listed, so it must not be exported.
        Assert.DoesNotContain("TST-KL-C1", metin)
    End Sub

    ''' <summary>A new sales closing slip of TST-KL1 with the first line focused, as the user starts one.</summary>
    Private Shared Function KapamaFisi() As FrmSiparis
        Dim f As New FrmSiparis
        ' Takes the lowest-numbered slip type with type 2 and open/close value 2, and starts a new
        ' slip with it.
        f.Yeni(CInt(Deger("SELECT TOP 1 SIPGENFTNO FROM RALROZO..SIPGENFISTIP WHERE SIPGENFTTIP=2 AND SIPGENFTACKAPA=2 ORDER BY SIPGENFTNO")))
        Ac(f)
        f.txtcarkod.Text = "TST-KL1"
        ' Enter in the customer box loads TST-KL1 before the line grid is used.
        TusBas(f.txtcarkod, Keys.Enter)
        f.FrmSipFisGridView1.FocusedRowHandle = 0
        ' Messages from starting the slip are cleared so each test checks only its own.
        Mesajlar.Clear()
        Return f
    End Function

    <Fact>
    Public Sub TakipNoDugmesiSeciciyleCarininBekleyenKalemleriniSatiraYazar()
        Dim f = KapamaFisi()
        Dim secici = "", liste As List(Of String) = Nothing
        Acilinca(Of FrmSiparisKalemList)(Sub(p)
                                             secici = p.Text
                                             Dim pv = p.GridViewSipKalList
                                             ' The picker lists only the slip customer's pending
                                             ' lines, so B1 of TST-KL2 is missing.
                                             liste = Takipler(pv)
                                             Sec(pv, "TST-KL-A1", "TST-KL-A2")
                                             TusBas(p.GridControl2, Keys.Enter)
                                         End Sub)
        f.secTakipNo.PerformClick(0)
        Assert.Equal("Satış Açma - Bekleyen Sipariş Kalem Listesi", secici)
        Assert.Equal({"TST-KL-A1", "TST-KL-A2"}, liste.OrderBy(Function(t) t))
        Dim v = f.FrmSipFisGridView1
        ' The two picked lines fill slip rows 0 and 1 with their tracking numbers and stocks.
        Assert.Equal({"TST-KL-A1 TST-KLV", "TST-KL-A2 TST-KLS"}, {0, 1}.Select(Function(i) v.GetRowCellValue(i, "SIPHARTAKIPNO").ToString & " " & v.GetRowCellValue(i, "SIPHARSTKKOD").ToString))
    End Sub

    <Fact>
    Public Sub SeciciSecimYapilmadanKapanincaSatirBosKalir()
        Dim f = KapamaFisi()
        ' Escape closes the picker without a choice. The focused row keeps an empty tracking
        ' number and no message appears.
        Acilinca(Of FrmSiparisKalemList)(Sub(p) TusBas(p.GridControl2, Keys.Escape))
        f.secTakipNo.PerformClick(0)
        Assert.Equal("", Convert.ToString(f.FrmSipFisGridView1.GetRowCellValue(0, "SIPHARTAKIPNO")))
        Assert.Empty(Mesajlar)
    End Sub
End Class
