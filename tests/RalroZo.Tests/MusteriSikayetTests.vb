Imports System.IO
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' Customer complaints: the list (FrmMusteriSikayetList) as frmPanel's "Müşteri Şikayetleri" opens
''' it, and the complaint entry (FrmMusteriSikayet) it opens. The user is restricted to the customers
''' of group TSTSK: TST-SK1 has a delivered sales order line TST-SK-T1 (closing order K, 10 of TST-SKV,
''' lot LOT-SK1), TST-SK2 a purchase one. Documents go to a folder of the test's own.
''' </summary>
Public Class MusteriSikayetTests
    Implements IDisposable
    ''' <summary>
    ''' Kept so Dispose can put the user's restriction code back, since the constructor switches the
    ''' shared Islemler.KulInfo to TSTSK for every form the tests open.
    ''' </summary>
    Private ReadOnly _eskiKisit As String = Islemler.KulInfo.KULKISITKOD
    ''' <summary>
    ''' Each complaint's documents go to a folder named after its number under this one, so deleting
    ''' it before each test leaves no folders from earlier tests.
    ''' </summary>
    Private ReadOnly _dokuman As String = Path.Combine(Path.GetTempPath(), "TST-SK-dokuman")
    ''' <summary>
    ''' Order references by the key given to Fis ("K" or "A"). They are read back because each
    ''' reference is the next free number over whatever SIPFIS already holds.
    ''' </summary>
    Private ReadOnly R As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so this runs before every test. The session is
    ''' set up only once, and old test rows are removed before anything is inserted, so a run that
    ''' stopped halfway leaves no duplicate keys behind.
    ''' </summary>
    Public Sub New()
        Hazirla()
        Temizle()
        ' Restricts module SIPARIS to customers with CARGRUPKOD 'TSTSK'. The doubled quotes put
        ' single quotes into the SQL literal. Both test customers are in that group, so the
        ' restricted forms list only them.
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTSK', @P0, 1, 1, 'CARGRUPKOD=''TSTSK''')", CInt(Moduller.SIPARIS))
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-SK1', 'SK Birinci Ltd', 'TSTSK'), ('TST-SK2', 'SK İkinci AŞ', 'TSTSK')")
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM) VALUES ('TST-SKV', 'SK Vida', 'ADET'), ('TST-SKS', 'SK Somun', 'KG')")
        ' gc 2 makes this a sales order (SIPFISTIPI 2+2=4) for TST-SK1, with lot LOT-SK1 on its
        ' line.
        Fis("K", "TST-SK1", "SK Birinci Ltd", 2, "TST-SK-T1", "TST-SKV", "LOT-SK1")
        ' gc 1 makes this a purchase order (SIPFISTIPI 3) for TST-SK2, and its line has an empty
        ' lot.
        Fis("A", "TST-SK2", "SK İkinci AŞ", 1, "TST-SK-T2", "TST-SKS", "")
        ' Deleted before the path is set, so the entry finds no documents for a complaint number
        ' reused from an earlier test.
        If Directory.Exists(_dokuman) Then Directory.Delete(_dokuman, True)
        Islemler.Path.SiparisSikayetPath = _dokuman
        Islemler.KulInfo.KULKISITKOD = "TSTSK"
    End Sub

    ''' <summary>
    ''' Runs after each test. It restores the restriction and the document path and disposes list
    ''' and entry forms still open, so OpenForms lookups in the next test find only its own forms.
    ''' AcilincaBitir comes last, so an exception caught inside an Acilinca action fails this test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
        Islemler.Path.SiparisSikayetPath = Nothing
        ' ToList takes a copy first, because disposing a form removes it from
        ' Application.OpenForms while that collection is being walked.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is FrmMusteriSikayetList OrElse TypeOf x Is FrmMusteriSikayet).ToList
            f.Dispose()
        Next
        AcilincaBitir()
    End Sub

    ''' <summary>
    ''' Children are deleted before parents: complaints first, then order lines, slips, customers,
    ''' stock and the restriction.
    ''' </summary>
    Private Shared Sub Temizle()
        Sql("DELETE FROM RALROZO..SIPSIKAYET WHERE SIPSKCARKOD LIKE 'TST-SK%'")
        ' Must run before the SIPFIS delete, because it finds the line references through the
        ' slips of the test customers.
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SK%')")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SK%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-SK%'")
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-SK%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTSK'")
    End Sub

    ''' <summary>A closing (delivered) order of direction gc with one line of 10 at 5, under the next free reference.</summary>
    Private Sub Fis(ad As String, carKod As String, unvan As String, gc As Integer, takipNo As String, stkKod As String, partiNo As String)
        ' The reference is computed as MAX+1 inside the same INSERT…SELECT, and 0+1 when SIPFIS is
        ' empty. SIPFISTIPI is gc+2, and SIPFISAKFLAG is fixed at 2. The document number
        ' "TSTSK"&ad is unique per key and is used to find the row again.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISTIPI, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISEVRAKNO1)" &
            " SELECT ISNULL(MAX(SIPFISREFNO),0)+1, @P0, @P1, @P2, @P3, @P4, 2, @P5 FROM RALROZO..SIPFIS",
            Date.Today, gc + 2, carKod, unvan, gc, "TSTSK" & ad)
        ' The INSERT returns no reference, so it is looked up by the document number just written.
        R(ad) = CInt(Deger("SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISEVRAKNO1=@P0", "TSTSK" & ad))
        ' Code, name and unit are copied from STKKART, so no line is inserted if stkKod is missing
        ' there. The line is numbered 1: ordered 10, remaining 10, price 5, amount 50 (10×5), VAT
        ' 20.
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAR, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARCARKOD, SIPHARTAKIPNO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM," &
            " SIPHARPARTINO, SIPHARMIKTAR, SIPHARKALMIKTAR, SIPHARFIYAT, SIPHARTUTAR, SIPHARKDVYUZ)" &
            " SELECT @P0, 1, @P1, @P2, 2, @P3, @P4, STKKOD, STKCINSI, STKBIRIM, @P5, 10, 10, 5, 50, 20 FROM RALROZO..STKKART WHERE STKKOD=@P6",
            R(ad), Date.Today, gc, carKod, takipNo, partiNo, stkKod)
    End Sub

    ''' <summary>A saved complaint, as the entry writes it (SIPSKAKTIF takes its default).</summary>
    Private Shared Sub Sikayet(evrakNo As String, gc As Integer, carKod As String, unvan As String, durum As String)
        ' Order reference 0 and tracking '0' mean the complaint has no order line. The item is
        ' always TST-SKV, with open and complained quantities of 4 and type Çizik. Callers that
        ' need a line link update the row afterwards.
        Sql("INSERT INTO RALROZO..SIPSIKAYET (SIPSKEVRAKNO, SIPSKTAR, SIPSKDURUM, SIPSKONCELIK, SIPSKGCFLAG, SIPSKSIPREFNO, SIPSKSIPTAKIPNO, SIPSKCARKOD, SIPSKCARUNVAN, SIPSKSTKKOD, SIPSKSTKCINS, SIPSKSTKBRM," &
            " SIPSKSIPMIKTAR, SIPSKTESMIKTAR, SIPSKACIKMIKTAR, SIPSKMIKTAR, SIPSKTIP, SIPSKKAYKULKOD, SIPSKEKLEYEN)" &
            " VALUES (@P0, @P1, @P2, 'Normal', @P3, 0, '0', @P4, @P5, 'TST-SKV', 'SK Vida', 'ADET', 0, 0, 4, 4, 'Çizik', 'ADMIN', 'ADMIN')",
            evrakNo, Date.Today, durum, gc, carKod, unvan)
    End Sub


    ''' <summary>
    ''' Gives the SIPSKEVRAKNO of each grid row in grid order. Tests that don't rely on that order
    ''' sort the result.
    ''' </summary>
    Private Shared Function Numaralar(l As FrmMusteriSikayetList) As List(Of String)
        Return Enumerable.Range(0, l.GridViewList.RowCount).Select(Function(i) l.GridViewList.GetRowCellValue(i, "SIPSKEVRAKNO").ToString).ToList
    End Function

    ''' <summary>
    ''' The column name is joined into the SQL text and only the complaint number is a parameter.
    ''' Callers pass fixed column names.
    ''' </summary>
    Private Shared Function Alan(kolon As String, evrakNo As String) As Object
        Return Deger("SELECT " & kolon & " FROM RALROZO..SIPSIKAYET WHERE SIPSKEVRAKNO=@P0", evrakNo)
    End Function

    ''' <summary>In the entry, "Sipariş Kalemi Seç" and the delivered line takipNo in the picker.</summary>
    Private Sub KalemSec(f As FrmMusteriSikayet, takipNo As String, Optional ByRef secici As String = Nothing)
        ' The picker's caption is captured inside the callback and handed out through ByRef once
        ' the click has returned.
        Dim baslik = ""
        ' Registered before the click. The picker is modal, so PerformClick returns only after the
        ' dialog closes, and the watcher must already be running by then.
        Acilinca(Of FrmSiparisKalemList)(Sub(p)
                                             baslik = p.Text
                                             Dim pv = p.GridViewSipKalList
                                             ' First throws when no row has this tracking number.
                                             ' Acilinca keeps the exception, and AcilincaBitir
                                             ' fails the test with it.
                                             pv.FocusedRowHandle = Enumerable.Range(0, pv.RowCount).First(Function(i) pv.GetRowCellValue(i, "SIPHARTAKIPNO").ToString = takipNo)
                                             ' Enter on the grid takes the focused row as the
                                             ' chosen line.
                                             TusBas(p.GridControl2, Keys.Enter)
                                         End Sub)
        f.btnSiparisKalemiSec.PerformClick()
        ' Read after the click has returned, when the callback has already filled it.
        secici = baslik
    End Sub

    <Fact>
    Public Sub KalemdenGirilenSikayetKalemDegerleriyleKaydedilirListedeGorunur()
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        ' Opened from the panel with no direction, the title reads "(Tümü)". Temizle removed every
        ' complaint of the restricted customers, so the list starts empty.
        Assert.Equal("Müşteri Şikayet Listesi (Tümü)", l.Text)
        Assert.Empty(Numaralar(l))
        Dim secici = "", doldurulan = "", uyarilar As String() = Nothing, klasor = "", no = "", ikinci = "", acik = ""
        ' The entry opens modally from the list's Yeni button further down, so the whole entry
        ' session runs in this callback. Values are captured and asserted only after the click
        ' returns.
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           KalemSec(f, "TST-SK-T1", secici)
                                           ' The filled fields are joined with spaces and compared
                                           ' as one string.
                                           doldurulan = String.Join(" ", f.txtSipRefNo.Text, f.txtTakipNo.Text, f.txtCariKod.Text, f.txtCariUnvan.Text, f.txtStkKod.Text,
                                                                    f.txtStkCins.Text, f.txtBirim.Text, f.txtPartiNo.Text, f.txtSipMiktar.Value.ToString("0"), f.txtTesMiktar.Value.ToString("0"),
                                                                    f.txtAcikMiktar.Value.ToString("0"), f.txtUrunFiyati.Value.ToString("0"), f.Text)
                                           f.txtSikMiktar.Value = 2
                                           f.txtSikTip.Text = "Sıçrantı"
                                           f.txtSikayetAciklama.Text = "Yüzeyde boya sıçrantısı"
                                           f.btnKaydet.PerformClick()
                                           ' These are messages kept since the panel was opened
                                           ' through Ac, which cleared them.
                                           uyarilar = Mesajlar.ToArray
                                           no = f.txtSikRefNo.Text
                                           klasor = f.doc.Klasor
                                           ' A second complaint on the same line is a complaint of its own.
                                           f.btnYeni.PerformClick()
                                           KalemSec(f, "TST-SK-T1")
                                           acik = f.txtAcikMiktar.Value.ToString("0")
                                           f.txtSikMiktar.Value = 3
                                           f.txtSikTip.Text = "Çizik"
                                           f.btnKaydet.PerformClick()
                                           ikinci = f.txtSikRefNo.Text
                                           ' Closing ends the modal dialog so the Yeni click can
                                           ' return. Acilinca would cancel a dialog left visible.
                                           f.Close()
                                       End Sub)
        l.btnYeni.PerformClick()
        Assert.Equal("Alış/Satış Kapama - Teslim Edilen Sipariş Kalem Listesi", secici)
        ' Expected: reference, tracking, customer, name, item, name, unit, lot, then ordered 10,
        ' delivered 10, open 10 and price 5. The title says Satış because the order's direction is
        ' 2.
        Assert.Equal(R("K") & " TST-SK-T1 TST-SK1 SK Birinci Ltd TST-SKV SK Vida ADET LOT-SK1 10 10 10 5 Şikayet Yönetimi (Satış)", doldurulan)
        Assert.Equal({"Şikayet kaydı oluşturuldu ..."}, uyarilar)
        ' The number is SKY-, the working date's year and five digits.
        Assert.Matches("^SKY-" & Islemler.CalismaTarihi.Year & "\d{5}$", no)
        Assert.Equal(R("K"), CInt(Alan("SIPSKSIPREFNO", no)))
        ' The direction flag comes from the chosen order line, which was inserted with gc 2.
        Assert.Equal(2, CInt(Alan("SIPSKGCFLAG", no)))
        Assert.Equal("TST-SK1|TST-SKV|LOT-SK1|Sıçrantı|Yeni", String.Join("|", {"SIPSKCARKOD", "SIPSKSTKKOD", "SIPSKPARTINO", "SIPSKTIP", "SIPSKDURUM"}.Select(Function(k) Alan(k, no).ToString)))
        Assert.Equal({10D, 10D, 2D, 5D}, {"SIPSKSIPMIKTAR", "SIPSKTESMIKTAR", "SIPSKMIKTAR", "SIPSKURUNFIYAT"}.Select(Function(k) CDec(Alan(k, no))))
        Assert.Equal(Islemler.KulKod, Alan("SIPSKEKLEYEN", no))
        ' The document folder is the complaint number under SiparisSikayetPath, and saving creates
        ' it.
        Assert.Equal(Path.Combine(_dokuman, no), klasor)
        Assert.True(Directory.Exists(klasor))
        ' 10 delivered, 2 complained of; the second complaint leaves the first as saved.
        Assert.Equal("8", acik)
        ' The second save inserted a row of its own and did not overwrite the first.
        Assert.NotEqual(no, ikinci)
        Assert.Equal("Sıçrantı|2|Çizik|3", String.Join("|", Alan("SIPSKTIP", no), CDec(Alan("SIPSKMIKTAR", no)).ToString("0"), Alan("SIPSKTIP", ikinci), CDec(Alan("SIPSKMIKTAR", ikinci)).ToString("0")))
        Assert.Equal("TST-SK-T1", Alan("SIPSKSIPTAKIPNO", ikinci))
        ' The list reloads when the entry closes, the user code shown by name.
        Assert.Equal({no, ikinci}, Numaralar(l).OrderBy(Function(n) n))
        ' The column stores the user code, but the grid shows the user's name. Either row will do,
        ' since both were saved by the same user on a sales line.
        Assert.Equal(Islemler.KulAdi, l.GridViewList.GetRowCellDisplayText(0, "SIPSKEKLEYEN"))
        Assert.Equal("Satış", l.GridViewList.GetRowCellValue(0, "SIPSKGCTIP"))
    End Sub

    <Fact>
    Public Sub AcilanSikayetDegistirilipKaydedilir()
        ' A fixed number outside the SKY-year pattern cannot clash with generated numbers.
        Const no = "SKY-TST-SK-X1"
        Sikayet(no, 2, "TST-SK1", "SK Birinci Ltd", "Yeni")
        ' The document file is written before the entry opens, so it is listed when the complaint
        ' loads.
        Directory.CreateDirectory(Path.Combine(_dokuman, no))
        File.WriteAllText(Path.Combine(_dokuman, no, "foto.txt"), "x")
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        ' The double-click opens the focused row.
        l.GridViewList.FocusedRowHandle = Numaralar(l).IndexOf(no)
        Dim yuklenen = "", dosyalar As String() = Nothing
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           yuklenen = String.Join(" ", f.txtSikRefNo.Text, f.txtCariKod.Text, f.txtStkKod.Text, f.txtSikMiktar.Value.ToString("0"), f.txtDurum.Text, f.txtSikTip.Text, f.Text)
                                           dosyalar = f.doc.Dosyalar.Select(Function(d) Path.GetFileName(d)).ToArray
                                           f.txtDurum.Text = "Kapandı"
                                           f.txtSikMiktar.Value = 3
                                           f.btnKaydet.PerformClick()
                                           f.Close()
                                       End Sub)
        ' Opens the entry modally, and the callback registered above then runs.
        CiftTikla(l.GridControlList)
        Assert.Equal(no & " TST-SK1 TST-SKV 4 Yeni Çizik Şikayet Yönetimi (Satış)", yuklenen)
        Assert.Equal({"foto.txt"}, dosyalar)
        ' Still one row, because saving an opened complaint updates it instead of inserting.
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPSIKAYET WHERE SIPSKCARKOD='TST-SK1'")))
        Assert.Equal("Kapandı", Alan("SIPSKDURUM", no))
        Assert.Equal(3D, CDec(Alan("SIPSKMIKTAR", no)))
        ' Setting the status to Kapandı also records who closed it and when.
        Assert.Equal(Islemler.KulKod, Alan("SIPSKKAPATAN", no))
        Assert.Equal(Islemler.KulKod, Alan("SIPSKGUNCELLEYEN", no))
        Assert.Equal(Date.Today, CDate(Alan("SIPSKKAPATMATAR", no)).Date)
        ' The list reloads after the entry closes, so the row shows the new status.
        Assert.Equal("Kapandı", l.GridViewList.GetRowCellValue(Numaralar(l).IndexOf(no), "SIPSKDURUM"))
    End Sub

    <Fact>
    Public Sub CarisizSikayetKaydedilmez()
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        Dim uyarilar As String() = Nothing
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           f.txtStkKod.Text = "TST-SKV"
                                           f.btnKaydet.PerformClick()
                                           uyarilar = Mesajlar.ToArray
                                           f.Close()
                                       End Sub)
        l.btnYeni.PerformClick()
        Assert.Equal({"Lütfen cari kart seçiniz ..."}, uyarilar)
        ' The customer check stops the save before anything is written.
        Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPSIKAYET WHERE SIPSKSTKKOD='TST-SKV'")))
    End Sub

    <Fact>
    Public Sub KalemdekiAcikMiktardanBuyukSikayetKaydedilmez()
        Sikayet("SKY-TST-SK-Y1", 2, "TST-SK1", "SK Birinci Ltd", "Yeni")
        ' Links the existing complaint to line TST-SK-T1 with 7 complained of, out of the 10
        ' delivered.
        Sql("UPDATE RALROZO..SIPSIKAYET SET SIPSKSIPTAKIPNO='TST-SK-T1', SIPSKMIKTAR=7 WHERE SIPSKEVRAKNO='SKY-TST-SK-Y1'")
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        Dim acik = "", uyarilar As String() = Nothing
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           KalemSec(f, "TST-SK-T1")
                                           acik = f.txtAcikMiktar.Value.ToString("0")
                                           ' 4 is more than the 3 still open on the line.
                                           f.txtSikMiktar.Value = 4
                                           f.btnKaydet.PerformClick()
                                           uyarilar = Mesajlar.ToArray
                                           f.Close()
                                       End Sub)
        l.btnYeni.PerformClick()
        ' 10 delivered, 7 already complained of.
        Assert.Equal("3", acik)
        ' The message shows the open quantity with two decimals and a comma separator.
        Assert.Equal({"Şikayet miktarı şikayete açık miktardan büyük olamaz. Açık miktar: 3,00"}, uyarilar)
        ' Only the earlier complaint is linked to the line.
        Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..SIPSIKAYET WHERE SIPSKSIPTAKIPNO='TST-SK-T1'")))
    End Sub

    <Fact>
    Public Sub ElleGirilenSikayetYilinSonrakiNumarasiniAlir()
        ' Finds the highest sequence used this year, so the expected new number can be built.
        Dim yil = Islemler.CalismaTarihi.Year.ToString
        Dim son = 0
        ' Uses a connection of its own that reads straight from the table, before any form opens.
        Using b As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString), k As New SqlClient.SqlCommand("SELECT SIPSKEVRAKNO FROM RALROZO..SIPSIKAYET WHERE SIPSKEVRAKNO LIKE @P0", b)
            k.Parameters.AddWithValue("@P0", "SKY-" & yil & "%")
            b.Open()
            Using dr = k.ExecuteReader
                While dr.Read
                    Dim n As Integer
                    ' The LIKE keeps only numbers for this year, such as SKY-yyyy00042. A length
                    ' of 13 (4+4+5) and a numeric tail from index 8 give 42, so 00043 comes next.
                    If dr.GetString(0).Length = 13 AndAlso Integer.TryParse(dr.GetString(0).Substring(8), n) Then son = Math.Max(son, n)
                End While
            End Using
        End Using
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        Dim no = "", unvan = "", cins = ""
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           f.txtCariKod.Text = "TST-SK2"
                                           ' Enter on the code field looks up the customer and
                                           ' fills in its name.
                                           TusBas(f.txtCariKod, Keys.Enter)
                                           f.txtStkKod.Text = "TST-SKS"
                                           TusBas(f.txtStkKod, Keys.Enter)
                                           unvan = f.txtCariUnvan.Text
                                           cins = f.txtStkCins.Text & " " & f.txtBirim.Text
                                           f.btnKaydet.PerformClick()
                                           no = f.txtSikRefNo.Text
                                           f.Close()
                                       End Sub)
        l.btnYeni.PerformClick()
        Assert.Equal("SK İkinci AŞ", unvan)
        Assert.Equal("SK Somun KG", cins)
        ' The number is the highest plus one, padded to five digits. With none yet this year, son
        ' stays 0 and 00001 is expected.
        Assert.Equal("SKY-" & yil & (son + 1).ToString("00000"), no)
        Assert.Equal("TST-SK2", Alan("SIPSKCARKOD", no))
        ' A complaint entered by hand stores tracking '0', the same as the Sikayet helper.
        Assert.Equal("0", Alan("SIPSKSIPTAKIPNO", no))
        Assert.Contains(no, Numaralar(l))
    End Sub

    <Fact>
    Public Sub ListeYoneDurumaVeAramayaGoreSuzerYenileyleOkur()
        Sikayet("SKY-TST-SK-S1", 2, "TST-SK1", "SK Birinci Ltd", "Yeni")
        Sikayet("SKY-TST-SK-A1", 1, "TST-SK2", "SK İkinci AŞ", "İncelemede")
        ' Given a direction, the list shows only complaints of that direction: gc 2 is Satış and
        ' gc 1 is Alış.
        Dim satis = Ac(New FrmMusteriSikayetList(FrmSiparisKalemList.GC.Satis))
        Dim alis = Ac(New FrmMusteriSikayetList(FrmSiparisKalemList.GC.Alis))
        Assert.Equal("Müşteri Şikayet Listesi (Satış)", satis.Text)
        Assert.Equal({"SKY-TST-SK-S1"}, Numaralar(satis))
        Assert.Equal("Müşteri Şikayet Listesi (Alış)", alis.Text)
        Assert.Equal({"SKY-TST-SK-A1"}, Numaralar(alis))
        ' Without a direction, the list shows both complaints.
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        Assert.Equal({"SKY-TST-SK-A1", "SKY-TST-SK-S1"}, Numaralar(l).OrderBy(Function(n) n))
        ' Changing the status filter refilters at once, with no Yenile click.
        l.cmbDurumFiltre.SelectedItem = "İncelemede"
        Assert.Equal({"SKY-TST-SK-A1"}, Numaralar(l))
        l.cmbDurumFiltre.SelectedItem = "Tümü"
        ' The search ignores case: "sk birinci" matches the name "SK Birinci Ltd".
        l.txtAra.Text = "sk birinci"
        Assert.Equal({"SKY-TST-SK-S1"}, Numaralar(l))
        ' The search is cleared first, so that all three complaints can show after the reload.
        l.txtAra.Text = ""
        Sikayet("SKY-TST-SK-S2", 2, "TST-SK1", "SK Birinci Ltd", "Yeni")
        ' A row inserted after the list opened appears only once Yenile reloads it.
        l.btnYenile.PerformClick()
        Assert.Equal(3, Numaralar(l).Count)
    End Sub

    <Fact>
    Public Sub SecimModundakiListeSecilenSikayetiGirisFormunaYukler()
        Sikayet("SKY-TST-SK-S1", 2, "TST-SK1", "SK Birinci Ltd", "İncelemede")
        Dim l = PaneldenAc(Of FrmMusteriSikayetList)(Function(p) p.btnSikayetler)
        Dim secici = "", yuklenen = ""
        Acilinca(Of FrmMusteriSikayet)(Sub(f)
                                           ' Registered inside the entry's callback before
                                           ' btnListe is clicked. The list opens as a modal dialog
                                           ' from within the entry dialog, and the timer-based
                                           ' watcher also finds dialogs opened from dialogs.
                                           Acilinca(Of FrmMusteriSikayetList)(Sub(p)
                                                                                  secici = p.Text
                                                                                  p.GridViewList.FocusedRowHandle = Numaralar(p).IndexOf("SKY-TST-SK-S1")
                                                                                  ' Enter on the grid picks the focused complaint and
                                                                                  ' loads it into the entry.
                                                                                  TusBas(p.GridControlList, Keys.Enter)
                                                                              End Sub)
                                           f.btnListe.PerformClick()
                                           yuklenen = f.txtSikRefNo.Text & " " & f.txtDurum.Text & " " & f.txtCariUnvan.Text
                                           f.Close()
                                       End Sub)
        l.btnYeni.PerformClick()
        Assert.Equal("Müşteri Şikayet Listesi (Tümü)", secici)
        Assert.Equal("SKY-TST-SK-S1 İncelemede SK Birinci Ltd", yuklenen)
    End Sub

    <Fact>
    Public Sub DisaVerListedekiSikayetleriYazar()
        Sikayet("SKY-TST-SK-S1", 2, "TST-SK1", "SK Birinci Ltd", "Yeni")
        Sikayet("SKY-TST-SK-A1", 1, "TST-SK2", "SK İkinci AŞ", "Yeni")
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-SK-sikayetler.csv")
        ' File.Delete does not throw when the file is missing. Deleting first means the text read
        ' back can only come from this export.
        File.Delete(dosya)
        Dim l = Ac(New FrmMusteriSikayetList(FrmSiparisKalemList.GC.Satis))
        ' The export dialog is modal, so the actions that fill it are registered before the click.
        Acilinca(CsvOlarak(dosya))
        l.btnDisaVer.PerformClick()
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("SKY-TST-SK-S1", metin)
        Assert.Contains("SK Birinci Ltd", metin)
        ' The list was opened for Satış, so the purchase complaint is neither shown nor exported.
        Assert.DoesNotContain("SKY-TST-SK-A1", metin)
    End Sub

    ''' <summary>
    ''' The list's table check (IF NOT EXISTS … ALTER TABLE ADD … CONSTRAINT … DEFAULT) runs through the
    ''' SQL Server stand-in: on a company whose complaint table lacks SIPSKIADEMALIYETI, the list adds
    ''' it and lists the rows.
    ''' </summary>
    <Fact>
    Public Sub ListeEksikKolonuEkleyipListeler()
        ' The company is saved so that Finally can restore it and drop the schema, even when an
        ' assertion fails.
        Dim sirket = Islemler.SirketName
        ' Drops any leftover tstsk schema first. It then copies the complaint table without
        ' sipskiademaliyeti, and the customer table.
        Sql("--postgres" & vbLf & "DROP SCHEMA IF EXISTS tstsk CASCADE; CREATE SCHEMA tstsk;" &
            " CREATE TABLE tstsk.sipsikayet (LIKE ralrozo.sipsikayet INCLUDING DEFAULTS INCLUDING IDENTITY); ALTER TABLE tstsk.sipsikayet DROP COLUMN sipskiademaliyeti;" &
            " CREATE TABLE tstsk.carkart (LIKE ralrozo.carkart INCLUDING DEFAULTS)")
        Try
            ' The customer is put in group TSTSK, because the constructor's restriction would
            ' otherwise hide the row.
            Sql("INSERT INTO TSTSK..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-SK1', 'SK Birinci Ltd', 'TSTSK')")
            Sql("INSERT INTO TSTSK..SIPSIKAYET (SIPSKEVRAKNO, SIPSKCARKOD, SIPSKGCFLAG, SIPSKDURUM) VALUES ('SKY-TST-SK-Z1', 'TST-SK1', 2, 'Yeni')")
            ' Switching the company makes the list read TSTSK's tables.
            Islemler.SirketName = "TSTSK"
            Dim l = Ac(New FrmMusteriSikayetList)
            Assert.Equal({"SKY-TST-SK-Z1"}, Numaralar(l))
            ' The added column holds 0 for a row that existed before the column was added.
            Assert.Equal(0D, CDec(l.GridViewList.GetRowCellValue(0, "SIPSKIADEMALIYETI")))
            ' No message means the table check and the column add ran without an error.
            Assert.Empty(Mesajlar)
        Finally
            Islemler.SirketName = sirket
            Sql("--postgres" & vbLf & "DROP SCHEMA tstsk CASCADE")
        End Try
    End Sub
End Class
