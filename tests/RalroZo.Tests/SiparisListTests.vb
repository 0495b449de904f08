Imports System.IO
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' The order lists (FrmSiparisList) as frmPanel and the order slip's F7 open them. The user is
''' restricted to the customers of group TSTSL, so that only this class's orders are listed: a sales
''' opening order S1 of TST-SL-C1 (two lines, the first shipped 4 + 2 and branded), a purchase
''' opening order A1 of TST-SL-C2, sales closing orders K1 (C1) and K2 (C2), and a sales opening
''' order X1 of TST-SL-X, outside the restriction.
''' </summary>
Public Class SiparisListTests
    Implements IDisposable
    ''' <summary>
    ''' These three values are saved in the constructor after Hazirla, and Dispose puts them back,
    ''' because tests change the restriction, the rights code and the message hook.
    ''' </summary>
    Private ReadOnly _eskiKisit As String
    Private ReadOnly _eskiYetki As String
    Private ReadOnly _eskiGoster As Func(Of IWin32Window, String, String, MessageBoxButtons, MessageBoxIcon, DialogResult)
    ''' <summary>
    ''' Maps each order's name (S1, A1, K1, K2, X1, and K3 where added) to its database reference.
    ''' </summary>
    Private ReadOnly R As New Dictionary(Of String, Integer)

    Public Sub New()
        Hazirla()
        _eskiKisit = Islemler.KulInfo.KULKISITKOD
        _eskiYetki = Islemler.KulInfo.KULYETKIKOD
        _eskiGoster = Messages.Goster
        Temizle()
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTSL', @P0, 1, 1, 'CARGRUPKOD=''TSTSL''')", CInt(Moduller.SIPARIS))
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-SL-C1', 'SL Birinci', 'TSTSL'), ('TST-SL-C2', 'SL İkinci', 'TSTSL'), ('TST-SL-X', 'SL Dışarıda', 'TSTSLX')")
        ' The slip type follows the same rule as in Fis: S1 and X1 get 2, A1 gets 1, K1 and K2 get
        ' 2 + 2 = 4.
        Fis("S1", "TST-SL-C1", "SL Birinci", 2, 1)
        Fis("A1", "TST-SL-C2", "SL İkinci", 1, 1)
        Fis("K1", "TST-SL-C1", "SL Birinci", 2, 2)
        Fis("K2", "TST-SL-C2", "SL İkinci", 2, 2)
        Fis("X1", "TST-SL-X", "SL Dışarıda", 2, 1)
        ' The arguments are order name, line number, tracking number, quantity and price. Har sets
        ' the remaining quantity equal to the quantity.
        Har("S1", 1, "TSL-S1-1", 10, 5)
        Har("S1", 2, "TSL-S1-2", 3, 7)
        Har("A1", 1, "TSL-A1-1", 4, 2)
        Har("K1", 1, "TSL-K1-1", 10, 5)
        Har("K2", 1, "TSL-K2-1", 6, 5)
        Har("X1", 1, "TSL-X1-1", 1, 1)
        ' Two shipment rows for S1's first line, 4 + 2 = 6, are the shipped total that the list
        ' shows for that line and for its order.
        Sql("INSERT INTO RALROZO..TSEVKEMRHAR (SEVKEMRTAKIPNO, SEVKHARMIKTAR) VALUES ('TSL-S1-1', 4), ('TSL-S1-1', 2)")
        ' The totals row under S1's reference that names tracking number TSL-S1-1 is what the line
        ' list shows as that line's brand, "SL Marka".
        Sql("INSERT INTO RALROZO..TSIPHARTOPLAM (SHTREFNO, SHTEVRAKNO2, SHTKONU, SHTACIKLAMA1) VALUES (@P0, 'TSL-S1-1', 5, 'SL Marka')", R("S1"))
        Islemler.KulInfo.KULKISITKOD = "TSTSL"
    End Sub

    ''' <summary>
    ''' The forms are copied with ToList because closing them changes Application.OpenForms during
    ''' the loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
        Islemler.KulInfo.KULYETKIKOD = _eskiYetki
        Messages.Goster = _eskiGoster
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x Is FrmSiparisList OrElse TypeOf x Is FrmSiparis).ToList
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Lines and totals go before their headers because the fisler subquery finds them through
    ''' SIPFIS.
    ''' </summary>
    Private Shared Sub Temizle()
        Dim fisler = "SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SL-%'"
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..TSIPHARTOPLAM WHERE SHTREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SL-%'")
        Sql("DELETE FROM RALROZO..TSEVKEMRHAR WHERE SEVKEMRTAKIPNO LIKE 'TSL-%'")
        For Each onek In {"FAT", "IRS"}
            ' Builds the table names from the prefix (FATHAR/FATFIS, then IRSHAR/IRSFIS) and
            ' deletes the invoices and dispatch notes the invoicing tests create, lines first.
            Sql("DELETE FROM RALROZO.." & onek & "HAR WHERE " & onek & "HARREFNO IN (SELECT " & onek & "FISREFNO FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-SL-%')")
            Sql("DELETE FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-SL-%'")
        Next
        Sql("DELETE FROM RALROZO..STKHAR WHERE STKHARCARKOD LIKE 'TST-SL-%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-SL-%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTSL'")
        Sql("DELETE FROM OBREDEXMASTER..KULYETKI WHERE YETKIKOD='TST-SL'")
    End Sub

    ''' <summary>An order header under the next free reference (the program numbers after the highest one), named ad.</summary>
    Private Sub Fis(ad As String, carKod As String, unvan As String, gc As Integer, ak As Integer)
        ' Every header gets the grand total 123.45, so the total column has a value to show or
        ' hide.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISTIPI, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISEVRAKNO1, SIPFISGENTOPLAM)" &
            " SELECT ISNULL(MAX(SIPFISREFNO),0)+1, @P0, @P1, @P2, @P3, @P4, @P5, @P6, 123.45 FROM RALROZO..SIPFIS",
            Date.Today, If(ak = 1, gc, gc + 2), carKod, unvan, gc, ak, "TSL" & ad)
        ' The reference made on the server is read back by document number and customer.
        R(ad) = CInt(Deger("SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISEVRAKNO1=@P0 AND SIPFISCARKOD=@P1", "TSL" & ad, carKod))
    End Sub

    ''' <summary>
    ''' The stock code is "STK-" followed by the tracking number, and the line total is quantity
    ''' times price; TSL-S1-1 gives 10 × 5 = 50.
    ''' </summary>
    Private Sub Har(ad As String, sira As Integer, takipNo As String, miktar As Decimal, fiyat As Decimal)
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAKIPNO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARMIKTAR, SIPHARKALMIKTAR, SIPHARFIYAT, SIPHARTUTAR, SIPHARKDVYUZ)" &
            " VALUES (@P0, @P1, @P2, @P3, @P4, 'ADET', @P5, @P5, @P6, @P7, 20)",
            R(ad), sira, takipNo, "STK-" & takipNo, "Cins " & takipNo, miktar, fiyat, miktar * fiyat)
    End Sub

    ''' <summary>
    ''' Reads the order references in row order of the order grid.
    ''' </summary>
    Private Shared Function RefNolar(l As FrmSiparisList) As List(Of Integer)
        Return Enumerable.Range(0, l.FrmSipListGridView1.RowCount).Select(Function(i) CInt(l.FrmSipListGridView1.GetRowCellValue(i, "SIPFISREFNO"))).ToList
    End Function

    Private Function Satir(l As FrmSiparisList, ad As String) As Integer
        ' Gives the order's row in the list, or -1 when the list does not show it.
        Return RefNolar(l).IndexOf(R(ad))
    End Function

    ''' <summary>
    ''' Reads the stock codes of the line grid, which shows the focused order's lines.
    ''' </summary>
    Private Shared Function Kalemler(l As FrmSiparisList) As List(Of String)
        Dim v = l.FrmSipKalListGridView2
        Return Enumerable.Range(0, v.RowCount).Select(Function(i) CStr(v.GetRowCellValue(i, "SIPHARSTKKOD"))).ToList
    End Function

    ''' <summary>Lets the form's work (an awaited refresh, a timer) run until kosul holds, for at most saniye seconds.</summary>
    Private Shared Function Bekle(kosul As Func(Of Boolean), saniye As Double) As Boolean
        ' Pumps the message loop and checks the condition every 20 ms until the deadline.
        Dim bitis = Date.Now.AddSeconds(saniye)
        While Date.Now < bitis
            Application.DoEvents()
            If kosul() Then Return True
            Threading.Thread.Sleep(20)
        End While
        ' Checks once more after the deadline, so a condition that becomes true at the end still
        ' returns True. A timeout returns False instead of throwing.
        Return kosul()
    End Function

    <Fact>
    Public Sub DortListeKullanicininSiparisleriniVeOdaktakininKalemleriniGosterir()
        Dim satisAcma = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        Assert.Equal("Satış Açma Sipariş Listesi", satisAcma.Text)
        ' X1's customer is outside the user's restriction.
        Assert.Equal({R("S1")}, RefNolar(satisAcma))
        ' The order's shipped total is the sum of its lines' shipments: 4 + 2 = 6.
        Assert.Equal(6D, CDec(satisAcma.FrmSipListGridView1.GetRowCellValue(0, "TOPSEVKMIKTAR")))
        Dim kalem = satisAcma.FrmSipKalListGridView2
        Assert.Equal({"STK-TSL-S1-1", "STK-TSL-S1-2"}, Kalemler(satisAcma))
        Assert.Equal(6D, CDec(kalem.GetRowCellValue(0, "TOPLAMSEVK")))
        ' The second line has no shipment, so its shipped total is 0.
        Assert.Equal(0D, CDec(kalem.GetRowCellValue(1, "TOPLAMSEVK")))
        Assert.Equal("SL Marka", kalem.GetRowCellValue(0, "SIPHARMARKA"))
        Assert.Equal("Stok Kartı", kalem.GetRowCellDisplayText(0, satisAcma.colSIPHARKODTIPI))
        satisAcma.Close()

        Dim satisKapama = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisKapamaListe)
        Assert.Equal("Satış Kapama Sipariş Listesi", satisKapama.Text)
        ' Both lists are sorted because the row order is not the point here.
        Assert.Equal({R("K1"), R("K2")}.OrderBy(Function(x) x), RefNolar(satisKapama).OrderBy(Function(x) x))
        ' Moving to the other order brings its lines.
        satisKapama.FrmSipListGridView1.FocusedRowHandle = Satir(satisKapama, "K1")
        Assert.Equal({"STK-TSL-K1-1"}, Kalemler(satisKapama))
        satisKapama.FrmSipListGridView1.FocusedRowHandle = Satir(satisKapama, "K2")
        Assert.Equal({"STK-TSL-K2-1"}, Kalemler(satisKapama))
        satisKapama.Close()

        Dim alisAcma = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnAlisAcmaListe)
        Assert.Equal("Alış Açma Sipariş Listesi", alisAcma.Text)
        Assert.Equal({R("A1")}, RefNolar(alisAcma))
        Assert.Equal({"STK-TSL-A1-1"}, Kalemler(alisAcma))
        alisAcma.Close()

        Dim alisKapama = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnAlisKapamaListe)
        Assert.Equal("Alış Kapama Sipariş Listesi", alisKapama.Text)
        ' No purchase closing order exists, so both grids stay empty and no message appears.
        Assert.Empty(RefNolar(alisKapama))
        Assert.Empty(Kalemler(alisKapama))
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub CiftTiklamaSiparisiFisteAcar()
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisKapamaListe)
        l.FrmSipListGridView1.FocusedRowHandle = Satir(l, "K2")
        CiftTikla(l.GridControl1)
        ' Single proves the double click opened exactly one slip, loaded with K2, while the list
        ' stays open.
        Dim fis = Application.OpenForms.OfType(Of FrmSiparis).Single
        Assert.Equal(CStr(R("K2")), fis.txtsipfisrefno.Text)
        Assert.Equal("TST-SL-C2", fis.txtcarkod.Text)
        Assert.False(l.IsDisposed)
    End Sub

    <Fact>
    Public Sub F7SecicisiOdaktakiSiparisiFiseVerir()
        ' The slip is opened from the panel, and F7 on it opens the order list as a picker.
        Dim fis = PaneldenAc(Of FrmSiparis)(Function(p) p.btnSatisSiparisi)
        Dim secici As FrmSiparisList = Nothing
        AcilincaYap(Of FrmSiparisList)(Sub(l)
                                           secici = l
                                           l.FrmSipListGridView1.FocusedRowHandle = Satir(l, "S1")
                                           TusBas(l.GridControl1, Keys.Enter)
                                       End Sub)
        TusBas(fis, Keys.F7)
        Assert.Equal("Satış Açma Sipariş Listesi", secici.Text)
        ' The picker's Result holds just the picked order.
        Assert.Equal(R("S1"), secici.Result.Single.RefNo)
        Assert.Equal(CStr(R("S1")), fis.txtsipfisrefno.Text)
        Assert.Equal("TST-SL-C1", fis.txtcarkod.Text)
        ' Picked, not opened: no second slip.
        Assert.Single(Application.OpenForms.OfType(Of FrmSiparis))
    End Sub

    <Fact>
    Public Sub SecicideEscSiparisVermedenKapanir()
        Dim fis = Ac(New FrmSiparis)
        ' The slip starts with K1 loaded, so the test can prove that Escape leaves it unchanged.
        fis.Eski(R("K1"))
        Dim secici As FrmSiparisList = Nothing
        AcilincaYap(Of FrmSiparisList)(Sub(l)
                                           secici = l
                                           TusBas(l.GridControl1, Keys.Escape)
                                       End Sub)
        TusBas(fis, Keys.F7)
        Assert.False(secici.Visible)
        ' Escape ends the picker with Cancel and an empty result.
        Assert.Equal(DialogResult.Cancel, secici.DialogResult)
        Assert.Empty(secici.Result)
        Assert.Equal(CStr(R("K1")), fis.txtsipfisrefno.Text)
    End Sub

    <Fact>
    Public Sub F5YenilerOdaktakiSipariseKalirKalemleriniYeniler()
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisKapamaListe)
        Dim v = l.FrmSipListGridView1
        v.FocusedRowHandle = Satir(l, "K1")
        ' A newer order comes first after the refresh, so the focused order moves to another row.
        Fis("K3", "TST-SL-C2", "SL İkinci", 2, 2)
        ' Both the header title and the line quantity change in the database only, so the refresh
        ' can be seen in each grid.
        Sql("UPDATE RALROZO..SIPFIS SET SIPFISCARUNVAN='SL Yenilendi' WHERE SIPFISREFNO=@P0", R("K1"))
        Sql("UPDATE RALROZO..SIPHAR SET SIPHARMIKTAR=12 WHERE SIPHARREFNO=@P0", R("K1"))
        TusBas(l, Keys.F5)
        ' Waits until the list has been read again, with K3 in it.
        Assert.True(Bekle(Function() RefNolar(l).Contains(R("K3")), 5))
        ' Focus is kept on the same order reference, not on the same row.
        Assert.Equal(R("K1"), CInt(v.GetFocusedRowCellValue("SIPFISREFNO")))
        Assert.Equal("SL Yenilendi", v.GetFocusedRowCellValue("SIPFISCARUNVAN"))
        Assert.Equal(12D, CDec(l.FrmSipKalListGridView2.GetRowCellValue(0, "SIPHARMIKTAR")))
    End Sub

    <Fact>
    Public Sub OtomatikYenilemeAcikkenHerSureYeniler()
        ' The user's refresh settings of the sales closing list: off, every second.
        Dim ayar = Path.Combine(Islemler.LayoutPath, Islemler.KulKod, "FrmSiparisList." & CInt(FrmSiparisList.GC.Satis) & ".2." & CInt(FrmSiparisList.TeslimTipi.Tumu) & ".yenile")
        Directory.CreateDirectory(Path.GetDirectoryName(ayar))
        File.WriteAllText(ayar, "0;1")
        Try
            Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisKapamaListe)
            Dim v = l.FrmSipListGridView1
            v.FocusedRowHandle = Satir(l, "K2")
            ' The list has exactly one check item, the automatic refresh switch.
            Dim otomatik = l.BarManager1.Items.OfType(Of DevExpress.XtraBars.BarCheckItem).Single
            ' A new shipment of 5 for K2's line changes what a refresh would show.
            Sql("INSERT INTO RALROZO..TSEVKEMRHAR (SEVKEMRTAKIPNO, SEVKHARMIKTAR) VALUES ('TSL-K2-1', 5)")
            ' Off: the list stays as it was.
            Assert.False(Bekle(Function() CDec(v.GetFocusedRowCellValue("TOPSEVKMIKTAR")) = 5D, 1.5))
            otomatik.PerformClick()
            ' Switching it on writes "1;1" to the user's settings file at once.
            Assert.Equal("1;1", File.ReadAllText(ayar))
            ' With the refresh on, the new shipment appears within 3 seconds, and the focused
            ' order stays K2.
            Assert.True(Bekle(Function() CDec(v.GetFocusedRowCellValue("TOPSEVKMIKTAR")) = 5D, 3))
            Assert.Equal(R("K2"), CInt(v.GetFocusedRowCellValue("SIPFISREFNO")))
            Assert.Equal(5D, CDec(l.FrmSipKalListGridView2.GetRowCellValue(0, "TOPLAMSEVK")))
            otomatik.PerformClick()
            Assert.Equal("0;1", File.ReadAllText(ayar))
        Finally
            ' The settings file is removed even when an assert fails, so later lists start with
            ' the refresh off.
            File.Delete(ayar)
        End Try
    End Sub

    <Fact>
    Public Sub YazdirPdfYazarVeYazdirildiIsaretler()
        Dim yazici = Path.Combine(Path.GetTempPath(), "TST-SL-yazici")
        ' The folder is deleted first so that only a PDF from this run can be found there.
        If Directory.Exists(yazici) Then Directory.Delete(yazici, True)
        Dim eski = Environment.GetEnvironmentVariable("RALROZO_PRINTER")
        ' The print output is sent to the temporary folder; the old value is restored in Finally.
        Environment.SetEnvironmentVariable("RALROZO_PRINTER", yazici)
        Try
            Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
            Dim pdf As String = Nothing
            AcilincaYap(Of ObredexForms.FrmListDizaynTip)(Sub(d)
                                                              ' The design dialog is answered with Print, and the
                                                              ' PDF file it writes is kept.
                                                              d.Sec(ObredexForms.FrmListDizaynTip.Islem.Yazdir)
                                                              pdf = d.PdfDosyasi
                                                          End Sub)
            l.btnYazdir.PerformClick()
            Assert.Equal(yazici, Path.GetDirectoryName(pdf))
            Assert.True(New FileInfo(pdf).Length > 0)
            ' After printing, the user is asked whether to mark the order as printed, and S1's
            ' printed flag becomes 1.
            Assert.Equal({"Yazdırıldı Olarak İşaretlensin Mi ..."}, Mesajlar)
            Assert.Equal(1, CInt(Deger("SELECT SIPFISBASFLAG FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", R("S1"))))
            ' The list is read again and shows it printed.
            Assert.True(CBool(l.FrmSipListGridView1.GetRowCellValue(Satir(l, "S1"), "SIPFISBASFLAG2")))
        Finally
            Environment.SetEnvironmentVariable("RALROZO_PRINTER", eski)
        End Try
    End Sub

    <Fact>
    Public Sub YazdirilmisSiparisteSorarVazgecilinceYazdirmaz()
        Sql("UPDATE RALROZO..SIPFIS SET SIPFISBASFLAG=1 WHERE SIPFISREFNO=@P0", R("S1"))
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        Dim sorulan As New List(Of String)
        ' The message hook is replaced so that every question is recorded and answered No. Dispose
        ' restores the hook.
        Messages.Goster = Function(sahip, metin, baslik, tus, ikon)
                              sorulan.Add(metin)
                              Return DialogResult.No
                          End Function
        ' A design dialog opened in spite of the answer is recorded and closed.
        Dim acilan As Form = Nothing
        ' On every idle moment, a design dialog that has appeared is recorded and cancelled, so an
        ' unwanted dialog cannot block the test.
        Dim kapat As EventHandler = Sub()
                                        acilan = Application.OpenForms.OfType(Of ObredexForms.FrmListDizaynTip).FirstOrDefault
                                        If acilan IsNot Nothing Then acilan.DialogResult = DialogResult.Cancel
                                    End Sub
        AddHandler Application.Idle, kapat
        Try
            l.btnYazdir.PerformClick()
        Finally
            ' The idle handler is removed even when the click throws, so later tests do not keep
            ' cancelling dialogs.
            RemoveHandler Application.Idle, kapat
        End Try
        Assert.Equal({"Yazdırmak İstediğiniz Sipariş Daha Önce Yazdırılmış." & vbCrLf & "Yinede Yazdırmak İstediğinizden Emin misiniz ..."}, sorulan)
        ' The design dialog never opened after the No answer.
        Assert.Null(acilan)
    End Sub

    ''' <summary>In the sales closing list from frmPanel, selects the named orders, clicks the button and confirms its dialog T.</summary>
    Private Function KapamaSiparisleriniIsle(Of T As ObredexComponents.FrmEvrakOlustur)(buton As Func(Of FrmSiparisList, DevExpress.XtraBars.BarButtonItem), ParamArray adlar As String()) As FrmSiparisList
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisKapamaListe)
        Dim v = l.FrmSipListGridView1
        ' The selection is cleared first so that only the named orders are processed.
        v.ClearSelection()
        For Each ad In adlar
            v.SelectRow(Satir(l, ad))
        Next
        AcilincaYap(Of T)(Sub(d) d.Onayla())
        buton(l).PerformClick()
        Return l
    End Function

    <Fact>
    Public Sub SeciliIkiKapamaSiparisiFaturalanirListeFaturalasmisGosterir()
        Dim l = KapamaSiparisleriniIsle(Of ObredexFaturaForms.FrmFaturalastirma)(Function(f) f.btnFaturalastir, "K1", "K2")
        ' One invoice for each order (their customers differ), each with its order's line.
        Assert.Equal(2, CInt(Deger("SELECT COUNT(*) FROM RALROZO..FATFIS WHERE FATFISCARKOD LIKE 'TST-SL-%'")))
        For Each ad In {"K1", "K2"}
            ' Each order points through its invoice reference to an invoice holding exactly one
            ' line of that order. The list marks the order as invoiced.
            Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..FATHAR WHERE FATHARSIPREFNO=@P0 AND FATHARREFNO=(SELECT SIPFISFATREFNO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0)", R(ad))))
            Assert.True(CBool(l.FrmSipListGridView1.GetRowCellValue(Satir(l, ad), "SIPFISFATFLAG2")))
        Next
    End Sub

    <Fact>
    Public Sub SeciliIkiKapamaSiparisiIrsaliyelesirListeIrsaliyelesmisGosterir()
        Dim l = KapamaSiparisleriniIsle(Of ObredexIrsaliyeForms.FrmIrsaliyestir)(Function(f) f.btnIrsaliyelestir, "K1", "K2")
        ' Both orders are turned into two dispatch notes; each order points to one holding exactly
        ' one line of that order, and the list marks it.
        Assert.Equal(2, CInt(Deger("SELECT COUNT(*) FROM RALROZO..IRSFIS WHERE IRSFISCARKOD LIKE 'TST-SL-%'")))
        For Each ad In {"K1", "K2"}
            Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..IRSHAR WHERE IRSHARSIPREFNO=@P0 AND IRSHARREFNO=(SELECT SIPFISIRSREFNO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0)", R(ad))))
            Assert.True(CBool(l.FrmSipListGridView1.GetRowCellValue(Satir(l, ad), "SIPFISIRSFLAG2")))
        Next
    End Sub

    <Fact>
    Public Sub FisVeKalemListesiDisaVerilir()
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        Dim metinler As New List(Of String)
        ' The first button exports the order list and the second the line list. Each file is named
        ' after the button and deleted first.
        For Each buton In {l.btnFisListDisaVer, l.BarButtonItem3}
            Dim dosya = Path.Combine(Path.GetTempPath(), "TST-SL-" & buton.Name & ".csv")
            File.Delete(dosya)
            AcilincaYap(CsvOlarak(dosya))
            buton.PerformClick()
            metinler.Add(File.ReadAllText(dosya))
        Next
        ' "TSLS1" is S1's document number. X1 lies outside the restriction, so its number is not
        ' exported.
        Assert.Contains("TSLS1", metinler(0))
        Assert.Contains("SL Birinci", metinler(0))
        Assert.DoesNotContain("TSLX1", metinler(0))
        Assert.Contains("STK-TSL-S1-1", metinler(1))
        Assert.Contains("STK-TSL-S1-2", metinler(1))
        Assert.Contains("SL Marka", metinler(1))
    End Sub

    <Fact>
    Public Sub FiyatYetkisiOlmayanFiyatSutunlariniGormez()
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        ' With the user's own rights, the order total and the line price columns are shown.
        Assert.True(l.colSIPFISGENTOPLAM.Visible)
        Assert.True(l.colSIPHARFIYAT.Visible)
        l.Close()
        ' The listing right only.
        Sql("INSERT INTO OBREDEXMASTER..KULYETKI (YETKIKOD, YETKIMODUL, YETKIISLEM) VALUES ('TST-SL', 'Siparis', 'SiparisListesi')")
        Islemler.KulInfo.KULYETKIKOD = "TST-SL"
        l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        ' The list still shows S1 but hides both price columns, while the quantity column stays
        ' visible.
        Assert.Equal({R("S1")}, RefNolar(l))
        Assert.False(l.colSIPFISGENTOPLAM.Visible)
        Assert.False(l.colSIPHARFIYAT.Visible)
        Assert.True(l.FrmSipKalListGridView2.Columns.ColumnByFieldName("SIPHARMIKTAR").Visible)
    End Sub

    <Fact>
    Public Sub ListeYetkisiOlmayanReddedilir()
        ' Purchasing rights only: the sales list is refused, on F5 too.
        Sql("INSERT INTO OBREDEXMASTER..KULYETKI (YETKIKOD, YETKIMODUL, YETKIISLEM) VALUES ('TST-SL', 'Satinalma', '*')")
        Islemler.KulInfo.KULYETKIKOD = "TST-SL"
        Dim l = PaneldenAc(Of FrmSiparisList)(Function(p) p.btnSatisAcmaListe)
        Dim red = "Bu işlem için yetkiniz bulunmamaktadır ..." & vbCrLf & "(Sipariş: SiparisListesi)"
        ' Opening the list shows the refusal once, loads no rows and adds no automatic refresh
        ' switch.
        Assert.Equal({red}, Mesajlar)
        Assert.Equal(0, l.FrmSipListGridView1.RowCount)
        Assert.Empty(l.BarManager1.Items.OfType(Of DevExpress.XtraBars.BarCheckItem))
        TusBas(l, Keys.F5)
        ' F5 checks the rights again, shows the refusal a second time and still loads nothing.
        Assert.Equal({red, red}, Mesajlar)
        Assert.Equal(0, l.FrmSipListGridView1.RowCount)
    End Sub
End Class
