Imports System.Data.SqlClient
Imports System.IO
Imports ObredexCommon

Public Class AnketTests
    Public Sub New()
        ' Hazirla runs first. Survey rows are deleted before the customer rows they name, and then
        ' the two test customers are inserted, so each test starts with TST-AN1 and TST-AN2 and no
        ' surveys for them.
        Hazirla()
        Sql("DELETE FROM RALROZOBULUT..SIPMEMANKET WHERE SIPMEMANKETCARKOD LIKE 'TST-AN%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-AN%'")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN) VALUES ('TST-AN1', 'Anadolu Makine'), ('TST-AN2', 'Ege Zeminsan')")
    End Sub

    ''' <summary>The survey list, opened as frmPanel opens it, showing only this test's customers.</summary>
    Private Shared Function Liste() As FrmAnketListesi
        ' The search text TST-AN matches both test customers' codes, which keeps rows from other
        ' data out of the assertions.
        Dim frm = Ac(New FrmAnketListesi)
        frm.txtAra.Text = "TST-AN"
        Return frm
    End Function

    Private Shared Function Kodlar(frm As FrmAnketListesi) As List(Of String)
        ' Reads the customer code of each visible row from top to bottom, so the assertions check
        ' both the filter and the newest-first order.
        Return Enumerable.Range(0, frm.GridViewList.RowCount).Select(Function(i) CStr(frm.GridViewList.GetRowCellValue(i, "SIPMEMANKETCARKOD"))).ToList
    End Function

    Private Shared Function Kategori(carKod As String) As String
        ' Opens its own connection from the application's connection string. ExecuteScalar reads
        ' the first row only, so callers pass codes that have a single survey.
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString),
              komut As New SqlCommand("SELECT SIPMEMANKETKATEGORI FROM RALROZOBULUT..SIPMEMANKET WHERE SIPMEMANKETCARKOD=@K", baglanti)
            komut.Parameters.AddWithValue("@K", carKod)
            baglanti.Open()
            Return CStr(komut.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub LinkOlusturulurListedeGorunurVePanoyaKopyalanir()
        Using frm = Liste()
            ' Typed code, English, service unit.
            AcilincaYap(Of FrmAnketLinkOlustur)(Sub(dlg)
                                                    dlg.txtCariKod.Text = "TST-AN1"
                                                    dlg.cmbDil.SelectedIndex = 1
                                                    dlg.cmbBirim.SelectedIndex = 1
                                                    dlg.btnOlustur.PerformClick()
                                                End Sub)
            frm.btnSiparistenLink.PerformClick()
            Dim url = CStr(frm.GridViewList.GetRowCellValue(0, "SIPMEMANKETURL"))
            ' The path segment must be 36 characters of hex digits and dashes, in GUID form.
            Assert.Matches("^http://localhost:5080/anket/[0-9a-f-]{36}\?culture=en$", url)
            Assert.Equal(url, Clipboard.GetText())
            Assert.Equal("servis", Kategori("TST-AN1"))
            ' Picked from the customer list, Turkish, sales unit: the newest comes first.
            AcilincaYap(Of FrmAnketLinkOlustur)(Sub(dlg)
                                                    ' The customer list opened by btnCariSec is handled
                                                    ' inside the dialog's own handler. The lowercase
                                                    ' search text still finds TST-AN2, and Sec hands its
                                                    ' title back to the dialog.
                                                    AcilincaYap(Of ObredexCariForms.FrmListCarKart)(Sub(cari)
                                                                                                        cari.txtAra.Text = "tst-an2"
                                                                                                        cari.Sec()
                                                                                                    End Sub)
                                                    dlg.btnCariSec.PerformClick()
                                                    Assert.Equal("Ege Zeminsan", dlg.txtCariUnvan.Text)
                                                    dlg.btnOlustur.PerformClick()
                                                End Sub)
            frm.btnSiparistenLink.PerformClick()
            Assert.Equal({"TST-AN2", "TST-AN1"}, Kodlar(frm))
            Assert.EndsWith("?culture=tr", CStr(frm.GridViewList.GetRowCellValue(0, "SIPMEMANKETURL")))
            Assert.Equal("satis", Kategori("TST-AN2"))
            Assert.Empty(Mesajlar)
        End Using
    End Sub

    <Fact>
    Public Sub BilinmeyenVeBosCariReddedilir()
        Using frm = Liste()
            AcilincaYap(Of FrmAnketLinkOlustur)(Sub(dlg)
                                                    ' The first click has an empty code and gives the
                                                    ' first message; the second has a code with no
                                                    ' customer card and gives the second. Neither click
                                                    ' closes the dialog, so Close ends it.
                                                    dlg.btnOlustur.PerformClick()
                                                    dlg.txtCariKod.Text = "TST-ANYOK"
                                                    dlg.btnOlustur.PerformClick()
                                                    dlg.Close()
                                                End Sub)
            frm.btnSiparistenLink.PerformClick()
            Assert.Equal({"Cari seçiniz.", "Cari bulunamadı."}, Mesajlar)
            ' Neither failed attempt writes a survey row.
            Assert.Empty(Kodlar(frm))
        End Using
        ' xUnit's Throws needs the exact type, so the helper must raise a plain Exception for a
        ' code with no customer card.
        Assert.Throws(Of Exception)(Function() AnketBulutHelper.EnsureSurveyForCustomer("TST-ANYOK"))
    End Sub

    <Fact>
    Public Sub BilinmeyenCaridenCikilincaBirKezUyarilir()
        Using dlg = Ac(New FrmAnketLinkOlustur)
            ' Activation and DoEvents let the focus changes be processed. Moving from txtCariKod
            ' to cmbDil then runs the check on the typed code once.
            dlg.Activate()
            dlg.txtCariKod.Focus()
            Application.DoEvents()
            dlg.txtCariKod.Text = "TST-ANYOK"
            dlg.cmbDil.Focus()
            Application.DoEvents()
            Assert.Equal({"Cari bulunamadı."}, Mesajlar)
        End Using
    End Sub

    <Fact>
    Public Sub ListeAranirSuzulurYenilenirKopyalanirVeDisaVerilir()
        ' TST-AN2 is created second, so it heads the list; setting its TAMAM flag makes it the
        ' only answered survey.
        AnketBulutHelper.EnsureSurveyForCustomer("TST-AN1")
        AnketBulutHelper.EnsureSurveyForCustomer("TST-AN2", "en", "servis")
        Sql("UPDATE RALROZOBULUT..SIPMEMANKET SET SIPMEMANKETTAMAM=1 WHERE SIPMEMANKETCARKOD='TST-AN2'")
        Using frm = Liste()
            Assert.Equal({"TST-AN2", "TST-AN1"}, Kodlar(frm))
            ' Part of a title.
            frm.txtAra.Text = "zeminsan"
            Assert.Equal({"TST-AN2"}, Kodlar(frm))
            frm.txtAra.Text = "TST-AN"
            ' Awaiting answer, then answered.
            frm.cmbDurum.SelectedIndex = 1
            Assert.Equal({"TST-AN1"}, Kodlar(frm))
            frm.cmbDurum.SelectedIndex = 2
            Assert.Equal({"TST-AN2"}, Kodlar(frm))
            frm.cmbDurum.SelectedIndex = 0
            ' F5 shows a survey made elsewhere.
            AnketBulutHelper.EnsureSurveyForCustomer("TST-AN1")
            TusBas(frm, Keys.F5)
            ' The survey made just before F5 is the newest, so the second TST-AN1 comes first and
            ' the older one moves to the end.
            Assert.Equal({"TST-AN1", "TST-AN2", "TST-AN1"}, Kodlar(frm))
            ' The focused survey's link to the clipboard.
            frm.GridViewList.FocusedRowHandle = 1
            frm.btnLinkKopyala.PerformClick()
            Assert.Equal(CStr(frm.GridViewList.GetRowCellValue(1, "SIPMEMANKETURL")), Clipboard.GetText())
            Assert.Equal({"Anket linki panoya kopyalandı."}, Mesajlar)
            ' Export to a file of the chosen format.
            Dim dosya = Path.Combine(Path.GetTempPath(), "anketler-test.csv")
            ' The old file is removed so that a leftover export cannot satisfy the checks.
            ' CsvOlarak's handler is set before the click that opens the save dialog.
            File.Delete(dosya)
            AcilincaYap(CsvOlarak(dosya))
            frm.btnDisaVer.PerformClick()
            Dim metin = File.ReadAllText(dosya)
            Assert.Contains("Anadolu Makine", metin)
            Assert.Contains("Ege Zeminsan", metin)
            ' Esc closes.
            TusBas(frm, Keys.Escape)
            ' A form that is either disposed or hidden counts as closed.
            Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BulutAyariEksikseListeHataVerir()
        Dim dosya = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ObredexLisans.Araclar.Islemler.TicariConfigDosyasi)
        Dim asil = File.ReadAllText(dosya)
        Try
            ' Drops every line that starts with BulutDataSource from the config file beside the
            ' test binaries. Finally writes the saved text back whether or not the assertion
            ' passes.
            File.WriteAllLines(dosya, asil.Split({vbLf}, StringSplitOptions.None).Where(Function(s) Not s.StartsWith("BulutDataSource")))
            Dim ex = Assert.Throws(Of InvalidOperationException)(Function() AnketBulutHelper.ListSurveys("", Nothing))
            ' An empty search and Nothing are enough: the missing setting must surface as an
            ' InvalidOperationException with this message.
            Assert.StartsWith("BulutDataSource bos", ex.Message)
        Finally
            File.WriteAllText(dosya, asil)
        End Try
    End Sub
End Class
