Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports ObredexCommon

''' <summary>
''' The bulk mail form: one mail per selected row with the design's PDF, the codes filled
''' and the activity written; mail templates; the refused send. Customer TST-TM-C1 and its order.
''' </summary>
Public Class TopluMailTests
    Implements IDisposable
    Private Shared _refNo As Integer

    Public Sub New()
        Hazirla()
        ' The design folder beside the program (RalroZo.exe), not beside the test runner, holds the shipped mail templates.
        Islemler.Path.DizaynPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dizayn")
        Dim eskiler = "SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-TM-%'"
        Sql("DELETE FROM RALROZO..TEKAKTILG WHERE TEKAKTILGREFNO IN (" & eskiler & ")")
        Sql("DELETE FROM RALROZO..TEKAKT WHERE TEKAKTREFNO IN (" & eskiler & ")")
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARREFNO IN (" & eskiler & ")")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-TM-%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-TM-%'")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CAREPOSTA) VALUES ('TST-TM-C1', 'TM Birinci Ltd', 'l15-birinci@ralrozo.test')")
        ' Numbered after the highest order, as the program numbers them.
        _refNo = CInt(Deger("SELECT ISNULL(MAX(SIPFISREFNO), 0) + 1 FROM RALROZO..SIPFIS"))
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISEVRAKNO1, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISKESINFLAG, SIPFISGENTOPLAM)" &
            " VALUES (@P0, '20250311', 2, 1, 'TST-TM-S1', 'TST-TM-C1', 'TM Birinci Ltd', 1, 260)", _refNo)
        Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARCARKOD, SIPHARKODTIP, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARMIKTAR, SIPHARFIYAT, SIPHARTUTAR)" &
            " VALUES (@P0, 1, 'TST-TM-C1', 1, 'TST-TM-K1', 'Conta', 'ADET', 20, 8, 160), (@P0, 2, 'TST-TM-C1', 1, 'TST-TM-K2', 'Rondela', 'ADET', 50, 2, 100)", _refNo)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Islemler.Path.DizaynPath = Nothing
        AcilincaBitir()
    End Sub

    ''' <summary>The customer's order as frmPanel's "Toplu Mail" hands it in, with the codes of the message.</summary>
    Private Shared Function Liste() As List(Of FrmTopluMail.TopluMailModel)
        Return New List(Of FrmTopluMail.TopluMailModel) From {New FrmTopluMail.TopluMailModel With {
            .MusteriKodu = "TST-TM-C1", .MusteriUnvani = "TM Birinci Ltd", .Adres = "l15-birinci@ralrozo.test", .TekRefNo = _refNo,
            .KOD1 = "TST-TM-S1", .KOD2 = "TM Birinci Ltd", .KOD3 = "ADMIN", .KOD4 = "Mart teslimatı"}}
    End Function

    ''' <summary>The form in the mode the order slip opens it for the sample-approval notice (templates, no PDF).</summary>
    Private Shared Function KullaniciModu() As FrmTopluMail
        Return Ac(New FrmTopluMail(Liste, Obredex.Enums.Design.Moduller.SiparisGiris, Obredex.Enums.Moduller.Siparis, False, False, "Bilgi", "", False, True,
                                   "TST-TM-S1", "TM Birinci Ltd", "ADMIN", "Mart teslimatı"))
    End Function

    ''' <summary>Selects only the customer's row, the order design and gives the subject.</summary>
    Private Shared Sub Doldur(frm As FrmTopluMail, konu As String)
        frm.GridView1.ClearSelection()
        frm.GridView1.SelectRow(0)
        frm.txtDizaynName.EditValue = CInt(Deger("SELECT DESID FROM RALROZO..OBREDEX_DESIGN WHERE DESMODUL=@P0 AND DESNAME='Sipariş Formu'", CInt(Obredex.Enums.Design.Moduller.SiparisMail)))
        frm.txtKonu.Text = konu
        frm.txtMesaj.HtmlText = "<p>Sayın KOD2, KOD1 numaralı siparişinizin formu ektedir. {KOD4} [KOD3]</p>"
    End Sub

    Private Shared Function Mesaj(frm As FrmTopluMail) As String
        Return DirectCast(frm.GridControl1.DataSource, DataTable).Rows(0)("MESAJ").ToString
    End Function

    Private Shared Function Etkinlikler() As Integer
        Return CInt(Deger("SELECT COUNT(*) FROM RALROZO..TEKAKT T INNER JOIN RALROZO..TEKAKTILG I ON I.TEKAKTILGREFNO=T.TEKAKTREFNO AND I.TEKAKTILGSIRANO=T.TEKAKTSIRANO" &
                          " AND I.TEKAKTILGMODUL=T.TEKAKTMODUL WHERE T.TEKAKTREFNO=@P0 AND T.TEKAKTMODUL=@P1", _refNo, CInt(Obredex.Enums.Moduller.Siparisler)))
    End Function

    <Fact>
    Public Sub SeciliSatiraPdfliMailGiderEtkinlikYazilir()
        Dim konu = "TST-TM " & Guid.NewGuid.ToString("N")
        Dim sonMesaj = Path.Combine(Application.StartupPath, "MailMessage.html")
        File.Delete(sonMesaj)
        Dim frm As FrmTopluMail = Nothing, hata As Exception = Nothing
        ' The form waits 30 s after each mail, as written: it sends from a thread of its own, the test
        ' reads what it did once the mail's activity is written, then cuts the pause short.
        Dim gonderen As New Thread(Sub()
                                       Try
                                           frm = Ac(New FrmTopluMail(Liste))
                                           Doldur(frm, konu)
                                           frm.SimpleButton1.PerformClick()
                                       Catch ex As Exception
                                           hata = ex
                                       Finally
                                           frm?.Dispose()
                                       End Try
                                   End Sub) With {.IsBackground = True}
        gonderen.SetApartmentState(ApartmentState.STA)
        gonderen.Start()
        Try
            Dim mail = PostaKutusu.Bekle(konu)
            Dim son = Date.Now.AddSeconds(20)
            While Etkinlikler() = 0 AndAlso hata Is Nothing AndAlso Date.Now < son
                Thread.Sleep(200)
            End While
            Assert.Null(hata)
            Assert.Equal("Gönderme Başarılı", Mesaj(frm))
            Assert.Equal(1, Etkinlikler())
            Assert.Equal({"l15-birinci@ralrozo.test"}, mail.Alicilar)
            Assert.Contains("Sayın TM Birinci Ltd, TST-TM-S1 numaralı siparişinizin formu ektedir. Mart teslimatı ADMIN", mail.Html)
            Dim pdf = PdfMetni(mail.Ekler("Teklif.pdf"))
            Assert.Contains("TST-TM-K1 | Conta | 20,00", pdf)
            Assert.Contains("TST-TM-K2 | Rondela | 50,00", pdf)
            ' The sent text is not kept for the next form: it would come back in the next order's mail.
            Assert.False(File.Exists(sonMesaj))
        Finally
            gonderen.Interrupt()
            gonderen.Join(10000)
        End Try
    End Sub

    <Fact>
    Public Sub KonusuzGonderimReddedilir()
        Using frm = Ac(New FrmTopluMail(Liste))
            Doldur(frm, "")
            frm.SimpleButton1.PerformClick()
            Assert.Contains("Lütfen Konu Giriniz ...", Mesajlar)
            ' Ctrl+Delete empties the design, which this mail needs.
            frm.txtKonu.Text = "TST-TM Dizaynsız"
            TusBas(frm.txtDizaynName, Keys.Control Or Keys.Delete)
            frm.SimpleButton1.PerformClick()
            Assert.Contains("Lütfen Dizayn Tipi Seçiniz ...", Mesajlar)
            Assert.Equal("", Mesaj(frm))
            Assert.Equal(0, Etkinlikler())
        End Using
    End Sub

    <Fact>
    Public Sub SablonKaydedilipSecilinceAyniMetniKodlarDoluVerir()
        Dim ad = "TST-TM Şablon " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim dosya = Path.Combine(Islemler.Path.DizaynPath, "MailSablonlari", ad & ".snx")
        Try
            Using frm = KullaniciModu()
                Acilinca(Of Form)(Sub(kutu)
                                      kutu.Controls("txtInput").Text = ad
                                      kutu.DialogResult = DialogResult.OK
                                  End Sub)
                ' The lookup has chosen the only template; with it emptied (Ctrl+Delete) and its name cleared, "Yeni" asks a new name.
                TusBas(frm.txtDizaynName, Keys.Control Or Keys.Delete)
                Assert.Null(frm.txtDizaynName.EditValue)
                frm.txtMailSablonAdi.Text = ""
                frm.btnMailSablonYeni.PerformClick()
                Assert.Equal("", File.ReadAllText(dosya))
                frm.txtMesaj.HtmlText = "<p>KOD1 siparişi için numune onayı: {KOD4}</p>"
                frm.btnMailSablonKaydet.PerformClick()
            End Using
            Assert.Equal("<p>KOD1 siparişi için numune onayı: {KOD4}</p>", File.ReadAllText(dosya))
            Using frm = KullaniciModu()
                Dim sablonlar = DirectCast(frm.txtDizaynName.Properties.DataSource, DataTable)
                frm.txtDizaynName.EditValue = sablonlar.Select("DESNAME='" & ad & "'").Single()("DESID")
                Assert.Equal(ad, frm.txtMailSablonAdi.Text)
                Assert.Equal("<p>TST-TM-S1 siparişi için numune onayı: Mart teslimatı</p>", frm.txtMesaj.HtmlText)
            End Using
        Finally
            File.Delete(dosya)
        End Try
    End Sub
End Class

''' <summary>The mails the SMTP stand-in received (stubs/Smtp/smtp.sh: one file each in its Maildir).</summary>
Friend Module PostaKutusu
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Public Class Posta
        Public Konu As String = ""
        Public Alicilar As New List(Of String)
        Public Html As String = ""
        ''' <summary>Attachments by file name.</summary>
        Public Ekler As New Dictionary(Of String, Byte())
    End Class

    ''' <summary>The mail with this subject, once it has come (at most 20 s).</summary>
    Function Bekle(konu As String) As Posta
        Dim klasor = Path.Combine(If(Environment.GetEnvironmentVariable("RALROZO_MAILDIR"), "/tmp/ralrozo-mail"), "new")
        Dim son = Date.Now.AddSeconds(20)
        Do
            If Directory.Exists(klasor) Then
                For Each dosya In New DirectoryInfo(klasor).GetFiles().OrderByDescending(Function(f) f.LastWriteTimeUtc)
                    Dim posta = Oku(File.ReadAllBytes(dosya.FullName))
                    If posta.Konu = konu Then Return posta
                Next
            End If
            If Date.Now > son Then Throw New TimeoutException("SMTP sunucusuna mail gelmedi: " & konu)
            Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>Headers, HTML text and attachments of a received mail (the parts System.Net.Mail writes).</summary>
    Function Oku(veri As Byte()) As Posta
        ' the Maildir keeps the lines with LF endings
        Dim ham = Latin1.GetString(veri).Replace(vbCrLf, vbLf)
        Dim posta As New Posta
        Dim basliklar = Regex.Replace(ham.Substring(0, ham.IndexOf(vbLf & vbLf)), "\n[ \t]+", " ")
        posta.Konu = Baslik(basliklar, "Subject")
        posta.Alicilar = Baslik(basliklar, "To").Split(","c).Select(Function(a) a.Trim).ToList
        Dim sinirlar = Regex.Matches(ham, "boundary=""?([^"";\r\n]+)").Cast(Of Match).Select(Function(m) Regex.Escape(m.Groups(1).Value))
        For Each parca In Regex.Split(ham, "\n--(?:" & String.Join("|", sinirlar) & ")(?:--)?\n")
            Dim ayrim = parca.IndexOf(vbLf & vbLf)
            If ayrim < 0 Then Continue For
            Dim bas = Regex.Replace(parca.Substring(0, ayrim), "\n[ \t]+", " ")
            Dim govde = parca.Substring(ayrim + 2)
            Dim kodlama = Regex.Match(bas, "content-transfer-encoding:\s*(\S+)", RegexOptions.IgnoreCase).Groups(1).Value.ToLowerInvariant
            Dim baytlar = If(kodlama = "base64", System.Convert.FromBase64String(Regex.Replace(govde, "\s", "")),
                             If(kodlama = "quoted-printable", Latin1.GetBytes(Regex.Replace(Regex.Replace(govde, "=\n", ""), "=([0-9A-F]{2})", Function(m) ChrW(System.Convert.ToInt32(m.Groups(1).Value, 16)).ToString)), Latin1.GetBytes(govde)))
            Dim ad = Regex.Match(bas, "filename=""?([^"";\r\n]+)", RegexOptions.IgnoreCase)
            If ad.Success Then
                posta.Ekler(ad.Groups(1).Value) = baytlar
            ElseIf Regex.IsMatch(bas, "content-type:\s*text/html", RegexOptions.IgnoreCase) Then
                Dim karakter = Regex.Match(bas, "charset=""?([\w-]+)", RegexOptions.IgnoreCase).Groups(1).Value
                posta.Html &= Encoding.GetEncoding(If(karakter = "", "us-ascii", karakter)).GetString(baytlar)
            End If
        Next
        Return posta
    End Function

    ''' <summary>A header's value, its encoded words (RFC 2047, as System.Net.Mail writes them) decoded.</summary>
    Private Function Baslik(basliklar As String, ad As String) As String
        Dim deger = Regex.Match(basliklar, "^" & ad & ":[ \t]*(.*)$", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Groups(1).Value
        deger = Regex.Replace(deger, "\?=\s+=\?", "?==?")
        Return Regex.Replace(deger, "=\?([^?]+)\?([QqBb])\?([^?]*)\?=",
                             Function(m)
                                 Dim baytlar = If(m.Groups(2).Value.ToUpperInvariant = "B", System.Convert.FromBase64String(m.Groups(3).Value),
                                                  Latin1.GetBytes(Regex.Replace(m.Groups(3).Value.Replace("_", " "), "=([0-9A-F]{2})", Function(k) ChrW(System.Convert.ToInt32(k.Groups(1).Value, 16)).ToString)))
                                 Return Encoding.GetEncoding(m.Groups(1).Value).GetString(baytlar)
                             End Function)
    End Function
End Module
