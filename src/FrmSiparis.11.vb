' Loads a saved order into the order form by reference number, and lets the user pick a warehouse
' or seller code from list dialogs. Eski first checks the edit right and then reads the header row
' from SIPFIS. It then reads the SIPFISTOPLAM subject rows into invoice-address, discount, export
' and deposit fields, reads properties and line items, and loads an explanation text and a
' picture. Finally it pads the grid, runs AltToplam, sets the title and restores the grid layout.
' Every query reuses one SqlCommand on the shared Baglan connection, so each reader must be closed
' before the next query runs.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex
Imports System.Data.SqlClient
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ObredexCommon
Imports System.Linq
Imports ObredexResources
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports System.Drawing

Partial Public Class FrmSiparis
    Inherits XtraForm

    ''' <summary>
    ''' Fills the form from the order whose SIPFISREFNO equals RefNo; if no header row matches, the
    ''' form fields keep whatever they already held.
    ''' </summary>
    Public Sub Eski(ByVal RefNo As Integer)
        Try

            If txtgcflag.Text.Trim() = 2 Then
                If Yetki.Siparis(Obredex.Yetki.Siparis.Düzeltme, True) = False Then
                    Bekle = False
                    Exit Sub
                End If
            Else
                If Yetki.Satinalma(Obredex.Yetki.Satinalma.Düzeltme, True) = False Then
                    Bekle = False
                    Exit Sub
                End If
            End If

            ' Closing first means Open always starts from a closed connection; calling Open on a
            ' connection that is already open throws.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim SqlCommand1 As New SqlCommand
            SqlCommand1.Connection = Baglan
            SqlCommand1.Parameters.AddWithValue("@RefNo", RefNo)
            If Islemler.Uygulama = Obredex.Enums.Uygulama.TFKO Then
                SqlCommand1.CommandText = "select 0 AS CARSTKSATISFIYNO, *   from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO=@RefNo"
            Else
                SqlCommand1.CommandText = "select *,
ISNULL((SELECT TOP 1 CARSTKSATISFIYNO FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE CARKOD=SIPFISCARKOD),'') AS CARSTKSATISFIYNO
from " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO=@RefNo"
            End If


            Dim SqlDataReader1 As SqlDataReader = SqlCommand1.ExecuteReader()
            If SqlDataReader1.Read() = True Then
                txttarih.EditValue = CDate(SqlDataReader1.Item("SIPFISTAR").ToString())
                ' A stored date whose year is 1900 is shown as an empty editor rather than as a
                ' date; the same rule applies to the due, validity, preparation, control and
                ' approval dates.
                txtIrsTar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISIRSTAR").ToString().Trim()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISIRSTAR").ToString().Trim()))
                txtFatTar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISFATTAR").ToString().Trim()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISFATTAR").ToString().Trim()))
                ' The invoice-address and discount fields are cleared because they are filled
                ' again only when matching SIPFISTOPLAM rows exist; without this, values from an
                ' earlier document would remain.
                txtFatAdr1.Text = ""
                txtFatAdr2.Text = ""
                txtFatAdr3.Text = ""
                txtFatAdrIl.Text = ""
                txtFatAdrIlce.Text = ""
                txtFatPostaKodu.Text = ""
                txtFatAdrTelNo.Text = ""
                txtFatAdrYetkili.Text = ""
                txtFatAdrUlke.Text = ""
                txtIskontoTutar.EditValue = 0
                txtIskontoYuzde.EditValue = 0
                txtgcflag.Text = SqlDataReader1.Item("SIPFISGCFLAG").ToString().Trim()
                txtAkFlag.Text = SqlDataReader1.Item("SIPFISAKFLAG").ToString().Trim()
                txtrefno.Text = SqlDataReader1.Item("SIPFISREFNO").ToString().Trim()
                txtsipfisrefno.Text = SqlDataReader1.Item("SIPFISREFNO").ToString().Trim()
                txttermintar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISTERMINTAR").ToString().Trim()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISTERMINTAR").ToString().Trim()))
                txtvadetar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISVADETAR").ToString().Trim()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISVADETAR").ToString().Trim()))
                txtgecerliliksuresi.EditValue = If(CDate(SqlDataReader1.Item("SIPFISGECERTAR").ToString().Trim()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISGECERTAR").ToString().Trim()))
                txtSaticiKodu.Text = SqlDataReader1.Item("SIPFISSATKOD").ToString().Trim()
                txtDepo.Text = SqlDataReader1.Item("SIPFISANADEPO").ToString().Trim()
                txtcarkod.Text = SqlDataReader1.Item("SIPFISCARKOD").ToString().Trim()
                txtcarunvan.Text = SqlDataReader1.Item("SIPFISCARUNVAN").ToString().Trim()
                txtevrakno.Text = SqlDataReader1.Item("SIPFISEVRAKNO1").ToString().Trim()
                txtEvrakNo2.Text = SqlDataReader1.Item("SIPFISEVRAKNO2").ToString().Trim()
                txtIrsNo.Text = SqlDataReader1.Item("SIPFISIRSREFNO").ToString().Trim()
                txtFatNo.Text = SqlDataReader1.Item("SIPFISFATREFNO").ToString().Trim()
                txtSevkAdrTelNo.Text = ""
                txtSevkYetkili.Text = ""
                txtSevkAdres.Text = SqlDataReader1.Item("SIPFISADRES1").ToString().Trim()
                txtSevkAdres2.Text = SqlDataReader1.Item("SIPFISADRES2").ToString().Trim()
                txtSevkAdres3.Text = SqlDataReader1.Item("SIPFISADRES3").ToString().Trim()
                txtSevkIl.Text = SqlDataReader1.Item("SIPFISIL").ToString().Trim()
                txtSevkIlce.Text = SqlDataReader1.Item("SIPFISILCE").ToString().Trim()
                txtSevkUlke.Text = SqlDataReader1.Item("SIPFISULKE").ToString().Trim()
                txtSevkPostaKodu.Text = SqlDataReader1.Item("SIPFISPOSTAKOD").ToString().Trim()
                txtOzkod1.Text = SqlDataReader1.Item("SIPFISOZKOD1").ToString().Trim()
                txtOzkod2.Text = SqlDataReader1.Item("SIPFISOZKOD2").ToString().Trim()
                txtOzkod3.Text = SqlDataReader1.Item("SIPFISOZKOD3").ToString().Trim()
                txtTcKimlikNo.Text = SqlDataReader1.Item("SIPFISTCKIMLIKNO").ToString().Trim()
                txtVerdaire.Text = SqlDataReader1.Item("SIPFISVERDAIRE").ToString().Trim()
                txtVerHesNo.Text = SqlDataReader1.Item("SIPFISVERHESNO").ToString().Trim()
                txtodemesekli.Text = SqlDataReader1.Item("SIPFISACIKLAMA1").ToString().Trim()
                Dim sAdresNo As Integer = SqlDataReader1.Item("SIPFISADRESNO").ToString()
                txtteslimatsekli.EditValue = SqlDataReader1.Item("SIPFISACIKLAMA2").ToString().Trim()
                txtNot.Text = SqlDataReader1.Item("SIPFISACIKLAMA3").ToString().Trim()
                txtCarOtoCikFiyNo.Text = SqlDataReader1.Item("CARSTKSATISFIYNO").ToString().Trim()
                txtIsyeri.Text = SqlDataReader1.Item("SIPFISISYKOD").ToString().Trim()
                txtKaynak.EditValue = CInt(SqlDataReader1.Item("SIPFISKAYNAK").ToString())
                txtDovKod.Text = SqlDataReader1.Item("SIPFISDOVKOD").ToString().Trim()
                txtDovTur.Text = SqlDataReader1.Item("SIPFISDOVTUR").ToString().Trim()
                txtDovTar.EditValue = CDate(SqlDataReader1.Item("SIPFISDOVTAR").ToString().Trim())
                txtDovKur.EditValue = CDec(SqlDataReader1.Item("SIPFISDOVKUR").ToString().Trim())
                txtSeviyeNo.Text = CInt(SqlDataReader1.Item("SIPFISSEVNO").ToString())
                ' Only a stored value of exactly 1 checks the box; every other value leaves it
                ' unchecked.
                checkYazdirildiMi.Checked = If(CInt(SqlDataReader1.Item("SIPFISBASFLAG")) = 1, True, False)
                chkIrsaliye.Checked = If(CInt(SqlDataReader1.Item("SIPFISIRSFLAG")) = 1, True, False)
                chkFatura.Checked = If(CInt(SqlDataReader1.Item("SIPFISFATFLAG")) = 1, True, False)
                txtKalamIndirimiDahilToplam.EditValue = CDec(SqlDataReader1.Item("SIPFISKALINDYTOP").ToString())
                txtHazKod.Text = SqlDataReader1.Item("SIPFISHAZKOD").ToString().Trim()
                txtHazTar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISHAZTAR").ToString()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISHAZTAR").ToString()))
                txtHazAciklama.Text = SqlDataReader1.Item("SIPFISHAZNOT").ToString().Trim()
                txtKontrolKod.Text = SqlDataReader1.Item("SIPFISKONTKOD").ToString().Trim()
                txtKontrolTar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISKONTTAR").ToString()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISKONTTAR").ToString()))
                txtKontrolAciklama.Text = SqlDataReader1.Item("SIPFISKONTNOT").ToString().Trim()
                txtOnayKod.Text = SqlDataReader1.Item("SIPFISONAYKOD").ToString().Trim()
                txtOnayTar.EditValue = If(CDate(SqlDataReader1.Item("SIPFISONAYTAR").ToString()).Year = 1900, "", CDate(SqlDataReader1.Item("SIPFISONAYTAR").ToString()))
                txtOnayAciklama.Text = SqlDataReader1.Item("SIPFISONAYNOT").ToString().Trim()
                ' The detail and finance-plan controls are loaded with the same RefNo while the
                ' header reader is still open.
                UserDetayTan1.Doldur(Obredex.Enums.Moduller.Siparis, RefNo, "")
                UserFinansTopluPlan1.eskitopluplan(RefNo, Obredex.Enums.Moduller.Siparis)
                Dim iTip As Integer = SqlDataReader1.Item("SIPFISTIPI").ToString().Trim()
                Dim iKesinFlag As Integer = SqlDataReader1.Item("SIPFISKESINFLAG").ToString().Trim()
                Dim iKapaliFlag As Integer = SqlDataReader1.Item("SIPFISKAPALIFLAG").ToString().Trim()
                chkKesinSiparis.Checked = If(iKesinFlag = 1, True, False)
                chkKapaliSiparis.Checked = If(iKapaliFlag = 1, True, False)
                AdrBekle = True
                ' The invoice address number defaults to 0 and changes only if a subject 80 row is
                ' found below.
                txtFatAdresNo.EditValue = 0
                txtSevkAdresNo.EditValue = sAdresNo
                AdrBekle = False
                ' The reader must be closed before the same command and connection can run the
                ' next query.
                SqlDataReader1.Close()


                SqlCommand1.CommandText = "SELECT * FROM " & Islemler.SirketName & "..SIPFISTOPLAM  WITH(NOLOCK) WHERE SPTREFNO =@RefNo"
                Dim SqlDataAdapter1 = New SqlDataAdapter(SqlCommand1)
                Dim DtToplam As New DataTable()
                SqlDataAdapter1.Fill(DtToplam)

                ' Each total row goes to the field chosen by its SPTKONU value. Subjects without a
                ' Case are ignored, and if a subject appears twice, the later row's value remains.
                For pmdrToplam = 0 To DtToplam.Rows.Count - 1
                    Dim iKonu As Integer = DtToplam.Rows(pmdrToplam)("SPTKONU").ToString()
                    Dim Aciklama1 As String = DtToplam.Rows(pmdrToplam)("SPTACIKLAMA1").ToString()
                    Dim TamSayi1 As String = DtToplam.Rows(pmdrToplam)("SPTTAMSAYI1").ToString()
                    ' An empty or NULL amount or rate becomes 0; for example, a row with SPTTUTAR
                    ' NULL and SPTORAN 5 gives an amount of 0 and a rate of 5.
                    Dim ToplamTutar As Decimal = If(DtToplam.Rows(pmdrToplam)("SPTTUTAR").ToString() = "", 0, DtToplam.Rows(pmdrToplam)("SPTTUTAR").ToString())
                    Dim ToplamOran As Decimal = If(DtToplam.Rows(pmdrToplam)("SPTORAN").ToString() = "", 0, DtToplam.Rows(pmdrToplam)("SPTORAN").ToString())
                    Select Case iKonu
                        Case 85
                            txtFatAdr1.Text = Aciklama1.ToString()
                        Case 86
                            txtFatAdr2.Text = Aciklama1.ToString()
                        Case 87
                            txtFatAdr3.Text = Aciklama1.ToString()
                        Case 89
                            txtFatAdrIl.Text = Aciklama1.ToString()
                        Case 90
                            txtFatAdrIlce.Text = Aciklama1.ToString()
                        Case 91
                            txtFatPostaKodu.Text = Aciklama1.ToString()
                        Case 84
                            txtFatAdrTelNo.Text = Aciklama1.ToString()
                        Case 83
                            txtFatAdrYetkili.Text = Aciklama1.ToString()
                        Case 88
                            txtFatAdrUlke.Text = Aciklama1.ToString()
                        Case 80
                            AdrBekle = True
                            txtFatAdresNo.EditValue = CInt(TamSayi1.ToString())
                            AdrBekle = False
                        Case 31
                            ' Subject 31 sets the discount amount and the discount percentage
                            ' together from the same row.
                            txtIskontoTutar.EditValue = ToplamTutar
                            txtIskontoYuzde.EditValue = ToplamOran
                        Case 82
                            txtSevkAdrTelNo.Text = Aciklama1.ToString()
                        Case 81
                            txtSevkYetkili.Text = Aciklama1.ToString()
                        Case 63
                            ' TamSayi1 is a string that is implicitly converted to the selected
                            ' index.
                            rbgIhracKayitli.SelectedIndex = TamSayi1
                        Case 6757 'İhracat Taşıyıcı Kodu
                            txtTasiyiciKod.Text = Aciklama1.ToString()
                        Case 6417 'İhracat Taşıyıcı Ünvanı
                            txtTasiyiciUnvan.Text = Aciklama1.ToString()
                        Case 6418 'İhracat Vergi Kimlik Numarası Tipi
                            txtVergiKimlikTipi.SelectedIndex = TamSayi1.ToString()
                        Case 6419 'İhracat Vergi Kimlik Numarası
                            txtVergiKimlikNo.Text = Aciklama1.ToString()
                        Case 6753 'İhracat Teslimi Eden
                            txtTeslimEden.Text = Aciklama1.ToString()
                        Case 6758 'İhracat Sürücü Kodu
                            txtSurucuKodu.Text = Aciklama1.ToString()
                        Case 6421 'İhracat Sürücü Adı
                            txtSurucuAdi.Text = Aciklama1.ToString()
                        Case 6422 'İhracat Sürücü Soyadı
                            txtSurucuSoyadı.Text = Aciklama1.ToString()
                        Case 6423 'İhracat Sürücü TC Kimlik No
                            txtSurucuTcNo.Text = Aciklama1.ToString()
                        Case 6424 'İhracat Araç Plaka
                            txtAracPlaka.Text = Aciklama1.ToString()
                        Case 6759 'Kapora Doviz Kodu
                            ' Subject 6759 sets both the deposit currency code and the deposit
                            ' amount from one row.
                            txtKaporaDovizKodu.Text = Aciklama1
                            txtKaporaTutar.EditValue = ToplamTutar
                    End Select
                Next

                ' ÖZELLİKLER 
                DtOzellik.Rows.Clear()
                SqlCommand1.Parameters.AddWithValue("@FisId", txtrefno.Text.Trim())
                SqlCommand1.Parameters.AddWithValue("@Modul", System.Convert.ToString(txtKaynak.EditValue))
                SqlCommand1.CommandText =
                    "SELECT * FROM " & Islemler.SirketName &
                    "..TSTKHAROZELLIK WITH(NOLOCK) WHERE STKFISID=@FisId AND STKMODUL=@Modul"

                ' Fill appends to DtOzellik, which was emptied just before, so properties from an
                ' earlier load do not mix in.
                Dim SqlDAOzelliklerYeni As New SqlDataAdapter(SqlCommand1)
                SqlDAOzelliklerYeni.Fill(DtOzellik)


                ' The type settings are read for this document's own type (iTip), not for the type
                ' that was on the form before.
                Dim SipMan As New Data.Eta.Manage.ManageFisTip(Islemler.Command, iTip, Obredex.Enums.Moduller.Siparis, Islemler.MasterName)
                TipFis = SipMan.ParamFisTip().Siparis
                TipGenel = SipMan.ParamFisTip().SiparisGenel

                ' Each line row gets SIPHARTESFLAG as a bit plus three values from TSIPHARTOPLAM,
                ' matched by reference and tracking number: subject 1 gives the packaging text,
                ' subject 2 the packaging quantity, and subject 4 the sample approval as a bit.
                ' Missing values default to empty or 0, and lines come back in SIPHARSIRANO order.
                SqlCommand1.CommandText = "select *, CAST(SIPHARTESFLAG AS BIT) AS SIPHARTESFLAG2,
" & SiparisMarka.SorguAlani() & ",
ISNULL((SELECT TOP 1 SHTACIKLAMA1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO  AND SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='1'),'') AS SIPHARAMBALAJ,
ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='2'),0) AS SIPHARAMBALAJMIK,
CAST(ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='4'),0) AS BIT) AS SIPHARNUMUNEONAY 
from " & Islemler.SirketName & "..SIPHAR WITH(NOLOCK) WHERE SIPHARREFNO=@RefNo order by SIPHARSIRANO asc"

                Dim SqlDataAdapter2 = New SqlDataAdapter(SqlCommand1)
                Dim DtSipHrk As New DataTable()
                SqlDataAdapter2.Fill(DtSipHrk)
                ' The grid is bound to a new table on each load, which replaces the previous
                ' lines.
                GridControl1.DataSource = DtSipHrk



                ' The first explanation item of subject 1 and type 1 for this order fills the
                ' contact person; if there is none, the field is cleared.
                SqlCommand1.CommandText = "select top 1 ACIKDETAY from " & Islemler.SirketName & "..ACIKLAMALAR WITH(NOLOCK) WHERE ACIKMODUL='" & Obredex.Enums.Moduller.Siparis & "' AND ACIKKONU=1 AND ACIKTIP=1 AND ACIKREFNO=@RefNo AND ACIKITEMNO=1"
                SqlDataReader1 = SqlCommand1.ExecuteReader()
                If SqlDataReader1.Read() = True Then
                    txtcaryetkili.Text = SqlDataReader1.Item("ACIKDETAY").ToString().Trim()
                    SqlDataReader1.Close()
                Else
                    SqlDataReader1.Close()
                    txtcaryetkili.Text = ""
                End If

                ' Parameters are cleared before the command is handed to Genel, so no leftover
                ' @RefNo, @FisId or @Modul parameters remain.
                SqlCommand1.Parameters.Clear()
                Dim GenelTable As New Data.Eta.Genel(SqlCommand1)
                ' For a "Kayıtlı" card with an empty account code the placeholder image is used
                ' without a lookup; in every other case the account picture is looked up.
                If txtkarttipi.Text.Trim() = "Kayıtlı" Then
                    If txtcarkod.Text = "" Then
                        PictureEdit1.Image = My.Resources.Resources.ResimYok
                    Else
                        PictureEdit1.Image = GenelTable.GetResim(Obredex.Enums.Moduller.CariKart, txtcarkod.Text.Trim)
                    End If
                Else
                    PictureEdit1.Image = GenelTable.GetResim(Obredex.Enums.Moduller.CariKart, txtcarkod.Text.Trim)
                End If

                ' A lookup that returns no image falls back to the placeholder.
                If PictureEdit1.Image Is Nothing Then
                    PictureEdit1.Image = My.Resources.Resources.ResimYok
                End If
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                ' The bounds are inclusive, so 51 new rows are added to the view.
                For i = 0 To 50
                    'my grid view'i göstermek için zorunlu
                    FrmSipFisGridView1.AddNewRow()
                Next
                FrmSipFisGridView1.FocusedRowHandle = 0 ' ilk satır seçilmesi içn

                txttarih.Focus()

                ' AltToplam runs after the lines, the discount fields and the padding rows are in
                ' place.
                AltToplam()

                txtTip.ReadOnly = True
                ' The title is "Alış" when gcflag is 1, otherwise "Satış", and "Açma" when akflag
                ' is 1, otherwise "Kapama". For example, gcflag 2, akflag 1 and reference 15 give
                ' "Sipariş (Satış Açma ) (15)".
                Me.Text = "Sipariş (" & If(txtgcflag.Text.Trim = "1", "Alış", "Satış") & If(txtAkFlag.Text.Trim = "1", " Açma", " Kapama") & " ) (" & txtsipfisrefno.Text.Trim & ")"

                ' An empty workplace defaults to "Merkez", and an empty seller defaults to the
                ' current user's code.
                If txtIsyeri.Text.Trim = "" Then txtIsyeri.Text = "Merkez"
                If txtSaticiKodu.Text = "" Then txtSaticiKodu.Text = Islemler.KulKod

                If txtodemesekli.Text.Trim = "" Then txtodemesekli.SelectedItem = "Vadeli"

                ' The grid layout is keyed by user and by form name plus type. For example, form
                ' FrmSiparis with iTip 3 uses the key FrmSiparis3, so each order type keeps its
                ' own layout.
                Dim lay As New Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
                lay.EventObject(FrmSipFisGridView1, Me.Name & iTip.ToString)
                Bekle = False
            Else
                ' This path runs when no header row exists; only the reader and the connection are
                ' closed, and Bekle is left as it was.
                SqlDataReader1.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If

            ' Loading the attachments has its own handler, so a failure there is reported but
            ' GizleGoster still runs.
            Try
                ' The document folder is SiparisPath followed directly by the reference number
                ' text.
                UserDocument1.Getir(Islemler.Path.SiparisPath & txtsipfisrefno.Text.ToString.Trim, True)
            Catch ex As Exception
                Msg.Hata(ex)
            End Try


            ' Runs on both the found and the not-found paths.
            GizleGoster()
        Catch ex As Exception
            ' Any failure above closes the connection if it is still open and then reports the
            ' error.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Button 0 opens the warehouse list and, on OK, takes the DepKod of the first result; button 1
    ''' passes the editor to Degistir.
    ''' </summary>
    Private Sub txtDepo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDepo.ButtonClick
        Try
            If e.Button.Index = 0 Then
                Dim frm As New ObredexForms.FrmListDepo
                If frm.ShowDialog() = DialogResult.OK Then
                    txtDepo.Text = frm.Result.Item(0).DepKod
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any button opens the seller list; on OK the SatKod of the first result goes into the field.
    ''' </summary>
    Private Sub txtSaticiKodu_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSaticiKodu.ButtonClick
        Try
            Dim frm As New ObredexForms.FrmListSatici
            If frm.ShowDialog() = DialogResult.OK Then
                txtSaticiKodu.Text = frm.Result.Item(0).SatKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
