Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Order entry (FrmSiparis) opened from frmPanel: new sales and purchase orders, saved, opened from
''' the list, moved between, saved as a copy, cancelled and deleted, and the saves the code refuses.
''' </summary>
Public Class SiparisGirisTests
    Implements IDisposable

    Public Sub New()
        Hazirla()
        ' The lines have to be deleted before their slips, because this subquery finds them
        ' through the SIPFIS rows that the next statement deletes.
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SG%')")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SG%'")
        ' The TST-SG prefix marks everything this class creates, so each LIKE 'TST-SG%' filter
        ' removes only this fixture's customers, cards, slips and lines.
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-SG%'")
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-SG%'")
        ' The rights row that AlisSiparisiKaydedilir inserts is removed here, so every test starts
        ' without it.
        Sql("DELETE FROM OBREDEXMASTER..KULYETKI WHERE YETKIKOD='TST-SG'")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN) VALUES ('TST-SG1', 'SG Birinci Ltd'), ('TST-SG2', 'SG İkinci AŞ')")
        ' Both cards carry the same VAT number 4, and SatisSiparisiToplamlariyalaKaydedilir
        ' expects a single 20 % VAT amount over the whole product total.
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM, STKGENKDVNO) VALUES ('TST-SGV', 'SG Vida', 'ADET', 4), ('TST-SGS', 'SG Somun', 'KG', 4)")
        ' Today's USD rows are replaced, not added to, so the form reads a known rate: selling 30
        ' and buying 29.8. The sales test expects 30 on its USD line.
        Sql("DELETE FROM OBREDEXMASTER..DOVHAR WHERE DOVHARTAR=@P0 AND DOVHARKOD='USD'", Date.Today)
        Sql("INSERT INTO OBREDEXMASTER..DOVHAR (DOVHARTAR, DOVHARKOD, DOVHARTUR, DOVHARTUT) VALUES (@P0, 'USD', 'SATIS', 30), (@P0, 'USD', 'ALIS', 29.8)", Date.Today)
    End Sub

    ''' <summary>
    ''' Cleanup after each test. It removes today's USD rates and sets the salesperson parameter
    ''' back to '0', whatever it held; EksikFisKaydedilmez raises it to '1'. It then disposes every
    ''' order form still open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sql("DELETE FROM OBREDEXMASTER..DOVHAR WHERE DOVHARTAR=@P0 AND DOVHARKOD='USD'", Date.Today)
        Sql("UPDATE RALROZO..PARAMETRE SET PARDEGER='0' WHERE PARMODUL='Siparis' AND PARADI='GPlasiyerKoduZorunlu'")
        ' ToList takes a copy first, because disposing a form removes it from
        ' Application.OpenForms while the loop is still walking that collection.
        For Each f In Application.OpenForms.OfType(Of FrmSiparis).ToList
            f.Dispose()
        Next
    End Sub

    ''' <summary>A new order slip as frmPanel's entry opens it.</summary>
    Private Shared Function PaneldenYeni(satis As Boolean) As FrmSiparis
        ' The lambda only chooses which panel button PaneldenAc presses: the sales one when satis
        ' is True, otherwise the purchase one.
        Return PaneldenAc(Of FrmSiparis)(Function(p) If(satis, p.btnSatisSiparisi, p.btnAlisSiparisi))
    End Function

    ''' <summary>Types a line: stock code, quantity, then the TL price or the currency and its price.</summary>
    Private Shared Sub Satir(f As FrmSiparis, i As Integer, kod As String, miktar As Decimal, fiyat As Decimal, Optional dovKod As String = "")
        Dim v = f.FrmSipFisGridView1
        ' The row is focused before its cells are written, as it would be while a user types into
        ' it.
        v.FocusedRowHandle = i
        v.SetRowCellValue(i, "SIPHARSTKKOD", kod)
        v.SetRowCellValue(i, "SIPHARMIKTAR", miktar)
        ' An empty dovKod means a TL line, so only SIPHARFIYAT is written. With a currency, the
        ' code goes in before its price and the TL price is left for the form to work out.
        If dovKod = "" Then
            v.SetRowCellValue(i, "SIPHARFIYAT", fiyat)
        Else
            v.SetRowCellValue(i, "SIPHARDOVKOD", dovKod)
            v.SetRowCellValue(i, "SIPHARDOVFIYAT", fiyat)
        End If
    End Sub

    Private Shared Function Kodlar(f As FrmSiparis) As String()
        Dim v = f.FrmSipFisGridView1
        ' DataRowCount counts the data rows, and lines without a code are dropped. The result
        ' keeps grid order, which the tests compare position by position.
        Return Enumerable.Range(0, v.DataRowCount).Select(Function(i) v.GetRowCellValue(i, "SIPHARSTKKOD").ToString).Where(Function(k) k <> "").ToArray
    End Function

    Private Shared Function FisSayisi() As Integer
        ' Counts only this fixture's slips, so a refused save can be shown to have written
        ' nothing.
        Return CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SG%'"))
    End Function

    <Fact>
    Public Sub SatisSiparisiToplamlariyalaKaydedilir()
        Dim f = PaneldenYeni(True)
        ' The caption names the slip kind: a sales opening.
        Assert.Equal("Sipariş (Satış Açma )", f.Text)
        Cari(f, "TST-SG1")
        Assert.Equal("SG Birinci Ltd", f.txtcarunvan.Text)
        Satir(f, 0, "TST-SGV", 10, 12.5D)
        Satir(f, 1, "TST-SGS", 4, 3)
        Satir(f, 2, "TST-SGV", 2, 10, "USD")
        ' An order-wide discount given and taken back leaves the lines without it.
        f.txtIskontoYuzde.EditValue = 10D
        Ayril(f.txtIskontoYuzde)
        f.txtIskontoYuzde.EditValue = 0D
        Ayril(f.txtIskontoYuzde)
        ' The card fields are filled from the code alone: the name on row 0 and the unit KG
        ' (TST-SGS) on row 1.
        Assert.Equal({"SG Vida", "KG"}, {f.FrmSipFisGridView1.GetRowCellValue(0, "SIPHARSTKCINS").ToString, f.FrmSipFisGridView1.GetRowCellValue(1, "SIPHARSTKBRM").ToString})
        ' 10 x 12,50 + 4 x 3 + 2 x (10 USD x 30) = 125 + 12 + 600 = 737 TL, VAT 20 % = 147,40.
        Assert.Equal(30D, CDec(f.FrmSipFisGridView1.GetRowCellValue(2, "SIPHARDOVKUR")))
        Assert.Equal({737D, 147.4D, 884.4D}, {CDec(f.txtUrunToplami.Text), CDec(f.txtKdvTutari.Text), CDec(f.txtGenelToplam.Text)})
        ' The currency total is 2 x 10 USD = 20; the TL lines add nothing to it.
        Assert.Equal(20D, CDec(f.txtDovUrunToplami.Text))
        Dim refNo = Kaydet(f)
        Assert.Contains("Kayıt Başarıyla Kaydedildi ...", Mesajlar)
        ' A sales order is stored with SIPFISGCFLAG 2 and SIPFISAKFLAG 1; the purchase test
        ' expects SIPFISGCFLAG 1.
        Assert.Equal("TST-SG1", Deger("SELECT SIPFISCARKOD FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0 AND SIPFISGCFLAG=2 AND SIPFISAKFLAG=1", refNo))
        ' 737 + 147.40 = 884.40, the grand total on the form.
        Assert.Equal(884.4D, CDec(Deger("SELECT SIPFISGENTOPLAM FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)))
        ' Sales document numbers begin with SS, while purchase ones begin with AS.
        Assert.StartsWith("SS", f.txtevrakno.Text)
        Assert.Equal(3, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", refNo)))
        ' The USD line is stored in TL: 2 x 10 x 30 = 600.
        Assert.Equal(600D, CDec(Deger("SELECT SIPHARTUTAR FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0 AND SIPHARDOVKOD='USD'", refNo)))
        ' SIPHARDIGERIND sums to 0, so nothing of the withdrawn 10 % discount reaches the lines,
        ' and the net total equals the product total of 737.
        Assert.Equal({0D, 737D}, {CDec(Deger("SELECT SUM(SIPHARDIGERIND) FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", refNo)), CDec(Deger("SELECT SUM(SIPHARNETTUTAR) FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", refNo))})
    End Sub

    <Fact>
    Public Sub AlisSiparisiKaydedilir()
        ' A user with the purchasing rights only opens the purchase slip.
        Sql("INSERT INTO OBREDEXMASTER..KULYETKI (YETKIKOD, YETKIMODUL, YETKIISLEM) VALUES ('TST-SG', 'Satinalma', '*')")
        ' The user's rights code is swapped, and Finally restores it, so the rest of the test runs
        ' with the original rights even when an assertion fails.
        Dim eskiYetki = Islemler.KulInfo.KULYETKIKOD
        Islemler.KulInfo.KULYETKIKOD = "TST-SG"
        Try
            Using alisci = PaneldenYeni(False)
                ' No message means the purchase slip opened without being refused.
                Assert.Empty(Mesajlar)
                Assert.Equal("Sipariş (Alış Açma )", alisci.Text)
            End Using
        Finally
            Islemler.KulInfo.KULYETKIKOD = eskiYetki
        End Try
        Dim f = PaneldenYeni(False)
        Assert.Equal("Sipariş (Alış Açma )", f.Text)
        Cari(f, "TST-SG2")
        Satir(f, 0, "TST-SGS", 3, 7)
        ' The delivery address emptied (Ctrl+Delete) is saved as none.
        TusBas(f.txtSevkAdresNo, Keys.Control Or Keys.Delete)
        Assert.Null(f.txtSevkAdresNo.EditValue)
        Dim refNo = Kaydet(f)
        Assert.StartsWith("AS", f.txtevrakno.Text)
        Assert.Equal(1, CInt(Deger("SELECT SIPFISGCFLAG FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)))
        ' 3 x 7 = 21.
        Assert.Equal(21D, CDec(Deger("SELECT SIPHARTUTAR FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", refNo)))
        Assert.Equal(0, CInt(Deger("SELECT SIPFISADRESNO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)))
    End Sub

    <Fact>
    Public Sub ListedenAcilirVeSiparislerArasindaGezilir()
        Dim f = PaneldenYeni(True)
        Cari(f, "TST-SG1")
        Satir(f, 0, "TST-SGV", 1, 5)
        Satir(f, 1, "TST-SGS", 2, 6)
        Dim ilk = Kaydet(f)
        ' Save and New leaves an empty slip for the second order.
        f.btnYeni.PerformClick()
        Cari(f, "TST-SG2")
        Satir(f, 0, "TST-SGS", 9, 1)
        ' Save and New writes the second order and clears the form, so its reference and customer
        ' fields read empty.
        f.btnKaydetYeni.PerformClick()
        Assert.Equal("", f.txtsipfisrefno.Text)
        Assert.Equal("", f.txtcarkod.Text)
        ' The second reference comes from the table because the form was cleared; MAX takes the
        ' newest TST-SG2 slip.
        Dim ikinci = CInt(Deger("SELECT MAX(SIPFISREFNO) FROM RALROZO..SIPFIS WHERE SIPFISCARKOD='TST-SG2'"))
        ' F7: the list as a picker, Enter on the first order.
        AcilincaYap(Of FrmSiparisList)(Sub(l)
                                            l.FrmSipListGridView1.FocusedRowHandle = Enumerable.Range(0, l.FrmSipListGridView1.RowCount).First(Function(i) CInt(l.FrmSipListGridView1.GetRowCellValue(i, "SIPFISREFNO")) = ilk)
                                            TusBas(l.GridControl1, Keys.Enter)
                                        End Sub)
        f.btnSiparisListe.PerformClick()
        Assert.Equal(ilk, CInt(f.txtsipfisrefno.Text))
        Assert.Equal("TST-SG1", f.txtcarkod.Text)
        Assert.Equal({"TST-SGV", "TST-SGS"}, Kodlar(f))
        ' Next moves from the first order to the one saved right after it, and Previous comes
        ' back.
        f.btnSonraki.PerformClick()
        Assert.Equal(ikinci, CInt(f.txtsipfisrefno.Text))
        Assert.Equal({"TST-SGS"}, Kodlar(f))
        f.btnOnceki.PerformClick()
        Assert.Equal(ilk, CInt(f.txtsipfisrefno.Text))
    End Sub

    <Fact>
    Public Sub FarkliKaydetIptalVeSil()
        Dim f = PaneldenYeni(True)
        Cari(f, "TST-SG1")
        Satir(f, 0, "TST-SGV", 4, 2)
        Dim asil = Kaydet(f)
        Dim asilEvrak = f.txtevrakno.Text
        ' Save as: a copy under a new reference and document number.
        f.btnFarkliKaydet.PerformClick()
        Dim kopya = Kaydet(f)
        Assert.NotEqual(asil, kopya)
        Assert.NotEqual(asilEvrak, f.txtevrakno.Text)
        ' The copy's line keeps 4 x 2 = 8.
        Assert.Equal(8D, CDec(Deger("SELECT SIPHARTUTAR FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", kopya)))
        ' Cancel clears the firm-order flag.
        f.btnIptal.PerformClick()
        Assert.False(f.chkKesinSiparis.Checked)
        Assert.Equal(0, CInt(Deger("SELECT SIPFISKESINFLAG FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", kopya)))
        ' Delete asks first: No keeps the order, Yes deletes it with its lines.
        Dim eski = Messages.Goster
        Try
            Messages.Goster = Function(s, metin, b, t, i) If(t = MessageBoxButtons.YesNo, DialogResult.No, DialogResult.OK)
            f.btnSil.PerformClick()
            Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", kopya)))
        Finally
            Messages.Goster = eski
        End Try
        ' With the saved Goster back in place, the second delete removes the slip and its lines
        ' and clears the form.
        f.btnSil.PerformClick()
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", kopya)))
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0", kopya)))
        Assert.Equal("", f.txtsipfisrefno.Text)
        ' The original order that was copied is still there.
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", asil)))
    End Sub

    <Fact>
    Public Sub EksikFisKaydedilmez()
        Dim f = PaneldenYeni(True)
        ' Each check clears Mesajlar first, and the one-element arrays show that exactly one
        ' message was raised per refused save.
        f.btnKaydet.PerformClick()
        Assert.Equal({"Lütfen Müşteri Seçimi Yapınız ..."}, Mesajlar)
        Cari(f, "TST-SG1")
        Mesajlar.Clear()
        f.btnKaydet.PerformClick()
        Assert.Equal({"Kayıt Edilecek Kalem Bilgisi Bulunamadı ..."}, Mesajlar)
        ' A line with a quantity but no product.
        f.FrmSipFisGridView1.SetRowCellValue(0, "SIPHARMIKTAR", 5D)
        Mesajlar.Clear()
        f.btnKaydet.PerformClick()
        Assert.Equal({"Lütfen Ürün Seçimi Yapınız ..."}, Mesajlar)
        ' The salesperson parameter.
        Satir(f, 0, "TST-SGV", 5, 1)
        ' The parameter is raised only after the line is complete, so the salesperson rule is the
        ' one that refuses the save; Dispose sets it back to '0'.
        Sql("UPDATE RALROZO..PARAMETRE SET PARDEGER='1' WHERE PARMODUL='Siparis' AND PARADI='GPlasiyerKoduZorunlu'")
        Mesajlar.Clear()
        f.btnKaydet.PerformClick()
        Assert.Equal({"Lütfen Plasiyer Seçiniz ..."}, Mesajlar)
        ' None of the four refused saves wrote a slip.
        Assert.Equal(0, FisSayisi())
    End Sub

    <Fact>
    Public Sub KaydedilmemisFisKapatilirkenSorulur()
        Dim f = PaneldenYeni(True)
        Cari(f, "TST-SG1")
        Satir(f, 0, "TST-SGV", 1, 1)
        Dim eski = Messages.Goster
        Try
            ' Answering No to the question on close keeps the unsaved form open and visible.
            Messages.Goster = Function(s, metin, b, t, i) If(t = MessageBoxButtons.YesNo, DialogResult.No, DialogResult.OK)
            f.Close()
            Assert.False(f.IsDisposed)
            Assert.True(f.Visible)
        Finally
            Messages.Goster = eski
        End Try
        ' With the saved Goster restored, closing goes through and disposes the form.
        f.Close()
        Assert.True(f.IsDisposed)
    End Sub
End Class
