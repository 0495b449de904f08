Imports System.IO
Imports System.Reflection
Imports ObredexCommon
Imports DevExpress.XtraEditors

''' <summary>
''' The order slip's header (FrmSiparis opened from frmPanel): the header pickers and the rate, the
''' payment plan, detail and document tabs, record info and attributes, and the related cards.
''' </summary>
Public Class SiparisBaslikTests
    Implements IDisposable

    ''' <summary>
    ''' Date of the GBP selling rate that the constructor inserts and Dispose deletes. The
    ''' rate-history test sets the slip date three days later and expects the picked row to bring
    ''' this date back into the slip.
    ''' </summary>
    Private ReadOnly _kurTarihi As New Date(2001, 1, 2)

    ''' <summary>
    ''' Clears every TST-SB row before inserting, so the inserts below do not collide with rows left
    ''' by an earlier run. The module-17 rows keyed by order number are deleted through the fisler
    ''' subquery, so they must go before SIPFIS itself; once the slips are gone, the subquery finds
    ''' nothing.
    ''' </summary>
    Public Sub New()
        Hazirla()
        Dim fisler = "(SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SB%')"
        Sql("DELETE FROM RALROZO..DETAYDEGER WHERE DETDEGMODUL=17 AND DETDEGREFNO IN " & fisler)
        Sql("DELETE FROM RALROZO..TSTKHAROZELLIK WHERE STKMODUL=17 AND STKFISID IN " & fisler)
        Sql("DELETE FROM RALROZO..SIRKETLOG WHERE SIRLOGMODUL=17 AND SIRLOGKYTREFNO IN " & fisler)
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN " & fisler)
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..FINPLAN WHERE FINPLNCARKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..HIZMET WHERE HIZKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..STKHAR WHERE STKHARSTKKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..DEPO WHERE DEPKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..SATKART WHERE SATKOD LIKE 'TST-SB%'")
        Sql("DELETE FROM RALROZO..ADRESLER WHERE ADRKOD1 LIKE 'TST-SB%'")
        ' The GBP rate is deleted and re-inserted only for _kurTarihi, so rates on other dates are
        ' never touched.
        Sql("DELETE FROM OBREDEXMASTER..DOVHAR WHERE DOVHARTAR=@P0 AND DOVHARKOD='GBP'", _kurTarihi)
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARYETKILI) VALUES ('TST-SB1', 'SB Birinci Ltd', 'SB Yetkili')")
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM, STKGENKDVNO) VALUES ('TST-SBV', 'SB Vida', 'ADET', 4)")
        Sql("INSERT INTO RALROZO..DEPO (DEPKOD, DEPADI) VALUES ('TST-SBD1', 'SB Ana Depo'), ('TST-SBD2', 'SB Yan Depo')")
        ' The seller cards serve both the seller and approver pickers. TST-SBS1 is also the code
        ' that the customer test types to load an unregistered card.
        Sql("INSERT INTO RALROZO..SATKART (SATKOD, SATUNVAN, SATCALFLAG) VALUES ('TST-SBS1', 'SB Satıcı Bir', 1), ('TST-SBS2', 'SB Satıcı İki', 1)")
        ' Customer TST-SB1 gets two addresses, item 1 and item 2, with different cities. The
        ' address test can then tell from the fields which item the picker brought.
        Sql("INSERT INTO RALROZO..ADRESLER (ADRMODUL, ADRKONU, ADRTIP, ADRKOD1, ADRITEMNO, ADRADRES1, ADRIL, ADRILCE, ADRYETKILI, ADRTEL1) VALUES " &
            "(2, 1, 1, 'TST-SB1', 1, 'Birinci Cad. 1', 'Ankara', 'Cankaya', 'Can', '111'), (2, 1, 2, 'TST-SB1', 2, 'Sevk Sok. 2', 'Izmir', 'Konak', 'Cem', '222')")
        Sql("INSERT INTO OBREDEXMASTER..DOVHAR (DOVHARTAR, DOVHARKOD, DOVHARTUR, DOVHARTUT) VALUES (@P0, 'GBP', 'SATIS', 1.2345)", _kurTarihi)
    End Sub

    ''' <summary>
    ''' Undoes what the constructor leaves behind: the GBP rate and the delivery-type row that
    ''' TeslimatSekliYenileListeyiOkur inserts, which the constructor does not clean.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM OBREDEXMASTER..DOVHAR WHERE DOVHARTAR=@P0 AND DOVHARKOD='GBP'", _kurTarihi)
        Sql("DELETE FROM RALROZO..BASLIKTAN WHERE BASMODUL=17 AND BASKONU=3 AND BASKOD='TST-SB Teslim'")
        ' ToList copies OpenForms first, because disposing a form removes it from that collection
        ' while it is being enumerated. Order slips and every form from another assembly are
        ' disposed; other forms from FrmSiparis's own assembly stay open.
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is FrmSiparis OrElse f.GetType.Assembly IsNot GetType(FrmSiparis).Assembly Then f.Dispose()
        Next
    End Sub

    ''' <summary>A new sales order slip as frmPanel's "Satış Siparişi" opens it.</summary>
    Private Shared Function YeniSiparis() As FrmSiparis
        Return PaneldenAc(Of FrmSiparis)(Function(p) p.btnSatisSiparisi)
    End Function

    ''' <summary>Customer by code and Enter, a payment method, one line.</summary>
    Private Shared Sub Doldur(f As FrmSiparis, carKod As String)
        ' Sets row 0 to 10 x 12.5, a product total of 125. The discount test computes its
        ' percentages from that total.
        Cari(f, carKod)
        Dim v = f.FrmSipFisGridView1
        v.FocusedRowHandle = 0
        v.SetRowCellValue(0, "SIPHARSTKKOD", "TST-SBV")
        v.SetRowCellValue(0, "SIPHARMIKTAR", 10D)
        v.SetRowCellValue(0, "SIPHARFIYAT", 12.5D)
    End Sub

    ''' <summary>The saved order opened again in a new slip, as the order list does.</summary>
    Private Shared Function SiparisiAc(refNo As Integer) As FrmSiparis
        Dim f = YeniSiparis()
        f.Eski(refNo)
        ' Lets the messages queued while the saved order loads run before the test reads the slip.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' When picker T opens, types ara into its search box and presses Enter; Nothing presses Esc.
    ''' A timer keeps the message loop ticking so that the wait sees the dialog once it is shown.
    ''' </summary>
    Private Shared Sub Secilince(Of T As Form)(ara As String)
        ' The timer has no Tick handler. Its only job is to keep messages arriving while the
        ' picker is awaited, and it is disposed as soon as the picker opens.
        Dim saat As New Timer With {.Interval = 50}
        saat.Start()
        AcilincaYap(Of T)(Sub(frm)
                              saat.Dispose()
                              If ara IsNot Nothing Then
                                  ' T is only known to be a Form, so txtAra is reached by a
                                  ' late-bound call through Object.
                                  CObj(frm).txtAra.Text = ara
                                  TusBas(frm, Keys.Enter)
                              Else
                                  TusBas(frm, Keys.Escape)
                              End If
                          End Sub)
    End Sub

    ''' <summary>Presses a header editor's button.</summary>
    Private Shared Sub Bas(ed As ButtonEdit, Optional buton As Integer = 0)
        ' Index 0 is the editor's first button. The address and delivery-type editors are pressed
        ' with index 1, their second button.
        ed.PerformClick(ed.Properties.Buttons(buton))
        Application.DoEvents()
    End Sub

    ''' <summary>The card form that a button opened (shown, not as a dialog).</summary>
    Private Shared Function Acilan(Of T As Form)() As T
        Application.DoEvents()
        ' Last with a predicate takes the newest visible, undisposed form of type T and throws if
        ' there is none. A card closed earlier therefore cannot be returned in place of the one
        ' just opened.
        Return Application.OpenForms.OfType(Of T).Last(Function(f) Not f.IsDisposed AndAlso f.Visible)
    End Function

    Private Shared Function Alan(frm As Form, kolon As String) As Control
        ' Searches the whole control tree by name; Single throws if no control, or more than one
        ' control, carries that name.
        Return frm.Controls.Find(kolon, True).Single
    End Function

    ''' <summary>Sets an order parameter and returns its value before.</summary>
    Private Shared Function Parametre(ad As String, yeni As String) As String
        ' The old value is returned so that the caller's Finally can write it back. If no such
        ' parameter row exists, the UPDATE changes nothing, and the restore changes nothing
        ' either.
        Dim eski = CStr(Deger("SELECT PARDEGER FROM RALROZO..PARAMETRE WHERE PARMODUL='Siparis' AND PARADI=@P0", ad))
        Sql("UPDATE RALROZO..PARAMETRE SET PARDEGER=@P1 WHERE PARMODUL='Siparis' AND PARADI=@P0", ad, yeni)
        Return eski
    End Function

    <Fact>
    Public Sub DepoVeSaticiSecilirKaydedilir()
        Dim f = YeniSiparis()
        Doldur(f, "TST-SB1")
        ' Picks each code in turn, so the stored values must come from the last pick (D2, S1).
        ' This proves that a later pick overwrites an earlier one.
        For Each kod In {"TST-SBD1", "TST-SBD2"}
            Secilince(Of ObredexForms.FrmListDepo)(kod)
            Bas(f.txtDepo)
            Assert.Equal(kod, f.txtDepo.Text)
        Next
        For Each kod In {"TST-SBS2", "TST-SBS1"}
            Secilince(Of ObredexForms.FrmListSatici)(kod)
            Bas(f.txtSaticiKodu)
            Assert.Equal(kod, f.txtSaticiKodu.Text)
        Next
        ' One picker serves the preparer, approver and controller: the code goes to the editor pressed.
        Secilince(Of ObredexForms.FrmListSatici)("TST-SBS2")
        Bas(f.txtOnayKod)
        Assert.Equal("TST-SBS2", f.txtOnayKod.Text)
        Dim refNo = Kaydet(f)
        Assert.Equal({"TST-SBD2", "TST-SBS1", "TST-SBS2"},
                     {CStr(Deger("SELECT SIPFISANADEPO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)).Trim,
                      CStr(Deger("SELECT SIPFISSATKOD FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)).Trim,
                      CStr(Deger("SELECT SIPFISONAYKOD FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)).Trim})
        ' Reopening the saved order checks that the picked codes are loaded back from SIPFIS, not
        ' just kept in the editors.
        Dim g = SiparisiAc(refNo)
        Assert.Equal({"TST-SBD2", "TST-SBS1"}, {g.txtDepo.Text, g.txtSaticiKodu.Text})
    End Sub

    <Fact>
    Public Sub VazgecilenSeciciAlaniDegistirmez()
        Dim f = YeniSiparis()
        Secilince(Of ObredexForms.FrmListDepo)("TST-SBD1")
        Bas(f.txtDepo)
        ' Nothing makes the picker close with Esc. The editor must then keep the code picked
        ' before.
        Secilince(Of ObredexForms.FrmListDepo)(Nothing)
        Bas(f.txtDepo)
        Assert.Equal("TST-SBD1", f.txtDepo.Text)
        ' The seller code is typed directly, not picked, so Esc is checked against a value the
        ' picker never set.
        f.txtSaticiKodu.Text = "TST-SBS1"
        Secilince(Of ObredexForms.FrmListSatici)(Nothing)
        Bas(f.txtSaticiKodu)
        Assert.Equal("TST-SBS1", f.txtSaticiKodu.Text)
        ' No message box may appear when a picker is cancelled.
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub SecilenAdresSevkVeFaturaAdresineGelir()
        Dim f = YeniSiparis()
        f.txtcarkod.Text = "TST-SB1"
        TusBas(f.txtcarkod, Keys.Enter)
        ' The search text matches only address item 2. Item 2 then fills the shipping fields, and
        ' its item number becomes the editor's value.
        Secilince(Of ObredexCariForms.FrmListCarAdres)("Sevk Sok")
        Bas(f.txtSevkAdresNo, 1)
        Assert.Equal({"2", "Sevk Sok. 2", "Izmir", "Konak", "Cem", "222"},
                     {CStr(f.txtSevkAdresNo.EditValue), f.txtSevkAdres.Text, f.txtSevkIl.Text, f.txtSevkIlce.Text, f.txtSevkYetkili.Text, f.txtSevkAdrTelNo.Text})
        ' The invoice address is picked from the same list by item 1's street, so each editor
        ' receives only its own pick.
        Secilince(Of ObredexCariForms.FrmListCarAdres)("Birinci Cad")
        Bas(f.txtFatAdresNo, 1)
        Assert.Equal({"1", "Birinci Cad. 1", "Ankara"}, {CStr(f.txtFatAdresNo.EditValue), f.txtFatAdr1.Text, f.txtFatAdrIl.Text})
    End Sub

    <Fact>
    Public Sub DovizKuruDovhardanVeKurGecmisindenGelir()
        Dim f = YeniSiparis()
        ' Leaving the currency code puts in the latest USD selling rate of DOVHAR.
        Dim usd = CDec(Deger("SELECT TOP 1 DOVHARTUT FROM OBREDEXMASTER..DOVHAR WHERE DOVHARKOD='USD' AND DOVHARTUR='SATIS' AND DOVHARTAR<=@P0 ORDER BY DOVHARTAR DESC", Date.Today))
        f.txtDovKod.Text = "USD"
        ' OnLeave is protected and the Leave event needs a real focus change, so reflection raises
        ' it directly on the code editor.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txtDovKod, {EventArgs.Empty})
        Assert.Equal(usd, CDec(f.txtDovKur.EditValue))
        ' The rate history brings date, code, rate and type of the row picked.
        f.txtDovTar.EditValue = New Date(2001, 1, 5)
        Secilince(Of ObredexForms.FrmListDovKurGecmis)("GBP")
        Bas(f.txtDovKur)
        Assert.Equal(_kurTarihi, CDate(f.txtDovTar.EditValue))
        Assert.Equal({"GBP", "SATIS"}, {f.txtDovKod.Text, f.txtDovTur.Text})
        Assert.Equal(1.2345D, CDec(f.txtDovKur.EditValue))
    End Sub

    <Fact>
    Public Sub IskontoYuzdesiVeTutariBirbirineCevrilir()
        Dim f = YeniSiparis()
        Doldur(f, "TST-SB1")
        ' Reflection again stands in for leaving each discount editor, which is what triggers the
        ' conversion in each direction.
        Dim ayrildi = GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' 10 % of the 125 TL product total is 12,50; 25 TL of it is 20 %, shown as a percent.
        f.txtIskontoYuzde.EditValue = 10D
        ayrildi.Invoke(f.txtIskontoYuzde, {EventArgs.Empty})
        Assert.Equal(12.5D, CDec(f.txtIskontoTutar.EditValue))
        f.txtIskontoTutar.EditValue = 25D
        ayrildi.Invoke(f.txtIskontoTutar, {EventArgs.Empty})
        Assert.Equal(20D, CDec(f.txtIskontoYuzde.EditValue))
        ' The percent text is formatted with a comma decimal separator and a leading percent sign.
        Assert.Equal("%20,00", f.txtIskontoYuzde.Text)
    End Sub

    <Fact>
    Public Sub TeslimatSekliYenileListeyiOkur()
        Dim f = YeniSiparis()
        ' The new item number is MAX + 1 within module 17, topic 3. With no rows for that pair,
        ' MAX is NULL and so is the number.
        Sql("INSERT INTO RALROZO..BASLIKTAN (BASMODUL, BASKONU, BASITEMNO, BASKOD) VALUES (17, 3, (SELECT MAX(BASITEMNO) + 1 FROM RALROZO..BASLIKTAN WHERE BASMODUL=17 AND BASKONU=3), 'TST-SB Teslim')")
        ' The second button reloads the list from BASLIKTAN. A row inserted after the slip opened
        ' can only appear through it.
        Bas(f.txtteslimatsekli, 1)
        Dim liste = DirectCast(f.txtteslimatsekli.Properties.DataSource, DataTable)
        Assert.Contains("TST-SB Teslim", liste.Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString))
    End Sub

    <Fact>
    Public Sub OdemePlaniHesaplanirKaydedilirVeGeriGelir()
        ' Turns on the permission that the payment plan needs, and keeps the old value for the
        ' Finally.
        Dim eski = Parametre("GSatisSiparisFinansYayinIzinVer", "1")
        Try
            Dim f = YeniSiparis()
            Doldur(f, "TST-SB1")
            ' The handler is registered before the button is pressed, because the plan dialog
            ' blocks until it is closed. It spreads 150 over 3 installments from 15 March: 50 each
            ' on the 15th of March, April and May.
            AcilincaYap(Of ObredexForms.FrmOdemePlanıHesapla)(Sub(h)
                                                                 h.txtTutar.Text = "150"
                                                                 h.txtTaksitSayisi.Value = 3
                                                                 h.txtIlkTarih.Value = New Date(2025, 3, 15)
                                                                 h.btnTamam.PerformClick()
                                                             End Sub)
            f.btnOdemePlanHesapla.PerformClick()
            Dim refNo = Kaydet(f)
            ' All three FINPLAN rows must carry 50 and the order's customer code, under module 17
            ' and the saved order number.
            Assert.Equal(3, CInt(Deger("SELECT COUNT(*) FROM RALROZO..FINPLAN WHERE FINPLNMODUL=17 AND FINPLNREFNO=@P0 AND FINPLNTUTAR=50 AND FINPLNCARKOD='TST-SB1'", refNo)))
            Dim g = SiparisiAc(refNo)
            Dim pv = g.UserFinansTopluPlan1.GridViewFinansOdemePlan
            Assert.Equal({New Date(2025, 3, 15), New Date(2025, 4, 15), New Date(2025, 5, 15)}, Enumerable.Range(0, 3).Select(Function(i) CDate(pv.GetRowCellValue(i, "FINPLNVADETAR"))))
            Assert.Equal({50D, 50D, 50D}, Enumerable.Range(0, 3).Select(Function(i) CDec(pv.GetRowCellValue(i, "FINPLNTUTAR"))))
            ' The grid shows no amount in a fourth row, so only the three saved installments were
            ' loaded.
            Assert.Equal(DBNull.Value, pv.GetRowCellValue(3, "FINPLNTUTAR"))
        Finally
            Parametre("GSatisSiparisFinansYayinIzinVer", eski)
        End Try
    End Sub

    <Fact>
    Public Sub OdemePlaniZorunlukenPlansizSiparisKaydedilmez()
        Dim eski1 = Parametre("GSatisSiparisFinansYayinIzinVer", "1")
        Dim eski2 = Parametre("GSatisOdemePlaniZorunlu", "1")
        Try
            Dim f = YeniSiparis()
            Doldur(f, "TST-SB1")
            Mesajlar.Clear()
            ' Kaydet gives 0 when the save is refused. The missing plan must also switch the slip
            ' to the payment-plan tab and leave no SIPFIS row.
            Assert.Equal(0, Kaydet(f))
            Assert.Equal({"Ödeme Planı Girişi Zorunludur."}, Mesajlar)
            Assert.Same(f.tabOdemePlan, f.XtraTabControl1.SelectedTabPage)
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPFIS WHERE SIPFISCARKOD='TST-SB1'")))
        Finally
            Parametre("GSatisSiparisFinansYayinIzinVer", eski1)
            Parametre("GSatisOdemePlaniZorunlu", eski2)
        End Try
    End Sub

    <Fact>
    Public Sub DetayAlanlariVeDokumanSiparisleGeriGelir()
        Dim f = YeniSiparis()
        Doldur(f, "TST-SB1")
        ' The order module's detail fields (db start rows): 1 text, 3 date, 4 number.
        f.UserDetayTan1.Deger(1) = "SB Projesi"
        f.UserDetayTan1.Deger(3) = "2025-04-01"
        f.UserDetayTan1.Deger(4) = "12.5"
        Dim refNo = Kaydet(f)
        Assert.Equal("SB Projesi", Deger("SELECT DETDEGDEGER FROM RALROZO..DETAYDEGER WHERE DETDEGMODUL=17 AND DETDEGREFNO=@P0 AND DETDEGITEMNO=1", refNo))
        ' The saved order's document folder: a file added there is listed when the order opens again.
        Assert.Equal(Path.Combine(Islemler.Path.SiparisPath, refNo.ToString), f.UserDocument1.Klasor)
        Dim belge = Path.Combine(Path.GetTempPath, "TST-SB-belge.txt")
        File.WriteAllText(belge, "SB")
        f.UserDocument1.Ekle(belge)
        ' The first slip is closed before reopening, so the document list is read fresh from the
        ' folder.
        f.Close()
        Dim g = SiparisiAc(refNo)
        Assert.Equal({"SB Projesi", "2025-04-01", "12.5", ""}, {g.UserDetayTan1.Deger(1), g.UserDetayTan1.Deger(3), g.UserDetayTan1.Deger(4), g.UserDetayTan1.Deger(2)})
        Assert.True(g.tabDocument.PageVisible)
        Assert.Equal({"TST-SB-belge.txt"}, g.UserDocument1.Liste.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub OzellikKaydedilirKayitBilgisiGosterilir()
        Dim f = YeniSiparis()
        Doldur(f, "TST-SB1")
        ' No saved record yet: record info says so.
        f.btnKayitBilgi.PerformClick()
        ' Before the first save there is no record, so record info only shows the not-found
        ' message.
        Assert.Equal({"Kayıt Bulunamadı ..."}, Mesajlar)
        ' The attribute dialog is handled when secOzellik's first button opens it. One
        ' Renk/Kırmızı row is added, then confirmed with Tamam.
        AcilincaYap(Of ObredexForms.FrmOzellik)(Sub(o)
                                                    Dim dt = DirectCast(o.Liste.DataSource, DataTable)
                                                    dt.Rows.Add(dt.NewRow)
                                                    dt.Rows(0)("STKHAROZELLIK") = "Renk"
                                                    dt.Rows(0)("STKHARDEGER") = "Kırmızı"
                                                    o.btnTamam.PerformClick()
                                                End Sub)
        f.secOzellik.PerformClick(0, Nothing)
        Dim refNo = Kaydet(f)
        ' The attribute is stored per line under the line's stock code and the order number.
        Assert.Equal("Kırmızı", Deger("SELECT STKHARDEGER FROM RALROZO..TSTKHAROZELLIK WHERE STKMODUL=17 AND STKFISID=@P0 AND STKHAROZSTKKOD='TST-SBV' AND STKHAROZELLIK='Renk'", refNo))
        f.btnKayitBilgi.PerformClick()
        Dim bilgi = Acilan(Of ObredexForms.FrmKayitBilgi)()
        ' After the save, record info opens a non-modal card that starts with the current user's
        ' code and shows an insert date.
        Assert.StartsWith(Islemler.KulKod, bilgi.lblEkleyen.Text)
        Assert.NotEqual("", bilgi.lblEklemeTar.Text)
        Dim g = SiparisiAc(refNo)
        Assert.Equal({"Renk|Kırmızı"}, g.DtOzellik.Rows.Cast(Of DataRow).Select(Function(r) r("STKHAROZELLIK").ToString & "|" & r("STKHARDEGER").ToString))
    End Sub

    <Fact>
    Public Sub MusteriKartiVeYeniMusteriYeniSipariseGelir()
        Dim f = YeniSiparis()
        f.txtcarkod.Text = "TST-SB1"
        TusBas(f.txtcarkod, Keys.Enter)
        ' The customer button opens the card of the code just entered; the card's fields must
        ' match the CARKART row.
        f.btnMusteri.PerformClick()
        Dim kart = Acilan(Of ObredexCariForms.FrmCariKart)()
        Assert.Equal({"TST-SB1", "SB Birinci Ltd", "SB Yetkili"}, {kart.Kod, Alan(kart, "CARUNVAN").Text, Alan(kart, "CARYETKILI").Text})
        kart.Close()
        f.btnYeniMusteri.PerformClick()
        kart = Acilan(Of ObredexCariForms.FrmCariKart)()
        Alan(kart, "CARKOD").Text = "TST-SBYENI"
        Alan(kart, "CARUNVAN").Text = "SB Yeni Müşteri AŞ"
        kart.btnKaydet.PerformClick()
        kart.Close()
        ' A customer card saved from the order slip is stored with CARCALFLAG 1.
        Assert.Equal(1, CInt(Deger("SELECT CARCALFLAG FROM RALROZO..CARKART WHERE CARKOD='TST-SBYENI'")))
        Dim g = YeniSiparis()
        g.txtcarkod.Text = "TST-SBYENI"
        TusBas(g.txtcarkod, Keys.Enter)
        Assert.Equal("SB Yeni Müşteri AŞ", g.txtcarunvan.Text)
        Assert.Empty(Mesajlar)
        ' A code found only among the unregistered cards loads as one.
        g.txtcarkod.Text = "TST-SBS1"
        TusBas(g.txtcarkod, Keys.Enter)
        Assert.Equal({"SB Satıcı Bir", "Kayıtsız"}, {g.txtcarunvan.Text, g.txtkarttipi.Text})
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub YeniUrunVeHizmetKartiSiparisSatirindaBulunur()
        Dim f = YeniSiparis()
        f.btnYeniUrunKarti.PerformClick()
        Dim stok = Acilan(Of ObredexStokForms.FrmStkKart)()
        Alan(stok, "STKKOD").Text = "TST-SBYU"
        Alan(stok, "STKCINSI").Text = "SB Yeni Ürün"
        Alan(stok, "STKBIRIM").Text = "KG"
        stok.btnKaydet.PerformClick()
        stok.Close()
        f.btnYeniHizmetKart.PerformClick()
        Dim hizmet = Acilan(Of ObredexForms.FrmHizmetKarti)()
        Alan(hizmet, "HIZKOD").Text = "TST-SBYH"
        Alan(hizmet, "HIZADI").Text = "SB Montaj"
        Alan(hizmet, "HIZBIRIM").Text = "SAAT"
        hizmet.btnKaydet.PerformClick()
        hizmet.Close()
        ' A fresh slip proves that the new cards are found from the database, not from the forms
        ' just closed.
        Dim g = YeniSiparis()
        Dim v = g.FrmSipFisGridView1
        v.FocusedRowHandle = 0
        v.SetRowCellValue(0, "SIPHARSTKKOD", "TST-SBYU")
        v.FocusedRowHandle = 1
        v.SetRowCellValue(1, "SIPHARKODTIP", 2)
        v.SetRowCellValue(1, "SIPHARSTKKOD", "TST-SBYH")
        Assert.Equal({"SB Yeni Ürün", "KG", "SB Montaj", "SAAT"},
                     {v.GetRowCellValue(0, "SIPHARSTKCINS").ToString, v.GetRowCellValue(0, "SIPHARSTKBRM").ToString,
                      v.GetRowCellValue(1, "SIPHARSTKCINS").ToString, v.GetRowCellValue(1, "SIPHARSTKBRM").ToString})
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub OdaktakiSatirinUrunBakiyesiDepoToplamlariylaGorunur()
        ' GCFLAG 1 adds and 2 subtracts in the expected balance: TST-SBD1 is 100 - 30 = 70,
        ' TST-SBD2 is 7, and the total row is 77.
        Sql("INSERT INTO RALROZO..STKHAR (STKHARSTKKOD, STKHARGCFLAG, STKHARDEPOKOD, STKHARMIKTAR, STKHARTAR) VALUES " &
            "('TST-SBV', 1, 'TST-SBD1', 100, '20250101'), ('TST-SBV', 2, 'TST-SBD1', 30, '20250102'), ('TST-SBV', 1, 'TST-SBD2', 7, '20250103')")
        Dim f = YeniSiparis()
        Dim v = f.FrmSipFisGridView1
        v.FocusedRowHandle = 0
        v.SetRowCellValue(0, "SIPHARSTKKOD", "TST-SBV")
        ' Moving the focus away and back raises the focused-row change that fills the balance
        ' panel for row 0's product.
        v.FocusedRowHandle = 1
        v.FocusedRowHandle = 0
        Dim bakiye = f.UserStokBakiye1.Tablo.Rows.Cast(Of DataRow).Select(Function(r) r("DEPKOD").ToString & " " & CDec(r("BAKIYE")).ToString("0.##"))
        Assert.Equal({"TST-SBD1 70", "TST-SBD2 7", "TOPLAM 77"}, bakiye)
        ' "Ürün Hareketleri": the focused product's movements.
        f.BarButtonItem12.PerformClick()
        Dim hareket = Acilan(Of ObredexStokForms.FrmDetayStk)()
        ' The movement list opened for the focused product shows all three STKHAR rows inserted
        ' above.
        Assert.Equal(3, DirectCast(hareket.Liste.DataSource, DataView).Count)
    End Sub
End Class
