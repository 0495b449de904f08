Imports System.IO
Imports System.Reflection
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

''' <summary>
''' The order lists (FrmSiparisList) as frmPanel and the order slip's F7 open them. The user is
''' restricted to the customers of group TSTL12, so that only this class's orders are listed: a sales
''' opening order S1 of TST-L12-C1 (two lines, the first shipped 4 + 2 and branded), a purchase
''' opening order A1 of TST-L12-C2, sales closing orders K1 (C1) and K2 (C2), and a sales opening
''' order X1 of TST-L12-X, outside the restriction.
''' </summary>
Public Class SiparisListTests
    Implements IDisposable
    Private ReadOnly _eskiKisit As String = Islemler.KulInfo.KULKISITKOD
    Private ReadOnly _eskiYetki As String = Islemler.KulInfo.KULYETKIKOD
    Private ReadOnly _eskiGoster As Func(Of IWin32Window, String, String, MessageBoxButtons, MessageBoxIcon, DialogResult) = Messages.Goster
    Private ReadOnly R As New Dictionary(Of String, Integer)

    Public Sub New()
        Hazirla()
        Temizle()
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTL12', @P0, 1, 1, 'CARGRUPKOD=''TSTL12''')", CInt(Moduller.SIPARIS))
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-L12-C1', 'L12 Birinci', 'TSTL12'), ('TST-L12-C2', 'L12 İkinci', 'TSTL12'), ('TST-L12-X', 'L12 Dışarıda', 'TSTL12X')")
        Fis("S1", "TST-L12-C1", "L12 Birinci", 2, 1)
        Fis("A1", "TST-L12-C2", "L12 İkinci", 1, 1)
        Fis("K1", "TST-L12-C1", "L12 Birinci", 2, 2)
        Fis("K2", "TST-L12-C2", "L12 İkinci", 2, 2)
        Fis("X1", "TST-L12-X", "L12 Dışarıda", 2, 1)
        Har("S1", 1, "TL12-S1-1", 10, 5)
        Har("S1", 2, "TL12-S1-2", 3, 7)
        Har("A1", 1, "TL12-A1-1", 4, 2)
        Har("K1", 1, "TL12-K1-1", 10, 5)
        Har("K2", 1, "TL12-K2-1", 6, 5)
        Sql("INSERT INTO RALROZO..TSEVKEMRHAR (SEVKEMRTAKIPNO, SEVKHARMIKTAR) VALUES ('TL12-S1-1', 4), ('TL12-S1-1', 2)")
        Sql("INSERT INTO RALROZO..TSIPHARTOPLAM (SHTREFNO, SHTEVRAKNO2, SHTKONU, SHTACIKLAMA1) VALUES (@P0, 'TL12-S1-1', 5, 'L12 Marka')", R("S1"))
        Islemler.KulInfo.KULKISITKOD = "TSTL12"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
        Islemler.KulInfo.KULYETKIKOD = _eskiYetki
        Messages.Goster = _eskiGoster
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x Is FrmSiparisList OrElse TypeOf x Is FrmSiparis).ToList
            f.Close()
        Next
    End Sub

    Private Shared Sub Temizle()
        Dim fisler = "SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-L12-%'"
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..TSIPHARTOPLAM WHERE SHTREFNO IN (" & fisler & ")")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-L12-%'")
        Sql("DELETE FROM RALROZO..TSEVKEMRHAR WHERE SEVKEMRTAKIPNO LIKE 'TL12-%'")
        For Each onek In {"FAT", "IRS"}
            Sql("DELETE FROM RALROZO.." & onek & "HAR WHERE " & onek & "HARREFNO IN (SELECT " & onek & "FISREFNO FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-L12-%')")
            Sql("DELETE FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-L12-%'")
        Next
        Sql("DELETE FROM RALROZO..STKHAR WHERE STKHARCARKOD LIKE 'TST-L12-%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-L12-%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTL12'")
        Sql("DELETE FROM OBREDEXMASTER..KULYETKI WHERE YETKIKOD='TST-L12'")
    End Sub

    ''' <summary>An order header under the next free reference (the program numbers after the highest one), named ad.</summary>
    Private Sub Fis(ad As String, carKod As String, unvan As String, gc As Integer, ak As Integer)
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISTIPI, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISEVRAKNO1, SIPFISGENTOPLAM)" &
            " SELECT ISNULL(MAX(SIPFISREFNO),0)+1, @P0, @P1, @P2, @P3, @P4, @P5, @P6, 123.45 FROM RALROZO..SIPFIS",
            Date.Today, If(ak = 1, gc, gc + 2), carKod, unvan, gc, ak, "TL12" & ad)
        Using baglanti As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString),
              komut As New SqlClient.SqlCommand("SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISEVRAKNO1=@E AND SIPFISCARKOD=@C", baglanti)
            komut.Parameters.AddWithValue("@E", "TL12" & ad)
            komut.Parameters.AddWithValue("@C", carKod)
            baglanti.Open()
            R(ad) = CInt(komut.ExecuteScalar)
        End Using
    End Sub

    Private Sub Har(ad As String, sira As Integer, takipNo As String, miktar As Decimal, fiyat As Decimal)
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAKIPNO, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARMIKTAR, SIPHARKALMIKTAR, SIPHARFIYAT, SIPHARTUTAR, SIPHARKDVYUZ)" &
            " VALUES (@P0, @P1, @P2, @P3, @P4, 'ADET', @P5, @P5, @P6, @P7, 20)",
            R(ad), sira, takipNo, "STK-" & takipNo, "Cins " & takipNo, miktar, fiyat, miktar * fiyat)
    End Sub

    ''' <summary>Clicks a frmPanel entry and gives the list it opens.</summary>
    Private Shared Function PaneldenAc(buton As Func(Of frmPanel, Button)) As FrmSiparisList
        Using panel = Ac(New frmPanel)
            buton(panel).PerformClick()
        End Using
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of FrmSiparisList).Last
    End Function

    Private Shared Function RefNolar(l As FrmSiparisList) As List(Of Integer)
        Return Enumerable.Range(0, l.FrmSipListGridView1.RowCount).Select(Function(i) CInt(l.FrmSipListGridView1.GetRowCellValue(i, "SIPFISREFNO"))).ToList
    End Function

    Private Shared Function Satir(l As FrmSiparisList, refNo As Integer) As Integer
        Return RefNolar(l).IndexOf(refNo)
    End Function

    Private Shared Sub CiftTikla(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Lets the form's work (an awaited refresh, a timer) run until kosul holds, for at most saniye seconds.</summary>
    Private Shared Function Bekle(kosul As Func(Of Boolean), Optional saniye As Double = 5) As Boolean
        Dim bitis = Date.Now.AddSeconds(saniye)
        While Date.Now < bitis
            Application.DoEvents()
            If kosul() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return kosul()
    End Function

    <Fact>
    Public Sub DortListeKullanicininSiparisleriniVeOdaktakininKalemleriniGosterir()
        Dim satisAcma = PaneldenAc(Function(p) p.btnSatisAcmaListe)
        Assert.Equal("Satış Açma Sipariş Listesi", satisAcma.Text)
        ' X1's customer is outside the user's restriction.
        Assert.Equal({R("S1")}, RefNolar(satisAcma))
        Assert.Equal(6D, CDec(satisAcma.FrmSipListGridView1.GetRowCellValue(0, "TOPSEVKMIKTAR")))
        Dim kalem = satisAcma.FrmSipKalListGridView2
        Assert.Equal(2, kalem.RowCount)
        Assert.Equal("STK-TL12-S1-1", kalem.GetRowCellValue(0, "SIPHARSTKKOD"))
        Assert.Equal(6D, CDec(kalem.GetRowCellValue(0, "TOPLAMSEVK")))
        Assert.Equal("L12 Marka", kalem.GetRowCellValue(0, "SIPHARMARKA"))
        Assert.Equal(0D, CDec(kalem.GetRowCellValue(1, "TOPLAMSEVK")))
        satisAcma.Close()

        Dim satisKapama = PaneldenAc(Function(p) p.btnSatisKapamaListe)
        Assert.Equal("Satış Kapama Sipariş Listesi", satisKapama.Text)
        Assert.Equal({R("K1"), R("K2")}.OrderBy(Function(x) x), RefNolar(satisKapama).OrderBy(Function(x) x))
        ' Moving to the other order brings its lines.
        satisKapama.FrmSipListGridView1.FocusedRowHandle = Satir(satisKapama, R("K2"))
        Assert.Equal({"STK-TL12-K2-1"}, Enumerable.Range(0, satisKapama.FrmSipKalListGridView2.RowCount).Select(Function(i) CStr(satisKapama.FrmSipKalListGridView2.GetRowCellValue(i, "SIPHARSTKKOD"))))
        satisKapama.Close()

        Dim alisAcma = PaneldenAc(Function(p) p.btnAlisAcmaListe)
        Assert.Equal("Alış Açma Sipariş Listesi", alisAcma.Text)
        Assert.Equal({R("A1")}, RefNolar(alisAcma))
        Assert.Equal("STK-TL12-A1-1", alisAcma.FrmSipKalListGridView2.GetRowCellValue(0, "SIPHARSTKKOD"))
        alisAcma.Close()

        Dim alisKapama = PaneldenAc(Function(p) p.btnAlisKapamaListe)
        Assert.Equal("Alış Kapama Sipariş Listesi", alisKapama.Text)
        Assert.Empty(RefNolar(alisKapama))
        Assert.Equal(0, alisKapama.FrmSipKalListGridView2.RowCount)
        Assert.Empty(Mesajlar)
    End Sub

    <Fact>
    Public Sub CiftTiklamaSiparisiFisteAcar()
        Dim l = PaneldenAc(Function(p) p.btnSatisKapamaListe)
        l.FrmSipListGridView1.FocusedRowHandle = Satir(l, R("K2"))
        CiftTikla(l.GridControl1)
        Dim fis = Application.OpenForms.OfType(Of FrmSiparis).Single
        Assert.Equal(CStr(R("K2")), fis.txtsipfisrefno.Text)
        Assert.Equal("TST-L12-C2", fis.txtcarkod.Text)
        Assert.False(l.IsDisposed)
    End Sub

    <Fact>
    Public Sub F7SecicisiOdaktakiSiparisiFiseVerir()
        Dim fis As FrmSiparis
        Using panel = Ac(New frmPanel)
            panel.btnSatisSiparisi.PerformClick()
        End Using
        fis = Application.OpenForms.OfType(Of FrmSiparis).Single
        Dim secici As FrmSiparisList = Nothing
        AcilincaYap(Of FrmSiparisList)(Sub(l)
                                           secici = l
                                           l.FrmSipListGridView1.FocusedRowHandle = Satir(l, R("S1"))
                                           TusBas(l.GridControl1, Keys.Enter)
                                       End Sub)
        TusBas(fis, Keys.F7)
        Assert.Equal("Satış Açma Sipariş Listesi", secici.Text)
        Assert.Equal(R("S1"), secici.Result.Single.RefNo)
        Assert.Equal(CStr(R("S1")), fis.txtsipfisrefno.Text)
        Assert.Equal("TST-L12-C1", fis.txtcarkod.Text)
        ' Picked, not opened: no second slip.
        Assert.Single(Application.OpenForms.OfType(Of FrmSiparis))
    End Sub

    <Fact>
    Public Sub SecicideEscSiparisVermedenKapanir()
        Dim fis = Ac(New FrmSiparis)
        fis.Eski(R("K1"))
        Dim secici As FrmSiparisList = Nothing
        AcilincaYap(Of FrmSiparisList)(Sub(l)
                                           secici = l
                                           TusBas(l.GridControl1, Keys.Escape)
                                       End Sub)
        TusBas(fis, Keys.F7)
        Assert.True(secici.IsDisposed)
        Assert.Empty(secici.Result)
        Assert.Equal(CStr(R("K1")), fis.txtsipfisrefno.Text)
    End Sub

    <Fact>
    Public Sub F5YenilerOdaktakiSiparisteKalirKalemleriYeniler()
        Dim l = PaneldenAc(Function(p) p.btnSatisKapamaListe)
        Dim v = l.FrmSipListGridView1
        v.FocusedRowHandle = Satir(l, R("K1"))
        ' A newer order of the user comes first after the refresh, so the focused order moves down a row.
        Fis("K3", "TST-L12-C2", "L12 İkinci", 2, 2)
        Sql("UPDATE RALROZO..SIPFIS SET SIPFISCARUNVAN='L12 Yenilendi' WHERE SIPFISREFNO=@P0", R("K1"))
        Sql("UPDATE RALROZO..SIPHAR SET SIPHARMIKTAR=12 WHERE SIPHARREFNO=@P0", R("K1"))
        TusBas(l, Keys.F5)
        Assert.True(Bekle(Function() RefNolar(l).Contains(R("K3"))))
        Assert.Equal(R("K1"), CInt(v.GetFocusedRowCellValue("SIPFISREFNO")))
        Assert.Equal("L12 Yenilendi", v.GetFocusedRowCellValue("SIPFISCARUNVAN"))
        Assert.Equal(12D, CDec(l.FrmSipKalListGridView2.GetRowCellValue(0, "SIPHARMIKTAR")))
    End Sub

    <Fact>
    Public Sub OtomatikYenilemeAcikkenHerSureYeniler()
        ' The user's refresh settings of the sales closing list: off, every second.
        Dim ayar = Path.Combine(Islemler.LayoutPath, Islemler.KulKod, "FrmSiparisList." & CInt(FrmSiparisList.GC.Satis) & ".2." & CInt(FrmSiparisList.TeslimTipi.Tumu) & ".yenile")
        Directory.CreateDirectory(Path.GetDirectoryName(ayar))
        File.WriteAllText(ayar, "0;1")
        Try
            Dim l = PaneldenAc(Function(p) p.btnSatisKapamaListe)
            Dim v = l.FrmSipListGridView1
            v.FocusedRowHandle = Satir(l, R("K2"))
            Dim otomatik = l.BarManager1.Items.OfType(Of DevExpress.XtraBars.BarCheckItem).Single
            Sql("INSERT INTO RALROZO..TSEVKEMRHAR (SEVKEMRTAKIPNO, SEVKHARMIKTAR) VALUES ('TL12-K2-1', 5)")
            ' Off: nothing changes.
            Assert.False(Bekle(Function() CDec(v.GetFocusedRowCellValue("TOPSEVKMIKTAR")) = 5D, 1.5))
            otomatik.PerformClick()
            Assert.Equal("1;1", File.ReadAllText(ayar))
            Assert.True(Bekle(Function() CDec(v.GetFocusedRowCellValue("TOPSEVKMIKTAR")) = 5D, 3))
            Assert.Equal(R("K2"), CInt(v.GetFocusedRowCellValue("SIPFISREFNO")))
            Assert.True(Bekle(Function() CDec(l.FrmSipKalListGridView2.GetRowCellValue(0, "TOPLAMSEVK")) = 5D, 1))
            otomatik.PerformClick()
            Assert.Equal("0;1", File.ReadAllText(ayar))
        Finally
            File.Delete(ayar)
        End Try
    End Sub

    <Fact>
    Public Sub YazdirPdfYazarVeYazdirildiIsaretler()
        Dim yazici = Path.Combine(Path.GetTempPath(), "TST-L12-yazici")
        If Directory.Exists(yazici) Then Directory.Delete(yazici, True)
        Dim eski = Environment.GetEnvironmentVariable("RALROZO_PRINTER")
        Environment.SetEnvironmentVariable("RALROZO_PRINTER", yazici)
        Try
            Dim l = PaneldenAc(Function(p) p.btnSatisAcmaListe)
            Dim pdf As String = Nothing
            AcilincaYap(Of ObredexForms.FrmListDizaynTip)(Sub(d)
                                                              d.Sec(ObredexForms.FrmListDizaynTip.Islem.Yazdir)
                                                              pdf = d.PdfDosyasi
                                                          End Sub)
            l.btnYazdir.PerformClick()
            Assert.True(File.Exists(pdf))
            Assert.Equal(yazici, Path.GetDirectoryName(pdf))
            Assert.Contains("Yazdırıldı Olarak İşaretlensin Mi ...", Mesajlar)
            Sql("SELECT 1")
            Assert.True(CBool(l.FrmSipListGridView1.GetRowCellValue(Satir(l, R("S1")), "SIPFISBASFLAG2")))
        Finally
            Environment.SetEnvironmentVariable("RALROZO_PRINTER", eski)
        End Try
    End Sub

    <Fact>
    Public Sub YazdirilmisSiparisiYazdirmadanOnceSorarVazgecilince Basmaz()
    End Sub
End Class
