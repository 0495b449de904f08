Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions
Imports ObredexCommon

''' <summary>
''' What a saved order hands on: delivery note (F5) and invoice (Shift+F5) with their link
''' buttons, the recipe, the print and the sample-approval mail. Each test makes its own order
''' (customers and stock cards TST-BG-*, orders numbered after the highest, as the program numbers them) and opens it as the lists do (Eski).
''' </summary>
Public Class SiparisBelgeTests
    Implements IDisposable

    Public Sub New()
        Hazirla()
        ' The design folder beside the program (RalroZo.exe), not beside the test runner, holds the shipped mail templates.
        Islemler.Path.DizaynPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dizayn")
        ' Deletion runs from children to parents. Activity logs, activities and lines are selected
        ' through the order slips, so they go before SIPFIS.
        Sql("DELETE FROM RALROZO..TEKAKTILG WHERE TEKAKTILGREFNO IN (SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-BG-%')")
        Sql("DELETE FROM RALROZO..TEKAKT WHERE TEKAKTREFNO IN (SELECT SIPFISREFNO FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-BG-%')")
        Sql("DELETE FROM RALROZO..SIPHAR WHERE SIPHARCARKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..SIPFIS WHERE SIPFISCARKOD LIKE 'TST-BG-%'")
        For Each onek In {"IRS", "FAT"}
            ' Builds the table names from the prefix (IRSHAR/IRSFIS, then FATHAR/FATFIS). Lines
            ' are deleted first because they are found through their slips.
            Sql("DELETE FROM RALROZO.." & onek & "HAR WHERE " & onek & "HARREFNO IN (SELECT " & onek & "FISREFNO FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-BG-%')")
            Sql("DELETE FROM RALROZO.." & onek & "FIS WHERE " & onek & "FISCARKOD LIKE 'TST-BG-%'")
        Next
        Sql("DELETE FROM RALROZO..STKHAR WHERE STKHARCARKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..TURTRECDETAY WHERE URTRECKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..TURTRECKART WHERE URTRECKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..TCARGENEL WHERE GENCARKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-BG-%'")
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-BG-%'")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN) VALUES ('TST-BG-C1', 'BG Birinci Ltd'), ('TST-BG-C2', 'BG Numune AŞ')")
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKBIRIM) VALUES ('TST-BG-K1', 'Vida M8', 'ADET'), ('TST-BG-K2', 'Somun M8', 'ADET'), ('TST-BG-K3', 'Pul M8', 'ADET')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Resets the design path set in the constructor, so it does not carry into other test
        ' classes.
        Islemler.Path.DizaynPath = Nothing
        AcilincaBitir()
    End Sub

    ''' <summary>A firm sales opening order of TST-BG-C1: 10 x K1 at 100 and 5 x K2 at 46.90 (1,234.50).</summary>
    Private Shared Function Siparis(evrakNo As String, Optional fatFlag As Integer = 0) As Integer
        ' The next number after the highest SIPFISREFNO, or 1 on an empty table.
        Dim refNo = CInt(Deger("SELECT ISNULL(MAX(SIPFISREFNO), 0) + 1 FROM RALROZO..SIPFIS"))
        ' The header totals are 10 x 100 + 5 x 46.9 = 1000 + 234.5 = 1234.5. The delivery-note
        ' test expects that same total on the note.
        Sql("INSERT INTO RALROZO..SIPFIS (SIPFISREFNO, SIPFISTAR, SIPFISTIPI, SIPFISGCFLAG, SIPFISAKFLAG, SIPFISEVRAKNO1, SIPFISCARKOD, SIPFISCARUNVAN, SIPFISISYKOD," &
            " SIPFISKESINFLAG, SIPFISFATFLAG, SIPFISARATOPLAM, SIPFISGENTOPLAM) VALUES (@P0, '20250310', 2, 2, 1, @P1, 'TST-BG-C1', 'BG Birinci Ltd', 'MERKEZ', 1, @P2, 1234.5, 1234.5)",
            refNo, evrakNo, fatFlag)
        ' Each array holds the line number, code, name, quantity and price. The quantity also goes
        ' into SIPHARKALMIKTAR, so each line starts fully open.
        For Each s In {({1, "TST-BG-K1", "Vida M8", 10D, 100D}), ({2, "TST-BG-K2", "Somun M8", 5D, 46.9D})}
            ' @P6, @P7 and @P8 each fill two columns: quantity and remaining quantity, price and
            ' net price, total and net total. The tracking number is the document number plus the
            ' line number, e.g. TST-BG-S1-1.
            Sql("INSERT INTO RALROZO..SIPHAR (SIPHARREFNO, SIPHARSIRANO, SIPHARTAR, SIPHARTIPI, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARCARKOD, SIPHAREVRAKNO, SIPHARTAKIPNO," &
                " SIPHARKODTIP, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARMIKTAR, SIPHARKALMIKTAR, SIPHARFIYAT, SIPHARNETFIYAT, SIPHARTUTAR, SIPHARNETTUTAR)" &
                " VALUES (@P0, @P1, '20250310', 2, 2, 1, 'TST-BG-C1', @P2, @P3, 1, @P4, @P5, 'ADET', @P6, @P6, @P7, @P7, @P8, @P8)",
                refNo, s(0), evrakNo, evrakNo & "-" & CStr(s(0)), s(1), s(2), s(3), s(4), CDec(s(3)) * CDec(s(4)))
        Next
        Return refNo
    End Function

    ''' <summary>The order opened as the order list opens it.</summary>
    Private Shared Function SiparisAc(refNo As Integer) As FrmSiparis
        Dim frm As New FrmSiparis
        ' The order is loaded before the form is shown through Oturum.Ac.
        frm.Eski(refNo)
        Return Oturum.Ac(frm)
    End Function

    ''' <summary>Delivered quantities of the order's lines, in line order.</summary>
    Private Shared Function Teslimler(refNo As Integer) As Decimal()
        ' Reads the two lines by SIPHARSIRANO, 1 then 2, to match the order they were inserted in
        ' Siparis.
        Return {CDec(Deger("SELECT SIPHARTESMIKTAR FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0 AND SIPHARSIRANO=1", refNo)),
                CDec(Deger("SELECT SIPHARTESMIKTAR FROM RALROZO..SIPHAR WHERE SIPHARREFNO=@P0 AND SIPHARSIRANO=2", refNo))}
    End Function

    ''' <summary>Presses the key on the slip, picks the first slip type and confirms the document with F2.</summary>
    Private Shared Sub BelgeYap(Of TTip As Form, TOlustur As ObredexComponents.FrmEvrakOlustur)(frm As FrmSiparis, tus As Keys)
        ' Both handlers are registered before the key is pressed, because the type list and the
        ' confirmation dialog open modally one after the other.
        Acilinca(Of TTip)(Sub(tip) TusBas(tip, Keys.Enter))
        Acilinca(Of TOlustur)(Sub(olustur) TusBas(olustur, Keys.F2))
        TusBas(frm, tus)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub F5IrsaliyeYazarSiparisiIsaretlerBaglantiButonuAcar()
        Dim refNo = Siparis("TST-BG-S1")
        Using frm = SiparisAc(refNo)
            BelgeYap(Of ObredexIrsaliyeForms.FrmIrsFisTipList, ObredexIrsaliyeForms.FrmIrsaliyestir)(frm, Keys.F5)
            Assert.True(frm.chkIrsaliye.Checked)
            ' The constructor deleted every TST-BG slip, so the only delivery note for TST-BG-C1
            ' is the one just written.
            Dim irsRef = CInt(Deger("SELECT IRSFISREFNO FROM RALROZO..IRSFIS WHERE IRSFISCARKOD='TST-BG-C1'"))
            Assert.Equal(1234.5D, CDec(Deger("SELECT IRSFISGENTOPLAM FROM RALROZO..IRSFIS WHERE IRSFISREFNO=@P0", irsRef)))
            ' The order must point at the note and carry both the delivered and the delivery flag.
            ' Each line's delivered quantity must equal its full quantity.
            Assert.Equal(irsRef, CInt(Deger("SELECT SIPFISIRSREFNO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0 AND SIPFISIRSFLAG=1 AND SIPFISTESLIMFLAG=1", refNo)))
            Assert.Equal({10D, 5D}, Teslimler(refNo))
            ' Opened again, the slip links the delivery note; its first button shows it with the lines.
            frm.Eski(refNo)
            Assert.Equal(CStr(irsRef), frm.txtIrsNo.Text)
            frm.txtIrsNo.PerformClick(frm.txtIrsNo.Properties.Buttons(0))
            Using irs = Application.OpenForms.OfType(Of ObredexIrsaliyeForms.FrmIrsaliye).Single
                Assert.Equal({"TST-BG-K1=10", "TST-BG-K2=5"}, irs.Satirlar.Rows.Cast(Of DataRow).Select(Function(r) r("IRSHARSTKKOD").ToString & "=" & CDec(r("IRSHARMIKTAR")).ToString("0")))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ShiftF5FaturaYazarSiparisiIsaretlerBaglantiButonuAcar()
        Dim refNo = Siparis("TST-BG-S2")
        Using frm = SiparisAc(refNo)
            ' Keys.Shift Or Keys.F5 sends the combination as a single key value.
            BelgeYap(Of ObredexFaturaForms.FrmFatFisTipList, ObredexFaturaForms.FrmFaturalastirma)(frm, Keys.Shift Or Keys.F5)
            Assert.True(frm.chkFatura.Checked)
            Dim fatRef = CInt(Deger("SELECT FATFISREFNO FROM RALROZO..FATFIS WHERE FATFISCARKOD='TST-BG-C1'"))
            Assert.Equal(fatRef, CInt(Deger("SELECT SIPFISFATREFNO FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0 AND SIPFISFATFLAG=1", refNo)))
            ' Both order lines must reach the invoice, each with the order's number in
            ' FATHARSIPREFNO.
            Assert.Equal(2, CInt(Deger("SELECT COUNT(*) FROM RALROZO..FATHAR WHERE FATHARREFNO=@P0 AND FATHARSIPREFNO=@P1", fatRef, refNo)))
            ' Invoicing sets the delivered quantities too: 10 and 5, the same as a delivery note
            ' would.
            Assert.Equal({10D, 5D}, Teslimler(refNo))
            frm.Eski(refNo)
            frm.txtFatNo.PerformClick(frm.txtFatNo.Properties.Buttons(0))
            Using fat = Application.OpenForms.OfType(Of ObredexFaturaForms.FrmFatura).Single
                Assert.Equal(2, fat.Satirlar.Rows.Count)
                Assert.Equal("TST-BG-S2", fat.Satirlar.Rows(0)("SIPARISNO").ToString)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FaturalanmisSiparisTekrarFaturalanmaz()
        ' fatFlag 1 marks the order as already invoiced before it is opened.
        Dim refNo = Siparis("TST-BG-S3", fatFlag:=1)
        Using frm = SiparisAc(refNo)
            TusBas(frm, Keys.Shift Or Keys.F5)
            Assert.Contains("Bu Siparişin Faturası Bulunmaktadır ...", Mesajlar)
            ' The refusal comes before the slip-type list opens, so no list is open and no FATFIS
            ' row exists.
            Assert.Empty(Application.OpenForms.OfType(Of ObredexFaturaForms.FrmFatFisTipList))
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..FATFIS WHERE FATFISCARKOD='TST-BG-C1'")))
        End Using
    End Sub

    <Fact>
    Public Sub FisTipiSecilmezseIrsaliyeYazilmaz()
        Dim refNo = Siparis("TST-BG-S6")
        Using frm = SiparisAc(refNo)
            ' Esc on the slip-type list cancels before the confirmation dialog. The order stays
            ' unmarked and its lines undelivered.
            Acilinca(Of ObredexIrsaliyeForms.FrmIrsFisTipList)(Sub(tip) TusBas(tip, Keys.Escape))
            TusBas(frm, Keys.F5)
            Assert.False(frm.chkIrsaliye.Checked)
            Assert.Equal(0, CInt(Deger("SELECT COUNT(*) FROM RALROZO..IRSFIS WHERE IRSFISCARKOD='TST-BG-C1'")))
            Assert.Equal({0D, 0D}, Teslimler(refNo))
        End Using
    End Sub

    <Fact>
    Public Sub ReceteSiparisKalemlerindenKurulurKaydedilir()
        Dim refNo = Siparis("TST-BG-S4")
        Using frm = SiparisAc(refNo)
            Dim satirlar As List(Of String) = Nothing
            ' Reduces each recipe line to its parent number and stock code, e.g. "1.1 TST-BG-K1".
            Dim oku = Function(recete As ObredexUretimForms.FrmRecete) recete.Satirlar.Rows.Cast(Of DataRow).Select(Function(r) r("URTRECPARENT").ToString & " " & r("URTRECSTKKOD").ToString).ToList
            ' The first handler reads the lines and saves the recipe; the second one, for the run
            ' after the code is emptied, only reads.
            Acilinca(Of ObredexUretimForms.FrmRecete)(Sub(recete)
                                                          satirlar = oku(recete)
                                                          recete.btnKaydet.PerformClick()
                                                      End Sub)
            frm.btnReceteOlustur.PerformClick()
            ' The first line stands for the order's product (a stock card made under the order number); every order line follows as its part.
            Assert.Equal({"1 TST-BG-S4", "1.1 TST-BG-K1", "1.2 TST-BG-K2"}, satirlar)
            Assert.Equal("TST-BG-S4 - BG Birinci Ltd", CStr(Deger("SELECT STKCINSI FROM RALROZO..STKKART WHERE STKKOD='TST-BG-S4'")))
            Assert.Equal("TST-BG-S4", CStr(Deger("SELECT URTRECMAMKOD FROM RALROZO..TURTRECKART WHERE URTRECKOD='TST-BG-S4' AND URTRECTIPI=2")))
            Assert.Equal(10D, CDec(Deger("SELECT URTRECMIKTAR FROM RALROZO..TURTRECDETAY WHERE URTRECKOD='TST-BG-S4' AND URTRECSTKKOD='TST-BG-K1'")))
            Assert.Equal(5D, CDec(Deger("SELECT URTRECMIKTAR FROM RALROZO..TURTRECDETAY WHERE URTRECKOD='TST-BG-S4' AND URTRECSTKKOD='TST-BG-K2'")))
            ' With the first line's code emptied, the product's line still heads the recipe.
            frm.FrmSipFisGridView1.SetRowCellValue(0, "SIPHARSTKKOD", "")
            Acilinca(Of ObredexUretimForms.FrmRecete)(Sub(recete) satirlar = oku(recete))
            frm.btnReceteOlustur.PerformClick()
            Assert.Equal({"1 TST-BG-S4", "1.2 TST-BG-K2"}, satirlar)
        End Using
    End Sub

    <Fact>
    Public Sub YazdirPdfeSatirlariVeYaziylaToplamiYazar()
        Dim refNo = Siparis("TST-BG-S5")
        Using frm = SiparisAc(refNo)
            Dim pdf As String = Nothing
            ' The design-type handler prints and keeps the path of the PDF written; the test reads
            ' that file after the slip's print returns.
            Acilinca(Of ObredexForms.FrmListDizaynTip)(Sub(dizayn)
                                                           dizayn.btnYazdir.PerformClick()
                                                           pdf = dizayn.PdfDosyasi
                                                       End Sub)
            frm.btnYazdir.PerformClick()
            Dim metin = PdfMetni(File.ReadAllBytes(pdf))
            Assert.Contains("TST-BG-K1 | Vida M8 | 10,00", metin)
            Assert.Contains("TST-BG-K2 | Somun M8 | 5,00", metin)
            ' The order total 1234.50, written out in words.
            Assert.Contains("bin iki yüz otuz dört TL elli kuruş", metin)
            ' After the print the slip asks to mark the order printed.
            Assert.Equal(1, CInt(Deger("SELECT SIPFISBASFLAG FROM RALROZO..SIPFIS WHERE SIPFISREFNO=@P0", refNo)))
        End Using
    End Sub

    <Fact>
    Public Sub NumuneOnayliIlkSiparisKaydindaMailGider()
        ' Adds a TCARGENEL row for TST-BG-C2, the customer used only by this test.
        Sql("INSERT INTO RALROZO..TCARGENEL (GENCARKOD, GENMODUL, GENKONU, GENINT) VALUES ('TST-BG-C2', 2, 1, 1)")
        ' Keeps the old parameter value for the Finally. The row is then deleted and inserted
        ' again with '1', so the setting exists whether the row did before or not.
        Dim eski = Deger("SELECT PARDEGER FROM RALROZO..PARAMETRE WHERE PARMODUL='Siparis' AND PARADI='GNumuneOnayZorunlu'")
        Sql("DELETE FROM RALROZO..PARAMETRE WHERE PARMODUL='Siparis' AND PARADI='GNumuneOnayZorunlu'")
        Sql("INSERT INTO RALROZO..PARAMETRE (PARMODUL, PARADI, PARDEGER) VALUES ('Siparis', 'GNumuneOnayZorunlu', '1')")
        Try
            Dim yeni As New FrmSiparis
            ' A new slip of type 2, made directly rather than through the panel.
            yeni.Yeni(2)
            Using frm = Oturum.Ac(yeni)
                frm.txtcarkod.Text = "TST-BG-C2"
                TusBas(frm.txtcarkod, Keys.Enter)
                Dim v = frm.FrmSipFisGridView1
                v.FocusedRowHandle = 0
                v.SetRowCellValue(0, "SIPHARSTKKOD", "TST-BG-K3")
                v.SetRowCellValue(0, "SIPHARMIKTAR", 7D)
                v.SetRowCellValue(0, "SIPHARFIYAT", 2D)
                v.SetRowCellValue(0, "SIPHARNUMUNEONAY", True)
                frm.txtodemesekli.SelectedIndex = 1
                frm.btnKaydet.PerformClick()
                Application.DoEvents()
                Assert.Contains("İlk kez sipariş girilen ve numune onayı verilen stok bulundu." & vbCrLf & "Mail atmak ister misiniz ?", Mesajlar)
                ' The notice goes to the users with an address, through the sample-approval template.
                Dim posta = Application.OpenForms.OfType(Of FrmTopluMail).Single
                posta.SimpleButton1.PerformClick()
                Assert.True(posta.IsDisposed)
                ' Waits for the mail whose subject carries the slip's document number.
                Dim mail = PostaKutusu.Bekle("İlk Numune Onayı - " & frm.txtevrakno.Text)
                Assert.Contains("admin@ralrozo.local", mail.Alicilar)
                Assert.Contains(frm.txtevrakno.Text & " numaralı", mail.Html)
                Assert.Contains("TST-BG-K3 - Pul M8 - ADET - 7,00", mail.Html)
                ' Sending also writes one activity log row under the new order number.
                Assert.Equal(1, CInt(Deger("SELECT COUNT(*) FROM RALROZO..TEKAKTILG WHERE TEKAKTILGREFNO=@P0", CInt(frm.txtsipfisrefno.Text))))
            End Using
        Finally
            Sql("DELETE FROM RALROZO..PARAMETRE WHERE PARMODUL='Siparis' AND PARADI='GNumuneOnayZorunlu'")
            ' Only a value that existed before is put back; with none, the row deleted above stays
            ' deleted.
            If eski IsNot Nothing Then Sql("INSERT INTO RALROZO..PARAMETRE (PARMODUL, PARADI, PARDEGER) VALUES ('Siparis', 'GNumuneOnayZorunlu', @P0)", eski)
        End Try
    End Sub
End Class

''' <summary>Reading what the program sent out: the text of the report stand-in's PDFs.</summary>
Friend Module BelgeOkuma
    ''' <summary>
    ''' A single-byte encoding, so each character index in the decoded text equals the same byte
    ''' offset in the PDF array.
    ''' </summary>
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ''' <summary>The texts a PDF shows, in drawing order, joined by " | ".</summary>
    Function PdfMetni(pdf As Byte()) As String
        ' Decoding the whole file lets regexes find stream keywords and use the match offsets
        ' against the raw bytes.
        Dim ham = Latin1.GetString(pdf)
        Dim akislar As New List(Of String), harita As New Dictionary(Of Integer, Char)
        ' The lookbehind keeps "endstream" followed by a line break from counting as the start of
        ' a stream.
        For Each m As Match In Regex.Matches(ham, "(?<!end)stream\r?\n")
            ' son is the next "endstream" after the data start. Every stream must be closed by
            ' one, or IndexOf gives -1 and the length goes negative.
            Dim bas = m.Index + m.Length, son = ham.IndexOf("endstream", bas)
            Try
                ' The 2 bytes skipped are the zlib header before the raw deflate data that
                ' DeflateStream reads. Decompression stops at the deflate end block, so trailing
                ' bytes before "endstream" do no harm.
                Using ds As New DeflateStream(New MemoryStream(pdf, bas + 2, son - bas - 2), CompressionMode.Decompress), oku As New StreamReader(ds, Latin1)
                    akislar.Add(oku.ReadToEnd)
                End Using
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is InvalidDataException
            End Try
        Next
        ' The fonts' ToUnicode maps: <first glyph><last glyph><first character>.
        For Each m As Match In Regex.Matches(String.Join("", akislar), "<([0-9A-F]{4})><([0-9A-F]{4})><([0-9A-F]{4})>")
            ' A range maps glyphs first to last onto consecutive characters. For
            ' <0003><0005><0041>, glyphs 3, 4 and 5 become code points 0x41, 0x42 and 0x43. A
            ' later range overwrites an earlier entry for the same glyph.
            Dim ilk = System.Convert.ToInt32(m.Groups(1).Value, 16)
            For g = ilk To System.Convert.ToInt32(m.Groups(2).Value, 16)
                harita(g) = ChrW(System.Convert.ToInt32(m.Groups(3).Value, 16) + g - ilk)
            Next
        Next
        Dim parcalar As New List(Of String)
        For Each akis In akislar
            ' The first alternative takes hex strings of glyph ids; the second takes literal
            ' strings, with backslash escapes allowed inside the parentheses.
            For Each m As Match In Regex.Matches(akis, "<([0-9A-F\s]*)> Tj|\(((?:\\.|[^\\)])*)\) Tj")
                If m.Groups(1).Success Then
                    Dim hex = Regex.Replace(m.Groups(1).Value, "\s", "")
                    ' Whitespace is removed and every 4 hex digits are looked up as one glyph.
                    ' Each glyph needs an entry in harita, or the lookup throws.
                    parcalar.Add(String.Concat(Enumerable.Range(0, hex.Length \ 4).Select(Function(i) harita(System.Convert.ToInt32(hex.Substring(i * 4, 4), 16)))))
                Else
                    ' An escape of up to three octal digits becomes that character code, e.g. \101
                    ' gives code 65. Any other escaped character stands for itself, so \( gives (
                    ' and \\ gives \.
                    parcalar.Add(Regex.Replace(m.Groups(2).Value, "\\([0-7]{1,3}|.)", Function(k) If(Char.IsDigit(k.Groups(1).Value(0)), ChrW(System.Convert.ToInt32(k.Groups(1).Value, 8)).ToString, k.Groups(1).Value)))
                End If
            Next
        Next
        Return String.Join(" | ", parcalar)
    End Function
End Module
