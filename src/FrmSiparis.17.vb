' These handlers act on the order loaded in the form. They turn it into a waybill or an invoice,
' pick a lot or packaging for the focused grid line, open service cards and clear the firm-order
' flag in the database. They also prepare a copy of the order and fill the payment plan grid from
' a calculator dialog. The waybill and invoice paths run the same checks: the module is enabled in
' Config(0), txtsipfisrefno holds a nonzero number, the matching checkbox is clear, and the user
' confirms when txtAkFlag is "1". After those checks, a document-type dialog supplies the type
' number that is passed to the conversion form.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Islemler.stringislemler
Imports ObredexCommon.Islemler.GenelIslemler
Imports ObredexCommon.Obredex.Controller.Veri
Imports DevExpress.XtraEditors.Controls
Imports ObredexCommon.Obredex.Editors.Logins
Imports ObredexCommon.Obredex.Controller.Dcs
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Report
Imports ObredexCommon.Obredex.Security
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Interfaces
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'grid kendi iş akışı satırdaki diğer col değerlerinin iş akışını etkiliyorsa bu flag kontrol için kullanılmalı

#Region "Evrak"

#Region "İrsaliye"
    Private Sub btnIrsaliye_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnIrsaliye.ItemClick
        Try
            ' When MdlIrsaliye is false the click does nothing and shows no message.
            If Config(0).MdlIrsaliye = True Then
                If txtsipfisrefno.Text = "" Then
                    Msg.Mesaj("İrsaliyeleşecek Kayıt Bulunamadı ...", True)
                    Exit Sub
                End If
                ' A value of "0" exits silently, while an empty value shows a message first.
                If txtsipfisrefno.Text = "0" Then
                    Exit Sub
                End If
                If chkIrsaliye.Checked = True Then
                    Msg.Mesaj("Bu Siparişin İrsaliyesi Bulunmaktadır ...", True)
                    Exit Sub
                End If


                ' With txtAkFlag "1" (shown as " Açma" in the title FarkliKaydet builds), the user
                ' must confirm; any answer other than OK aborts.
                If txtAkFlag.Text = "1" Then
                    If Msg.Sor("Sipariş Açma Fişi Üzerinden İrsaliyeleştirme Yapıyorsunuz," & vbCrLf &
                          "Kapaması Yapılmamış Siparişler Olabilir ... " & vbCrLf &
                          "Yine de Devam Etmek İstiyor Musunuz ?", True) = DialogResult.OK Then
                    Else
                        Exit Sub
                    End If
                End If

                Dim irsfistip As Integer = 0
                Dim SipFisrefnolar As New List(Of Integer)
                ' CType throws on non-numeric text, and that exception ends the handler through
                ' the outer Catch.
                SipFisrefnolar.Add(CType(txtsipfisrefno.Text.Trim, Integer))

                ' The type list is built from txtgcflag converted to Gcflag; FarkliKaydet's title
                ' treats "1" as purchase and anything else as sales.
                Dim IrsFisTipList As ObredexIrsaliyeForms.FrmIrsFisTipList = New ObredexIrsaliyeForms.FrmIrsFisTipList(CType(txtgcflag.Text.Trim, Obredex.Enums.Eta.Gcflag), 0)


                If CType(IrsFisTipList, Form).ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Only the first selected entry of Result supplies the document type number.
                    irsfistip = IrsFisTipList.Result(0).FisTipNo
                    ' The conversion form gets a one-item list with this order's number, the
                    ' shared connection Baglan, full-order mode SiparisTam, the company name and
                    ' the chosen type.
                    Dim Irsfrm As New ObredexIrsaliyeForms.FrmIrsaliyestir(SipFisrefnolar, Baglan, ObredexIrsaliyeForms.FrmIrsaliyestir.IrsModul.SiparisTam, Islemler.SirketName, irsfistip)
                    If (Irsfrm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        chkIrsaliye.Checked = True
                    End If

                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Fatura"
    Private Sub btnFatura_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFatura.ItemClick
        Try
            ' Same sequence as the waybill path, but gated by MdlFatura and checked against
            ' chkFatura, and here errors are reported through Msg.Hata.
            If Config(0).MdlFatura = True Then
                If txtsipfisrefno.Text = "" Then
                    Msg.Mesaj("Faturalaşacak Kayıt Bulunamadı ...", True)
                    Exit Sub
                End If
                If txtsipfisrefno.Text = "0" Then
                    Exit Sub
                End If
                If chkFatura.Checked = True Then
                    Msg.Mesaj("Bu Siparişin Faturası Bulunmaktadır ...", True)
                    Exit Sub
                End If

                If txtAkFlag.Text = "1" Then
                    If Msg.Sor("Sipariş Açma Fişi Üzerinden Faturalaştırma Yapıyorsunuz," & vbCrLf &
                       "Kapaması Yapılmamış Siparişler Olabilir ... " & vbCrLf &
                       "Yine de Devam Etmek İstiyor Musunuz ?", True) = DialogResult.OK Then
                    Else
                        Exit Sub
                    End If
                End If
                Dim irsfistip As Integer = 0
                Dim SipFisrefnolar As New List(Of Integer)
                SipFisrefnolar.Add(CType(txtsipfisrefno.Text.Trim, Integer))

                ' Despite the variable name, this is the invoice type list.
                Dim IrsFisTipList As ObredexFaturaForms.FrmFatFisTipList = New ObredexFaturaForms.FrmFatFisTipList(CType(txtgcflag.Text.Trim, Obredex.Enums.Eta.Gcflag), 0)


                If CType(IrsFisTipList, Form).ShowDialog() = Windows.Forms.DialogResult.OK Then
                    irsfistip = IrsFisTipList.Result(0).FisTipNo
                    Dim fatfrm As New ObredexFaturaForms.FrmFaturalastirma(SipFisrefnolar, Baglan, ObredexFaturaForms.FrmFaturalastirma.FatModul.SiparisTam, Islemler.SirketName, irsfistip)
                    If (fatfrm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        ' Set only on OK, so a later click is stopped by the chkFatura check.
                        chkFatura.Checked = True
                    End If
                End If

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

#End Region
    Private Sub secParti_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secParti.ButtonClick
        Try
            ' A negative handle means no data row is focused, and the click is ignored.
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                ' An empty code type becomes 1; otherwise the cell value is converted to KodTipi.
                ' Only lines whose type equals KodTipi.Stok open the lot list.
                Dim Kodtipi As Eta.KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString.Trim = "", 1, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP"))
                Dim Stkkod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim

                If Kodtipi = Eta.KodTipi.Stok Then
                    Dim Partilist As ObredexStokForms.FrmListParti = New ObredexStokForms.FrmListParti(Stkkod, True)
                    If Partilist.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The PartiKod of the first selected lot is written into SIPHARPARTINO of
                        ' the focused row.
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARPARTINO", Partilist.Result(0).PartiKod)
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub secAmbalaj_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secAmbalaj.ButtonClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim Liste As New ObredexStokForms.FrmListStk(True)
                If Liste.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Only the chosen stock code is passed; AmbalajGetir is reached only when a
                    ' data row has focus.
                    AmbalajGetir(Liste.Result(0).StkKod)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#Region "Fatura"
    Private Sub btnYeniHizmetKart_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeniHizmetKart.ItemClick
        Try
            ' With MdlHizmet enabled, a blank service card opens non-modally; otherwise nothing
            ' happens.
            If Config(0).MdlHizmet = True Then
                Dim hizmet As New ObredexForms.FrmHizmetKarti
                hizmet.yeni()
                hizmet.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    Private Sub btnBarHizmetBilgi_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnBarHizmetBilgi.ItemClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim Stkkod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                ' Here an empty code type defaults to Hizmet, unlike secParti, which uses 1. For
                ' example, a line with an empty type and a filled stock code continues to the
                ' service card.
                Dim Kodtipi As String = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString = "", Obredex.Enums.Eta.KodTipi.Hizmet, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString)
                If Kodtipi = Eta.KodTipi.Hizmet Then
                    If Stkkod <> "" Then
                        ' The card opens only when MdlHizliSatis converts to True; otherwise the
                        ' click ends with no message.
                        If CType(Config(0).MdlHizliSatis, Boolean) Then
                            Dim Hizmet As New ObredexForms.FrmHizmetKarti
                            ' eski_hizmet is given the focused line's stock code before the card
                            ' is shown.
                            Hizmet.eski_hizmet(Stkkod)
                            Hizmet.Show()
                        End If
                    Else
                        Msg.Mesaj("Lütfen Hizmet Seçimi Yapınız ...", True)
                    End If
                Else
                    Msg.Mesaj("Lütfen Hizmet Seçimi Yapınız ...", True)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

#Region "İptal"
    Private Sub btnIptal_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnIptal.ItemClick
        Try
            ' The cancel path checks txtrefno, whereas the conversion paths check txtsipfisrefno.
            If txtrefno.Text = "" Then
                Msg.Mesaj("İptal Edilecek Kayıt Bulunamadı ...", True)
                Exit Sub
            End If

            ' The text is compared with the number 2. A value of 2 checks the sales firm-order
            ' permission; any other value checks the purchasing one, and a denied check exits.
            If txtgcflag.Text.Trim = 2 Then
                If Yetki.Siparis(ObredexCommon.Obredex.Yetki.Siparis.KesinSiparis, True) = False Then
                    Exit Sub
                End If
            Else
                If Yetki.Satinalma(ObredexCommon.Obredex.Yetki.Satinalma.KesinSiparis, True) = False Then
                    Exit Sub
                End If
            End If

            If Msg.Sor(Msg.AskCancel, True) = DialogResult.OK Then
            Else
                Exit Sub
            End If
            ' BeginTransaction needs an open connection. Closing first means Open is never called
            ' on a connection that is already open, which would throw.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            Dim CMD As New System.Data.SqlClient.SqlCommand
            CMD.Connection = Baglan
            Dim SqlTrans As SqlTransaction
            SqlTrans = Baglan.BeginTransaction
            CMD.Transaction = SqlTrans
            Try
                ' The checkbox is cleared before the database write runs.
                chkKesinSiparis.Checked = False
                ' The company database name is concatenated into the three-part table name, while
                ' the order number goes in as a parameter.
                CMD.CommandText = "UPDATE " & Islemler.SirketName() & "..SIPFIS SET SIPFISKESINFLAG=0 WHERE SIPFISREFNO=@SIPFISREFNO"
                CMD.Parameters.AddWithValue("@SIPFISREFNO", txtrefno.Text.Trim)
                CMD.ExecuteNonQuery()
                SqlTrans.Commit()
                Msg.Mesaj(Msg.Canceled, False)
            Catch ex As Exception
                ' The rollback is wrapped so that its own failure does not hide the original error
                ' reported below.
                Try
                    SqlTrans.Rollback()
                Catch exx As Exception

                End Try
                Msg.Hata(ex)

            End Try
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub chkKesinSiparis_CheckedChanged(sender As Object, e As EventArgs) Handles chkKesinSiparis.CheckedChanged
        Try

        Catch ex As Exception

            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtKaporaDovizKodu_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKaporaDovizKodu.ButtonClick
        Try
            Dim Frm As New ObredexForms.FrmListDovizKod
            If Frm.ShowDialog = DialogResult.OK Then
                ' The currency code of the first selected entry is copied into the deposit
                ' currency box.
                txtKaporaDovizKodu.Text = Frm.Result(0).DovKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnFarkliKaydet_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFarkliKaydet.ItemClick
        Try
            ' When Bekle is true the user must confirm AskSaveAs; when it is false the copy
            ' proceeds without a prompt.
            If Bekle = True Then
                If Msg.Sor(Msg.AskSaveAs, True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If

            FarkliKaydet()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
    Public Sub FarkliKaydet()
        Try
            ' Clearing both reference numbers makes the conversion and cancel handlers above
            ' refuse to act on the copy until these fields are filled again.
            txtrefno.Text = ""
            txtsipfisrefno.Text = ""
            txtIrsTar.EditValue = Nothing
            txtFatTar.EditValue = Nothing
            txtevrakno.Text = ""
            txtEvrakNo2.Text = ""
            chkIrsaliye.Checked = False
            chkFatura.Checked = False
            txtIrsNo.Text = ""
            txtFatNo.Text = ""
            ' The copy starts as a firm order, with the level number taken from the current user's
            ' KulSevNo.
            chkKesinSiparis.Checked = True
            txtSeviyeNo.Text = ObredexCommon.Islemler.KulSevNo
            FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARKODTIP")
            FrmSipFisGridView1.Focus()
            ' Focus moves to the first row's code-type column.
            FrmSipFisGridView1.FocusedRowHandle = 0
            ' The salesperson code editor and its first button are re-enabled.
            txtSaticiKodu.ReadOnly = False
            txtSaticiKodu.Enabled = True
            txtSaticiKodu.Properties.Buttons(0).Enabled = True

            Talep = False
            ' For example, txtgcflag "2" with txtAkFlag "1" gives "Sipariş (Satış Açma )".
            Text = "Sipariş " & "(" & If(txtgcflag.Text.Trim = "1", "Alış", "Satış") & If(txtAkFlag.Text.Trim = "1", " Açma", " Kapama") & " )"
            ' DataRowCount counts only data rows; lines with an empty code type are skipped.
            For i = 0 To FrmSipFisGridView1.DataRowCount - 1
                If FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKODTIP").ToString.Trim <> "" Then
                    ' YanBekle is true only while these three cells are written, and is set back
                    ' to false for each row.
                    YanBekle = True
                    ' For each copied line, SIPHARTESFLAG2 and SIPHAREKINT1 are reset to 0 and
                    ' SIPHARTAKIPNO is cleared.
                    FrmSipFisGridView1.SetRowCellValue(i, "SIPHARTESFLAG2", 0)
                    FrmSipFisGridView1.SetRowCellValue(i, "SIPHARTAKIPNO", "")
                    FrmSipFisGridView1.SetRowCellValue(i, "SIPHAREKINT1", 0)
                    YanBekle = False
                End If
            Next
            ' Bekle is cleared once the copy is prepared, so an immediate second Save As press
            ' skips the confirmation.
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnOdemePlanHesapla_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnOdemePlanHesapla.ItemClick
        Try
            Dim odemeplanihesapla As New ObredexForms.FrmOdemePlanıHesapla
            If CType(odemeplanihesapla, Form).ShowDialog = Windows.Forms.DialogResult.OK Then
                ' yenitopluplan is called on the plan control before any rows are written.
                UserFinansTopluPlan1.yenitopluplan()
                ' Result index i is written to grid row handle i, so the first calculated
                ' installment goes to row 0.
                For i = 0 To odemeplanihesapla.Result.Count - 1

                    ' Each installment fills six columns: operation type, payment kind, currency,
                    ' due date, amount and description.
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNISLEM", odemeplanihesapla.Result(i).IslemCinsi)
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNKATEGORI", odemeplanihesapla.Result(i).OdemeSekli)
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNDDOVIZKODU", odemeplanihesapla.Result(i).DovKod)
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNVADETAR", odemeplanihesapla.Result(i).OdemeTarihi)
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNTUTAR", odemeplanihesapla.Result(i).OdenecekTutar)
                    UserFinansTopluPlan1.GridViewFinansOdemePlan.SetRowCellValue(i, "FINPLNACIKLAMA", odemeplanihesapla.Result(i).Aciklama)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
