' Prepares, fills and saves customer complaint records in the company database's SIPSIKAYET table.
' Yeni clears the form. KalemdenDoldur then fills it from a chosen order line, given either as a
' DataRow or as a picker result; without that, the record stays unlinked with tracking number 0.
' Kaydet_Click checks the editors, assigns a yearly sequential complaint number if none exists,
' and limits the quantity to what is still open on the order line. It then runs one
' insert-or-update keyed on that number. Every database step shares the Baglan connection and
' closes it when finished, so these steps must run one after another, never nested.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

Partial Public Class FrmMusteriSikayet
   Inherits DevExpress.XtraEditors.XtraForm

   ''' <summary>
   ''' Resets every editor to its blank-form value. The schema check and the type list load run
   ''' first, so the type editor has its choices before its text is cleared. The complaint number
   ''' stays blank here and is assigned later, either when an order line is chosen or at save. The
   ''' complaint quantity starts at 1 so the positive-quantity rule at save passes by default.
   ''' </summary>
   Private Sub Yeni()
      EnsureSikayetKolonlari()
      SikayetTipleriniYukle()
      txtSikRefNo.Text = ""
      txtSipRefNo.Text = ""
      txtTakipNo.Text = ""
      txtCariKod.Text = ""
      txtCariUnvan.Text = ""
      txtStkKod.Text = ""
      txtStkCins.Text = ""
      txtBirim.Text = ""
      txtPartiNo.Text = ""
      txtSeriNo1.Text = ""
      txtTarih.DateTime = Islemler.CalismaTarihi
      txtDurum.Text = "Yeni"
      txtOncelik.Text = "Normal"
      txtSipMiktar.Value = 0
      txtTesMiktar.Value = 0
      txtAcikMiktar.Value = 0
      txtSikMiktar.Value = 1
      txtSikTip.Text = ""
      txtMusteriBeklenti.Text = ""
      txtSikayetAciklama.Text = ""
      txtMusteriSikayetNo.Text = ""
      txtYurtIciDisi.Text = ""
      txtHataProsesi.Text = ""
      txtTespitYeri.Text = ""
      txtTespitSekli.Text = ""
      txtMalzemeKalitesi.Text = ""
      txtAgirlik.Value = 0
      txtToplamAgirlik.Value = 0
      txtReworkAdet.Value = 0
      txtSortingFiyat.Value = 0
      txtRetouchingFiyat.Value = 0
      txtSikayetMaliyeti.Value = 0
      txtUrunFiyati.Value = 0
      txtIadeMaliyeti.Value = 0
      txtDovizKodu.Text = ""
      ' Clears the currency rate held in the code editor's Tag as well; blanking the text alone
      ' would leave the old rate behind.
      DovizBilgisiniGoster("", 0)
      txtKapanmaTarihi.EditValue = Nothing
      txtCozumSuresi.Value = 0
      txtRamsLcc.Text = ""
      doc.Getir("")
      BaslikAyarla()
   End Sub

   ''' <summary>
   ''' Fills the form from an order row. Where a SIPHAR column is empty, the matching SIPFIS column
   ''' is used instead, as for the flag and the account code.
   ''' </summary>
   Private Overloads Sub KalemdenDoldur(kalem As DataRow)
      GcFlag = ToGcFlag(If(GetString(kalem, "SIPHARGCFLAG") <> "", GetString(kalem, "SIPHARGCFLAG"), GetString(kalem, "SIPFISGCFLAG")))
      ' Runs after GcFlag is set, so anything it reads from the flag sees the new value.
      BaslikAyarla()
      txtSipRefNo.Text = GetString(kalem, "SIPFISREFNO")
      txtTakipNo.Text = GetString(kalem, "SIPHARTAKIPNO")
      txtSikRefNo.Text = SikayetNoOlustur(txtTakipNo.Text)
      txtCariKod.Text = If(GetString(kalem, "SIPHARCARKOD") <> "", GetString(kalem, "SIPHARCARKOD"), GetString(kalem, "SIPFISCARKOD"))
      txtCariUnvan.Text = GetString(kalem, "SIPFISCARUNVAN")
      txtStkKod.Text = GetString(kalem, "SIPHARSTKKOD")
      txtStkCins.Text = GetString(kalem, "SIPHARSTKCINS")
      txtBirim.Text = GetString(kalem, "SIPHARSTKBRM")
      txtPartiNo.Text = GetString(kalem, "SIPHARPARTINO")
      txtSeriNo1.Text = GetString(kalem, "SIPHARSERINO1")
      txtSipMiktar.Value = GetDecimal(kalem, "SIPHARMIKTAR")
      ' Delivered quantity falls back to the ordered quantity when none is recorded: ordered 100
      ' with delivered 0 gives 100.
      txtTesMiktar.Value = If(GetDecimal(kalem, "SIPHARTESMIKTAR") > 0, GetDecimal(kalem, "SIPHARTESMIKTAR"), GetDecimal(kalem, "SIPHARMIKTAR"))
      ' The open quantity is the delivered quantity minus active complaints already filed on this
      ' tracking number: delivered 80 with 30 filed leaves 50, and the complaint quantity defaults
      ' to 50. When nothing is open the default is 1, which the save check then refuses for a
      ' linked line.
      txtAcikMiktar.Value = GetSikayeteAcikMiktar(txtTakipNo.Text, txtTesMiktar.Value)
      txtSikMiktar.Value = If(txtAcikMiktar.Value > 0, txtAcikMiktar.Value, 1)
      Dim dovizKodu As String = GetString(kalem, "SIPHARDOVKOD")
      Dim dovizKuru As Decimal = GetDecimal(kalem, "SIPHARDOVKUR")
      ' With a currency code, the currency price is used, otherwise the local price; the rate
      ' travels with the code into DovizBilgisiniGoster.
      txtUrunFiyati.Value = If(dovizKodu <> "", GetDecimal(kalem, "SIPHARDOVFIYAT"), GetDecimal(kalem, "SIPHARFIYAT"))
      DovizBilgisiniGoster(dovizKodu, dovizKuru)
      ' Weight loading and the weight total run last, after the stock code and the complaint
      ' quantity are filled in.
      StokAgirliginiYukle()
      AgirlikToplaminiHesapla()
   End Sub

   ''' <summary>
   ''' Does the same filling as the DataRow overload but from a typed picker result, with no
   ''' fallback columns. A Nothing currency code becomes empty, and a code of only spaces counts as
   ''' no currency.
   ''' </summary>
   Private Overloads Sub KalemdenDoldur(kalem As FrmSiparisKalemList.Result)
      GcFlag = kalem.GcFlag
      BaslikAyarla()
      txtSipRefNo.Text = kalem.RefNo.ToString()
      txtTakipNo.Text = kalem.TakipNo
      txtSikRefNo.Text = SikayetNoOlustur(txtTakipNo.Text)
      txtCariKod.Text = kalem.CarKod
      txtCariUnvan.Text = kalem.CarUnvan
      txtStkKod.Text = kalem.StkKod
      txtStkCins.Text = kalem.StkCinsi
      txtBirim.Text = kalem.Birim
      txtPartiNo.Text = kalem.PartiNo
      txtSeriNo1.Text = kalem.SeriNo1
      txtSipMiktar.Value = kalem.Miktar
      txtTesMiktar.Value = If(kalem.TesMiktar > 0, kalem.TesMiktar, kalem.Miktar)
      txtAcikMiktar.Value = GetSikayeteAcikMiktar(txtTakipNo.Text, txtTesMiktar.Value)
      txtSikMiktar.Value = If(txtAcikMiktar.Value > 0, txtAcikMiktar.Value, 1)
      Dim dovizKodu As String = If(kalem.DovizKodu, "")
      txtUrunFiyati.Value = If(dovizKodu.Trim() <> "", kalem.DovizFiyati, kalem.Fiyat)
      DovizBilgisiniGoster(dovizKodu, kalem.DovizKuru)
      StokAgirliginiYukle()
      AgirlikToplaminiHesapla()
   End Sub

   ''' <summary>
   ''' The code is shown trimmed. The rate has no editor of its own, so it is kept in the code
   ''' editor's Tag until save.
   ''' </summary>
   Private Sub DovizBilgisiniGoster(dovizKodu As String, dovizKuru As Decimal)
      txtDovizKodu.Text = dovizKodu.Trim()
      txtDovizKodu.Tag = dovizKuru
   End Sub

   ''' <summary>
   ''' Every new complaint, order-linked or not, takes a number of its own: "SKY-", the four-digit
   ''' year of txtTarih and a five-digit sequence, 13 characters in all. For example,
   ''' if the highest 2024 number is SKY-202400041, this returns SKY-202400042. The year comes from
   ''' the form date, not today, so txtTarih must be set first.
   ''' </summary>
   Private Function SikayetNoOlustur(takipNo As String) As String
      Dim yil As String = txtTarih.DateTime.Year.ToString()
      Try

         ' Closes a connection left open, because Open throws on an already-open connection. The
         ' Finally closes it again, so a caller holding Baglan open loses it.
         If Baglan.State = ConnectionState.Open Then Baglan.Close()
         Baglan.Open()

         ' Takes the highest numeric five-digit tail among 13-character numbers with this year's
         ' prefix. A non-numeric tail counts as 0, and no matching rows give 0, so the first
         ' number of a year ends in 00001.
         Dim sql As String = "SELECT ISNULL(MAX(CASE WHEN ISNUMERIC(RIGHT(SIPSKEVRAKNO,5))=1 THEN CAST(RIGHT(SIPSKEVRAKNO,5) AS INT) ELSE 0 END),0) FROM " & Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK) WHERE LEN(SIPSKEVRAKNO)=13 AND SIPSKEVRAKNO LIKE @PREFIX"
         Dim komut As New SqlCommand(sql, Baglan)
         komut.Parameters.AddWithValue("@PREFIX", "SKY-" & yil & "%")
         Dim sonEvrakNo As Integer = CInt(komut.ExecuteScalar()) + 1
         ' The 00000 format keeps the number at 13 characters while the sequence stays below
         ' 100000, which the LEN filter above relies on.
         Return "SKY-" & yil & sonEvrakNo.ToString("00000")
      Finally
         If Baglan.State = ConnectionState.Open Then Baglan.Close()
      End Try
   End Function

   ''' <summary>
   ''' Both an empty value and "0" mean the complaint is not tied to an order line; unlinked records
   ''' are stored with "0".
   ''' </summary>
   Private Function SiparisKalemiSeciliMi() As Boolean
      Dim takipNo As String = txtTakipNo.Text.Trim()
      Return takipNo <> "" AndAlso takipNo <> "0"
   End Function

   ''' <summary>
   ''' Detaches the form from its order line but keeps the account, stock and complaint fields. The
   ''' tracking fields become "0" so SiparisKalemiSeciliMi reports unlinked, and a number is
   ''' generated only when none exists yet.
   ''' </summary>
   Private Sub SiparisBaginiTemizle()
      txtSipRefNo.Text = "0"
      txtTakipNo.Text = "0"
      txtPartiNo.Text = ""
      txtSeriNo1.Text = ""
      txtSipMiktar.Value = 0
      txtTesMiktar.Value = 0
      txtAcikMiktar.Value = 0
      txtUrunFiyati.Value = 0
      txtDovizKodu.Text = ""
      DovizBilgisiniGoster("", 0)
      If txtSikRefNo.Text.Trim() = "" Then txtSikRefNo.Text = SikayetNoOlustur("0")
   End Sub

   ''' <summary>
   ''' Fills defaults just before validation, so unlinked records save with 0 references and a
   ''' number. For an unlinked complaint with no open quantity, the open quantity is copied from the
   ''' complaint quantity: complaining about 5 stores 5 open.
   ''' </summary>
   Private Sub ManuelKayitVarsayilanlariniAyarla()
      If txtSipRefNo.Text.Trim() = "" Then txtSipRefNo.Text = "0"
      If txtTakipNo.Text.Trim() = "" Then txtTakipNo.Text = "0"
      If txtSikRefNo.Text.Trim() = "" Then txtSikRefNo.Text = SikayetNoOlustur(txtTakipNo.Text)
      If SiparisKalemiSeciliMi() = False AndAlso txtAcikMiktar.Value = 0 Then
         txtAcikMiktar.Value = txtSikMiktar.Value
      End If
   End Sub

   ''' <summary>
   ''' Order matters here. Totals and defaults are computed before any check, so both the checks and
   ''' the saved values see them. Number generation and the open-quantity lookup each open and close
   ''' Baglan, so they finish before Baglan is opened for the save.
   ''' </summary>
   Private Sub Kaydet_Click(sender As Object, e As EventArgs)
      Try
         EnsureSikayetKolonlari()
         AgirlikToplaminiHesapla()
         MaliyetToplaminiHesapla()
         ManuelKayitVarsayilanlariniAyarla()
         If txtCariKod.Text.Trim() = "" Then
            Msg.Mesaj("Lütfen cari kart seçiniz ...", True)
            Exit Sub
         End If

         If txtStkKod.Text.Trim() = "" Then
            Msg.Mesaj("Lütfen stok kart seçiniz veya sipariş kalemi seçiniz ...", True)
            Exit Sub
         End If

         ' Fallback only; the defaults step above already fills an empty number.
         If txtSikRefNo.Text.Trim() = "" Then
            txtSikRefNo.Text = SikayetNoOlustur(txtTakipNo.Text)
         End If

         If txtSikMiktar.Value <= 0 Then
            Msg.Mesaj("Şikayet miktarı sıfırdan büyük olmalıdır ...", True)
            Exit Sub
         End If

         If SiparisKalemiSeciliMi() Then
            ' Passing this record's own number leaves its previously saved quantity out of the
            ' sum. For example, delivered 100, other complaints 60 and this one saved at 30 gives
            ' open 40, so 40 is accepted and 41 refused. Counting itself would leave only 10.
            Dim acikMiktar As Decimal = GetSikayeteAcikMiktar(txtTakipNo.Text.Trim(), txtTesMiktar.Value, txtSikRefNo.Text.Trim())
            If txtSikMiktar.Value > acikMiktar Then
               Msg.Mesaj("Şikayet miktarı şikayete açık miktardan büyük olamaz. Açık miktar: " & acikMiktar.ToString("n2"), True)
               Exit Sub
            End If
         End If

         KapanmaVeCozumSuresiAyarla()
         If Baglan.State = ConnectionState.Open Then Baglan.Close()
         Baglan.Open()

         Dim sikKomut As New SqlCommand With {.Connection = Baglan}
         ' Runs one statement keyed on the complaint number. An existing number gets an update
         ' that rewrites the editable fields and the changed-by stamps but leaves the creation
         ' fields untouched. A new number gets an insert that sets the creator fields, with the
         ' times taken from GETDATE().
         sikKomut.CommandText = "
IF EXISTS (SELECT 1 FROM " & Islemler.SirketName & "..SIPSIKAYET WHERE SIPSKEVRAKNO=@SIPSKEVRAKNO)
BEGIN
    UPDATE " & Islemler.SirketName & "..SIPSIKAYET SET
        SIPSKTAR=@SIPSKTAR, SIPSKDURUM=@SIPSKDURUM, SIPSKONCELIK=@SIPSKONCELIK, SIPSKMIKTAR=@SIPSKMIKTAR,
        SIPSKTIP=@SIPSKTIP, SIPSKMUSTBEKLENTI=@SIPSKMUSTBEKLENTI, SIPSKACIKLAMA=@SIPSKACIKLAMA,
        SIPSKMUSTERISIKNO=@SIPSKMUSTERISIKNO, SIPSKYURTICIDISI=@SIPSKYURTICIDISI, SIPSKHATAPROSES=@SIPSKHATAPROSES,
        SIPSKTESPITYERI=@SIPSKTESPITYERI, SIPSKTESPITSEKLI=@SIPSKTESPITSEKLI, SIPSKKOKNEDENKATEGORI=@SIPSKKOKNEDENKATEGORI,
        SIPSKAGIRLIK=@SIPSKAGIRLIK, SIPSKTOPLAMAGIRLIK=@SIPSKTOPLAMAGIRLIK, SIPSKYENIDENISLEM=@SIPSKYENIDENISLEM,
        SIPSKAYIKLAMAMALIYETI=@SIPSKAYIKLAMAMALIYETI, SIPSKDUZELTMEMALIYETI=@SIPSKDUZELTMEMALIYETI, SIPSKTOPLAMMALIYET=@SIPSKTOPLAMMALIYET,
        SIPSKIADEMALIYETI=@SIPSKIADEMALIYETI,
        SIPSKURUNFIYAT=@SIPSKURUNFIYAT, SIPSKKAPATMATAR=@SIPSKKAPATMATAR, SIPSKKAPATAN=@SIPSKKAPATAN, SIPSKCOZUMSURESI=@SIPSKCOZUMSURESI,
        SIPSKRAMSLCC=@SIPSKRAMSLCC, SIPSKDOVKOD=@SIPSKDOVKOD, SIPSKDOVKUR=@SIPSKDOVKUR,
        SIPSKGCFLAG=@SIPSKGCFLAG, SIPSKSIPREFNO=@SIPSKSIPREFNO, SIPSKSIPTAKIPNO=@SIPSKSIPTAKIPNO,
        SIPSKCARKOD=@SIPSKCARKOD, SIPSKCARUNVAN=@SIPSKCARUNVAN, SIPSKSTKKOD=@SIPSKSTKKOD, SIPSKSTKCINS=@SIPSKSTKCINS, SIPSKSTKBRM=@SIPSKSTKBRM,
        SIPSKPARTINO=@SIPSKPARTINO, SIPSKSERINO1=@SIPSKSERINO1, SIPSKSIPMIKTAR=@SIPSKSIPMIKTAR, SIPSKTESMIKTAR=@SIPSKTESMIKTAR, SIPSKACIKMIKTAR=@SIPSKACIKMIKTAR,
        SIPSKDEGKULKOD=@SIPSKDEGKULKOD, SIPSKDEGTAR=GETDATE(),
        SIPSKGUNCELLEYEN=@SIPSKGUNCELLEYEN, SIPSKGUNCELLEYENTAR=GETDATE()
    WHERE SIPSKEVRAKNO=@SIPSKEVRAKNO
END
ELSE
BEGIN
    INSERT INTO " & Islemler.SirketName & "..SIPSIKAYET
    (SIPSKEVRAKNO, SIPSKTAR, SIPSKDURUM, SIPSKONCELIK, SIPSKKAYKULKOD, SIPSKKAYKULADI, SIPSKKAYTAR,
     SIPSKEKLEYEN, SIPSKEKLEYENTAR, SIPSKGCFLAG, SIPSKSIPREFNO, SIPSKSIPTAKIPNO, SIPSKCARKOD, SIPSKCARUNVAN, SIPSKSTKKOD, SIPSKSTKCINS, SIPSKSTKBRM,
     SIPSKPARTINO, SIPSKSERINO1, SIPSKSIPMIKTAR, SIPSKTESMIKTAR, SIPSKACIKMIKTAR, SIPSKMIKTAR,
     SIPSKTIP, SIPSKMUSTBEKLENTI, SIPSKACIKLAMA, SIPSKMUSTERISIKNO, SIPSKYURTICIDISI, SIPSKHATAPROSES,
     SIPSKTESPITYERI, SIPSKTESPITSEKLI, SIPSKKOKNEDENKATEGORI, SIPSKAGIRLIK, SIPSKTOPLAMAGIRLIK, SIPSKYENIDENISLEM,
     SIPSKAYIKLAMAMALIYETI, SIPSKDUZELTMEMALIYETI, SIPSKTOPLAMMALIYET, SIPSKIADEMALIYETI, SIPSKURUNFIYAT, SIPSKKAPATMATAR, SIPSKKAPATAN, SIPSKCOZUMSURESI,
     SIPSKRAMSLCC, SIPSKDOVKOD, SIPSKDOVKUR)
    VALUES
    (@SIPSKEVRAKNO, @SIPSKTAR, @SIPSKDURUM, @SIPSKONCELIK, @SIPSKKAYKULKOD, @SIPSKKAYKULADI, GETDATE(),
     @SIPSKEKLEYEN, GETDATE(), @SIPSKGCFLAG, @SIPSKSIPREFNO, @SIPSKSIPTAKIPNO, @SIPSKCARKOD, @SIPSKCARUNVAN, @SIPSKSTKKOD, @SIPSKSTKCINS, @SIPSKSTKBRM,
     @SIPSKPARTINO, @SIPSKSERINO1, @SIPSKSIPMIKTAR, @SIPSKTESMIKTAR, @SIPSKACIKMIKTAR, @SIPSKMIKTAR,
     @SIPSKTIP, @SIPSKMUSTBEKLENTI, @SIPSKACIKLAMA, @SIPSKMUSTERISIKNO, @SIPSKYURTICIDISI, @SIPSKHATAPROSES,
     @SIPSKTESPITYERI, @SIPSKTESPITSEKLI, @SIPSKKOKNEDENKATEGORI, @SIPSKAGIRLIK, @SIPSKTOPLAMAGIRLIK, @SIPSKYENIDENISLEM,
     @SIPSKAYIKLAMAMALIYETI, @SIPSKDUZELTMEMALIYETI, @SIPSKTOPLAMMALIYET, @SIPSKIADEMALIYETI, @SIPSKURUNFIYAT, @SIPSKKAPATMATAR, @SIPSKKAPATAN, @SIPSKCOZUMSURESI,
     @SIPSKRAMSLCC, @SIPSKDOVKOD, @SIPSKDOVKUR)
END"
         ' Supplies parameters for both branches; the updater and creator parameters go unused by
         ' whichever branch does not run.
         AddParams(sikKomut)

         sikKomut.ExecuteNonQuery()

         ' Runs only after the write succeeded; an exception skips this step and the success
         ' message.
         SikayetTipiniListeyeEkle(txtSikTip.Text.Trim())
         SetDocumentPath(True)

         Msg.Mesaj("Şikayet kaydı oluşturuldu ...", False)
      Catch ex As Exception
         ' Any failure in the checks' helpers or the write is shown here, and the Finally closes
         ' the connection.
         Msg.Hata(ex)
      Finally
         If Baglan.State = ConnectionState.Open Then Baglan.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Maps editors to parameters with text trimmed and numeric editor values passed as they are.
   ''' </summary>
   Private Sub AddParams(komut As SqlCommand)
      komut.Parameters.AddWithValue("@SIPSKEVRAKNO", txtSikRefNo.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKTAR", txtTarih.DateTime)
      komut.Parameters.AddWithValue("@SIPSKDURUM", txtDurum.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKONCELIK", txtOncelik.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKKAYKULKOD", Islemler.KulKod)
      komut.Parameters.AddWithValue("@SIPSKKAYKULADI", Islemler.KulAdi)
      komut.Parameters.AddWithValue("@SIPSKDEGKULKOD", Islemler.KulKod)
      komut.Parameters.AddWithValue("@SIPSKEKLEYEN", Islemler.KulKod)
      komut.Parameters.AddWithValue("@SIPSKGUNCELLEYEN", Islemler.KulKod)
      komut.Parameters.AddWithValue("@SIPSKGCFLAG", GetGcFlagValue())
      ' An empty reference becomes 0; any other text must convert to an integer, or the save fails
      ' into the caller's Catch.
      komut.Parameters.AddWithValue("@SIPSKSIPREFNO", If(txtSipRefNo.Text.Trim() = "", 0, CInt(txtSipRefNo.Text)))
      komut.Parameters.AddWithValue("@SIPSKSIPTAKIPNO", txtTakipNo.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKCARKOD", txtCariKod.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKCARUNVAN", txtCariUnvan.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKSTKKOD", txtStkKod.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKSTKCINS", txtStkCins.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKSTKBRM", txtBirim.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKPARTINO", txtPartiNo.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKSERINO1", txtSeriNo1.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKSIPMIKTAR", txtSipMiktar.Value)
      komut.Parameters.AddWithValue("@SIPSKTESMIKTAR", txtTesMiktar.Value)
      komut.Parameters.AddWithValue("@SIPSKACIKMIKTAR", txtAcikMiktar.Value)
      komut.Parameters.AddWithValue("@SIPSKMIKTAR", txtSikMiktar.Value)
      komut.Parameters.AddWithValue("@SIPSKTIP", txtSikTip.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKMUSTBEKLENTI", txtMusteriBeklenti.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKACIKLAMA", txtSikayetAciklama.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKMUSTERISIKNO", txtMusteriSikayetNo.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKYURTICIDISI", txtYurtIciDisi.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKHATAPROSES", txtHataProsesi.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKTESPITYERI", txtTespitYeri.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKTESPITSEKLI", txtTespitSekli.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKKOKNEDENKATEGORI", txtMalzemeKalitesi.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKAGIRLIK", txtAgirlik.Value)
      komut.Parameters.AddWithValue("@SIPSKTOPLAMAGIRLIK", txtToplamAgirlik.Value)
      komut.Parameters.AddWithValue("@SIPSKYENIDENISLEM", txtReworkAdet.Value)
      komut.Parameters.AddWithValue("@SIPSKAYIKLAMAMALIYETI", txtSortingFiyat.Value)
      komut.Parameters.AddWithValue("@SIPSKDUZELTMEMALIYETI", txtRetouchingFiyat.Value)
      komut.Parameters.AddWithValue("@SIPSKTOPLAMMALIYET", txtSikayetMaliyeti.Value)
      komut.Parameters.AddWithValue("@SIPSKIADEMALIYETI", txtIadeMaliyeti.Value)
      komut.Parameters.AddWithValue("@SIPSKURUNFIYAT", txtUrunFiyati.Value)
      komut.Parameters.AddWithValue("@SIPSKDOVKOD", txtDovizKodu.Text.Trim())
      komut.Parameters.AddWithValue("@SIPSKDOVKUR", DovizKuru())
      ' Without a closing date, 1 January 1900 is stored instead of a null.
      komut.Parameters.AddWithValue("@SIPSKKAPATMATAR", If(txtKapanmaTarihi.EditValue IsNot Nothing AndAlso txtKapanmaTarihi.Text.Trim() <> "", txtKapanmaTarihi.DateTime, DateSerial(1900, 1, 1)))
      ' The closer is set to the current user on every save while the status is Kapandı, and
      ' cleared otherwise. Reopening therefore clears it, and re-saving a closed record makes the
      ' current user the closer.
      komut.Parameters.AddWithValue("@SIPSKKAPATAN", If(txtDurum.Text.Trim() = "Kapandı", Islemler.KulKod, ""))
      komut.Parameters.AddWithValue("@SIPSKCOZUMSURESI", txtCozumSuresi.Value)
      komut.Parameters.AddWithValue("@SIPSKRAMSLCC", txtRamsLcc.Text.Trim())
   End Sub

   ''' <summary>
   ''' Returns the delivered quantity minus the summed quantity of matching complaints, skipping
   ''' currentEvrakNo. The result may be zero or negative when complaints already exceed delivery.
   ''' For an unlinked tracking number, the delivered quantity is returned without any query.
   ''' </summary>
   Private Function GetSikayeteAcikMiktar(takipNo As String, teslimMiktar As Decimal, Optional currentEvrakNo As String = "") As Decimal
      If takipNo.Trim() = "" OrElse takipNo.Trim() = "0" Then Return teslimMiktar

      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()
      ' Only complaints with SIPSKAKTIF=1 and the same flag and tracking number are counted, so
      ' inactive ones free their quantity again; ISNULL turns no matching rows into 0.
      Dim komut As New SqlCommand("SELECT ISNULL(SUM(SIPSKMIKTAR),0) FROM " & Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK) WHERE SIPSKAKTIF=1 AND SIPSKGCFLAG=@GCFLAG AND SIPSKSIPTAKIPNO=@TAKIPNO AND SIPSKEVRAKNO<>@EVRAKNO", Baglan)
      komut.Parameters.AddWithValue("@GCFLAG", GetGcFlagValue())
      komut.Parameters.AddWithValue("@TAKIPNO", takipNo.Trim())
      komut.Parameters.AddWithValue("@EVRAKNO", currentEvrakNo.Trim())
      Dim sikayetli As Decimal = Convert.ToDecimal(komut.ExecuteScalar())
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Return teslimMiktar - sikayetli
   End Function

End Class
