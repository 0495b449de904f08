' Toolbar and field handlers for the order form. They open related cards for the focused line or
' the header customer, print the order after permission and state checks, and enable controls
' depending on whether a record is loaded. Changes to txtrefno re-run GizleGoster, which also
' calls NumuneOnayKolonGoster. Changes to txtcarkod set the shared Bekle flag, and the print
' handler reads that flag as unsaved data. Printing uses the shared Baglan connection for both the
' total query and the printed-flag update.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports ObredexCommon
Imports DevExpress.XtraEditors
Imports enm = ObredexCommon.Obredex.Enums
Imports grd = ObredexCommon.Obredex.Editors.Grid
Imports cnv = ObredexCommon.Obredex.Convert
Imports prm = ObredexCommon.Obredex.Params.ParamList
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens a detail form for the focused grid line. A service line gets a service card and a
    ''' product line gets a product detail form, each only when its module is enabled in the first
    ''' Config entry. Nothing opens if no row is focused.
    ''' </summary>
    Private Sub BarButtonItem12_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim KodTipi As enm.Eta.KodTipi
                ' An empty SIPHARKODTIP is treated as a product. Any other text is used as the
                ' code type for the Select Case below.
                KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString = "", enm.Eta.KodTipi.Urun, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString)
                Dim StokKod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                If StokKod = "" Then
                    Msg.Mesaj("Lütfen Ürün & Hizmet Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                ' In the UOM application this branch is empty, so no form opens there even when a
                ' stock code is present.
                If Islemler.Uygulama = enm.Uygulama.UOM Then
                    ' uom da urun & hizmet ayrımı olmadığı için
                Else
                    Select Case KodTipi
                        Case enm.Eta.KodTipi.Hizmet
                            If Islemler.Config(0).MdlHizmet = True Then
                                Dim hzmtkrt As ObredexForms.FrmHizmetKarti
                                hzmtkrt = New ObredexForms.FrmHizmetKarti
                                hzmtkrt.eski_hizmet(StokKod)
                                hzmtkrt.Show()
                            End If
                        Case enm.Eta.KodTipi.Urun
                            If Islemler.Config(0).MdlUrun = True Then
                                Dim urnkrta As New ObredexStokForms.FrmDetayStk(StokKod)
                                urnkrta.Show()
                            End If
                    End Select

                End If
            Else
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the print button. The permission check depends on txtgcflag: "2" checks order print
    ''' rights, and any other number checks purchasing print rights. It then refuses an empty
    ''' reference, confirms reprinting or printing unsaved data, and passes the grand total in words
    ''' to the design-list dialog.
    ''' </summary>
    Private Sub btnGoruntule_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYazdir.ItemClick
        Try
            ' CDbl throws on empty or non-numeric text, and the Catch below reports that through
            ' Msg.Hata. For example, "2" uses the order permission and "1" uses the purchasing
            ' permission.
            If CDbl(txtgcflag.Text.Trim) = 2 Then
                If Yetki.Siparis(Obredex.Yetki.Siparis.Yazdir, True) = True Then
                Else
                    Exit Sub
                End If
            Else
                If Yetki.Satinalma(Obredex.Yetki.Satinalma.Yazdir, True) = True Then
                Else
                    Exit Sub
                End If
            End If

            If txtrefno.Text = "" Then
                Msg.Mesaj("Yazdırılacak Kayıt Bulunamadı ...", True)
                Exit Sub
            End If
            If checkYazdirildiMi.Checked Then
                If Msg.Sor("Yazdırmak İstediğiniz Sipariş Daha Önce Yazdırılmış." & vbNewLine & "Yinede Yazdırmak İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
            ' Bekle is set to True by txtcarkod_TextChanged, so editing the customer code triggers
            ' this unsaved-data prompt.
            If Bekle = True Then
                If Msg.Sor("Ekrandaki Bilgi Kayıt Edilmemiş." & vbNewLine & "Yinede Devam Etmek İstediğinizden Emin Misiniz ...", True) = DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Command As New SqlCommand
            Command.Connection = Baglan
            ' The company database name is concatenated into the SQL, while the reference number
            ' is passed as a parameter. TOP 1 means only the first matching total is used.
            Command.CommandText = "SELECT TOP 1 SIPFISGENTOPLAM FROM " & Islemler.SirketName & "..SIPFIS  WITH(NOLOCK) WHERE SIPFISREFNO=@REFNO"
            Command.Parameters.AddWithValue("@REFNO", txtrefno.Text.Trim)
            Dim Reader As SqlDataReader = Command.ExecuteReader()
            If Reader.Read = True Then
                ' The raw total text is converted to Turkish words by TrYaziyaCevir, and the
                ' dialog receives those words instead of the number.
                Dim GenelToplam As String = New cnv().TrYaziyaCevir(Reader("SIPFISGENTOPLAM").ToString)
                Dim LstDzyn As New ObredexForms.FrmListDizaynTip(enm.Design.Moduller.Siparis, txtrefno.Text.Trim, "", GenelToplam)
                If LstDzyn.ShowDialog = DialogResult.OK Then
                    If txtrefno.Text.Trim <> "0" And txtrefno.Text.Trim <> "" And txtrefno.Text.Trim IsNot vbNullString Then
                        If checkYazdirildiMi.Checked Then
                        Else
                            ' The reader has to be closed before ExecuteNonQuery runs on the same
                            ' connection, because ADO.NET does not allow a second command while a
                            ' data reader is open on that connection.
                            Reader.Close()
                            If Msg.Sor("Yazdırıldı Olarak İşaretlensin Mi ?", True) = DialogResult.OK Then
                                ' The same Command object is reused, so the @REFNO parameter added
                                ' for the SELECT still applies to this UPDATE.
                                Command.CommandText = "UPDATE " & Islemler.SirketName & "..SIPFIS SET SIPFISBASFLAG=1 WHERE SIPFISREFNO=@REFNO"
                                Command.ExecuteNonQuery()
                                ' Eski is called with the same reference number after the update,
                                ' so anything it reads sees the new printed flag.
                                Eski(txtrefno.Text.Trim)
                            End If
                        End If
                        ' Calling Close on a SqlDataReader that is already closed has no effect,
                        ' so these repeated Close calls are harmless on every path.
                        Reader.Close()
                    End If
                End If
                Reader.Close()
            Else
                Reader.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets control state from the loaded record. Delete, navigation and print are enabled only
    ''' when txtrefno is neither empty nor "0". The tracking-number column follows txtAkFlag in both
    ''' branches. Exceptions are ignored silently.
    ''' </summary>
    Public Sub GizleGoster()
        Try
            NumuneOnayKolonGoster()
            If txtrefno.Text.Trim = "" Or txtrefno.Text.Trim = "0" Then
                btnYazdir.Enabled = False
                ' When the flag is "2", the column can be focused and its editor opened, but
                ' ReadOnly stops any change to the value. Otherwise the column cannot be focused
                ' or edited at all.
                If txtAkFlag.Text.Trim = "2" Then
                    colSIPHARTAKIPNO.OptionsColumn.AllowEdit = True
                    colSIPHARTAKIPNO.OptionsColumn.ReadOnly = True
                    colSIPHARTAKIPNO.OptionsColumn.AllowFocus = True
                Else
                    colSIPHARTAKIPNO.OptionsColumn.AllowEdit = False
                    colSIPHARTAKIPNO.OptionsColumn.ReadOnly = False
                    colSIPHARTAKIPNO.OptionsColumn.AllowFocus = False
                End If
                btnSil.Enabled = False
                btnIlk.Enabled = False
                btnOnceki.Enabled = False
                btnSonraki.Enabled = False
                btnSon.Enabled = False
            Else
                btnSil.Enabled = True
                btnIlk.Enabled = True
                btnOnceki.Enabled = True
                btnSonraki.Enabled = True
                btnSon.Enabled = True
                btnSil.Enabled = True
                btnYazdir.Enabled = True
                If txtAkFlag.Text.Trim = "2" Then
                    colSIPHARTAKIPNO.OptionsColumn.AllowEdit = True
                    colSIPHARTAKIPNO.OptionsColumn.ReadOnly = True
                    colSIPHARTAKIPNO.OptionsColumn.AllowFocus = True
                Else
                    colSIPHARTAKIPNO.OptionsColumn.AllowEdit = False
                    colSIPHARTAKIPNO.OptionsColumn.ReadOnly = False
                    colSIPHARTAKIPNO.OptionsColumn.AllowFocus = False
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub NumuneOnayKolonGoster()
        Try
            ' The sample-approval column is shown only when the parameter is exactly 1. It is
            ' placed directly after the packaging-quantity column when that column is visible.
            If prm.Siparis.GNumuneOnayZorunlu = 1 Then
                colSIPHARNUMUNEONAY.Visible = True
                colSIPHARNUMUNEONAY.OptionsColumn.ShowInCustomizationForm = True
                ' VisibleIndex is -1 when the packaging column is hidden, so the position is left
                ' as it is in that case. For example, packaging at index 5 puts the approval
                ' column at 6.
                If colSIPHARAMBALAJMIK.VisibleIndex >= 0 Then colSIPHARNUMUNEONAY.VisibleIndex = colSIPHARAMBALAJMIK.VisibleIndex + 1
            Else
                colSIPHARNUMUNEONAY.Visible = False
                colSIPHARNUMUNEONAY.OptionsColumn.ShowInCustomizationForm = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every change to the reference number runs GizleGoster again, including changes made while a
    ''' record is being loaded.
    ''' </summary>
    Private Sub txtrefno_TextChanged(sender As Object, e As EventArgs) Handles txtrefno.TextChanged
        Try
            GizleGoster()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer card for the header customer code, but only when the customer module is
    ''' enabled. For a "Kayıtlı" card type it opens under the customer module as Verici. Otherwise
    ''' it opens under the order-without-invoice module, as Alici when txtgcflag is "1" and as
    ''' Verici in every other case.
    ''' </summary>
    Private Sub btnMusteri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnMusteri.ItemClick
        Try
            If Islemler.Config(0).MdlCari = True Then
                If txtcarkod.Text.Trim <> "" Then
                    If txtkarttipi.Text = "Kayıtlı" Then
                        Dim cari As ObredexCariForms.FrmCariKart
                        cari = New ObredexCariForms.FrmCariKart(enm.Moduller.Cari, ObredexCariForms.FrmCariKart.PotType.Verici)
                        cari.Eski_carkart(txtcarkod.Text.Trim)
                        cari.Show()
                    Else
                        Dim CariKart As ObredexCariForms.FrmCariKart
                        CariKart = New ObredexCariForms.FrmCariKart(enm.Moduller.SipFaturasız, If(txtgcflag.Text.Trim = "1", ObredexCariForms.FrmCariKart.PotType.Alici, ObredexCariForms.FrmCariKart.PotType.Verici))
                        CariKart.Eski_carkart(txtcarkod.Text.Trim)
                        CariKart.Show()
                    End If
                Else
                    Msg.Mesaj("Lütfen Müşteri Seçiniz ...", True)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any edit marks the form as unsaved through Bekle. Clearing the code also clears the
    ''' automatic price number and disables the order info button, and any non-empty code enables
    ''' that button again.
    ''' </summary>
    Private Sub txtcarkod_TextChanged(sender As Object, e As EventArgs) Handles txtcarkod.TextChanged
        Try
            Bekle = True
            If txtcarkod.Text.Trim = "" Then
                txtCarOtoCikFiyNo.Text = ""
                btnSiparisInfo.Enabled = False
            Else
                btnSiparisInfo.Enabled = True
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock card (FrmStkKart) for the focused line, but only for product lines that have
    ''' a stock code. Service lines, and product lines with no stock code, get the same selection
    ''' message. Nothing happens when no row is focused.
    ''' </summary>
    Private Sub btnBarUrunBilgi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBarUrunBilgi.ItemClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim StokKod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                ' KodTipi is a String here, and an empty cell value falls back to the product code
                ' type, the same way as in BarButtonItem12_ItemClick.
                Dim KodTipi As String = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString = "", enm.Eta.KodTipi.Urun, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString)
                Select Case KodTipi
                    Case enm.Eta.KodTipi.Urun
                        If StokKod <> "" Then
                            ' When the product module is disabled, nothing opens and no message is
                            ' shown.
                            If Islemler.Config(0).MdlUrun = True Then
                                Dim FrmDetayStk As ObredexStokForms.FrmStkKart
                                FrmDetayStk = New ObredexStokForms.FrmStkKart
                                FrmDetayStk.Eski_stok(StokKod)
                                FrmDetayStk.Show()
                            End If
                        Else
                            Msg.Mesaj("Lütfen Ürün Seçimi Yapınız ...", True)
                            Exit Sub
                        End If
                    Case Else
                        Msg.Mesaj("Lütfen Ürün Seçimi Yapınız ...", True)
                        Exit Sub
                End Select
            Else

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
