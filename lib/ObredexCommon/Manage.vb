Imports System.Data.SqlClient
Imports System.Reflection
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup

Namespace Obredex.Data.Eta.Manage
    ''' <summary>A document counter of SABITLER and how its numbers are written (prefix, digits).</summary>
    Public Class EvrakSayaci
        Public Property Konu As Integer
        Public Property Onek As String = ""
        Public Property Bicim As String = "D6"
    End Class

    ''' <summary>Writes rows from models whose property names are the column names.</summary>
    Friend NotInheritable Class ModelYazici
        Private Sub New()
        End Sub

        ''' <summary>Column = value pairs of the model's properties named in kolonlar (as parameters @column).</summary>
        Friend Shared Function Degerler(model As Object, kolonlar As IEnumerable(Of String)) As List(Of Object)
            Dim sonuc As New List(Of Object)
            For Each kolon In kolonlar
                Dim ozellik = model.GetType.GetProperty(kolon, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If ozellik Is Nothing Then Throw New MissingMemberException(model.GetType.Name, kolon)
                Dim deger = ozellik.GetValue(model)
                If TypeOf deger Is Date AndAlso CDate(deger) < Tarih.Bos Then deger = Tarih.Bos
                If TypeOf deger Is String Then deger = CStr(deger).Trim
                sonuc.Add("@" & kolon)
                sonuc.Add(deger)
            Next
            Return sonuc
        End Function

        Friend Shared Sub Ekle(komut As SqlCommand, tablo As String, model As Object, kolonlar As String(), ParamArray ekler() As Object)
            Dim liste = Degerler(model, kolonlar)
            Dim adlar As New List(Of String)(kolonlar)
            For i = 0 To ekler.Length - 2 Step 2
                adlar.Add(CStr(ekler(i)))
                liste.Add("@" & CStr(ekler(i)))
                liste.Add(ekler(i + 1))
            Next
            VeriErisim.Calistir(komut, "INSERT INTO " & VeriErisim.Sirket(tablo) & " (" & String.Join(",", adlar) & ") VALUES (" &
                                String.Join(",", adlar.Select(Function(k) "@" & k)) & ")", liste.ToArray)
        End Sub

        Friend Shared Sub Guncelle(komut As SqlCommand, tablo As String, model As Object, kolonlar As String(), anahtar As String)
            Dim liste = Degerler(model, kolonlar.Concat({anahtar}))
            VeriErisim.Calistir(komut, "UPDATE " & VeriErisim.Sirket(tablo) & " SET " & String.Join(",", kolonlar.Select(Function(k) k & "=@" & k)) &
                                " WHERE " & anahtar & "=@" & anahtar, liste.ToArray)
        End Sub
    End Class

    ''' <summary>
    ''' Saves and deletes orders inside the caller's transaction: the SIPFIS header, its SIPHAR lines,
    ''' the header extras (SIPFISTOPLAM, ACIKLAMALAR), the line extras (TSIPHARTOPLAM), the line
    ''' attributes (TSTKHAROZELLIK) and who created and last changed it (SIRKETLOG).
    ''' </summary>
    Public Class ManageSiparis
        ''' <summary>What CreateSiparis saved: the order's ref no and document number (the one it gave a blank number).</summary>
        Public Class Result
            Public Property RefNo As Integer
            Public Property EvrakNo As String = ""
        End Class

        ''' <summary>SIPFIS columns the model fills.</summary>
        Private Shared ReadOnly FisKolonlari As String() = {
            "SIPFISTAR", "SIPFISTIPI", "SIPFISGCFLAG", "SIPFISAKFLAG", "SIPFISKAYONC", "SIPFISKAYNAK", "SIPFISREZERVFLAG", "SIPFISKARSILAFLAG",
            "SIPFISTERMINTAR", "SIPFISVADETAR", "SIPFISGECERTAR", "SIPFISANADEPO", "SIPFISCARKOD", "SIPFISCARUNVAN", "SIPFISEVRAKNO1",
            "SIPFISEVRAKNO2", "SIPFISHAZKOD", "SIPFISHAZNOT", "SIPFISHAZTAR", "SIPFISONAYKOD", "SIPFISONAYTAR", "SIPFISONAYNOT", "SIPFISKONTKOD",
            "SIPFISKONTTAR", "SIPFISKONTNOT", "SIPFISKDVORANI", "SIPFISMALTOP", "SIPFISBRUTTOPLAM", "SIPFISKDVMATRAHI", "SIPFISKDVTUTARI",
            "SIPFISARATOPLAM", "SIPFISGENTOPLAM", "SIPFISTOPOTUT", "SIPFISGENDOVTOP", "SIPFISKALINDYTOP", "SIPFISDOVTAR", "SIPFISDOVKOD",
            "SIPFISDOVTUR", "SIPFISDOVKUR", "SIPFISSEVNO", "SIPFISISYKOD", "SIPFISADRESNO", "SIPFISADRES1", "SIPFISADRES2", "SIPFISADRES3",
            "SIPFISULKE", "SIPFISIL", "SIPFISILCE", "SIPFISPOSTAKOD", "SIPFISTCKIMLIKNO", "SIPFISVERDAIRE", "SIPFISVERHESNO", "SIPFISACIKLAMA1",
            "SIPFISACIKLAMA2", "SIPFISACIKLAMA3", "SIPFISSATKOD", "SIPFISKESINFLAG", "SIPFISKAPALIFLAG", "SIPFISOZKOD1", "SIPFISOZKOD2", "SIPFISOZKOD3"}

        ''' <summary>SIPHAR columns the model fills.</summary>
        Private Shared ReadOnly HarKolonlari As String() = {
            "SIPHARREFNO", "SIPHARSIRANO", "SIPHARTAR", "SIPHARTIPI", "SIPHARGCFLAG", "SIPHARAKFLAG", "SIPHARKAYONC", "SIPHARKAYNAK", "SIPHARCARKOD",
            "SIPHAREVRAKNO", "SIPHARTAKIPNO", "SIPHARKODTIP", "SIPHARSTKKOD", "SIPHARSTKCINS", "SIPHARSTKBRM", "SIPHARDEPOKOD", "SIPHARBARKOD",
            "SIPHAROZDESKOD", "SIPHARBENZERKOD", "SIPHARMIKTAR", "SIPHARMIKTAR2", "SIPHARMIKTAR3", "SIPHARFIYTIP", "SIPHARFIYAT", "SIPHARTUTAR",
            "SIPHARNETFIYAT", "SIPHARNETTUTAR", "SIPHARDOVKOD", "SIPHARDOVTUR", "SIPHARDOVKUR", "SIPHARDOVFIYAT", "SIPHARDOVTUTAR", "SIPHAROZKOD",
            "SIPHARACIKLAMA", "SIPHARACIKLAMA1", "SIPHARACIKLAMA2", "SIPHARACIKLAMA3", "SIPHARKDVYUZ", "SIPHARISKYUZ1", "SIPHARISKYUZ2",
            "SIPHARISKYUZ3", "SIPHARISKYUZ4", "SIPHARISKYUZ5", "SIPHARISKYTUT1", "SIPHARISKYTUT2", "SIPHARISKYTUT3", "SIPHARISKYTUT4",
            "SIPHARISKYTUT5", "SIPHARDIGERIND", "SIPHARTOPLAMIND", "SIPHARKDVMATRAH", "SIPHARKDVTUTAR", "SIPHARTOPLAMTUT", "SIPHARVADETAR",
            "SIPHARTERMINTAR", "SIPHARPARTINO", "SIPHARREZERVFLAG", "SIPHARKARSILAFLAG", "SIPHAREBTEN", "SIPHAREBTBOY", "SIPHAREBTYUK",
            "SIPHAREBTHCM", "SIPHAREBTAGR", "SIPHAREKINT1"}

        ''' <summary>Header columns every line repeats; kept in step when only the header is saved.</summary>
        Private Shared ReadOnly HarFisKolonlari As String() = {"SIPHARTAR", "SIPHARTIPI", "SIPHARGCFLAG", "SIPHARAKFLAG", "SIPHARKAYONC", "SIPHARKAYNAK", "SIPHARCARKOD", "SIPHAREVRAKNO"}

        Private Shared ReadOnly OzellikKolonlari As String() = {"STKFISID", "STKMODUL", "STKHAROZSTKKOD", "STKHAROZELLIK", "STKHARDEGER", "STKHARDEGER2", "STKHARDEGER3", "STKHARDEGER4", "STKHARDEGER5"}

        ''' <summary>The order's row in SIRKETLOG: module 17 (orders), subject 2, record type 3, as the order list joins it.</summary>
        Private Const LogModul As Integer = 17, LogKonu As Integer = 2, LogKayitTipi As Integer = 3
        ''' <summary>The order's contact in ACIKLAMALAR: subject 1, type 1, item 1 under the order module.</summary>
        Private Const YetkiliKonu As Integer = 1, YetkiliTip As Integer = 1, YetkiliSira As Integer = 1

        Private ReadOnly _komut As SqlCommand
        Private ReadOnly _masterName As String
        Private ReadOnly _kulKod As String

        Public Sub New(komut As SqlCommand, masterName As String, kulKod As String)
            _komut = komut
            _masterName = masterName
            _kulKod = If(kulKod, "")
        End Sub

        ''' <summary>
        ''' The tracking-number counter of an order direction: SABITLER subject 8 (purchase, "A…") or
        ''' 9 (sales, "S…"), for Genel.GetEtaEvrakNo, whose VeriErisim.Sayac makes the counter row when missing.
        ''' </summary>
        Public Function Takip(komut As SqlCommand, yon As Integer) As EvrakSayaci
            Return New EvrakSayaci With {.Konu = If(yon = Gcflag.GIDEN, 8, 9), .Onek = If(yon = Gcflag.GIDEN, "A", "S")}
        End Function

        ''' <summary>
        ''' The document-number counter of an order direction: SABITLER subject 2 (purchase orders,
        ''' "AS…") or 3 (sales orders, "SS…").
        ''' </summary>
        Private Shared Function EvrakNoSayaci(yon As Integer) As EvrakSayaci
            Return New EvrakSayaci With {.Konu = If(yon = Gcflag.GIDEN, 2, 3), .Onek = If(yon = Gcflag.GIDEN, "AS", "SS")}
        End Function

        ''' <summary>
        ''' Saves each order: a new ref no (0) gets the next number, a blank document number the next
        ''' one of its direction, a stored order is updated. Its lines
        ''' are written again when the list has any (or the order is new); an empty list on a stored
        ''' order keeps the lines and only brings their header fields up to date. Attributes follow the
        ''' lines. Returns the ref no and document number of each order.
        ''' </summary>
        Public Function CreateSiparis(siparisler As List(Of SIPFIS)) As List(Of Result)
            Dim sonuc As New List(Of Result)
            For Each fis In siparisler
                If fis.SIPFISREFNO <= 0 Then fis.SIPFISREFNO = Genel.GetEtaRefNo(Moduller.Tum_Siparisler, _komut, Islemler.SirketName)
                Dim refNo = fis.SIPFISREFNO
                If If(fis.SIPFISEVRAKNO1, "").Trim = "" Then fis.SIPFISEVRAKNO1 = New Genel(_komut).GetEtaEvrakNo(Moduller.Tum_Siparisler, EvrakNoSayaci(fis.SIPFISGCFLAG))
                Dim kayit = VeriErisim.Tablo(_komut, "SELECT SIPFISIRSFLAG, SIPFISFATFLAG FROM " & VeriErisim.Sirket("SIPFIS") & " WHERE SIPFISREFNO=@REFNO", "@REFNO", refNo).Rows
                Dim kayitli = kayit.Count > 0
                If kayitli Then
                    Dim durum = kayit(0)
                    If VeriErisim.Sayi(durum("SIPFISIRSFLAG")) = 1 Then Throw New InvalidOperationException("İrsaliyeleşmiş Sipariş Fişi Yeniden Kayıt Edilemez ...")
                    If VeriErisim.Sayi(durum("SIPFISFATFLAG")) = 1 Then Throw New InvalidOperationException("Faturalaşmış Sipariş Fişi Yeniden Kayıt Edilemez ...")
                    ModelYazici.Guncelle(_komut, "SIPFIS", fis, FisKolonlari, "SIPFISREFNO")
                Else
                    ModelYazici.Ekle(_komut, "SIPFIS", fis, FisKolonlari, "SIPFISREFNO", refNo)
                End If

                ToplamlariYaz(fis)
                VeriErisim.Calistir(_komut, "DELETE FROM " & VeriErisim.Sirket("ACIKLAMALAR") & " WHERE ACIKMODUL=@MODUL AND ACIKKONU=@KONU AND ACIKTIP=@TIP AND ACIKREFNO=@REFNO AND ACIKITEMNO=@SIRA",
                                    "@MODUL", CInt(Moduller.Siparis), "@KONU", YetkiliKonu, "@TIP", YetkiliTip, "@REFNO", refNo, "@SIRA", YetkiliSira)
                If If(fis.SIPFISYETKILI, "").Trim <> "" Then
                    VeriErisim.Calistir(_komut, "INSERT INTO " & VeriErisim.Sirket("ACIKLAMALAR") & " (ACIKMODUL,ACIKKONU,ACIKTIP,ACIKREFNO,ACIKITEMNO,ACIKDETAY) VALUES (@MODUL,@KONU,@TIP,@REFNO,@SIRA,@DETAY)",
                                        "@MODUL", CInt(Moduller.Siparis), "@KONU", YetkiliKonu, "@TIP", YetkiliTip, "@REFNO", refNo, "@SIRA", YetkiliSira, "@DETAY", fis.SIPFISYETKILI.Trim)
                End If

                Dim satirlar = If(fis.SIPHAREKET, New List(Of SIPHAR))
                If satirlar.Count > 0 OrElse Not kayitli Then
                    SatirlariYaz(fis, satirlar)
                    OzellikleriYaz(refNo, If(fis.SIPHAROZELLIK, New List(Of TSTKHAROZELLIK)))
                Else
                    Dim ornek As New SIPHAR
                    BasligiKopyala(fis, ornek)
                    Dim degerler = ModelYazici.Degerler(ornek, HarFisKolonlari)
                    degerler.AddRange({"@REFNO", refNo})
                    VeriErisim.Calistir(_komut, "UPDATE " & VeriErisim.Sirket("SIPHAR") & " SET " & String.Join(",", HarFisKolonlari.Select(Function(k) k & "=@" & k)) & " WHERE SIPHARREFNO=@REFNO", degerler.ToArray)
                End If

                KayitBilgisi(refNo, kayitli)
                sonuc.Add(New Result With {.RefNo = refNo, .EvrakNo = If(fis.SIPFISEVRAKNO1, "").Trim})
            Next
            Return sonuc
        End Function

        ''' <summary>
        ''' The header extras as SIPFISTOPLAM rows, one per SPTKONU (Enums.FSKYeni). The discount row
        ''' keeps the amount and its percentage of the lines' total after their own discounts.
        ''' </summary>
        Private Sub ToplamlariYaz(fis As SIPFIS)
            Dim taban = fis.SIPFISMALTOP - fis.SIPFISKALINDYTOP
            Dim satirlar As New List(Of Object()) From {
                {New Object() {FSKYeni.AdrFatAdrNo, "", fis.SIPFISFATADRNO, 0D, 0D}},
                {New Object() {FSKYeni.AdrSevkYet, fis.SIPFISADRSEVKYETKILI, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrSevkTelNo, fis.SIPFISADRSEVKTELEFON, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatYet, fis.SIPFISFATADRYETKILI, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatTelNo, fis.SIPFISFATADRTELEFON, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatBir, fis.SIPFISFATADR1, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatAdr2, fis.SIPFISFATADR2, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatAdr3, fis.SIPFISFATADR3, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatUlk, fis.SIPFISFATADRULKE, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatIl, fis.SIPFISFATADRIL, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatIlc, fis.SIPFISFATADRILCE, 0, 0D, 0D}},
                {New Object() {FSKYeni.AdrFatPosKodu, fis.SIPFISFATADRPOSTA, 0, 0D, 0D}},
                {New Object() {FSKYeni.FatIskYuzde, "", 0, fis.SIPFISGENINDTOP, If(taban = 0, 0D, fis.SIPFISGENINDTOP / taban * 100D)}},
                {New Object() {FSKYeni.IhracKaydiDurumu, "", fis.SIPFISIHRAC, 0D, 0D}},
                {New Object() {FSKYeni.TasiyiciKod, fis.SIPFISTASKOD, 0, 0D, 0D}},
                {New Object() {FSKYeni.TasiyiciAdi, fis.SIPFISTASUNVAN, 0, 0D, 0D}},
                {New Object() {FSKYeni.VergiKimlikTipi, "", fis.SIPFISVERKIMTIP, 0D, 0D}},
                {New Object() {FSKYeni.VergiKimlikNumarasiVkn, fis.SIPFISVERKIMNO, 0, 0D, 0D}},
                {New Object() {FSKYeni.TeslimEdenAdiSoyadi, fis.SIPFISTESLIMEDEN, 0, 0D, 0D}},
                {New Object() {FSKYeni.SurucuKodu, fis.SIPFISSURUCUKODU, 0, 0D, 0D}},
                {New Object() {FSKYeni.SurucuAdi, fis.SIPFISSURUCUADI, 0, 0D, 0D}},
                {New Object() {FSKYeni.SurucuSoyadi, fis.SIPFISSURUCUSOYADI, 0, 0D, 0D}},
                {New Object() {FSKYeni.SurucuTcKimlikNosu, fis.SIPFISSURUCUTCNO, 0, 0D, 0D}},
                {New Object() {FSKYeni.AracPlakasi, fis.SIPFISARACPLAKA, 0, 0D, 0D}},
                {New Object() {FSKYeni.KaporaDovizKodu, fis.SIPFISKAPORADOVKOD, 0, fis.SIPFISKAPORA, 0D}}}
            Dim tablo = VeriErisim.Sirket("SIPFISTOPLAM")
            For Each satir In satirlar
                VeriErisim.Calistir(_komut, "DELETE FROM " & tablo & " WHERE SPTREFNO=@REFNO AND SPTKONU=@KONU", "@REFNO", fis.SIPFISREFNO, "@KONU", CInt(satir(0)))
                Dim aciklama = If(CStr(satir(1)), "").Trim
                Dim tamSayi = CInt(satir(2)), tutar = CDec(satir(3)), oran = CDec(satir(4))
                ' A field left empty gets no row (the form reads a missing row as empty); the two option
                ' indexes always get theirs, as their first option is 0.
                Dim secim = CInt(satir(0)) = FSKYeni.IhracKaydiDurumu OrElse CInt(satir(0)) = FSKYeni.VergiKimlikTipi
                If Not secim AndAlso aciklama = "" AndAlso tamSayi = 0 AndAlso tutar = 0 AndAlso oran = 0 Then Continue For
                VeriErisim.Calistir(_komut, "INSERT INTO " & tablo & " (SPTREFNO,SPTKONU,SPTACIKLAMA1,SPTTAMSAYI1,SPTTUTAR,SPTORAN) VALUES (@REFNO,@KONU,@ACIKLAMA,@TAMSAYI,@TUTAR,@ORAN)",
                                    "@REFNO", fis.SIPFISREFNO, "@KONU", CInt(satir(0)), "@ACIKLAMA", aciklama, "@TAMSAYI", tamSayi, "@TUTAR", tutar, "@ORAN", oran)
            Next
        End Sub

        ''' <summary>The header fields every line carries (HarFisKolonlari), from the order header.</summary>
        Private Shared Sub BasligiKopyala(fis As SIPFIS, har As SIPHAR)
            har.SIPHARTAR = fis.SIPFISTAR
            har.SIPHARTIPI = fis.SIPFISTIPI
            har.SIPHARGCFLAG = fis.SIPFISGCFLAG
            har.SIPHARAKFLAG = fis.SIPFISAKFLAG
            har.SIPHARKAYONC = fis.SIPFISKAYONC
            har.SIPHARKAYNAK = fis.SIPFISKAYNAK
            har.SIPHARCARKOD = fis.SIPFISCARKOD
            har.SIPHAREVRAKNO = fis.SIPFISEVRAKNO1
        End Sub

        ''' <summary>
        ''' Writes the order's lines again: each line takes the header's ref no and header fields, starts
        ''' with nothing delivered (Mizan.Siparis sets the balance), and its brand, packaging and sample
        ''' approval go to TSIPHARTOPLAM under its tracking number.
        ''' </summary>
        Private Sub SatirlariYaz(fis As SIPFIS, satirlar As List(Of SIPHAR))
            Dim refNo = fis.SIPFISREFNO
            VeriErisim.Calistir(_komut, "DELETE FROM " & VeriErisim.Sirket("SIPHAR") & " WHERE SIPHARREFNO=@REFNO", "@REFNO", refNo)
            VeriErisim.Calistir(_komut, "DELETE FROM " & VeriErisim.Sirket("TSIPHARTOPLAM") & " WHERE SHTREFNO=@REFNO", "@REFNO", refNo)
            Dim siralar As New HashSet(Of Integer)
            Dim ekler As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each har In satirlar
                har.SIPHARREFNO = refNo
                If har.SIPHARSIRANO <= 0 OrElse siralar.Contains(har.SIPHARSIRANO) Then har.SIPHARSIRANO = If(siralar.Count = 0, 1, siralar.Max + 1)
                siralar.Add(har.SIPHARSIRANO)
                BasligiKopyala(fis, har)
                ModelYazici.Ekle(_komut, "SIPHAR", har, HarKolonlari,
                                 "SIPHARKALMIKTAR", har.SIPHARMIKTAR, "SIPHARKALMIKTAR2", har.SIPHARMIKTAR2, "SIPHARKALMIKTAR3", har.SIPHARMIKTAR3,
                                 "SIPHARTESMIKTAR", 0D, "SIPHARTESFLAG", 0)
                Dim takipNo = If(har.SIPHARTAKIPNO, "").Trim
                ' Lines without a tracking number share one key, so only the first of them keeps extras.
                If Not ekler.Add(takipNo) Then Continue For
                SatirEki(refNo, takipNo, SipHarTopKonu.Marka, har.SIPHARMARKA, 0D)
                SatirEki(refNo, takipNo, SipHarTopKonu.Ambalaj, har.SIPHARAMBALAJ, 0D)
                SatirEki(refNo, takipNo, SipHarTopKonu.AmbalajMiktar, "", har.SIPHARAMBALAJMIK)
                SatirEki(refNo, takipNo, SipHarTopKonu.NumuneOnayi, "", If(har.SIPHARNUMUNEONAY <> 0, 1D, 0D))
            Next
        End Sub

        Private Sub SatirEki(refNo As Integer, takipNo As String, konu As SipHarTopKonu, aciklama As String, sayi As Decimal)
            aciklama = If(aciklama, "").Trim
            If aciklama = "" AndAlso sayi = 0 Then Exit Sub
            VeriErisim.Calistir(_komut, "INSERT INTO " & VeriErisim.Sirket("TSIPHARTOPLAM") & " (SHTREFNO,SHTEVRAKNO2,SHTKONU,SHTACIKLAMA1,SHTSAYI1) VALUES (@REFNO,@TAKIPNO,@KONU,@ACIKLAMA,@SAYI)",
                                "@REFNO", refNo, "@TAKIPNO", takipNo, "@KONU", CInt(konu), "@ACIKLAMA", aciklama, "@SAYI", sayi)
        End Sub

        ''' <summary>
        ''' The order's attributes replace the stored ones of their modules (the order module when none
        ''' is given); each distinct attribute is kept once, under the order's ref no.
        ''' </summary>
        Private Sub OzellikleriYaz(refNo As Integer, ozellikler As List(Of TSTKHAROZELLIK))
            Dim tablo = VeriErisim.Sirket("TSTKHAROZELLIK")
            For Each oz In ozellikler
                oz.STKFISID = refNo
                If oz.STKMODUL = 0 Then oz.STKMODUL = Moduller.Tum_Siparisler
            Next
            For Each modul In ozellikler.Select(Function(o) o.STKMODUL).Concat({CInt(Moduller.Tum_Siparisler)}).Distinct
                VeriErisim.Calistir(_komut, "DELETE FROM " & tablo & " WHERE STKFISID=@REFNO AND STKMODUL=@MODUL", "@REFNO", refNo, "@MODUL", modul)
            Next
            Dim yazilan As New HashSet(Of String)
            For Each oz In ozellikler
                Dim anahtar = String.Join(ChrW(1), ModelYazici.Degerler(oz, OzellikKolonlari).Where(Function(d, i) i Mod 2 = 1).Select(Function(d) System.Convert.ToString(d)))
                If yazilan.Add(anahtar) Then ModelYazici.Ekle(_komut, "TSTKHAROZELLIK", oz, OzellikKolonlari)
            Next
        End Sub

        ''' <summary>Who created the order and who changed it last, with when (SIRKETLOG).</summary>
        Private Sub KayitBilgisi(refNo As Integer, kayitli As Boolean)
            Dim tablo = VeriErisim.Sirket("SIRKETLOG")
            Dim anahtar = " WHERE SIRLOGMODUL=@MODUL AND SIRLOGKONU=@KONU AND SIRLOGKYTTIPI=@TIP AND SIRLOGKYTREFNO=@REFNO"
            If VeriErisim.Calistir(_komut, "UPDATE " & tablo & " SET SIRLOGSONKULKOD=@KUL, SIRLOGSONTAR=@TAR" & anahtar,
                                   "@KUL", _kulKod, "@TAR", Now, "@MODUL", LogModul, "@KONU", LogKonu, "@TIP", LogKayitTipi, "@REFNO", refNo) = 0 Then
                VeriErisim.Calistir(_komut, "INSERT INTO " & tablo & " (SIRLOGMODUL,SIRLOGKONU,SIRLOGKYTTIPI,SIRLOGKYTREFNO,SIRLOGILKKULKOD,SIRLOGILKTAR,SIRLOGSONKULKOD,SIRLOGSONTAR) " &
                                    "VALUES (@MODUL,@KONU,@TIP,@REFNO,@KUL,@TAR,@KUL,@TAR)",
                                    "@KUL", _kulKod, "@TAR", Now, "@MODUL", LogModul, "@KONU", LogKonu, "@TIP", LogKayitTipi, "@REFNO", refNo)
            End If
        End Sub

        ''' <summary>
        ''' Deletes an order with its lines and all its extras. With kontrol, an order that became a
        ''' delivery note or an invoice, or has lines already (partly) delivered (by closing orders or
        ''' documents), is refused. With mizan, the customer's orders are rebalanced, so the lines a
        ''' deleted closing order delivered become open again.
        ''' </summary>
        Public Sub DeleteSipFis(refNo As Integer, kontrol As Boolean, mizan As Boolean)
            Dim fis = VeriErisim.Tablo(_komut, "SELECT SIPFISAKFLAG, SIPFISGCFLAG, SIPFISCARKOD, SIPFISIRSFLAG, SIPFISFATFLAG FROM " & VeriErisim.Sirket("SIPFIS") & " WHERE SIPFISREFNO=@REFNO", "@REFNO", refNo)
            If fis.Rows.Count = 0 Then Throw New InvalidOperationException("Silinecek Sipariş Bulunamadı ...")
            Dim satir = fis.Rows(0)
            If kontrol Then
                If VeriErisim.Sayi(satir("SIPFISIRSFLAG")) = 1 Then Throw New InvalidOperationException("İrsaliyeleşmiş Sipariş Fişi Silinemez ...")
                If VeriErisim.Sayi(satir("SIPFISFATFLAG")) = 1 Then Throw New InvalidOperationException("Faturalaşmış Sipariş Fişi Silinemez ...")
                If VeriErisim.Sayi(VeriErisim.Deger(_komut, "SELECT COUNT(*) FROM " & VeriErisim.Sirket("SIPHAR") & " WHERE SIPHARREFNO=@REFNO AND SIPHARTESMIKTAR>0", "@REFNO", refNo)) > 0 Then
                    Throw New InvalidOperationException("Teslimatı Yapılmış Sipariş Fişi Silinemez ...")
                End If
            End If
            Dim sil = Sub(tablo As String, kosul As String, degerler As Object())
                          VeriErisim.Calistir(_komut, "DELETE FROM " & VeriErisim.Sirket(tablo) & " WHERE " & kosul, degerler)
                      End Sub
            sil("SIPHAR", "SIPHARREFNO=@REFNO", {"@REFNO", refNo})
            sil("TSIPHARTOPLAM", "SHTREFNO=@REFNO", {"@REFNO", refNo})
            sil("SIPFISTOPLAM", "SPTREFNO=@REFNO", {"@REFNO", refNo})
            sil("TSTKHAROZELLIK", "STKFISID=@REFNO AND STKMODUL=@MODUL", {"@REFNO", refNo, "@MODUL", CInt(Moduller.Tum_Siparisler)})
            sil("ACIKLAMALAR", "ACIKMODUL=@MODUL AND ACIKREFNO=@REFNO", {"@MODUL", CInt(Moduller.Siparis), "@REFNO", refNo})
            sil("SIRKETLOG", "SIRLOGMODUL=@MODUL AND SIRLOGKONU=@KONU AND SIRLOGKYTTIPI=@TIP AND SIRLOGKYTREFNO=@REFNO",
                {"@MODUL", LogModul, "@KONU", LogKonu, "@TIP", LogKayitTipi, "@REFNO", refNo})
            sil("SIPFIS", "SIPFISREFNO=@REFNO", {"@REFNO", refNo})
            If mizan Then Call New Mizan(_komut).Dengele(satir("SIPFISCARKOD").ToString.Trim, CInt(VeriErisim.Sayi(satir("SIPFISGCFLAG"))))
        End Sub
    End Class

    ''' <summary>Reads a slip type of a module: the order slip types come from SIPFISTIP and SIPGENFISTIP.</summary>
    Public Class ManageFisTip
        ''' <summary>The slip type's two rows.</summary>
        Public Class FisTipParam
            Public Property Siparis As MdlFisTip.Siparis
            Public Property SiparisGenel As MdlFisTip.SiparisGenel
        End Class

        Private ReadOnly _param As New FisTipParam

        Public Sub New(komut As SqlCommand, fisTipNo As Integer, modul As Moduller, masterName As String)
            Select Case modul
                Case Moduller.Siparis, Moduller.Tum_Siparisler
                    Dim fis = VeriErisim.Tablo(komut, "SELECT * FROM " & VeriErisim.Sirket("SIPFISTIP") & " WITH(NOLOCK) WHERE SIPFTNO=@NO", "@NO", fisTipNo)
                    Dim genel = VeriErisim.Tablo(komut, "SELECT * FROM " & VeriErisim.Sirket("SIPGENFISTIP") & " WITH(NOLOCK) WHERE SIPGENFTNO=@NO", "@NO", fisTipNo)
                    If fis.Rows.Count = 0 OrElse genel.Rows.Count = 0 Then Throw New InvalidOperationException(fisTipNo & " Numaralı Sipariş Fiş Tipi Tanımlı Değil ...")
                    _param.Siparis = New MdlFisTip.Siparis
                    _param.SiparisGenel = New MdlFisTip.SiparisGenel
                    DataFill.Nesne(_param.Siparis, fis.Rows(0))
                    DataFill.Nesne(_param.SiparisGenel, genel.Rows(0))
                Case Else
                    Throw New NotSupportedException("Bu modülün fiş tipleri okunamaz: " & modul.ToString)
            End Select
        End Sub

        Public Function ParamFisTip() As FisTipParam
            Return _param
        End Function
    End Class

    ''' <summary>Checks shared by the document forms.</summary>
    Public Class ManageIslemler
        Private ReadOnly _komut As SqlCommand

        Public Sub New(komut As SqlCommand, masterName As String, kulKod As String)
            _komut = komut
        End Sub

        ''' <summary>True when the code is in the module's list of special codes for that position (OZELKOD).</summary>
        Public Function OzelKodKontrol(modul As Moduller, sira As Integer, kod As String) As Boolean
            Return VeriErisim.Sayi(VeriErisim.Deger(_komut, "SELECT COUNT(*) FROM " & VeriErisim.Sirket("OZELKOD") & " WITH(NOLOCK) WHERE OZKMODUL=@MODUL AND OZKSIRA=@SIRA AND OZKKOD=@KOD",
                                                    "@MODUL", CInt(modul), "@SIRA", sira, "@KOD", If(kod, "").Trim)) > 0
        End Function
    End Class

    ''' <summary>Creates stock cards in the caller's transaction.</summary>
    Public Class ManageStok
        Private Shared ReadOnly Kolonlar As String() = {"STKCINSI", "STKCINSI2", "STKBIRIM", "STKCALFLAG", "STKSEVNO"}
        Private ReadOnly _komut As SqlCommand

        Public Sub New(komut As SqlCommand, masterName As String, kulKod As String)
            _komut = komut
        End Sub

        ''' <summary>Writes each card; a code that already has a card gets its name, unit and status updated.</summary>
        Public Sub CreateStok(kartlar As List(Of ModelStokGrup.STKKART))
            For Each kart In kartlar
                If If(kart.STKKOD, "").Trim = "" Then Throw New InvalidOperationException("Ürün Kodu Boş Olamaz ...")
                kart.STKKOD = kart.STKKOD.Trim
                If VeriErisim.Sayi(VeriErisim.Deger(_komut, "SELECT COUNT(*) FROM " & VeriErisim.Sirket("STKKART") & " WHERE STKKOD=@STKKOD", "@STKKOD", kart.STKKOD)) > 0 Then
                    ModelYazici.Guncelle(_komut, "STKKART", kart, Kolonlar, "STKKOD")
                Else
                    ModelYazici.Ekle(_komut, "STKKART", kart, Kolonlar, "STKKOD", kart.STKKOD)
                End If
            Next
        End Sub
    End Class
End Namespace

Namespace Obredex.Satinalma
    ''' <summary>The purchase requests' side of the documents that fulfil them.</summary>
    Public Class ISatinAlma
        Private ReadOnly _kulKod As String

        ''' <param name="kulKod">The user recorded as the activities' author.</param>
        ''' <param name="kulAdi">The user's name; the callers' notes carry it already.</param>
        Public Sub New(kulKod As String, kulAdi As String)
            _kulKod = If(kulKod, "")
        End Sub

        ''' <summary>
        ''' The INSERT of an activity (TEKAKT, module SatinAlmaTalep) that records a new state of purchase
        ''' request talId, for the caller to run on its own command and transaction. siraNo 0 takes the
        ''' request's next activity number; tamam 1 marks the activity done. The caller runs the text as
        ''' it is, so its values are written into it as escaped literals.
        ''' </summary>
        Public Function GetAktiviteKayit(siraNo As Integer, tamam As Integer, talId As Integer, kod As String, aciklama As String, neden As String,
                                         durum As Enums.SatinAlmaTalepleri) As String
            Dim metin = Function(s As String) "N'" & If(s, "").Trim.Replace("'", "''") & "'"
            Dim tablo = Data.Eta.VeriErisim.Sirket("TEKAKT")
            Dim modul = CInt(Enums.Moduller.SatinAlmaTalep).ToString(Globalization.CultureInfo.InvariantCulture)
            Dim talep = talId.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim sira = If(siraNo > 0, siraNo.ToString(Globalization.CultureInfo.InvariantCulture), "X.YENISIRA")
            Return "INSERT INTO " & tablo & " (TEKAKTREFNO,TEKAKTMODUL,TEKAKTSIRANO,TEKAKTKOD,TEKAKTTAR,TEKAKTDURUMU,TEKAKTNEDEN,TEKAKTNOT,TEKAKTOKMESAJ," &
                   "TEKAKTTAMAM,TEKAKTEKLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEYEN,TEKAKTGUNCELLEMETAR) SELECT " & talep & "," & modul & "," & sira & "," & metin(kod) &
                   ",GETDATE()," & metin(durum.ToString) & "," & metin(neden) & "," & metin(aciklama) & "," & metin(aciklama) & "," &
                   If(tamam <> 0, "1", "0") & "," & metin(_kulKod) & ",GETDATE()," & metin(_kulKod) & ",GETDATE() FROM (SELECT ISNULL(MAX(TEKAKTSIRANO),0)+1 AS YENISIRA FROM " & tablo &
                   " WHERE TEKAKTREFNO=" & talep & " AND TEKAKTMODUL=" & modul & ") X"
        End Function
    End Class
End Namespace
