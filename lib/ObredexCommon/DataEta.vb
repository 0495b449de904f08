Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums

Namespace Obredex.Data.Eta
    ''' <summary>
    ''' Runs the data layer's SQL (and the components library's, through its Ortak.Veri) on a caller's
    ''' command: every statement gets a command of its own on the same connection and inside the same
    ''' transaction, so the caller's text and parameters stay as they were. Values go as parameters
    ''' given in name/value pairs.
    ''' </summary>
    Public NotInheritable Class VeriErisim
        Private Sub New()
        End Sub

        ''' <summary>A company table as SirketName..TABLE.</summary>
        Public Shared Function Sirket(tablo As String) As String
            Return Islemler.SirketName & ".." & tablo
        End Function

        Public Shared Function Komut(kaynak As SqlCommand, sql As String, ParamArray degerler() As Object) As SqlCommand
            If kaynak Is Nothing OrElse kaynak.Connection Is Nothing Then Throw New InvalidOperationException("Veritabanı bağlantısı yok.")
            If kaynak.Connection.State = ConnectionState.Closed Then kaynak.Connection.Open()
            Dim yeni As New SqlCommand(sql, kaynak.Connection, Islem(kaynak)) With {.CommandTimeout = kaynak.CommandTimeout}
            For i = 0 To degerler.Length - 2 Step 2
                yeni.Parameters.AddWithValue(CStr(degerler(i)), If(degerler(i + 1), DBNull.Value))
            Next
            Return yeni
        End Function

        ''' <summary>The command's transaction while it is still pending, else Nothing.</summary>
        Friend Shared Function Islem(kaynak As SqlCommand) As SqlTransaction
            If kaynak.Transaction Is Nothing OrElse kaynak.Transaction.Connection Is Nothing Then Return Nothing
            Return kaynak.Transaction
        End Function

        Public Shared Function Calistir(kaynak As SqlCommand, sql As String, ParamArray degerler() As Object) As Integer
            Using komut = VeriErisim.Komut(kaynak, sql, degerler)
                Return komut.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>The first column of the first row; Nothing for no row or NULL.</summary>
        Public Shared Function Deger(kaynak As SqlCommand, sql As String, ParamArray degerler() As Object) As Object
            Using komut = VeriErisim.Komut(kaynak, sql, degerler)
                Dim sonuc = komut.ExecuteScalar()
                Return If(IsDBNull(sonuc), Nothing, sonuc)
            End Using
        End Function

        Public Shared Function Tablo(kaynak As SqlCommand, sql As String, ParamArray degerler() As Object) As DataTable
            Using komut = VeriErisim.Komut(kaynak, sql, degerler), adp As New SqlDataAdapter(komut)
                Dim dt As New DataTable
                adp.Fill(dt)
                Return dt
            End Using
        End Function

        ''' <summary>The rows of a query on a new connection of the program's database, outside any pending transaction.</summary>
        Public Shared Function Tablo(sql As String, ParamArray degerler() As Object) As DataTable
            Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                Return Tablo(New SqlCommand With {.Connection = baglanti}, sql, degerler)
            End Using
        End Function

        ''' <summary>The first value of a query on a new connection of the program's database; Nothing for no row or NULL.</summary>
        Public Shared Function Deger(sql As String, ParamArray degerler() As Object) As Object
            Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString)
                Return Deger(New SqlCommand With {.Connection = baglanti}, sql, degerler)
            End Using
        End Function

        Friend Shared Function Sayi(deger As Object) As Decimal
            If deger Is Nothing OrElse IsDBNull(deger) OrElse deger.ToString.Trim = "" Then Return 0D
            Return System.Convert.ToDecimal(deger)
        End Function

        ''' <summary>
        ''' Raises the counter SABITLER(modul, konu) by one and returns it, never below enAz. Runs in
        ''' the command's transaction, or in one of its own when the command has none, so two users
        ''' never get the same number.
        ''' </summary>
        Friend Shared Function Sayac(kaynak As SqlCommand, modul As Integer, konu As Integer, enAz As Integer) As Integer
            If kaynak.Connection.State = ConnectionState.Closed Then kaynak.Connection.Open()
            Dim yerel As SqlTransaction = Nothing
            Dim komut = kaynak
            If Islem(kaynak) Is Nothing Then
                yerel = kaynak.Connection.BeginTransaction()
                komut = New SqlCommand("", kaynak.Connection, yerel)
            End If
            Try
                Dim tablo = Sirket("SABITLER")
                Dim sonuc As Integer
                If Calistir(komut, "UPDATE " & tablo & " SET SABITINT=SABITINT+1 WHERE SABITMODUL=@MODUL AND SABITKONU=@KONU", "@MODUL", modul, "@KONU", konu) = 0 Then
                    sonuc = Math.Max(enAz, 1)
                    Calistir(komut, "INSERT INTO " & tablo & " (SABITMODUL,SABITKONU,SABITINT) VALUES (@MODUL,@KONU,@DEGER)", "@MODUL", modul, "@KONU", konu, "@DEGER", sonuc)
                Else
                    sonuc = CInt(Sayi(VeriErisim.Deger(komut, "SELECT SABITINT FROM " & tablo & " WHERE SABITMODUL=@MODUL AND SABITKONU=@KONU", "@MODUL", modul, "@KONU", konu)))
                    If sonuc < enAz Then
                        sonuc = enAz
                        Calistir(komut, "UPDATE " & tablo & " SET SABITINT=@DEGER WHERE SABITMODUL=@MODUL AND SABITKONU=@KONU", "@MODUL", modul, "@KONU", konu, "@DEGER", sonuc)
                    End If
                End If
                If yerel IsNot Nothing Then yerel.Commit()
                Return sonuc
            Catch
                If yerel IsNot Nothing Then yerel.Rollback()
                Throw
            Finally
                If yerel IsNot Nothing Then
                    komut.Dispose()
                    yerel.Dispose()
                End If
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Shared services of the data layer on a caller's command: reference and document numbers, the
    ''' per-module table lock, card pictures and VAT rates.
    ''' </summary>
    Public Class Genel
        ''' <summary>SABITLER counter (module, this subject) that holds a module's last ref no.</summary>
        Private Const RefNoKonu As Integer = 1
        Private ReadOnly _komut As SqlCommand

        Public Sub New(komut As SqlCommand)
            _komut = komut
        End Sub

        ''' <summary>
        ''' The next reference number of a module's documents: one above both the module's counter and
        ''' the highest number in its table. Taken at once, so a number given out is not given again
        ''' even if the document is never saved.
        ''' </summary>
        Public Shared Function GetEtaRefNo(modul As Moduller, komut As SqlCommand, sirketName As String) As Integer
            Dim tablo As String, kolon As String
            Select Case modul
                Case Moduller.Tum_Siparisler, Moduller.Siparis
                    tablo = "SIPFIS" : kolon = "SIPFISREFNO"
                Case Else
                    Throw New NotSupportedException("Bu modül için referans numarası verilemez: " & modul.ToString)
            End Select
            Dim enBuyuk = CInt(VeriErisim.Sayi(VeriErisim.Deger(komut, "SELECT ISNULL(MAX(" & kolon & "),0) FROM " & sirketName & ".." & tablo)))
            Return VeriErisim.Sayac(komut, CInt(modul), RefNoKonu, enBuyuk + 1)
        End Function

        ''' <summary>
        ''' The next number of a document counter (for example an order line's tracking number from
        ''' ManageSiparis.Takip), with the counter's prefix: "S000012". Runs in the command's transaction,
        ''' so a rolled-back save gives its numbers back.
        ''' </summary>
        Public Function GetEtaEvrakNo(modul As Moduller, sayac As Manage.EvrakSayaci) As String
            Return sayac.Onek & VeriErisim.Sayac(_komut, CInt(modul), sayac.Konu, 1).ToString(sayac.Bicim)
        End Function

        ''' <summary>
        ''' Locks a module's documents for the rest of the command's transaction: the module's
        ''' KILITLER row is written, so a second user's lock waits until this transaction ends.
        ''' </summary>
        Public Sub GetLockTable(modul As Moduller)
            Dim tablo = VeriErisim.Sirket("KILITLER")
            If VeriErisim.Calistir(_komut, "UPDATE " & tablo & " SET KLTKULKOD=@KUL, KLTTAR=@TAR WHERE KLTMODUL=@MODUL",
                                   "@KUL", Islemler.KulKod, "@TAR", Now, "@MODUL", CInt(modul)) = 0 Then
                VeriErisim.Calistir(_komut, "INSERT INTO " & tablo & " (KLTMODUL,KLTKULKOD,KLTTAR) VALUES (@MODUL,@KUL,@TAR)",
                                    "@KUL", Islemler.KulKod, "@TAR", Now, "@MODUL", CInt(modul))
            End If
        End Sub

        ''' <summary>Marks the module's lock as released; the row lock itself ends with the transaction.</summary>
        Public Sub SetLockTable(modul As Moduller)
            VeriErisim.Calistir(_komut, "UPDATE " & VeriErisim.Sirket("KILITLER") & " SET KLTKULKOD='' WHERE KLTMODUL=@MODUL", "@MODUL", CInt(modul))
        End Sub

        ''' <summary>The picture kept for a card (RESIMLER), Nothing when there is none.</summary>
        Public Function GetResim(modul As Moduller, kod As String) As Image
            If String.IsNullOrWhiteSpace(kod) Then Return Nothing
            Dim veri = TryCast(VeriErisim.Deger(_komut, "SELECT TOP 1 RESIM FROM " & VeriErisim.Sirket("RESIMLER") & " WHERE RESMODUL=@MODUL AND RESKOD=@KOD",
                                                "@MODUL", CInt(modul), "@KOD", kod.Trim), Byte())
            If veri Is Nothing OrElse veri.Length = 0 Then Return Nothing
            Using akis As New IO.MemoryStream(veri), resim = Image.FromStream(akis)
                Return New Bitmap(resim)
            End Using
        End Function

        ''' <summary>The VAT rate (percent) of a VAT number of the master database's KDVORAN; 0 when unknown.</summary>
        Public Function GetKdvOran(kdvNo As Integer, masterName As String) As Decimal
            Return VeriErisim.Sayi(VeriErisim.Deger(_komut, "SELECT TOP 1 KDVORAN FROM " & masterName & "..KDVORAN WHERE KDVNO=@NO", "@NO", kdvNo))
        End Function
    End Class

    ''' <summary>
    ''' The captions a module gives its three special codes (BASLIKLAR rows 1-3 of the module and
    ''' title type). A module that defines one set only uses it for every type; "Özel Kod n" where
    ''' the module defines none.
    ''' </summary>
    Public Class Titles
        ''' <summary>Which caption set of the module is read.</summary>
        Public Enum [Type]
            Getir = 1
            Veri = 2
            Fis = 3
            Siparis = 4
        End Enum

        ''' <summary>The three captions.</summary>
        Public Class IResult
            Public Property Saha1 As String = "Özel Kod 1"
            Public Property Saha2 As String = "Özel Kod 2"
            Public Property Saha3 As String = "Özel Kod 3"
        End Class

        Private ReadOnly _komut As SqlCommand
        Private ReadOnly _modul As Moduller

        Public Sub New(komut As SqlCommand, modul As Moduller)
            _komut = komut
            _modul = modul
        End Sub

        Public Function Islem(tip As [Type]) As IResult
            Dim sonuc As New IResult
            Dim dt = VeriErisim.Tablo(_komut, "SELECT BSLTIP, BSLSIRA, BSLBASLIK FROM " & VeriErisim.Sirket("BASLIKLAR") & " WITH(NOLOCK) WHERE BSLMODUL=@MODUL AND BSLBASLIK<>''",
                                      "@MODUL", CInt(_modul))
            ' Applied from the least wanted set to the most: the asked type wins, then the module's lowest other type.
            For Each satir In dt.Rows.Cast(Of DataRow).OrderBy(Function(r) If(CInt(r("BSLTIP")) = CInt(tip), 0, 1)).ThenBy(Function(r) CInt(r("BSLTIP"))).Reverse
                Dim baslik = satir("BSLBASLIK").ToString.Trim
                Select Case CInt(satir("BSLSIRA"))
                    Case 1 : sonuc.Saha1 = baslik
                    Case 2 : sonuc.Saha2 = baslik
                    Case 3 : sonuc.Saha3 = baslik
                End Select
            Next
            Return sonuc
        End Function
    End Class

    ''' <summary>Checks a document's cards before it is saved; a failed check tells the user why.</summary>
    Public Class Controls
        Private ReadOnly _komut As SqlCommand

        Public Sub New(komut As SqlCommand)
            _komut = komut
        End Sub

        ''' <summary>True when the stock card exists and is in use (STKCALFLAG 1).</summary>
        Public Function Stok(stkKod As String) As Boolean
            Dim dt = VeriErisim.Tablo(_komut, "SELECT TOP 1 STKCALFLAG FROM " & VeriErisim.Sirket("STKKART") & " WITH(NOLOCK) WHERE STKKOD=@STKKOD", "@STKKOD", If(stkKod, "").Trim)
            If dt.Rows.Count = 0 Then
                Uyar(stkKod & " Kodlu Ürün Kartı Bulunamadı ...")
                Return False
            End If
            If VeriErisim.Sayi(dt.Rows(0)(0)) <> 1 Then
                Uyar(stkKod & " Kodlu Ürün Kartı Kullanım Dışı (Pasif) ...")
                Return False
            End If
            Return True
        End Function

        Private Shared Sub Uyar(metin As String)
            Dim msj As New Editors.Messages(Islemler.ApplicationName)
            msj.Mesaj(metin, True)
        End Sub
    End Class

    ''' <summary>
    ''' Keeps the orders' delivery balance. An order line is delivered by the delivery notes and
    ''' invoices made from it (IRSHAR/FATHAR lines naming its order and tracking number, or its line
    ''' number when it has none); an opening order line (SIPHARAKFLAG 1) also by the closing order lines
    ''' (AKFLAG 2) of the same customer, direction and tracking number. A closing order line is itself
    ''' delivered by its own documents only.
    ''' </summary>
    Public Class Mizan
        Private ReadOnly _komut As SqlCommand

        Public Sub New(komut As SqlCommand)
            _komut = komut
        End Sub

        ''' <summary>Rebalances the orders of the saved order's customer and direction.</summary>
        Public Sub Siparis(refNo As Integer)
            Dim fis = VeriErisim.Tablo(_komut, "SELECT SIPFISGCFLAG, SIPFISCARKOD FROM " & VeriErisim.Sirket("SIPFIS") & " WHERE SIPFISREFNO=@REFNO", "@REFNO", refNo)
            If fis.Rows.Count = 0 Then Exit Sub
            Dengele(fis.Rows(0)("SIPFISCARKOD").ToString.Trim, CInt(VeriErisim.Sayi(fis.Rows(0)("SIPFISGCFLAG"))))
        End Sub

        ''' <summary>
        ''' For every order line of a customer and direction: delivered = its documents + (opening lines)
        ''' the closing lines with its tracking number, at most the ordered quantity; the other units
        ''' follow the first in proportion where documents deliver; remaining = ordered - delivered. A
        ''' line with a quantity is delivered when nothing remains, an order when all its stock and
        ''' service lines with a quantity are.
        ''' </summary>
        Friend Sub Dengele(carKod As String, gcFlag As Integer)
            Dim har = VeriErisim.Sirket("SIPHAR")
            Dim musteri = " SIPHARCARKOD=@CARKOD AND SIPHARGCFLAG=@GCFLAG"
            Dim kapamalar As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
            For Each satir As DataRow In VeriErisim.Tablo(_komut, "SELECT SIPHARTAKIPNO, SUM(SIPHARMIKTAR) M1, SUM(SIPHARMIKTAR2) M2, SUM(SIPHARMIKTAR3) M3, SUM(SIPHARMIKTAR4) M4, " &
                                                          "SUM(SIPHARMIKTAR5) M5, MAX(SIPHARTAR) SONTAR FROM " & har & " WHERE SIPHARAKFLAG=2 AND" & musteri &
                                                          " AND SIPHARTAKIPNO<>'' GROUP BY SIPHARTAKIPNO", "@CARKOD", carKod, "@GCFLAG", gcFlag).Rows
                kapamalar(satir("SIPHARTAKIPNO").ToString.Trim) = satir
            Next
            ' What each document kind delivered, per order line: by (order, tracking no) and by (order, line no).
            Dim belgeler As New Dictionary(Of String, Tuple(Of Decimal, Date))(StringComparer.OrdinalIgnoreCase)
            Dim anahtar = Function(refNo As Object, takipNo As String, sira As Object) refNo.ToString & If(takipNo <> "", "|T|" & takipNo, "|S|" & sira.ToString)
            For Each onek In {"IRS", "FAT"}
                Dim h = onek & "HAR", f = onek & "FIS"
                For Each satir As DataRow In VeriErisim.Tablo(_komut, "SELECT H." & h & "SIPREFNO R, H." & h & "SIPSIRANO S, H." & h & "TAKIPNO T, SUM(H." & h & "TESMIKTAR) Q, MAX(F." & f & "TAR) SONTAR " &
                                                              "FROM " & VeriErisim.Sirket(h) & " H JOIN " & VeriErisim.Sirket(f) & " F ON F." & f & "REFNO=H." & h & "REFNO " &
                                                              "WHERE H." & h & "SIPREFNO IN (SELECT SIPHARREFNO FROM " & har & " WHERE" & musteri & ") " &
                                                              "GROUP BY H." & h & "SIPREFNO, H." & h & "SIPSIRANO, H." & h & "TAKIPNO", "@CARKOD", carKod, "@GCFLAG", gcFlag).Rows
                    Dim belge = anahtar(satir("R"), satir("T").ToString.Trim, satir("S"))
                    Dim onceki As Tuple(Of Decimal, Date) = Nothing
                    Dim miktar = VeriErisim.Sayi(satir("Q")), tarih = CDate(satir("SONTAR"))
                    If belgeler.TryGetValue(belge, onceki) Then
                        belgeler(belge) = Tuple.Create(onceki.Item1 + miktar, If(onceki.Item2 > tarih, onceki.Item2, tarih))
                    Else
                        belgeler(belge) = Tuple.Create(miktar, tarih)
                    End If
                Next
            Next

            Dim satirlar = VeriErisim.Tablo(_komut, "SELECT SIPHARREFNO, SIPHARSIRANO, SIPHARAKFLAG, SIPHARTAKIPNO, SIPHARMIKTAR, SIPHARMIKTAR2, SIPHARMIKTAR3, SIPHARMIKTAR4, SIPHARMIKTAR5, " &
                                            "SIPHARTESMIKTAR, SIPHARTESMIKTAR2, SIPHARTESMIKTAR3, SIPHARTESMIKTAR4, SIPHARTESMIKTAR5, SIPHARKALMIKTAR, SIPHARKALMIKTAR2, " &
                                            "SIPHARKALMIKTAR3, SIPHARKALMIKTAR4, SIPHARKALMIKTAR5, SIPHARTESFLAG, SIPHARTESSONTAR FROM " & har & " WHERE" & musteri, "@CARKOD", carKod, "@GCFLAG", gcFlag)
            Dim fisler As New HashSet(Of Integer)
            For Each satir As DataRow In satirlar.Rows
                Dim takipNo = satir("SIPHARTAKIPNO").ToString.Trim
                Dim kapama As DataRow = Nothing
                If CInt(VeriErisim.Sayi(satir("SIPHARAKFLAG"))) = 1 AndAlso takipNo <> "" Then kapamalar.TryGetValue(takipNo, kapama)
                Dim belge As Tuple(Of Decimal, Date) = Nothing
                belgeler.TryGetValue(anahtar(satir("SIPHARREFNO"), takipNo, satir("SIPHARSIRANO")), belge)
                Dim miktar1 = VeriErisim.Sayi(satir("SIPHARMIKTAR"))
                Dim belgeMiktar = If(belge Is Nothing, 0D, belge.Item1)
                Dim sonTar = Tarih.Bos
                If kapama IsNot Nothing Then sonTar = CDate(kapama("SONTAR"))
                If belge IsNot Nothing AndAlso belge.Item2 > sonTar Then sonTar = belge.Item2

                Dim degerler As New List(Of Object)
                Dim degisti = False
                Dim tes1 As Decimal = 0
                For n = 1 To 5
                    Dim ek = If(n = 1, "", n.ToString)
                    Dim miktar = VeriErisim.Sayi(satir("SIPHARMIKTAR" & ek))
                    Dim tes = If(kapama Is Nothing, 0D, VeriErisim.Sayi(kapama("M" & n))) +
                              If(n = 1, belgeMiktar, If(miktar1 = 0, 0D, belgeMiktar * miktar / miktar1))
                    tes = Math.Max(Math.Min(tes, miktar), 0D)
                    If n = 1 Then tes1 = tes
                    Dim kal = miktar - tes
                    degisti = degisti OrElse tes <> VeriErisim.Sayi(satir("SIPHARTESMIKTAR" & ek)) OrElse kal <> VeriErisim.Sayi(satir("SIPHARKALMIKTAR" & ek))
                    degerler.AddRange({"@TES" & n, tes, "@KAL" & n, kal})
                Next
                Dim bitti = If(miktar1 > 0 AndAlso tes1 >= miktar1, 1, 0)
                degisti = degisti OrElse bitti <> CInt(VeriErisim.Sayi(satir("SIPHARTESFLAG"))) OrElse
                          (Not IsDBNull(satir("SIPHARTESSONTAR")) AndAlso CDate(satir("SIPHARTESSONTAR")) <> sonTar)
                fisler.Add(CInt(satir("SIPHARREFNO")))
                If Not degisti Then Continue For
                degerler.AddRange({"@FLAG", bitti, "@SONTAR", sonTar, "@REFNO", satir("SIPHARREFNO"), "@SIRANO", satir("SIPHARSIRANO")})
                VeriErisim.Calistir(_komut, "UPDATE " & har & " SET SIPHARTESMIKTAR=@TES1, SIPHARTESMIKTAR2=@TES2, SIPHARTESMIKTAR3=@TES3, SIPHARTESMIKTAR4=@TES4, " &
                                    "SIPHARTESMIKTAR5=@TES5, SIPHARKALMIKTAR=@KAL1, SIPHARKALMIKTAR2=@KAL2, SIPHARKALMIKTAR3=@KAL3, SIPHARKALMIKTAR4=@KAL4, " &
                                    "SIPHARKALMIKTAR5=@KAL5, SIPHARTESFLAG=@FLAG, SIPHARTESSONTAR=@SONTAR WHERE SIPHARREFNO=@REFNO AND SIPHARSIRANO=@SIRANO", degerler.ToArray)
            Next
            For Each refNo In fisler
                Dim acik = CInt(VeriErisim.Sayi(VeriErisim.Deger(_komut, "SELECT COUNT(*) FROM " & har & " WHERE SIPHARREFNO=@REFNO AND SIPHARKODTIP<>3 AND SIPHARSTKKOD<>'' " &
                                                                 "AND SIPHARMIKTAR>0 AND SIPHARTESFLAG=0", "@REFNO", refNo)))
                VeriErisim.Calistir(_komut, "UPDATE " & VeriErisim.Sirket("SIPFIS") & " SET SIPFISTESLIMFLAG=@FLAG WHERE SIPFISREFNO=@REFNO", "@FLAG", If(acik = 0, 1, 0), "@REFNO", refNo)
            Next
        End Sub
    End Class
End Namespace
