' Event handlers for the order form. They move between SIPFIS records by reference number and keep
' the discount amount and percent in step. They check sales or purchasing permissions before new
' and list actions, and open related customer, product, activity, waybill and invoice screens.
' They also fill the invoice address, carrier, driver and plate fields from lookups. Database work
' shares the form's Baglan connection, and navigation also uses the Komut command. The txtgcflag
' and txtAkFlag values pick which orders are seen and which permission set applies. The Bekle flag
' makes navigation and new-record actions ask for confirmation first.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports RalroZo.FrmSiparisList
Imports ObredexTeklif
Imports ObredexCommon.Obredex.Data.TTech
Imports ObredexCommon.Obredex.Data.TTech.Repository
Imports ObredexCommon.Obredex
Imports ObredexForms
Imports ObredexIrsaliyeForms
Imports DevExpress.PivotGrid
Imports DevExpress.XtraPivotGrid
Imports ObredexResources

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnIlk_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnIlk.ItemClick, btnOnceki.ItemClick, btnSonraki.ItemClick, btnSon.ItemClick
        Try
            ' Even First and Last need a current reference, so nothing happens while the form has
            ' no saved record (empty or "0").
            If (txtrefno.Text = "" Or txtrefno.Text = "0" Or txtrefno.Text Is Nothing) Then Exit Sub
            ' While Bekle is set, the user must confirm with OK before leaving the current record;
            ' any other answer cancels navigation.
            If Bekle Then
                If Msg.Sor(Msg.AskAdd, True) <> Windows.Forms.DialogResult.OK Then Exit Sub
            End If
            ' Extra filter added to all four queries. It stays empty for managers (KULYONETICI =
            ' 1) and when the salesperson access restriction parameter is not 1.
            Dim Where As String = ""
            'Eger ayarlarda plasiyer kısıtlaması aktifse fiş ref no kullanmadan sonraki kaydı alalım
            If Islemler.KulInfo.KULYONETICI <> 1 Then
                'Kullanıcı yönetici değilse
                If Obredex.Params.ParamList.Teklif.GPlasiyerErisimKisitlama = 1 Then 'Plasiyer göre erişim kısıtlama varsa
                    Where &= " AND SIPFISSATKOD=@SatKod" ' Bunun carisi değilse bir sonraki onu almalı.
                End If
            End If
            Dim Sonuc As String = ""
            ' The shared connection is closed and reopened so the command starts on a freshly
            ' opened connection whatever state earlier code left it in.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Komut.Connection = Baglan
            ' Komut is a shared field, so parameters left over from earlier use are cleared before
            ' this query's parameters are added.
            Komut.Parameters.Clear()
            Komut.Parameters.AddWithValue("@RefNo", txtrefno.Text.ToString.Trim)
            Komut.Parameters.AddWithValue("@GcFlag", txtgcflag.Text.ToString.Trim)
            Komut.Parameters.AddWithValue("@AkFlag", txtAkFlag.Text.ToString.Trim)
            ' @SatKod is added only when the filter text refers to it; a missing user code is sent
            ' as an empty string.
            If Where <> "" Then Komut.Parameters.AddWithValue("@SatKod", If(Islemler.KulKod, ""))
            If e.Item.Name = btnSonraki.Name Then 'Sonraki Kayıt 
                Komut.CommandText = "select TOP 1 SIPFISREFNO from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO>@RefNo AND SIPFISGCFLAG=@GcFlag AND SIPFISAKFLAG=@AkFlag  " & Where & " ORDER BY SIPFISREFNO ASC"
            ElseIf e.Item.Name = btnOnceki.Name Then 'Önceki Kayıt
                Komut.CommandText = "select TOP 1 SIPFISREFNO from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO<@RefNo AND SIPFISGCFLAG=@GcFlag AND SIPFISAKFLAG=@AkFlag  " & Where & " ORDER BY SIPFISREFNO DESC"
            ElseIf e.Item.Name = btnIlk.Name Then 'İlk Kayıt 
                Komut.CommandText = "select TOP 1 SIPFISREFNO from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISGCFLAG=@GcFlag AND SIPFISAKFLAG=@AkFlag  " & Where & " ORDER BY SIPFISREFNO ASC"
            ElseIf e.Item.Name = btnSon.Name Then 'Son Kayıt
                Komut.CommandText = "select TOP 1 SIPFISREFNO from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISGCFLAG=@GcFlag AND SIPFISAKFLAG=@AkFlag  " & Where & " ORDER BY SIPFISREFNO DESC"
            End If
            ' Only the first row is read; the reader is closed before Eski is called.
            Dim Read As SqlDataReader = Komut.ExecuteReader
            If Read.Read Then Sonuc = Read("SIPFISREFNO").ToString.Trim
            Read.Close()
            ' An empty result means there is no record in that direction, for example pressing
            ' Next on the last record, so the current record stays on screen.
            If Sonuc = "" Then
                Msg.Mesaj("Sipariş Fişi Bulunamadı ...", True)
                Exit Sub
            End If
            Eski(Sonuc)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the typed discount amount into a percent of the base, which is the product total minus
    ''' txtKalamIndirimiDahilToplam. Example: 1200 - 200 = 1000 base, amount 50 gives 50 / 1000 *
    ''' 100 = 5%. AltToplam then recalculates the totals.
    ''' </summary>
    Private Sub txtIskontoTutar_Leave(sender As Object, e As EventArgs) Handles txtIskontoTutar.Leave
        Try
            Dim IskontoTutari As Decimal = If(txtIskontoTutar.EditValue = 0, 0, txtIskontoTutar.EditValue)
            Dim IskontoYuzde As Decimal
            Dim tmptutar As Decimal = txtUrunToplami.EditValue - txtKalamIndirimiDahilToplam.EditValue
            ' A zero amount or a zero base sets the percent to 0, which also avoids dividing by
            ' zero.
            If IskontoTutari <> 0 And tmptutar <> 0 Then
                IskontoYuzde = (IskontoTutari / tmptutar) * 100
                txtIskontoYuzde.EditValue = IskontoYuzde
            Else
                txtIskontoYuzde.EditValue = 0D
            End If
            AltToplam()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Inverse of the amount handler, using the same base. Example: base 1000 at 5% gives 1000 * 5
    ''' / 100 = 50. A zero percent or zero base sets the amount to 0 before AltToplam runs.
    ''' </summary>
    Private Sub txtIskontoYuzde_Leave(sender As Object, e As EventArgs) Handles txtIskontoYuzde.Leave
        Try
            Dim IskontoYuzde As Decimal = If(txtIskontoYuzde.EditValue = 0, 0, txtIskontoYuzde.EditValue)
            Dim IskontoTutari As Decimal
            Dim tmptutar As Decimal = txtUrunToplami.EditValue - txtKalamIndirimiDahilToplam.EditValue
            If IskontoYuzde <> 0 And tmptutar <> 0 Then
                IskontoTutari = (tmptutar * IskontoYuzde) / 100
                txtIskontoTutar.EditValue = IskontoTutari
            Else
                txtIskontoTutar.EditValue = 0D
            End If
            AltToplam()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick
        Try
            ' A flag of 2 is checked against the sales order permission; every other value is
            ' checked against the purchasing permission.
            If txtgcflag.Text.Trim = 2 Then 'İşlem satış tarafında ise satış yetkisine göre kontrol et
                If Not Yetki.Siparis(Obredex.Yetki.Siparis.ALMA, True) Then Exit Sub
            Else 'Satınalma taraında ise satınalma yetkisine göre kontrol et
                If Not Yetki.Satinalma(Obredex.Yetki.Satinalma.Yeni, True) Then Exit Sub
            End If
            If Bekle Then If Msg.Sor(Msg.AskNew, True) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' After Yeni, the Talep flag and SatTekId are reset so the new record carries no link
            ' from the previous one.
            Yeni(TipFis.SIPFTNO)
            Talep = False
            SatTekId = 0
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the order list for the same GcFlag and AkFlag as the form, with every delivery type.
    ''' On OK, the first selected order is passed to Eski.
    ''' </summary>
    Private Sub btnSiparisListe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSiparisListe.ItemClick
        Try
            If txtgcflag.Text.Trim = 2 Then 'İşlem satış tarafında ise satış yetkisine göre kontrol et
                If Not Yetki.Siparis(Obredex.Yetki.Siparis.LISTE, True) Then Exit Sub
            Else 'Satınalma taraında ise satınalma yetkisine göre kontrol et
                If Not Yetki.Satinalma(Obredex.Yetki.Satinalma.Liste, True) Then Exit Sub
            End If
            Dim SiparisList As New FrmSiparisList(CType(CInt(txtgcflag.Text.Trim), FrmSiparisList.GC), CInt(txtAkFlag.Text), TeslimTipi.Tumu, True)
            If SiparisList.ShowDialog() = DialogResult.OK Then Eski(SiparisList.Result(0).RefNo)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the customer module is enabled. The potential-customer card opens as Ted when
    ''' GcFlag is "1" and as Tal otherwise.
    ''' </summary>
    Private Sub btnYeniPotMusteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeniPotMusteri.ItemClick
        Try
            If Islemler.Config(0).MdlCari Then
                Dim Cari As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.PotMusteri, If(txtgcflag.Text.Trim = "1", ObredexCariForms.FrmCariKart.PotType.Ted, ObredexCariForms.FrmCariKart.PotType.Tal))
                Cari.Yeni_carkart()
                Cari.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the potential-customer button, this always opens a customer card of type Tal,
    ''' whatever the GcFlag.
    ''' </summary>
    Private Sub btnYeniMusteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeniMusteri.ItemClick
        Try
            If Islemler.Config(0).MdlCari Then
                Dim Cari As New ObredexCariForms.FrmCariKart(Obredex.Enums.Moduller.Cari, ObredexCariForms.FrmCariKart.PotType.Tal)
                Cari.Yeni_carkart()
                Cari.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the export window for the currency grid (GridView2), titled "Döviz Bilgileri".
    ''' </summary>
    Private Sub GroupControl4_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl4.CustomButtonClick
        Try
            Dim Export As New FrmExport(GridView2, "Döviz Bilgileri")
            Export.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the invoice address fields from the first ADRESLER row with ADRKONU = 1 and ADRTIP = 1
    ''' that matches the account code and address number. Tip "Kayıtlı" searches customer-module
    ''' addresses; any other value searches potential-customer addresses. It uses its own SqlCommand
    ''' and the shared connection.
    ''' </summary>
    Public Sub FatAdresGetir(_Carkod As String, _AdrNo As Integer, Tip As String)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlCommand
            Komut.Connection = Baglan
            If Tip = "Kayıtlı" Then
                Komut.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..ADRESLER WHERE ADRMODUL='" & Obredex.Enums.Moduller.Cari & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO=@AdrNo"
            Else
                Komut.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..ADRESLER WHERE ADRMODUL='" & Obredex.Enums.Moduller.PotMusteri & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@CarKod AND ADRITEMNO=@AdrNo"
            End If
            Komut.Parameters.AddWithValue("@CarKod", If(_Carkod, ""))
            Komut.Parameters.AddWithValue("@AdrNo", _AdrNo.ToString)
            Dim Read As SqlDataReader = Komut.ExecuteReader
            If Read.Read Then
                ' AdrBekle is True only while txtFatAdresNo is assigned, and is reset before the
                ' text fields are filled.
                AdrBekle = True
                txtFatAdresNo.EditValue = _AdrNo
                AdrBekle = False
                txtFatAdr1.Text = Read("ADRADRES1").ToString()
                txtFatAdr2.Text = Read("ADRADRES2").ToString()
                txtFatAdr3.Text = Read("ADRADRES3").ToString()
                txtFatAdrUlke.Text = Read("ADRULKE").ToString()
                txtFatAdrIl.Text = Read("ADRIL").ToString()
                txtFatAdrIlce.Text = Read("ADRILCE").ToString()
                txtFatPostaKodu.Text = Read("ADRPOSTAKOD").ToString.Trim
                txtFatAdrTelNo.Text = Read("ADRTEL1").ToString.Trim
                txtFatAdrYetkili.Text = Read("ADRYETKILI").ToString
                Read.Close()
            Else
                txtFatAdr1.Text = ""
                txtFatAdr2.Text = ""
                txtFatAdr3.Text = ""
                txtFatAdrIl.Text = ""
                txtFatAdrIlce.Text = ""
                txtFatAdrUlke.Text = ""
                txtFatPostaKodu.Text = ""
                txtFatAdrTelNo.Text = ""
                txtFatAdrYetkili.Text = ""
                Read.Close()
            End If
        Catch ex As Exception
            ' The connection is closed only on error; after a successful read it stays open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub secOzellikler_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secOzellik.ButtonClick
        Try
            ' Runs only on a real data row (handle >= 0) with a stock code. The shared DtOzellik
            ' table is passed to the feature dialog together with that row's code and kind.
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim StkKod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                Dim StkCins As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKCINS").ToString.Trim
                If StkKod = "" Then Exit Sub
                Dim Ozellik As New FrmOzellik(DtOzellik, StkKod, StkCins)
                Ozellik.ShowDialog()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKayitBilgi.ItemClick
        Try
            ' The record info window needs a saved reference number, which is passed as an integer
            ' under the order module.
            If Not txtrefno.Text.Trim = "" Then
                Dim Kayit As New FrmKayitBilgi(Obredex.Enums.Moduller.Siparis, CInt(txtrefno.Text), "")
                Kayit.Show()
            Else
                Msg.Mesaj("Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYeniUrunKarti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeniUrunKarti.ItemClick
        Try
            ' Opens a blank product card, and only when the product module is enabled.
            If Islemler.Config(0).MdlUrun Then
                Dim Stok As New ObredexStokForms.FrmStkKart
                Stok.Yeni_stok()
                Stok.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnAktivite_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAktivite.ItemClick
        Try
            ' Needs both the CRM module and a saved order. The activity dialog is prepared for
            ' this order's reference number under the order module and shown modally.
            If Islemler.Config(0).MdlCrm Then
                If Not txtrefno.Text.Trim = "" Then
                    Dim Aktivite As New ObredexCrmForms.FrmAktivite(CInt(txtrefno.Text), "", Obredex.Enums.Moduller.Siparis)
                    Aktivite.Yeni_teklifduz_activite()
                    Aktivite.ShowDialog()
                Else
                    Msg.Mesaj("Kayıt Bulunamadı ...", True)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtteslimatsekli_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtteslimatsekli.ButtonClick
        Try
            ' Only button index 1 reacts. The instance is not kept, so only the TeslimatTip
            ' constructor, given the shared command and this editor, does any work.
            If e.Button.Index = 1 Then
                Dim TsTip As New TeslimatTip(Islemler.Command, txtteslimatsekli)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub secDepo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secDepo.ButtonClick
        Try
            Dim DepoList As New FrmListDepo
            ' Cancelling the depot list clears the depot code on the focused order line rather
            ' than leaving it unchanged.
            If DepoList.ShowDialog() = DialogResult.OK Then
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDEPOKOD", DepoList.Result(0).DepKod)
            Else
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDEPOKOD", "")
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txttermintar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txttermintar.ButtonClick
        Try
            ' Only button index 1 is handled; it passes the editor to Degistir.
            If e.Button.Index = 1 Then Degistir(sender)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtDovKur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDovKur.ButtonClick
        Try
            ' Button 0 opens the rate history list dated from txtDovTar, or now if that is empty.
            ' On OK it copies the date, code, rate and type of the first selected rate. Button 1
            ' goes to Degistir, like the due date editor.
            If e.Button.Index = 0 Then
                Dim DovKur As New FrmListDovKurGecmis(If(txtDovTar.EditValue Is Nothing Or txtDovTar.Text = "", Now, CDate(txtDovTar.EditValue)))
                If DovKur.ShowDialog = DialogResult.OK Then
                    txtDovTar.EditValue = DovKur.Result(0).DovTar
                    txtDovKod.EditValue = DovKur.Result(0).DovKod
                    txtDovKur.EditValue = DovKur.Result(0).DovKur
                    txtDovTur.EditValue = DovKur.Result(0).DovTur
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    '*** Onaylayan Kullanıcı S.Ekranı İçin
    Private Sub txtHazKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOnayKod.ButtonClick, txtKontrolKod.ButtonClick, txtHazKod.ButtonClick
        ' Shared by the approver, checker and preparer editors. The sender is cast back to a
        ' ButtonEdit, so the chosen salesperson code goes into whichever editor was clicked.
        Try
            Dim liste As New FrmListSatici
            If liste.ShowDialog = DialogResult.OK Then
                TryCast(sender, ButtonEdit).Text = liste.Result(0).SatKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtIrsNo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIrsNo.ButtonClick
        Try
            ' Needs the waybill module and a waybill number other than empty or "0". Button 0
            ' opens that waybill; any other button opens the design list for it.
            If Islemler.Config(0).MdlIrsaliye Then
                If txtIrsNo.Text.Trim = "" Or txtIrsNo.Text.Trim = "0" Then Exit Sub
                If e.Button.Index = 0 Then
                    Dim Irsaliye As New FrmIrsaliye
                    Irsaliye.eski_irsaliye(CInt(txtIrsNo.Text))
                    Irsaliye.Show()
                Else
                    Dim DizaynList As New FrmListDizaynTip(Obredex.Enums.Design.Moduller.Irsaliye, txtIrsNo.Text.Trim, "", "")
                    DizaynList.Show()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtFatNo_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFatNo.ButtonClick
        Try
            ' Same pattern for invoices: button 0 opens the invoice by number, and any other
            ' button opens the invoice design list.
            If Islemler.Config(0).MdlFatura Then
                If txtFatNo.Text.Trim = "" Or txtFatNo.Text.Trim = "0" Then Exit Sub
                If e.Button.Index = 0 Then
                    Dim Fatura As New ObredexFaturaForms.FrmFatura
                    Fatura.EskiFatura(CInt(txtFatNo.Text))
                    Fatura.Show()
                Else
                    Dim DizaynList As New FrmListDizaynTip(Obredex.Enums.Design.Moduller.Fatura, txtFatNo.Text.Trim, "", "")
                    DizaynList.Show()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtTasiyiciKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTasiyiciKod.ButtonClick
        Try
            Dim TasiyiciList As New FrmListTasiyici(True)
            If TasiyiciList.ShowDialog() = DialogResult.OK Then
                txtTasiyiciKod.Text = TasiyiciList.Result(0).TasKod
                txtTasiyiciUnvan.Text = TasiyiciList.Result(0).TasUnvan
                ' A tax number takes priority and sets identity type index 0; otherwise a national
                ' ID sets index 1. If both are empty, the identity type and number keep their
                ' earlier values.
                If TasiyiciList.Result(0).TasVerHesNo <> "" Then
                    txtVergiKimlikTipi.SelectedIndex = 0
                    txtVergiKimlikNo.Text = TasiyiciList.Result(0).TasVerHesNo
                ElseIf TasiyiciList.Result(0).TasTcKimlikNo <> "" Then
                    txtVergiKimlikTipi.SelectedIndex = 1
                    txtVergiKimlikNo.Text = TasiyiciList.Result(0).TasTcKimlikNo
                End If
                ' The plate is always overwritten from the carrier's extra field, even when it is
                ' empty.
                txtAracPlaka.Text = TasiyiciList.Result(0).TasEkChar1
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtSurucuKodu_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSurucuKodu.ButtonClick
        Try
            Dim SurucuList As New FrmListSurucu(True)
            ' Choosing a driver also overwrites txtAracPlaka, so whichever of the carrier, driver
            ' or plate pickers runs last sets the plate.
            If SurucuList.ShowDialog() = DialogResult.OK Then
                txtSurucuKodu.Text = SurucuList.Result(0).Surucukod
                txtSurucuAdi.Text = SurucuList.Result(0).SurucuAdi
                txtSurucuSoyadı.Text = SurucuList.Result(0).SurucuSoyadi
                txtSurucuTcNo.Text = SurucuList.Result(0).SurucuKimlikNo
                txtAracPlaka.Text = SurucuList.Result(0).SurucuAracPlaka
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtAracPlaka_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAracPlaka.ButtonClick
        Try
            Dim AracPlakaList As New FrmListAracPlaka(True)
            ' Only an OK result changes the plate; cancelling keeps the current value.
            If AracPlakaList.ShowDialog = DialogResult.OK Then
                txtAracPlaka.Text = AracPlakaList.Result(0).AracPlaka
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
