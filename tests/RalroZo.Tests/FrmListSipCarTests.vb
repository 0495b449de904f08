Imports System.IO
Imports ObredexCommon
Imports ObredexCommon.Obredex.Enums

Public Class FrmListSipCarTests
    Implements IDisposable
    ''' <summary>
    ''' The field initializer runs before the constructor body switches the user's restriction to
    ''' TSTSC, so this holds the previous value for Dispose to restore.
    ''' </summary>
    Private ReadOnly _eskiKisit As String = Islemler.KulInfo.KULKISITKOD

    ''' <summary>
    ''' Orders of customers in the user's restriction (TSTSC): TST-SC1 has pending definite sales
    ''' orders, TST-SC2 a pending purchase order and sales orders that are closing or not definite,
    ''' TST-SC4 only a delivered one; TST-SC3, outside the restriction, a pending sales order.
    ''' </summary>
    Public Sub New()
        Hazirla()
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-SC%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-SC%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTSC'")
        ' The order-module restriction limits customers to group TSTSC. That is why TST-SC3, in
        ' group TSTSCX, never appears.
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTSC', @P0, 1, 1, 'CARGRUPKOD=''TSTSC''')", CInt(Moduller.SIPARIS))
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-SC1', 'SC Birinci', 'TSTSC'), ('TST-SC2', 'SC İkinci', 'TSTSC'), ('TST-SC3', 'SC Dışarıda', 'TSTSCX'), ('TST-SC4', 'SC Teslim', 'TSTSC')")
        ' The flags are GCFLAG, AKFLAG, TESLIMFLAG and KESINFLAG. The sales list keeps only 2, 1,
        ' 0, 1, so 9006004 (AKFLAG 2), 9006005 (KESINFLAG 0) and 9006007 (TESLIMFLAG 1) drop out,
        ' and 9006003, with GCFLAG 1, is the purchase order.
        Fis(9006001, "TST-SC1", "SC Birinci", 2, 1, 0, 1)
        Fis(9006002, "TST-SC1", "SC Birinci", 2, 1, 0, 1)
        Fis(9006003, "TST-SC2", "SC İkinci", 1, 1, 0, 1)
        Fis(9006004, "TST-SC2", "SC İkinci", 2, 2, 0, 1)
        Fis(9006005, "TST-SC2", "SC İkinci", 2, 1, 0, 0)
        Fis(9006006, "TST-SC3", "SC Dışarıda", 2, 1, 0, 1)
        Fis(9006007, "TST-SC4", "SC Teslim", 2, 1, 1, 1)
        Islemler.KulInfo.KULKISITKOD = "TSTSC"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.KulInfo.KULKISITKOD = _eskiKisit
    End Sub

    Private Shared Sub Fis(refNo As Integer, carKod As String, unvan As String, gc As Integer, ak As Integer, teslim As Integer, kesin As Integer)
        ' The values bind to @P0 through @P6 in the order of the column list.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISTESLIMFLAG, SIPFISKESINFLAG) VALUES (@P0, @P1, @P2, @P3, @P4, @P5, @P6)",
            refNo, carKod, unvan, gc, ak, teslim, kesin)
    End Sub

    ''' <summary>Clicks a frmPanel entry and, in the list it opens, reads title and codes, then does islem.</summary>
    Private Shared Function PaneldenAc(buton As Func(Of frmPanel, Button), islem As Action(Of FrmListSipCar), ByRef baslik As String, ByRef kodlar As List(Of String)) As FrmListSipCar
        ' VB lambdas cannot use ByRef parameters. The callback therefore fills these locals, and
        ' they are copied to baslik and kodlar once the click returns.
        Dim acilan As FrmListSipCar = Nothing, b As String = Nothing, k As List(Of String) = Nothing
        Using panel = Ac(New frmPanel)
            AcilincaYap(Of FrmListSipCar)(Sub(frm)
                                              acilan = frm
                                              ' Title and codes are read before islem runs,
                                              ' because islem may close or dispose the form.
                                              b = frm.Text
                                              k = CariKodlari(frm)
                                              islem(frm)
                                          End Sub)
            ' The handler is registered before the click that opens the list. The panel is
            ' disposed when Using ends, but the list's reference is still returned so its result
            ' can be checked.
            buton(panel).PerformClick()
        End Using
        baslik = b
        kodlar = k
        Return acilan
    End Function

    Private Shared Function CariKodlari(frm As FrmListSipCar) As List(Of String)
        Return Enumerable.Range(0, frm.GridViewTedSipList.RowCount).Select(Function(i) CStr(frm.GridViewTedSipList.GetRowCellValue(i, "SIPFISCARKOD"))).ToList
    End Function

    <Fact>
    Public Sub SatisListesiBekleyenKesinSiparisliCarileriGosterirEnterKoduVerir()
        Dim baslik As String = Nothing, kodlar As List(Of String) = Nothing
        ' Enter on the grid accepts the focused row. This gives DialogResult OK and puts that
        ' row's code in IResult.
        Dim frm = PaneldenAc(Function(p) p.btnSipCarSatis, Sub(f) TusBas(f.GridControl1, Keys.Enter), baslik, kodlar)
        Assert.Equal("Bekleyen Satış Siparişleri - Tedarikçi Listesi", baslik)
        ' Two orders, one row; closing, not definite, delivered and restricted ones are left out.
        Assert.Equal({"TST-SC1"}, kodlar)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal({"TST-SC1"}, frm.IResult)
    End Sub

    <Fact>
    Public Sub AlisListesiCiftTiklananKoduVerir()
        Dim baslik As String = Nothing, kodlar As List(Of String) = Nothing
        Dim frm = PaneldenAc(Function(p) p.btnSipCarAlis,
                             Sub(f)
                                 ' Focus is set by the code's index, so the double click picks
                                 ' TST-SC2 wherever its row falls.
                                 f.GridViewTedSipList.FocusedRowHandle = CariKodlari(f).IndexOf("TST-SC2")
                                 CiftTikla(f.GridControl1)
                             End Sub, baslik, kodlar)
        Assert.Equal("Bekleyen Alış Siparişleri - Tedarikçi Listesi", baslik)
        Assert.Equal({"TST-SC2"}, kodlar)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal({"TST-SC2"}, frm.IResult)
    End Sub

    <Fact>
    Public Sub EscKodVermedenKapatir()
        Dim baslik As String = Nothing, kodlar As List(Of String) = Nothing
        Dim frm = PaneldenAc(Function(p) p.btnSipCarSatis, Sub(f) TusBas(f.GridControl1, Keys.Escape), baslik, kodlar)
        ' Esc must dispose the list without an OK result and leave IResult empty.
        Assert.True(frm.IsDisposed)
        Assert.NotEqual(DialogResult.OK, frm.DialogResult)
        Assert.Empty(frm.IResult)
    End Sub

    <Fact>
    Public Sub DisaVerListeyiYazar()
        Dim dosya = Path.Combine(Path.GetTempPath(), "TST-SC-liste.csv")
        File.Delete(dosya)
        Dim baslik As String = Nothing, kodlar As List(Of String) = Nothing
        PaneldenAc(Function(p) p.btnSipCarSatis,
                   Sub(f)
                       AcilincaYap(CsvOlarak(dosya))
                       ' The first custom header button of GroupControl1 starts the export. Close
                       ' then ends the list so that PaneldenAc can return.
                       f.GroupControl1.PerformClick(f.GroupControl1.CustomHeaderButtons(0))
                       f.Close()
                   End Sub, baslik, kodlar)
        Dim metin = File.ReadAllText(dosya)
        Assert.Contains("TST-SC1", metin)
        Assert.Contains("SC Birinci", metin)
        ' The restricted customer must be missing from the export as well as from the grid.
        Assert.DoesNotContain("TST-SC3", metin)
    End Sub

    <Fact>
    Public Sub SorguHatasiMesajlaBildirilir()
        ' The restriction condition is replaced so that the list query fails. The form must then
        ' show one message and load no rows.
        Sql("UPDATE OBREDEXMASTER..KULKISIT SET KISITSART='CARYOKKOLON=1' WHERE KISITKOD='TSTSC'")
        Dim baslik As String = Nothing, kodlar As List(Of String) = Nothing
        PaneldenAc(Function(p) p.btnSipCarSatis, Sub(f) f.Close(), baslik, kodlar)
        Assert.Empty(kodlar)
        Assert.Single(Mesajlar)
    End Sub
End Class
