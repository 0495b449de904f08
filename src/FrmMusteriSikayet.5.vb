' Fills a customer complaint form from the SIPSIKAYET table and keeps its derived fields in step:
' looking up customer and stock cards, unit and total weight, complaint cost, closing date and
' resolution days, currency rate and the list of complaint types. Every database method closes the
' shared Baglan connection, reopens it, and closes it again in Finally. Callers close Baglan
' before calling another such method, because the callee reopens it. The HesaplamaBekle flag stops
' the weight and cost recalculations from running inside each other. The chosen currency rate is
' kept in txtDovizKodu.Tag rather than in a field.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.Obredex.Select
Partial Public Class FrmMusteriSikayet
  Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' Loads one complaint by reference number. The Get helpers return blanks or zeros for missing
  ''' columns and nulls, so an older table layout still loads.
  ''' </summary>
  Private Sub KaydiYukle(refNo As Integer)
    Try
      EnsureSikayetKolonlari()
      ' The connection is closed first so the method starts from a closed state even if a previous
      ' caller left it open.
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()

      Dim cmd As New SqlCommand("SELECT TOP 1 * FROM " & ObredexCommon.Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK) WHERE SIPSKREFNO=@SIPSKREFNO", Baglan)
      cmd.Parameters.AddWithValue("@SIPSKREFNO", refNo)
      Dim table As New DataTable
      Using da As New SqlDataAdapter(cmd)
        da.Fill(table)
      End Using
      ' If no record matches, the form keeps its current values; Finally still closes the
      ' connection.
      If table.Rows.Count = 0 Then Exit Sub

      Dim row As DataRow = table.Rows(0)
      ' GcFlag is read and BaslikAyarla is called before any editor is filled.
      Me.GcFlag = ToGcFlag(Me.GetString(row, "SIPSKGCFLAG"))
      Call BaslikAyarla()

      txtSikRefNo.Text = Me.GetString(row, "SIPSKEVRAKNO")
      txtTarih.DateTime = Me.GetDate(row, "SIPSKTAR")
      txtDurum.Text = Me.GetString(row, "SIPSKDURUM")
      txtOncelik.Text = Me.GetString(row, "SIPSKONCELIK")
      txtSipRefNo.Text = Me.GetString(row, "SIPSKSIPREFNO")
      txtTakipNo.Text = Me.GetString(row, "SIPSKSIPTAKIPNO")

      txtCariKod.Text = Me.GetString(row, "SIPSKCARKOD")
      txtCariUnvan.Text = Me.GetString(row, "SIPSKCARUNVAN")

      txtStkKod.Text = Me.GetString(row, "SIPSKSTKKOD")
      txtStkCins.Text = Me.GetString(row, "SIPSKSTKCINS")
      txtBirim.Text = Me.GetString(row, "SIPSKSTKBRM")
      txtPartiNo.Text = Me.GetString(row, "SIPSKPARTINO")
      txtSeriNo1.Text = Me.GetString(row, "SIPSKSERINO1")

      txtSipMiktar.Value = Me.GetDecimal(row, "SIPSKSIPMIKTAR")
      txtTesMiktar.Value = Me.GetDecimal(row, "SIPSKTESMIKTAR")
      ' When an order line is selected, the open quantity is recomputed from the tracking number,
      ' the delivered quantity and this complaint's document number; otherwise the stored value is
      ' shown.
      If SiparisKalemiSeciliMi() = True Then
        txtAcikMiktar.Value = Me.GetSikayeteAcikMiktar(txtTakipNo.Text, txtTesMiktar.Value, txtSikRefNo.Text)
      Else
        txtAcikMiktar.Value = Me.GetDecimal(row, "SIPSKACIKMIKTAR")
      End If
      txtSikMiktar.Value = Me.GetDecimal(row, "SIPSKMIKTAR")

      txtSikTip.Text = Me.GetString(row, "SIPSKTIP")
      txtMusteriBeklenti.Text = Me.GetString(row, "SIPSKMUSTBEKLENTI")
      txtSikayetAciklama.Text = Me.GetString(row, "SIPSKACIKLAMA")
      txtMusteriSikayetNo.Text = Me.GetString(row, "SIPSKMUSTERISIKNO")
      txtYurtIciDisi.Text = Me.GetString(row, "SIPSKYURTICIDISI")
      txtHataProsesi.Text = Me.GetString(row, "SIPSKHATAPROSES")
      txtTespitYeri.Text = Me.GetString(row, "SIPSKTESPITYERI")
      txtTespitSekli.Text = Me.GetString(row, "SIPSKTESPITSEKLI")
      txtMalzemeKalitesi.Text = Me.GetString(row, "SIPSKKOKNEDENKATEGORI")

      txtAgirlik.Value = Me.GetDecimal(row, "SIPSKAGIRLIK")
      txtToplamAgirlik.Value = Me.GetDecimal(row, "SIPSKTOPLAMAGIRLIK")
      txtReworkAdet.Value = Me.GetDecimal(row, "SIPSKYENIDENISLEM")
      txtSortingFiyat.Value = Me.GetDecimal(row, "SIPSKAYIKLAMAMALIYETI")
      txtRetouchingFiyat.Value = Me.GetDecimal(row, "SIPSKDUZELTMEMALIYETI")
      txtUrunFiyati.Value = Me.GetDecimal(row, "SIPSKURUNFIYAT")
      txtIadeMaliyeti.Value = Me.GetDecimal(row, "SIPSKIADEMALIYETI")
      txtSikayetMaliyeti.Value = Me.GetDecimal(row, "SIPSKTOPLAMMALIYET")
      Call Me.DovizBilgisiniGoster(Me.GetString(row, "SIPSKDOVKOD"), Me.GetDecimal(row, "SIPSKDOVKUR"))
      ' GetDate never returns a blank date, so a null closing date is turned into Date.MinValue
      ' here. Its year 1 is at most 1900, so SetDateEditValue clears the editor instead of showing
      ' the working date.
      SetDateEditValue(txtKapanmaTarihi, If(row.Table.Columns.Contains("SIPSKKAPATMATAR") AndAlso row("SIPSKKAPATMATAR") IsNot DBNull.Value, Me.GetDate(row, "SIPSKKAPATMATAR"), Date.MinValue))
      txtCozumSuresi.Value = Me.GetDecimal(row, "SIPSKCOZUMSURESI")
      txtRamsLcc.Text = Me.GetString(row, "SIPSKRAMSLCC")

      ' True is passed as yeniKlasor for the folder named after the complaint number.
      SetDocumentPath(True)
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Resolves a document number to its reference number and delegates. An unknown number returns
  ''' silently. The inner call closes and reopens Baglan, so the Finally here usually finds it
  ''' already closed.
  ''' </summary>
  Private Sub KaydiYukle(evrakNo As String)
    Try
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()
      Dim cmd As New SqlCommand("SELECT TOP 1 SIPSKREFNO FROM " & ObredexCommon.Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK) WHERE SIPSKEVRAKNO=@SIPSKEVRAKNO", Baglan)
      cmd.Parameters.AddWithValue("@SIPSKEVRAKNO", evrakNo.Trim)
      Dim result As Object = cmd.ExecuteScalar
      If result Is Nothing OrElse result Is DBNull.Value Then Exit Sub
      Call KaydiYukle(CInt(result))
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Any error is swallowed. An empty complaint number makes Path.Combine return the base complaint
  ''' path itself.
  ''' </summary>
  Private Sub SetDocumentPath(yeniKlasor As Boolean)
    Try
      Dim Yol As String = System.IO.Path.Combine(ObredexCommon.Islemler.Path.SiparisSikayetPath, Me.txtSikRefNo.Text.Trim)
      doc.Getir(Yol, yeniKlasor)
    Catch
    End Try
  End Sub

#Region "Cari kart"

  ''' <summary>
  ''' OrderCariKisit.Sorgu is appended as-is after WHERE 1=1, so it must begin with AND (or be
  ''' empty). When no card is found, a message is shown and both fields stay unchanged.
  ''' </summary>
  Private Sub CariKartGetir(cariKod As String)
    If cariKod.Trim = "" Then Exit Sub
    Try
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()

      Dim sql As String
      sql = "SELECT TOP 1 CARKOD, CARUNVAN FROM " & ObredexCommon.Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu & " AND CARKOD=@CARKOD"
      Dim komut As New SqlClient.SqlCommand(sql, Baglan)
      komut.Parameters.AddWithValue("@CARKOD", cariKod.Trim)
      Dim dataSet As SqlClient.SqlDataReader = komut.ExecuteReader
      If dataSet.Read Then
        txtCariKod.Text = dataSet("CARKOD").ToString.Trim
        txtCariUnvan.Text = dataSet("CARUNVAN").ToString.Trim
      Else
        Call Msg.Mesaj("Seçmiş olduğunuz cari kart bulunamadı ...", True)
      End If
      dataSet.Close()
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  ''' <summary>
  ''' The search text is trimmed and uppercased, each * becomes the SQL % wildcard, and the result
  ''' is wrapped in %. For example, "ab*12" becomes "%AB%12%", matched against code and title
  ''' joined. Exactly one match loads the card directly, several matches open the list form, and
  ''' none does nothing.
  ''' </summary>
  Private Sub CariKartAra(aranan As String)
    If aranan.Trim = "" Then Exit Sub
    Try
      Dim [like] As String = "%" & aranan.Trim.Replace("*", "%").ToUpper & "%"
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()

      Dim komut As New SqlCommand("SELECT COUNT(*) FROM " & ObredexCommon.Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu & " AND UPPER(CARKOD + CARUNVAN) LIKE @LIKE", Baglan)
      komut.Parameters.AddWithValue("@LIKE", [like])
      Dim sonuc As Integer = CInt(komut.ExecuteScalar)
      If sonuc = 1 Then
        komut.CommandText = "SELECT TOP 1 CARKOD FROM " & ObredexCommon.Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu & " AND UPPER(CARKOD + CARUNVAN) LIKE @LIKE ORDER BY CARKOD"
        Dim CarKod As String = Convert.ToString(komut.ExecuteScalar).Trim
        ' Closed here because CariKartGetir opens Baglan itself.
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        ' The order link is cleared before a new customer is loaded, both here and after a pick
        ' from the list.
        SiparisBaginiTemizle()
        CariKartGetir(CarKod)
      ElseIf sonuc > 1 Then
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        CariKartListesiAc(aranan)
      Else
        Exit Sub
      End If
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  Private Sub CariKartListesiAc(aranan As String)
    ' The list opens pre-filtered with the search text, and only the first selected result is
    ' used.
    Dim frmListCariKart As New ObredexCariForms.FrmListCarKart(True)
    frmListCariKart.txtAra.Text = aranan.Trim
    If frmListCariKart.ShowDialog = DialogResult.OK Then
      SiparisBaginiTemizle()
      Call CariKartGetir(frmListCariKart.Result(0).CarKod)
    End If
  End Sub

#End Region

#Region "Stok kart"

  ''' <summary>
  ''' The reader is closed before the weight is loaded, because StokAgirliginiYukle closes and
  ''' reopens the shared connection. The total weight is then recomputed from the new unit weight.
  ''' </summary>
  Private Sub StokKartGetir(stokKod As String)
    If stokKod.Trim = "" Then Exit Sub
    Try
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()

      Dim sql As String
      sql = "SELECT TOP 1 STKKOD, STKCINSI, STKBIRIM FROM " & ObredexCommon.Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@STKKOD"
      Dim komut As New SqlClient.SqlCommand(sql, Baglan)
      komut.Parameters.AddWithValue("@STKKOD", stokKod.Trim)
      Dim dataSet As SqlClient.SqlDataReader = komut.ExecuteReader
      If dataSet.Read Then
        txtStkKod.Text = dataSet("STKKOD").ToString.Trim
        txtStkCins.Text = dataSet("STKCINSI").ToString.Trim
        txtBirim.Text = dataSet("STKBIRIM").ToString.Trim
        dataSet.Close()
        Call StokAgirliginiYukle()
        Call AgirlikToplaminiHesapla()
      Else
        Call Msg.Mesaj("Seçmiş olduğunuz stok kartı bulunamadı ...", True)
        dataSet.Close()
      End If
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Same flow as CariKartAra, on stock code plus description and without an extra restriction.
  ''' </summary>
  Private Sub StokKartAra(aranan As String)
    If aranan.Trim = "" Then Exit Sub
    Try
      Dim [like] As String = "%" & aranan.Trim.Replace("*", "%").ToUpper & "%"
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()

      Dim komut As New SqlCommand("SELECT COUNT(*) FROM " & ObredexCommon.Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD + STKCINSI) LIKE @LIKE", Baglan)
      komut.Parameters.AddWithValue("@LIKE", [like])
      Dim sonuc As Integer = CInt(komut.ExecuteScalar)
      If sonuc = 1 Then
        komut.CommandText = "SELECT TOP 1 STKKOD FROM " & ObredexCommon.Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD + STKCINSI) LIKE @LIKE ORDER BY STKKOD"
        Dim StkKod As String = Convert.ToString(komut.ExecuteScalar).Trim
        ' Closed here because StokKartGetir opens Baglan itself.
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        SiparisBaginiTemizle()
        Call StokKartGetir(StkKod)
      ElseIf sonuc > 1 Then
        If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Call StokKartListesiAc(aranan)
      Else
        Exit Sub
      End If
    Catch ex As Exception
      Call Msg.Hata(ex)
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  Private Sub StokKartListesiAc(aranan As String)
    Dim frmListStk As New ObredexStokForms.FrmListStk(True)
    frmListStk.txtAra.Text = aranan.Trim
    If frmListStk.ShowDialog = DialogResult.OK Then
      SiparisBaginiTemizle()
      Call StokKartGetir(frmListStk.Result(0).StkKod)
    End If
  End Sub

#End Region

#Region "Yardimci metodlar"

  ''' <summary>
  ''' A missing column or a null gives "", and any other value is trimmed.
  ''' </summary>
  Private Function GetString(row As DataRow, fieldName As String) As String
    If row.Table.Columns.Contains(fieldName) = True AndAlso row(fieldName) IsNot DBNull.Value Then
      Return row(fieldName).ToString.Trim
    Else
      Return ""
    End If
  End Function

  ''' <summary>
  ''' A missing column, a null or blank text gives 0. Text that is not numeric throws to the
  ''' caller's Catch.
  ''' </summary>
  Private Function GetDecimal(row As DataRow, fieldName As String) As Decimal
    If row.Table.Columns.Contains(fieldName) = True AndAlso row(fieldName) IsNot DBNull.Value AndAlso row(fieldName).ToString.Trim <> "" Then
      Return Convert.ToDecimal(row(fieldName))
    Else
      Return 0
    End If
  End Function

  ''' <summary>
  ''' A missing column, a null or Date.MinValue falls back to the working date CalismaTarihi, never
  ''' to an empty date.
  ''' </summary>
  Private Function GetDate(row As DataRow, fieldName As String) As Date
    If row.Table.Columns.Contains(fieldName) = True AndAlso row(fieldName) IsNot DBNull.Value Then
      Dim tarih As Date = Convert.ToDateTime(row(fieldName))
      If tarih > Date.MinValue Then Return tarih
    End If
    Return ObredexCommon.Islemler.CalismaTarihi
  End Function

  ''' <summary>
  ''' Any year up to 1900 counts as "no date" and clears the editor.
  ''' </summary>
  Private Sub SetDateEditValue(editor As DateEdit, value As Date)
    If value.Year <= 1900 Then
      editor.EditValue = Nothing
    Else
      editor.DateTime = value
    End If
  End Sub

  ''' <summary>
  ''' Cost depends on the complaint quantity, so it is recomputed after the weight. The flag is
  ''' reset between the two calls, so both run.
  ''' </summary>
  Private Sub AgirlikToplaminiHesapla(sender As Object, e As EventArgs) Handles txtSikMiktar.EditValueChanged, txtAgirlik.EditValueChanged
    AgirlikToplaminiHesapla()
    MaliyetToplaminiHesapla()
  End Sub

  ''' <summary>
  ''' The guard makes any nested call return while a recalculation is running. The converted
  ''' quantity is used when it is positive. Otherwise, or on error, unit weight times quantity is
  ''' used, e.g. 2.5 × 40 = 100.
  ''' </summary>
  Private Sub AgirlikToplaminiHesapla()
    If HesaplamaBekle = True Then Exit Sub
    Try
      HesaplamaBekle = True
      Dim toplamAgirlik As Decimal = Miktar2AgirlikHesapla(txtSikMiktar.Value)
      If toplamAgirlik > 0 Then
        txtToplamAgirlik.Value = toplamAgirlik
      Else
        txtToplamAgirlik.Value = txtAgirlik.Value * txtSikMiktar.Value
      End If
    Catch
      txtToplamAgirlik.Value = txtAgirlik.Value * txtSikMiktar.Value
    Finally
      HesaplamaBekle = False
    End Try
  End Sub

  Private Sub MaliyetToplaminiHesapla(sender As Object, e As EventArgs) Handles txtMusteriBeklenti.EditValueChanged, txtReworkAdet.EditValueChanged, txtSortingFiyat.EditValueChanged, txtUrunFiyati.EditValueChanged, txtIadeMaliyeti.EditValueChanged
    MaliyetToplaminiHesapla()
  End Sub

  ''' <summary>
  ''' Cost is the sorting price plus rework times quantity, plus a term set by the customer
  ''' expectation. HURDA adds product price × quantity, and İADE or IADE adds return cost ×
  ''' quantity. Example: sorting 100, rework 2, quantity 10, HURDA at price 5 gives 100 + 20 + 50 =
  ''' 170.
  ''' </summary>
  Private Sub MaliyetToplaminiHesapla()
    If HesaplamaBekle = True Then Exit Sub
    Try
      HesaplamaBekle = True
      Dim miktar As Decimal = txtSikMiktar.Value
      Dim maliyet As Decimal = txtSortingFiyat.Value + txtReworkAdet.Value * miktar
      Dim etki As Decimal = 0
      ' Turkish-culture uppercasing turns "iade" into "İADE", so both spellings are listed.
      Select Case txtMusteriBeklenti.Text.Trim.ToUpper(New System.Globalization.CultureInfo("tr-TR"))
        Case "HURDA"
          etki = txtUrunFiyati.Value * miktar
        Case "İADE", "IADE"
          etki = txtIadeMaliyeti.Value * miktar
      End Select
      txtSikayetMaliyeti.Value = maliyet + etki
    Finally
      HesaplamaBekle = False
    End Try
  End Sub

  ''' <summary>
  ''' The unit weight comes first from converting 1 unit of the stock. If that gives nothing
  ''' positive, EBATMIK5 is read from the first EBATLAR row for this stock code. If there is no row,
  ''' Convert.ToDecimal(Nothing) gives 0, and errors leave the weight unchanged.
  ''' </summary>
  Private Sub StokAgirliginiYukle()
    Dim stkKod As String = txtStkKod.Text.Trim
    If stkKod = "" Then Exit Sub
    Dim hesapAgirlik As Decimal = Miktar2AgirlikHesapla(1D)
    If hesapAgirlik > 0 Then
      txtAgirlik.Value = hesapAgirlik
      Exit Sub
    End If

    Try
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()
      Dim sql As String = "SELECT TOP 1 ISNULL(EBATMIK5,0) FROM " & ObredexCommon.Islemler.SirketName & "..EBATLAR WITH(NOLOCK) WHERE EBATMODUL=@MODUL AND EBATKONU=1 AND EBATKOD=@STKKOD AND EBATSIRANO=1"
      Dim cmd As New SqlCommand(sql, Baglan)
      cmd.Parameters.AddWithValue("@MODUL", ObredexCommon.Obredex.Enums.Moduller.Stok)
      cmd.Parameters.AddWithValue("@STKKOD", stkKod)
      txtAgirlik.Value = Convert.ToDecimal(cmd.ExecuteScalar)
    Catch
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Returns the second quantity from MiktarConvert. It returns 0 when there is no stock code, when
  ''' the quantity is at most 0, or when the conversion throws; callers treat 0 as "no conversion".
  ''' </summary>
  Private Function Miktar2AgirlikHesapla(miktar As Decimal) As Decimal
    If txtStkKod.Text.Trim = "" OrElse miktar <= 0 Then Return 0
    Try
      Dim calculate As New ObredexCommon.Obredex.Calculate.Hesapla
      Dim miktarlar As ObredexCommon.Obredex.Calculate.Hesapla.Miktars = calculate.MiktarConvert(ObredexCommon.Obredex.Calculate.Hesapla.MiktarType.Miktar, miktar, txtStkKod.Text.Trim, ObredexCommon.Islemler.Command)
      Return miktarlar.Miktar2
    Catch
      Return 0
    End Try
  End Function

#End Region

#Region "Durum"

  Private Sub DurumDegisti(sender As Object, e As EventArgs) Handles txtDurum.EditValueChanged
    KapanmaVeCozumSuresiAyarla()
  End Sub

  ''' <summary>
  ''' Only the exact status "Kapandı" keeps a closing date; any other status clears the date and the
  ''' days. A closed complaint with no date gets today. Days are counted between the calendar dates,
  ''' and negative results become 0, e.g. the 3rd to the 10th gives 7.
  ''' </summary>
  Private Sub KapanmaVeCozumSuresiAyarla()
    If txtDurum.Text.Trim <> "Kapandı" Then
      txtKapanmaTarihi.EditValue = Nothing
      txtCozumSuresi.Value = 0
      Exit Sub
    End If

    If txtKapanmaTarihi.EditValue Is Nothing OrElse txtKapanmaTarihi.Text.Trim = "" Then txtKapanmaTarihi.DateTime = Now
    Dim sure As Long = DateDiff(DateInterval.Day, txtTarih.DateTime.Date, txtKapanmaTarihi.DateTime.Date)
    txtCozumSuresi.Value = If(sure > 0, sure, 0)
  End Sub

#End Region

#Region "Doviz"

  Private Sub txtDovizKodu_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDovizKodu.ButtonClick
    Try
      Dim frm As New ObredexForms.FrmListDovizKod
      If frm.ShowDialog = DialogResult.OK Then
        Me.txtDovizKodu.Text = frm.Result(0).DovKod
        Call DovizKurunuAyarla()
      End If
    Catch ex As Exception
      Call Msg.Hata(ex)
    End Try
  End Sub

  Private Sub txtDovizKodu_Leave(sender As Object, e As EventArgs) Handles txtDovizKodu.Leave
    DovizKurunuAyarla()
  End Sub

  ''' <summary>
  ''' The rate is stored in the Tag of txtDovizKodu. USD and EURO/EUR take today's selling rate, and
  ''' other codes keep whatever Tag already holds, or 0 if it holds nothing. A blank code or a
  ''' failed rate lookup sets 0.
  ''' </summary>
  Private Sub DovizKurunuAyarla()
    Dim dovKod As String = Me.txtDovizKodu.Text.Trim
    If dovKod = "" Then
      Me.txtDovizKodu.Tag = 0D
    Else
      Try
        Dim Gunler As New ObredexCommon.Obredex.Views.DovizKurlari
        Select Case dovKod
          Case "USD"
            Me.txtDovizKodu.Tag = Gunler.Detay.UsdSatis
          Case "EURO", "EUR"
            Me.txtDovizKodu.Tag = Gunler.Detay.EuroSatis
          Case Else
            If Me.txtDovizKodu.Tag Is Nothing Then Me.txtDovizKodu.Tag = 0D
        End Select
      Catch
        Me.txtDovizKodu.Tag = 0D
      End Try
    End If
  End Sub

  ''' <summary>
  ''' A Tag that does not parse as a decimal gives 0.
  ''' </summary>
  Private Function DovizKuru() As Decimal
    If Me.txtDovizKodu.Tag Is Nothing Then
      Return 0
    Else
      Dim kur As Decimal = 0
      Decimal.TryParse(Me.txtDovizKodu.Tag.ToString, kur)
      Return kur
    End If
  End Function

#End Region

#Region "Sikayet tipi"

  ''' <summary>
  ''' Errors are swallowed, so the list may be left partly filled.
  ''' </summary>
  Private Sub SikayetTipleriniYukle()
    Try
      Dim tipler As List(Of String) = Me.KayitliSikayetTipleri
      For Each tip As String In tipler
        SikayetTipiniListeyeEkle(tip)
      Next
    Catch
    End Try
  End Sub

  ''' <summary>
  ''' Returns the distinct, trimmed, non-empty types in sorted order. On error it returns whatever
  ''' was read so far, possibly an empty list.
  ''' </summary>
  Private Function KayitliSikayetTipleri() As List(Of String)
    Dim tipler As New List(Of String)
    Try
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
      Baglan.Open()
      Dim sql As String = "SELECT DISTINCT LTRIM(RTRIM(SIPSKTIP)) AS SIPSKTIP FROM " & ObredexCommon.Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK) WHERE ISNULL(LTRIM(RTRIM(SIPSKTIP)),'')<>'' ORDER BY LTRIM(RTRIM(SIPSKTIP))"
      Dim cmd As New SqlClient.SqlCommand(sql, Baglan)
      Dim dataSet As SqlClient.SqlDataReader = cmd.ExecuteReader()
      Do While dataSet.Read
        tipler.Add(dataSet("SIPSKTIP").ToString.Trim)
      Loop
      dataSet.Close()
    Catch
    Finally
      If Baglan.State = ConnectionState.Open Then Baglan.Close()
    End Try
    Return tipler
  End Function

  ''' <summary>
  ''' Duplicates are detected case-insensitively under the current culture, so a stored type that
  ''' differs only in case is not added twice.
  ''' </summary>
  Private Sub SikayetTipiniListeyeEkle(tip As String)
    tip = tip.Trim
    If tip = "" Then Exit Sub
    For Each item As Object In Me.txtSikTip.Properties.Items
      If item.ToString.Trim.Equals(tip, StringComparison.CurrentCultureIgnoreCase) Then Exit Sub
    Next
    Me.txtSikTip.Properties.Items.Add(tip)
  End Sub

#End Region

End Class
