Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports ObredexCommon

Public Class FrmSiparisAcmaAylikOzetTests
    Implements IDisposable
    ''' <summary>
    ''' Saved by the field initializer before the constructor sets KULKISITKOD to TSTAO. Dispose
    ''' puts it back so that later tests see the old restriction.
    ''' </summary>
    Private ReadOnly _eskiKisit As String = Islemler.KulInfo.KULKISITKOD

    ''' <summary>
    ''' Open sales-order lines of two customers in the user's restriction (TSTAO) in EURO/EUR, TL/''
    ''' and USD over March and April 2026, one delivered line, and one line of a customer outside it.
    ''' </summary>
    Public Sub New()
        Hazirla()
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARCARKOD LIKE 'TST-AO%'")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-AO%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-AO%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTAO'")
        ' Only customers of group TSTAO pass the restriction, so TST-AO3, in TSTAOX, is dropped
        ' from every tab.
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTAO', @P0, 1, 1, 'CARGRUPKOD=''TSTAO''')", CInt(Obredex.Enums.Moduller.SIPARIS))
        Fis(9005001, "TST-AO1", "AO Birinci", "TSTAO", 0)
        Fis(9005002, "TST-AO2", "AO İkinci", "TSTAO", 30)
        Fis(9005003, "TST-AO3", "AO Dışarıda", "TSTAOX", 0)
        ' 4 × 3500 / 35 = 400 in March; 2 × 1000 / 40 = 50 in April.
        Kalem(9005001, 1, "TST-AO1", "EURO", 35, 3500, 4, #3/10/2026#, #5/10/2026#)
        Kalem(9005001, 2, "TST-AO1", "EURO", 40, 1000, 2, #4/15/2026#, #6/15/2026#)
        ' TL lines carry rate 0 and are not divided: 25 × 10 = 250 in March.
        Kalem(9005001, 3, "TST-AO1", "TL", 0, 25, 10, #3/20/2026#, #5/20/2026#)
        ' No due date (1900): the line's date, April, counts.
        Kalem(9005001, 4, "TST-AO1", "USD", 30, 300, 3, #1/1/1900#, #1/1/1900#, tarih:=#4/2/2026#)
        ' EUR is summed on the Euro tab alongside EURO but keeps its own row: 1 × 700 / 35 = 20 in
        ' March.
        Kalem(9005002, 1, "TST-AO2", "EUR", 35, 700, 1, #3/5/2026#, #5/5/2026#)
        ' An empty currency code lands on the TL tab: 20 × 5 = 100 in April.
        Kalem(9005002, 2, "TST-AO2", "", 0, 20, 5, #4/1/2026#, #6/1/2026#)
        ' No line rate: the header's 30 divides.
        Kalem(9005002, 3, "TST-AO2", "USD", 0, 150, 2, #3/12/2026#, #5/12/2026#)
        ' Delivered (TESFLAG 1), so its 9 × 3500 / 35 = 900 is never counted.
        Kalem(9005002, 4, "TST-AO2", "EURO", 35, 3500, 9, #3/7/2026#, #5/7/2026#, teslim:=1)
        Kalem(9005003, 1, "TST-AO3", "EURO", 35, 3500, 1, #3/10/2026#, #5/10/2026#)
        Islemler.KulInfo.KULKISITKOD = "TSTAO"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
    End Sub

    ''' <summary>
    ''' Creates the customer card and a sales-order header with GCFLAG 2 and AKFLAG 1, carrying the
    ''' header's exchange rate.
    ''' </summary>
    Private Shared Sub Fis(refNo As Integer, carKod As String, unvan As String, grup As String, dovKur As Decimal)
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES (@P0, @P1, @P2)", carKod, unvan, grup)
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISDOVKUR) VALUES (@P0, 2, 1, @P1, @P2, @P3)", refNo, carKod, unvan, dovKur)
    End Sub

    Private Shared Sub Kalem(refNo As Integer, siraNo As Integer, carKod As String, dovKod As String, dovKur As Decimal, netFiyat As Decimal, kalan As Decimal,
                             vade As Date, termin As Date, Optional teslim As Integer = 0, Optional tarih As Date = #1/5/2026#)
        ' Every line is a sales line with GCFLAG 2 and AKFLAG 1. Unless the optional arguments are
        ' given, the line date is 1/5/2026 and the delivery flag is 0.
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAR, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARCARKOD, SIPHARDOVKOD, SIPHARDOVKUR, SIPHARNETFIYAT, SIPHARKALMIKTAR, SIPHARTESFLAG, SIPHARVADETAR, SIPHARTERMINTAR) " &
            "VALUES (@P0, @P1, @P2, 2, 1, @P3, @P4, @P5, @P6, @P7, @P8, @P9, @P10)", refNo, siraNo, tarih, carKod, dovKod, dovKur, netFiyat, kalan, teslim, vade, termin)
    End Sub

    ''' <summary>The pivot grid on a tab (0 Euro, 1 TL, 2 USD), as the user sees it.</summary>
    Private Shared Function Pivot(frm As FrmSiparisAcmaAylikOzet, sekme As Integer) As PivotGridControl
        ' Each tab must hold exactly one pivot grid, or Single throws.
        Return frm.XtraTabControl1.TabPages(sekme).Controls.OfType(Of PivotGridControl).Single
    End Function

    ''' <summary>A sum the pivot shows; Nothing where no line falls.</summary>
    Private Shared Function Hucre(pivot As PivotGridControl, kolon As Object(), satir As Object()) As Decimal?
        ' Column values are year then month; row values are title, code and, on the Euro and USD
        ' tabs, currency. Passing Nothing for both gives the grand total, as the 470 check shows.
        Dim v = pivot.GetCellValue(kolon, satir)
        If v Is Nothing Then Return Nothing
        Return CDec(v)
    End Function

    Private Shared Function Bul(Of T As Control)(c As Control) As IEnumerable(Of T)
        ' Searches depth-first. A control of type T is returned without looking inside it.
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) If(TypeOf k Is T, {DirectCast(k, T)}, Bul(Of T)(k)))
    End Function

    <Fact>
    Public Sub AcilincaSekmelerKalanTutarlariCariVeAyaGoreToplar()
        Using frm = Ac(New FrmSiparisAcmaAylikOzet)
            Dim euro = Pivot(frm, 0), tl = Pivot(frm, 1), usd = Pivot(frm, 2)
            Assert.Equal(400D, Hucre(euro, {2026, 3}, {"AO Birinci", "TST-AO1", "EURO"}).Value)
            Assert.Equal(50D, Hucre(euro, {2026, 4}, {"AO Birinci", "TST-AO1", "EURO"}).Value)
            Assert.Equal(20D, Hucre(euro, {2026, 3}, {"AO İkinci", "TST-AO2", "EUR"}).Value)
            ' The delivered line and the restricted customer's line are left out.
            Assert.Equal(470D, Hucre(euro, Nothing, Nothing).Value)
            Assert.Equal(250D, Hucre(tl, {2026, 3}, {"AO Birinci", "TST-AO1"}).Value)
            Assert.Equal(100D, Hucre(tl, {2026, 4}, {"AO İkinci", "TST-AO2"}).Value)
            ' 350 = 250 + 100, and on the USD tab 40 = 30 + 10.
            Assert.Equal(350D, Hucre(tl, Nothing, Nothing).Value)
            Assert.Equal(30D, Hucre(usd, {2026, 4}, {"AO Birinci", "TST-AO1", "USD"}).Value)
            Assert.Equal(10D, Hucre(usd, {2026, 3}, {"AO İkinci", "TST-AO2", "USD"}).Value)
            Assert.Equal(40D, Hucre(usd, Nothing, Nothing).Value)
        End Using
    End Sub

    <Fact>
    Public Sub F5YeniSatirlariGetirir()
        Using frm = Ac(New FrmSiparisAcmaAylikOzet)
            ' The line is inserted after the form has loaded, so its cell stays empty until F5
            ' reloads. Then 350 × 1 / 35 = 10, and the total becomes 470 + 10 = 480.
            Kalem(9005002, 5, "TST-AO2", "EURO", 35, 350, 1, #4/20/2026#, #6/20/2026#)
            Assert.Null(Hucre(Pivot(frm, 0), {2026, 4}, {"AO İkinci", "TST-AO2", "EURO"}))
            TusBas(frm, Keys.F5)
            Assert.Equal(10D, Hucre(Pivot(frm, 0), {2026, 4}, {"AO İkinci", "TST-AO2", "EURO"}).Value)
            Assert.Equal(480D, Hucre(Pivot(frm, 0), Nothing, Nothing).Value)
        End Using
    End Sub

    <Fact>
    Public Sub RaporTipiKolonlariTerminVePlanTarihineGoreDegistirir()
        Using frm = Ac(New FrmSiparisAcmaAylikOzet)
            Dim euro = Pivot(frm, 0)
            ' The report-type box is the form's only ComboBoxEdit.
            Dim tip = Bul(Of ComboBoxEdit)(frm).Single
            tip.SelectedItem = "Termin Tarihi"
            Assert.Equal(400D, Hucre(euro, {2026, 5}, {"AO Birinci", "TST-AO1", "EURO"}).Value)
            Assert.Equal(50D, Hucre(euro, {2026, 6}, {"AO Birinci", "TST-AO1", "EURO"}).Value)
            Assert.Null(Hucre(euro, {2026, 3}, Nothing))
            tip.SelectedItem = "Plan Tarihi"
            Assert.Equal(400D, Hucre(euro, {2026, 3}, {"AO Birinci", "TST-AO1", "EURO"}).Value)
            Assert.Null(Hucre(euro, {2026, 5}, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub DisaVer2GosterilenSekmeyiYazar()
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-AO-usd.html")
        ' Deleted first so that only this export can make the file exist.
        File.Delete(dosya)
        Using frm = Ac(New FrmSiparisAcmaAylikOzet)
            ' XtraTabPage3 is the USD tab, so the export must hold USD rows only. The EUR check
            ' below also rules out EURO.
            frm.XtraTabControl1.SelectedTabPage = frm.XtraTabPage3
            ' Mono's save dialog: the file name typed, then "Save".
            Dim kaydet As EventHandler = Nothing
            ' Runs on each idle pass until a visible form with a Save button appears. It then
            ' unhooks itself, so it acts only once.
            kaydet = Sub()
                         Dim dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Save"))
                         If dlg Is Nothing Then Return
                         RemoveHandler Application.Idle, kaydet
                         ' The editable drop-down combo is the file-name box.
                         dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = dosya
                         dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                     End Sub
            AddHandler Application.Idle, kaydet
            ' BarButtonItem3 opens the save dialog, and the idle handler answers it.
            frm.BarButtonItem3.PerformClick()
        End Using
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("TST-AO1", metin)
        Assert.Contains("USD", metin)
        Assert.DoesNotContain("EUR", metin)
    End Sub

    <Fact>
    Public Sub KapatFormuKapatir()
        Dim frm = Ac(New FrmSiparisAcmaAylikOzet)
        ' BarButtonItem2 must close and dispose the form, which is why no Using is needed here.
        frm.BarButtonItem2.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
