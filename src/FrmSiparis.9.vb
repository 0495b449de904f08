' Handles both save buttons of the order form. It checks permissions and the record level,
' validates the header fields and every grid row against the database, asks for confirmation, and
' then writes the order inside one SQL transaction. Validation reuses one command on the shared
' connection Baglan and stops early with a message, focusing the control at fault; the outer
' Finally closes Baglan on every exit. The saving stage builds SIPHAR row objects and one SIPFIS
' header, passes them to ManageSiparis.CreateSiparis, writes the related ledger, detail and
' finance-plan data, and commits. After the commit it copies the returned reference and document
' numbers back into the form and runs follow-up steps such as the sample-approval mail and opening
' a blank order.
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Params.ParamList
Imports ObredexComponents
Imports ObredexCommon.Obredex.Enums.Eta
Imports DevExpress.XtraGrid.Views.Layout
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelSiparisGrup
Imports System.Linq
Imports ObredexTeklif
Imports ObredexCommon.Obredex.Forms
Imports ObredexCommon.Obredex.Satinalma
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.Obredex.Data.Eta.Manage
Imports System.IO
Imports ObredexIrsaliyeForms
Imports ObredexForms

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both btnKaydet and btnKaydetYeni run this handler. They differ only at the end, where
    ''' e.Item.Name decides whether a fresh order is started after a successful save. Every check
    ''' before the transaction leaves through Exit Sub, so nothing is written unless all checks pass
    ''' and the user confirms.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick, btnKaydetYeni.ItemClick
        ' The outer Try catches failures from the validation stage, such as a cell that cannot be
        ' converted or a query that fails, and shows the exception text. Its Finally closes Baglan
        ' on whatever path leaves the method.
        Try
            ' A reference number that is empty or "0" means the order has not been saved yet, so
            ' the add permission is checked. Any other value means an existing order, so the edit
            ' permission is checked. If Yetki.Siparis returns False, the save stops.
            If txtrefno.Text <> "" And txtrefno.Text <> "0" Then
                If Not Yetki.Siparis(ObredexCommon.Obredex.Yetki.Siparis.Duzelt, True) Then Exit Sub
            Else
                If Not Yetki.Siparis(ObredexCommon.Obredex.Yetki.Siparis.Ekle, True) Then Exit Sub
            End If

            ' Unless GPlasiyerErisimKisitlama is 1, the record's level in txtSeviyeNo must not be
            ' lower than the user's KulSevNo. For example, a record at level 2 with a user at
            ' level 3 gives 2 < 3, and the save is refused with Msg.Seviye.
            If Obredex.Params.ParamList.Teklif.GPlasiyerErisimKisitlama <> 1 Then
                If CDec(txtSeviyeNo.EditValue) < KulSevNo Then
                    Msg.Mesaj(Msg.Seviye, True)
                    Exit Sub
                End If
            End If

            ' Moving the focused row to -1 and clearing the find panel and column filters makes
            ' the view show every data row. The loops below, which run to DataRowCount - 1, then
            ' visit all rows and not only the filtered ones. Focus then returns to the grid's
            ' first visible column.
            FrmSipFisGridView1.FocusedRowHandle = -1
            FrmSipFisGridView1.ClearFindFilter()
            FrmSipFisGridView1.ClearColumnsFilter()
            FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.VisibleColumns(0)
            FrmSipFisGridView1.Focus()

            '-----------------EVRAK NUMARASI FORMATLAMA OLAYLARI BAŞLANGIÇ-----------------
            Dim EFormatli As String = ""
            ' EFormatli holds the trimmed document number, or an empty string when none was typed.
            ' The same value is written to each row's SIPHAREVRAKNO and to the header's
            ' SIPFISEVRAKNO1.
            If txtevrakno.Text.Trim = "" Then
                EFormatli = ""
            Else
                EFormatli = txtevrakno.Text.Trim
            End If
            '-----------------EVRAK NUMARASI FORMATLAMA OLAYLARI BİTİŞ-----------------

            '---------------------------MESAJ ÇIKARMA BAŞLANGIÇ---------------------------------
            Dim Fis As String = ""
            ' Fis only supplies the word used inside the messages below.
            Fis = "Sipariş"
            ' A cancelled order, one already turned into an invoice, and one already turned into a
            ' waybill cannot be saved again. These three flags are checked before any database
            ' work starts.
            If chkiptal.Checked Then
                Msg.Mesaj("İptal Edilmiş " & Fis.ToString & " Fişi Kayıt Edilemez ...", True)
                Exit Sub
            End If

            If chkFatura.Checked Then
                Msg.Mesaj("Faturalaşmış Sipariş Fişi Yeniden Kayıt Edilemez ...", True)
                Exit Sub
            End If

            If chkIrsaliye.Checked Then
                Msg.Mesaj("İrsaliyeleşmiş Sipariş Fişi Yeniden Kayıt Edilemez ...", True)
                Exit Sub
            End If
            '---------------------------MESAJ ÇIKARMA BİTİŞ---------------------------------

            AltToplam()

            '----------------------------BAĞLAN BAŞLANGIÇ----------------------------------
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            ' The connection is opened fresh and com is bound to it. The same command then runs
            ' every validation query below, and its parameters are cleared between queries so that
            ' a name such as @DEPKOD does not carry into the next statement.
            Baglan.Open()
            Dim com As New SqlClient.SqlCommand
            com.Connection = Baglan

            ' ETA works over the same command and is used only for the special-code list checks
            ' further down.
            Dim ETA As New Obredex.Data.Eta.Manage.ManageIslemler(com, Islemler.MasterName, KulKod)
            '----------------------------BAĞLAN BİTİŞ----------------------------------


            '----------------------Tarih'i Boş Olanlar İçin Kontrol BAŞLANGIÇ---------------------
            If txttarih.Text.Trim = "" Then
                ' An empty date stops the save before the remaining fields are checked. The date
                ' is needed later by the period check and as the date of every row and of the
                ' header.
                Msg.Mesaj("Lütfen " & Fis.ToString & " Tarihini Giriniz ...", True)
                txttarih.Focus()
                Exit Sub
            End If
            '----------------------Tarih'i Boş Olanlar İçin Kontrol BİTİŞ---------------------


            '------------------------DEPO KONTROL BAŞLANGIÇ----------------------------
            If txtDepo.Text.Trim <> "" Then
                ' A typed main depot must exist. On the TFONONLINE application the depot table is
                ' TBLSTOKDP, keyed by DEPO_KODU; otherwise the DEPO table of the company database
                ' named by SirketName is used. A count of 0 selects the order-details tab and
                ' focuses the depot box.
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@DEPKOD", txtDepo.Text.Trim)
                If Islemler.Uygulama = Enums.Uygulama.TFONONLINE Then
                    com.CommandText = " select count(*) from TBLSTOKDP " & _
                                      " WHERE DEPO_KODU =@DEPKOD"
                Else
                    com.CommandText = "select count(*) from " & SirketName & "..DEPO WITH(NOLOCK) WHERE DEPKOD=@DEPKOD"
                End If

                ' ExecuteScalar returns the COUNT(*) value, so 0 means no matching depot row.
                If CInt(com.ExecuteScalar) = 0 Then
                    Msg.Mesaj("Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ...", True)
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtDepo.Focus()
                    Exit Sub
                End If
                ' Clearing the parameters here leaves com empty for the next lookup, which adds
                ' its own named parameter.
                com.Parameters.Clear()
            End If
            '------------------------DEPO KONTROL BİTİŞ----------------------------


            '---------------------Müşteri Kodu Boş Olanlar İçin Kontrol--------------------
            If txtcarkod.Text.Trim = "" Then
                ' A customer code is mandatory. The lookup of that code in the customer table
                ' comes further down, after the other header checks.
                Msg.Mesaj("Lütfen Müşteri Seçimi Yapınız ...", True)
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txtcarkod.Focus()
                Exit Sub
            End If
            '---------------------Müşteri Kodu Boş Olanlar İçin Kontrol--------------------


            '-------------------------Termin Tarihi Boş Olanlar İçin Kontrol-------------------
            If txttermintar.EditValue Is Nothing Or txttermintar.Text = "" Then
                ' A missing due date is an error only when the order type demands it. With
                ' SIPGENFTTIP 1 the GAlisSiparisiTerminTarihiZorunlu setting decides, and with 2
                ' the GSatisSiparisiTerminTarihiZorunlu setting decides; any other type never
                ' requires it.
                If TipGenel.SIPGENFTTIP = 1 Then
                    If GAlisSiparisiTerminTarihiZorunlu = 1 Then
                        Msg.Mesaj("Lütfen Termin Tarihi Giriniz ...", True)
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txttermintar.Focus()
                        Exit Sub
                    End If
                ElseIf TipGenel.SIPGENFTTIP = 2 Then
                    If GSatisSiparisiTerminTarihiZorunlu = 1 Then
                        Msg.Mesaj("Lütfen Termin Tarihi Giriniz ...", True)
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txttermintar.Focus()
                        Exit Sub
                    End If
                End If
            End If
            '-------------------------Termin Tarihi Boş Olanlar İçin Kontrol--------------------

            '---------------------Ödeme Şekli Boş Olanlar İçin Kontrol--------------------
            If txtodemesekli.Text.Trim = "" Then
                ' Payment method is required in every case. Its text is later stored as
                ' SIPFISACIKLAMA1 of the header.
                Msg.Mesaj("Lütfen Ödeme Şeklini Giriniz ...", True)
                XtraTabControl1.SelectedTabPage = tabFisBilgileri
                txtodemesekli.Focus()
                Exit Sub
            End If
            '---------------------Ödeme Şekli Boş Olanlar İçin Kontrol--------------------

            '---------------------Depo Boş Olanlar İçin Kontrol--------------------
            If txtDepo.Text.Trim = "" Then
                ' An empty main depot passes only when KAnaDepoKoduBosOlabilir is non-zero. With
                ' that setting at 0, a depot must be chosen.
                If KAnaDepoKoduBosOlabilir = 0 Then
                    Msg.Hata("Lütfen Depo Seçiniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtDepo.Focus()
                    Exit Sub
                End If
            End If
            '---------------------Depo Boş Olanlar İçin Kontrol--------------------

            If GPlasiyerKoduZorunlu = 1 Then
                ' The salesperson code is required only when GPlasiyerKoduZorunlu is 1. The code
                ' is stored as SIPFISSATKOD.
                If txtSaticiKodu.Text.Trim = "" Then
                    Msg.Hata("Lütfen Plasiyer Seçiniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtSaticiKodu.Focus()
                    Exit Sub
                End If
            End If

            If GIhracKayitliZorunlu = 1 Then
                ' A SelectedIndex below 0 means no option of the radio group is chosen. The chosen
                ' index is stored as SIPFISIHRAC.
                If rbgIhracKayitli.SelectedIndex < 0 Then
                    Msg.Hata("Lütfen Sipariş Tipi Seçiniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    rbgIhracKayitli.Focus()
                    Exit Sub
                End If
            End If

            '-------------------------------Cari Sorgulama Olayına Gönderilmesi-------------------------------
            If txtcarkod.Text.Trim <> "" Then
                ' The customer is looked up only when the card type text is "Kayıtlı"; other card
                ' types skip this check. The TFONONLINE query returns the constant flags '0' and
                ' '1', so there only the existence of the code matters. The other query appends
                ' OrderCariKisit.Sorgu() to its WHERE clause, so a customer excluded by that extra
                ' condition is reported as not registered.
                If txtkarttipi.Text = "Kayıtlı" Then
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@CARKOD", txtcarkod.Text.Trim)
                    If Islemler.Uygulama = Enums.Uygulama.TFONONLINE Then
                        com.CommandText = "select TOP 1  DBO.TRK(CARI_KOD) AS  CARKOD,'0' AS CARKARALISTEFLAG,'1' AS CARCALFLAG FROM TBLCASABIT " &
                                          "WITH(NOLOCK) WHERE  DBO.TRK(CARI_KOD)=@CARKOD"
                    Else
                        com.CommandText = "select TOP 1 CARKOD,CARKARALISTEFLAG,CARCALFLAG FROM " & SirketName & "..CARKART WITH(NOLOCK)" & _
                        " WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=@CARKOD"
                    End If

                    ' The reader must be closed before com runs another statement on the same
                    ' connection. That is why every branch below closes drOzel before leaving or
                    ' moving on.
                    Dim drOzel As SqlClient.SqlDataReader = com.ExecuteReader
                    com.Parameters.Clear()
                    If drOzel.Read() Then
                        ' A working flag of "0" blocks the save outright. Otherwise, a blacklist
                        ' flag of "1" asks the user: answering OK continues the save, and any
                        ' other answer cancels it with a message.
                        If drOzel("CARCALFLAG").ToString.Trim = "0" Then
                            drOzel.Close()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Msg.Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                            Exit Sub
                        ElseIf drOzel("CARKARALISTEFLAG").ToString.Trim = "1" Then
                            If Msg.Sor("Müşteri Kara Liste Olarak İşaretlenmiş ..." & Chr(13) & Chr(10) & "Yinede Devam Etmek İsterminiz ...", True) = Windows.Forms.DialogResult.OK Then
                            Else
                                drOzel.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Msg.Mesaj("Kayıt İşlemi İptal Edildi ...", True)
                                Exit Sub
                            End If
                        End If
                        drOzel.Close()
                    Else
                        ' No row means the code is not in the customer table, or was excluded by
                        ' the extra condition, so the save stops with focus on the customer box.
                        drOzel.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Msg.Mesaj("Belirtmiş Olduğunuz Müşteri Kartı Tabloda Kayıtlı Değil ...", True)
                        txtcarkod.Focus()
                        Exit Sub
                    End If
                    drOzel.Close()
                End If
            End If
            '-------------------------------Cari Sorgulama Olayına Gönderilmesi-------------------------------


            If txtIsyeri.Text.Trim = "" Then
                ' The workplace box sits on the connection-details tab, so that tab is selected
                ' before the box is focused. The code is later stored as SIPFISISYKOD.
                XtraTabControl1.SelectedTabPage = tabBaglantiBilgileri
                txtIsyeri.Focus()
                Msg.Mesaj("Lütfen İşyeri Kodunu Giriniz ...", True)
                Exit Sub
            End If

            ' DonemKontrol checks the order date against the period rules of the all-orders
            ' module. A False result stops the save.
            If Not Obredex.Params.Controls.DonemKontrol(txttarih.EditValue, Enums.Moduller.Tum_Siparisler) Then Exit Sub

            '----------------------------------ÖZEL KOD DEĞER GİRİŞİ KONTROLÜ BAŞLANGIÇ---------------------------
            If GFisOzelKodZorunlu1 = 1 Then
                ' GFisOzelKodZorunlu1, 2 and 3 each make one of the three special codes mandatory
                ' on its own. The message uses the label text, so it names the field as the user
                ' sees it.
                If txtOzkod1.Text.Trim = "" Then
                    Msg.Hata("Lütfen " & lblOzkod1.Text.Trim & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod1.Focus()
                    Exit Sub
                End If
            End If

            If GFisOzelKodZorunlu2 = 1 Then
                If txtOzkod2.Text.Trim = "" Then
                    Msg.Hata("Lütfen " & lblOzkod2.Text.Trim & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod2.Focus()
                    Exit Sub
                End If
            End If

            If GFisOzelKodZorunlu3 = 1 Then
                If txtOzkod3.Text.Trim = "" Then
                    Msg.Hata("Lütfen " & lblOzkod3.Text.Trim & " Giriniz ...")
                    XtraTabControl1.SelectedTabPage = tabFisBilgileri
                    txtOzkod3.Focus()
                    Exit Sub
                End If
            End If

            ' When GFisOzelKodGiriseIzinVerme1, 2 or 3 is 1, a non-empty special code must be
            ' accepted by ETA.OzelKodKontrol for the all-orders module and the code's slot number
            ' 1, 2 or 3. An empty code is not checked here.
            If GFisOzelKodGiriseIzinVerme1 = 1 Then
                If txtOzkod1.Text.Trim <> "" Then
                    If Not ETA.OzelKodKontrol(Moduller.Tum_Siparisler, 1, txtOzkod1.Text.Trim) Then
                        Msg.Hata("Girmiş Olduğunuz " & lblOzkod1.Text.Trim & " Listede Bulunamadı ...")
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod1.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If GFisOzelKodGiriseIzinVerme2 = 1 Then
                If txtOzkod2.Text.Trim <> "" Then
                    If Not ETA.OzelKodKontrol(Moduller.Tum_Siparisler, 2, txtOzkod2.Text.Trim) Then
                        Msg.Hata("Girmiş Olduğunuz " & lblOzkod2.Text.Trim & " Listede Bulunamadı ...")
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod2.Focus()
                        Exit Sub
                    End If
                End If
            End If

            If GFisOzelKodGiriseIzinVerme3 = 1 Then
                If txtOzkod3.Text.Trim <> "" Then
                    If Not ETA.OzelKodKontrol(Moduller.Tum_Siparisler, 3, txtOzkod3.Text.Trim) Then
                        Msg.Hata("Girmiş Olduğunuz " & lblOzkod3.Text.Trim & " Listede Bulunamadı ...")
                        XtraTabControl1.SelectedTabPage = tabFisBilgileri
                        txtOzkod3.Focus()
                        Exit Sub
                    End If
                End If
            End If
            '----------------------------------ÖZEL KOD DEĞER GİRİŞİ KONTROLÜ BİTİŞ---------------------------

            '-----------------------------------------------TAŞIYICI VE SÜRÜCÜ KONTROL BAŞLANGIÇ-------------
            If (txtTasiyiciKod.Text.Trim <> "" Or txtTasiyiciUnvan.Text.Trim <> "" Or txtVergiKimlikNo.Text.Trim <> "" Or txtTeslimEden.Text.Trim <> "") And (txtSurucuKodu.Text.Trim <> "" Or txtSurucuAdi.Text.Trim <> "" Or txtSurucuSoyadı.Text.Trim <> "" Or txtSurucuTcNo.Text.Trim <> "") Then
                ' Carrier and driver details exclude each other. The save stops when at least one
                ' carrier field (code, title, tax/ID number, delivered-by) and at least one driver
                ' field (code, name, surname, ID number) are both filled. Filling only one group,
                ' or neither, passes.
                Msg.Mesaj("Sadece Taşıyıcı Veya Sürücü Bilgileri Belirtilmelidir.", True)
                XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                txtTasiyiciKod.Focus()
                Exit Sub
            End If

            ' The required length of the tax/ID number depends on the selected ID type: index 0
            ' needs exactly 10 characters and index 1 exactly 11, counted after trimming. An empty
            ' number passes both checks. For example, "123456789" with index 0 has 9 characters
            ' and is rejected.
            If txtVergiKimlikTipi.SelectedIndex = 0 Then
                If txtVergiKimlikNo.Text.Trim.Length <> 10 And txtVergiKimlikNo.Text.Trim <> "" Then
                    Msg.Mesaj("Vergi / Kimlik No Alanı 10 Hane Olması Gerekmektedir ...", True)
                    XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                    txtVergiKimlikNo.Focus()
                    Exit Sub
                End If
            End If

            If txtVergiKimlikTipi.SelectedIndex = 1 Then
                If txtVergiKimlikNo.Text.Trim.Length <> 11 And txtVergiKimlikNo.Text.Trim <> "" Then
                    Msg.Mesaj("Vergi / Kimlik No Alanı 11 Hane Olması Gerekmektedir ...", True)
                    XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                    txtVergiKimlikNo.Focus()
                    Exit Sub
                End If
            End If

            ' A driver ID number, when given, must be 11 characters long after trimming. An empty
            ' one is accepted.
            If txtSurucuTcNo.Text.Trim <> "" And txtSurucuTcNo.Text.Trim.Length <> 11 Then
                Msg.Mesaj("Sürücü T.C. Kimlik No Alanı 11 Hane Olması Gerekmektedir", True)
                XtraTabControl1.SelectedTabPage = tabTasiyiciBilgileri
                txtSurucuTcNo.Focus()
                Exit Sub
            End If
            '-----------------------------------------------TAŞIYICI VE SÜRÜCÜ KONTROL BİTİŞ-------------


            'Finans Detay Kontrolü Kesin Sipariş Ödeme Planına Bağlandı..
            '-----------------------------------------------Ödeme Planı Kontrol Başlangıç --------------

            If tabOdemePlan.PageVisible Then
                ' The payment plan is enforced only when all of these hold: its tab is visible,
                ' the order type is 2 with SIPGENFTACKAPA 1, the order is marked definite, finance
                ' publishing is allowed, and the plan is mandatory. A single plan row with a due
                ' date and an amount above zero is enough.
                If TipGenel.SIPGENFTTIP = 2 AndAlso TipGenel.SIPGENFTACKAPA = 1 Then
                    If chkKesinSiparis.Checked Then
                        If GSatisSiparisFinansYayinIzinVer = 1 Then
                            If GSatisOdemePlaniZorunlu = 1 Then
                                Dim DetayVar As Boolean = False
                                For i As Integer = 0 To UserFinansTopluPlan1.GridViewFinansOdemePlan.RowCount - 1
                                    Dim vDate As Object = UserFinansTopluPlan1.GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNVADETAR")
                                    Dim vplnTutar As Object = UserFinansTopluPlan1.GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNTUTAR")
                                    ' A row counts only when both cells are present and the amount
                                    ' parses above zero. Val reads the leading numeric part, so a
                                    ' non-numeric amount gives 0 and the row is ignored, as is a
                                    ' row with an amount but no date.
                                    If (Not vDate Is Nothing AndAlso Not IsDBNull(vDate)) AndAlso (Not vplnTutar Is Nothing AndAlso Not IsDBNull(vplnTutar) AndAlso Val(vplnTutar) > 0) Then
                                        DetayVar = True
                                        Exit For
                                    End If
                                Next i
                                If Not DetayVar Then
                                    Msg.Mesaj("Ödeme Planı Girişi Zorunludur.", True)
                                    XtraTabControl1.SelectedTabPage = tabOdemePlan
                                    UserFinansTopluPlan1.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            '-----------------------------------------------Ödeme Planı Kontrol Bitiş --------------


            Dim dSayac As Integer = 0
            ' This first pass over the rows only validates; nothing is written. dSayac counts rows
            ' that have a stock code and are not variant rows, and at least one such row is needed
            ' to save. Empty quantity, price and discount cells read as 0, and an empty code type
            ' reads as 1.
            For i As Integer = 0 To FrmSipFisGridView1.DataRowCount - 1
                ' Each numeric cell is read as text. An empty value becomes 0 and anything else
                ' goes through CDec, so a non-numeric cell throws and the outer Catch shows its
                ' message.
                Dim SIPHARMIKTAR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim))
                Dim SIPHARFIYAT As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim))

                Dim SIPHARMIKTAR2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim))
                Dim SIPHARMIKTAR3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim))
                Dim SIPHARTOPLAMIND As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))
                Dim SIPHARKODTIP As KodTipi = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKODTIP").ToString.Trim = "", 1, CInt(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKODTIP").ToString.Trim))

                ' Rows with a code and a non-variant type get the full set of checks. Rows without
                ' a code, or of variant type, go to the Else branch at the end of the loop.
                If FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim <> "" And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                    dSayac = dSayac + 1

                    Dim TARIH As Date = Nothing
                    If FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTERMINTAR").ToString.Trim = "" Then
                        If IsNothing(txttermintar.EditValue) Then
                        Else
                            If txttermintar.EditValue.ToString = "" Then
                            Else
                                TARIH = CDate(txttermintar.EditValue)
                            End If
                        End If
                    Else
                        TARIH = CDate(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTERMINTAR").ToString.Trim)
                    End If


                    ' sStokKodu is the trimmed code passed as the parameter of the stock or
                    ' service lookup below.
                    Dim sStokKodu As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim
                    Dim dr As SqlClient.SqlDataReader = Nothing


                    ' On TFONONLINE the stock query returns constant flag values ('1' for working,
                    ' '0' for price control). The closed-card and min/max price checks in this
                    ' branch therefore do not fire, and only the existence of the stock code
                    ' decides. A missing code closes the reader, focuses the row and stops.
                    If Islemler.Uygulama = Enums.Uygulama.TFONONLINE Then
                        com.Parameters.Clear()
                        com.Parameters.AddWithValue("@STKKOD", sStokKodu)
                        com.CommandText = "SELECT top 1 DBO.TRK(STOK_KODU) AS  STKKOD,'1' as STKCALFLAG,'0' as STKFIYKONTSATFLAG,'0' as STKFIYKONTSATMIN," & _
                                          "           '0' as STKFIYKONTSATMAX FROM TBLSTSABIT WITH(NOLOCK) WHERE DBO.TRK(STOK_KODU)=@STKKOD"
                        dr = com.ExecuteReader
                        com.Parameters.Clear()
                        If dr.Read Then
                            If dr("STKCALFLAG").ToString.Trim = "0" Then
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                FrmSipFisGridView1.FocusedRowHandle = i
                                Msg.Mesaj("Seçmiş Olduğunuz Ürün Kartı Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                                Exit Sub
                            End If

                            If dr("STKFIYKONTSATFLAG").ToString.Trim = "1" Then
                                Dim dblBirimSat As Decimal = SIPHARFIYAT - (SIPHARTOPLAMIND / SIPHARMIKTAR)
                                If CDec(dr("STKFIYKONTSATMIN").ToString) <> 0 Then
                                    If CDec(dr("STKFIYKONTSATMIN").ToString) > dblBirimSat Then
                                        Msg.Mesaj("Ürün Minumum Satış Fiyatının Altında ...", True)
                                        FrmSipFisGridView1.FocusedRowHandle = i
                                        Exit Sub
                                    End If
                                End If
                                If CDec(dr("STKFIYKONTSATMAX").ToString) <> 0 Then
                                    If CDec(dr("STKFIYKONTSATMAX").ToString) < dblBirimSat Then
                                        Msg.Mesaj("Ürün Maksimum Satış Fiyatının Üstünde ...", True)
                                        FrmSipFisGridView1.FocusedRowHandle = i
                                        Exit Sub
                                    End If
                                End If
                            End If
                            dr.Close()
                        Else
                            dr.Close()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Msg.Mesaj("Seçmiş Olduğunuz Ürün Kartı Tabloda Kayıtlı Değil ...", True)
                            FrmSipFisGridView1.FocusedRowHandle = i
                            Exit Sub
                        End If
                    Else

                        ' Elsewhere the code type selects the table. Stock codes are read from
                        ' STKKART with their working and price-control columns, and service codes
                        ' only need a matching HIZMET row. Other code types get no lookup here.
                        If SIPHARKODTIP = KodTipi.Stok_Kod Then

                            com.Parameters.Clear()
                            com.Parameters.AddWithValue("@STKKOD", sStokKodu)
                            com.CommandText = "SELECT top 1 STKKOD,STKCALFLAG,STKFIYKONTSATFLAG,STKFIYKONTSATMIN,STKFIYKONTSATMAX FROM " &
                                                    SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@STKKOD"
                            dr = com.ExecuteReader
                            com.Parameters.Clear()
                            If dr.Read Then
                                ' With price control on, the net unit price is the list price
                                ' minus the row's total discount spread over the quantity; a
                                ' quantity of 0 keeps the list price. For example, price 100,
                                ' total discount 50 and quantity 5 give 100 - 50 / 5 = 90. A
                                ' minimum of 95 rejects that row, and so does a maximum of 85. A
                                ' limit of 0 means that side is not checked.
                                If dr("STKFIYKONTSATFLAG").ToString.Trim = "1" Then
                                    Dim dblBirimSat As Decimal = If(SIPHARMIKTAR = 0, SIPHARFIYAT, SIPHARFIYAT - (SIPHARTOPLAMIND / SIPHARMIKTAR))
                                    If CDec(dr("STKFIYKONTSATMIN").ToString) <> 0 Then
                                        If CDec(dr("STKFIYKONTSATMIN").ToString) > dblBirimSat Then
                                            dr.Close()
                                            Msg.Mesaj("Ürün Minumum Satış Fiyatının Altında ...", True)
                                            FrmSipFisGridView1.FocusedRowHandle = i
                                            Exit Sub
                                        End If
                                    End If

                                    If CDec(dr("STKFIYKONTSATMAX").ToString) <> 0 Then
                                        If CDec(dr("STKFIYKONTSATMAX").ToString) < dblBirimSat Then
                                            dr.Close()
                                            Msg.Mesaj("Ürün Maksimum Satış Fiyatının Üstünde ...", True)
                                            FrmSipFisGridView1.FocusedRowHandle = i
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                dr.Close()
                            Else
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Msg.Mesaj("Seçmiş Olduğunuz Ürün Kartı Tabloda Kayıtlı Değil ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                Exit Sub
                            End If

                            ' Controls.Stok runs further checks on the stock code using the same
                            ' command. A False result stops the save with the row and its
                            ' stock-code column focused.
                            Dim stokKontrol As New Obredex.Data.Eta.Controls(com)

                            If stokKontrol.Stok(sStokKodu) = False Then
                                FrmSipFisGridView1.FocusedRowHandle = i
                                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARSTKKOD")
                                Exit Sub
                            End If

                        ElseIf SIPHARKODTIP = KodTipi.Hizmet_Kod Then

                            com.Parameters.Clear()
                            com.Parameters.AddWithValue("@HIZKOD", sStokKodu)
                            ' A service code passes when HIZMET has any row with that code; no
                            ' flags are read from it.
                            com.CommandText = "select TOP 1 * FROM " & SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD=@HIZKOD"
                            dr = com.ExecuteReader
                            com.Parameters.Clear()
                            If dr.Read Then
                                dr.Close()
                            Else
                                dr.Close()
                                Msg.Mesaj("Belirtmiş Olduğunuz Hizmet Kartı Tabloda Kayıtlı Değil ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Quantities of 0 or below are refused unless the matching setting allows
                    ' entries without a quantity: GAlisSiparisiMiktarsizGiriseIzinVer for order
                    ' type 1, and GSatisSiparisiMiktarsizGiriseIzinVer for type 2. Other types
                    ' accept any quantity.
                    If SIPHARMIKTAR = 0 Or SIPHARMIKTAR < 0 Then
                        If TipGenel.SIPGENFTTIP = 1 Then
                            If GAlisSiparisiMiktarsizGiriseIzinVer = 0 Then
                                Msg.Mesaj("Geçersiz Miktar Girişi ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARMIKTAR")
                                Exit Sub
                            End If
                        ElseIf TipGenel.SIPGENFTTIP = 2 Then
                            If GSatisSiparisiMiktarsizGiriseIzinVer = 0 Then
                                Msg.Mesaj("Geçersiz Miktar Girişi ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARMIKTAR")
                                Exit Sub
                            End If
                        End If
                    End If


                    ' Prices of 0 or below follow the same pattern with
                    ' GAlisSiparisiBedelsizGiriseIzinVer and GSatisSiparisiBedelsizGiriseIzinVer,
                    ' focusing the price column on failure.
                    If SIPHARFIYAT = 0 Or SIPHARFIYAT < 0 Then
                        If TipGenel.SIPGENFTTIP = 1 Then
                            If GAlisSiparisiBedelsizGiriseIzinVer = 0 Then
                                Msg.Mesaj("Geçersiz Fiyat Girişi ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARFIYAT")
                                Exit Sub
                            End If
                        ElseIf TipGenel.SIPGENFTTIP = 2 Then
                            If GSatisSiparisiBedelsizGiriseIzinVer = 0 Then
                                Msg.Mesaj("Geçersiz Fiyat Girişi ...", True)
                                FrmSipFisGridView1.FocusedRowHandle = i
                                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARFIYAT")
                                Exit Sub
                            End If
                        End If
                    End If


                    '------------------------------DEPO KONTROL BAŞLANGIÇ----------------------------

                    If FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDEPOKOD").ToString <> "" Then
                        com.Parameters.Clear()
                        com.Parameters.AddWithValue("@DEPKOD", FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDEPOKOD").ToString)
                        If Islemler.Uygulama = Enums.Uygulama.TFONONLINE Then
                            com.CommandText = "SELECT TOP 1 * FROM TBLSTOKDP WHERE DEPO_KODU=@DEPKOD"
                        Else
                            com.CommandText = "SELECT TOP 1 * FROM " & SirketName & "..DEPO WITH(NOLOCK) WHERE DEPKOD=@DEPKOD"
                        End If
                        dr = com.ExecuteReader
                        com.Parameters.Clear()
                        If dr.Read Then
                            dr.Close()
                        Else
                            dr.Close()
                            Msg.Mesaj("Belirtmiş Olduğunuz Depo Kodu Listede Bulunamadı ...", True)
                            FrmSipFisGridView1.FocusedRowHandle = i
                            FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARDEPOKOD")
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Exit Sub
                        End If
                    End If
                    '------------------------------DEPO KONTROL BİTİŞ----------------------------
                Else
                    ' A row with no stock code but a positive quantity or price counts as
                    ' incomplete and is refused. Rows that are entirely empty are skipped without
                    ' a message, and variant rows never trigger this message.
                    If (SIPHARMIKTAR > 0 Or SIPHARFIYAT > 0) And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Msg.Mesaj("Lütfen Ürün Seçimi Yapınız ...", True)
                        FrmSipFisGridView1.FocusedRowHandle = i
                        FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns("SIPHARSTKKOD")
                        Exit Sub
                    End If
                End If
            Next

            ' When no row qualified, nothing is saved and focus goes back to the grid.
            If dSayac = 0 Then
                Msg.Mesaj("Kayıt Edilecek Kalem Bilgisi Bulunamadı ...", True)
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                GridFocus()
                Exit Sub
            End If

            ' This is the last point to back out: any answer but OK closes the connection and
            ' leaves without writing.
            If Msg.Sor(Msg.AskSave, False) <> Windows.Forms.DialogResult.OK Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Exit Sub
            End If

            '-------------------------------------Kaydetme Alanı Bağlantısı BAŞLANGIÇ-------------------------
            txttarih.Focus()
            ' YeniKayit is fixed here, before sefRefNo may be replaced by a newly issued number,
            ' so later steps still know the order was new. For example, an empty reference box
            ' gives sefRefNo 0 and YeniKayit True, and YeniKayit stays True even after a number
            ' such as 57 is assigned.
            Dim sefRefNo As Integer = If(txtrefno.Text.Trim = "", 0, CInt(txtrefno.Text.Trim))
            Dim YeniKayit As Boolean = sefRefNo = 0

            ' From here on, every statement runs on a freshly opened connection inside tras. A
            ' CommandTimeout of 0 removes the time limit for these commands. A failure before the
            ' commit lands in the inner Catch.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            com.CommandTimeout = 0
            com.Connection = Baglan
            Dim tras As SqlClient.SqlTransaction
            ' The transaction is begun on Baglan and also assigned to com.Transaction. SqlClient
            ' refuses to run a command on a connection with a pending transaction unless the
            ' command carries that transaction.
            tras = Baglan.BeginTransaction
            com.Transaction = tras

            Try
                ' ManageSiparis1 receives the same command, so it works inside the same
                ' transaction.
                Dim ManageSiparis1 As New Obredex.Data.Eta.Manage.ManageSiparis(com, Islemler.MasterName, KulKod)


                '----------------------------FORM KAYDETME ŞAPKA ALANI BAŞLANGIÇ-------------------------
                Dim siparisList = New List(Of SIPFIS)()
                ' siparisHarList collects one SIPHAR per saved row, and siparisOzelList collects
                ' the property rows. Both are attached to the single header object, which is the
                ' only entry in the list that CreateSiparis receives.
                Dim siparisHarList = New List(Of SIPHAR)()
                Dim siparisOzelList = New List(Of TSTKHAROZELLIK)()
                ' mizan, convert and genel share com. mizan posts the order after CreateSiparis
                ' has stored it.
                Dim mizan As New Obredex.Data.Eta.Mizan(com)
                Dim convert As New Obredex.Convert()
                ' siparisFtno is used as the type of the header and of every row.
                Dim siparisFtno As Integer = TipFis.SIPFTNO

                Dim genel As New Obredex.Data.Eta.Genel(com)
                ' GCFLAG is fixed at 1 and written to the KARSILAFLAG fields of the header and of
                ' every row.
                Dim GCFLAG As Integer = 1

                Dim ISYER As String = txtIsyeri.Text.Trim
                ' numuneYeniSatirlar gathers one formatted line for each row that qualifies for
                ' the sample-approval mail. The lines are only used after the commit.
                Dim numuneYeniSatirlar As New List(Of String)()

                ' A new order receives its reference number here, before any row is built, so the
                ' rows, the header and the activity records below all carry the same number.
                If sefRefNo = 0 Then
                    sefRefNo = Obredex.Data.Eta.Genel.GetEtaRefNo(Enums.Moduller.Tum_Siparisler, Islemler.Command, SirketName)
                End If


                ' When SatTekId is non-zero and the order is new, an activity entry and its
                ' assignment are written to TEKAKT and TEKAKTILG, and the SATTEKFIS record is
                ' pointed at the order's reference. Dates are stored as yyyyMMdd and yyyyMMdd
                ' HH:mm:ss text. @KULKOD and @AKTNOT serve both inserts and are cleared after the
                ' second.
                If SatTekId <> 0 Then
                    If txtrefno.Text.Trim = "" Or txtrefno.Text.Trim = "0" Then

                        com.Parameters.Clear()
                        ' If(KulKod, "") substitutes an empty string when KulKod is Nothing.
                        com.Parameters.AddWithValue("@KULKOD", If(KulKod, ""))
                        com.Parameters.AddWithValue("@AKTNOT", KulAdi & " Tarafından Satınalma Siparişi Oluşturuldu.")
                        com.CommandText = "INSERT INTO " & SirketName & "..TEKAKT(TEKAKTREFNO,TEKAKTTAR,TEKAKTSIRANO,TEKAKTDURUMU,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT," & vbCrLf &
                                            "TEKAKTEKLEYEN,TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTMODUL,TEKAKTTAMAM,TEKAKTOKMESAJ)" & vbCrLf &
                                            "VALUES('" & SatTekId & "','" & Now.ToString("yyyyMMdd") & "',1,'Sipariş',@AKTNOT,0,'','',@KULKOD,@KULKOD,'" & Now.ToString("yyyyMMdd HH:mm:ss") & "','" & Now.ToString("yyyyMMdd HH:mm:ss") & "'," & vbCrLf &
                                            "'106',1,@AKTNOT)"
                        com.ExecuteNonQuery()

                        com.CommandText = "INSERT INTO " & SirketName & "..TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGTAMAM,TEKAKTILGSIRANO,TEKAKTILGMODUL) " & vbCrLf &
                                            "VALUES(@KULKOD,'" & SatTekId & "',0,1,'106')"
                        com.ExecuteNonQuery()
                        com.Parameters.Clear()

                        ' This update runs inside the same transaction, so a later rollback also
                        ' undoes the link.
                        com.CommandText = "UPDATE " & SirketName & "..SATTEKFIS SET SATTEKFISSIPREFNO='" & sefRefNo & "' WHERE SATTEKFISID='" & SatTekId & "'"
                        com.ExecuteNonQuery()

                    End If
                End If

                ' SatinAlmaClass is used only to build the activity SQL for rows that carry a
                ' request id.
                Dim SatinAlmaClass As New ISatinAlma(KulKod, KulAdi)

                ' Rows are collected only when GridDegisim is True; otherwise siparisHarList and
                ' siparisOzelList stay empty and the header is built without rows. Each cell is
                ' read back from the grid with the same empty-to-zero rule used during validation.
                If GridDegisim = True Then
                    Dim STFLAG As Integer = 1
                    For i As Integer = 0 To FrmSipFisGridView1.DataRowCount - 1
                        Dim HARSTKKOD As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim
                        Dim HARSTKCINS As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKCINS").ToString.Trim
                        Dim HARSTKBRM As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKBRM").ToString.Trim
                        Dim HARKDVYUZ As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim))
                        Dim HARISKYUZ1 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ1").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ1").ToString.Trim))
                        Dim HARISKYUZ2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ2").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ2").ToString.Trim))
                        Dim HARISKYUZ3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ3").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ3").ToString.Trim))
                        Dim HARISKYUZ4 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ4").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ4").ToString.Trim))
                        Dim HARISKYUZ5 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ5").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ5").ToString.Trim))
                        Dim HARISKYTUT1 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT1").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT1").ToString.Trim))
                        Dim HARISKYTUT2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT2").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT2").ToString.Trim))
                        Dim HARISKYTUT3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT3").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT3").ToString.Trim))
                        Dim HARISKYTUT4 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT4").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT4").ToString.Trim))
                        Dim HARISKYTUT5 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT5").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYTUT5").ToString.Trim))
                        Dim HARKDVMATRAH As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVMATRAH").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVMATRAH").ToString.Trim))
                        Dim HARKDVTUTAR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVTUTAR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVTUTAR").ToString.Trim))
                        Dim HARMIKTAR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim))
                        Dim HARMIKTAR2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim))
                        Dim HARMIKTAR3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim))
                        Dim HARFIYAT As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim))
                        Dim HARTUTAR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTUTAR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTUTAR").ToString.Trim))

                        Dim HARTOPLAMIND As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))
                        Dim HARAMBALAJMIK As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARAMBALAJMIK").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARAMBALAJMIK").ToString.Trim))

                        ' The sample-approval cell may hold a Boolean or a number. Empty or
                        ' "False" gives 0, "True" gives 1, and any other text goes through CInt,
                        ' so "1" stays 1.
                        Dim HARNUMUNEONAY As Integer = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARNUMUNEONAY").ToString.Trim = "" OrElse FrmSipFisGridView1.GetRowCellValue(i, "SIPHARNUMUNEONAY").ToString.Trim = "False", 0, If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARNUMUNEONAY").ToString.Trim = "True", 1, CInt(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARNUMUNEONAY").ToString.Trim)))

                        Dim TakipNo As String = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim = "", "", FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim)
                        ' HAREKINT1 holds the request id linked to the row. An empty cell gives 0,
                        ' which skips the request link below.
                        Dim HAREKINT1 As Integer = CInt(If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREKINT1").ToString.Trim = "", 0, FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREKINT1").ToString.Trim))
                        Dim DOVKOD As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim
                        Dim DOVTUR As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUR").ToString.Trim
                        Dim DOVTUTAR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim))
                        Dim DOVFIYAT As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim))
                        Dim DOVKUR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim))

                        ' The same default as in validation applies: an empty code type is read as
                        ' 1.
                        Dim SIPHARKODTIP As KodTipi = CInt(If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKODTIP").ToString.Trim = "", 1, FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKODTIP").ToString.Trim))

                        Dim SIPHARDIGERIND As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDIGERIND").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDIGERIND").ToString.Trim))


                        ' Rows without a stock code are left out, yet SIPHARSIRANO is i + 1, so
                        ' saved sequence numbers follow grid positions. With rows 0 and 2 filled
                        ' and row 1 empty, the stored sequence numbers are 1 and 3.
                        If HARSTKKOD <> "" Then
                            ' FiyatTaban is the discounted unit price: the amount minus the total
                            ' discount, divided by the quantity, or 0 when the discount reaches
                            ' the amount. For example, amount 500, discount 50 and quantity 5 give
                            ' 450 / 5 = 90. SIPHARNETFIYAT then subtracts SIPHARDIGERIND from
                            ' this, while SIPHARNETTUTAR is 500 - 50 - SIPHARDIGERIND.
                            Dim FiyatTaban As Decimal = If(HARTUTAR - HARTOPLAMIND <= 0, 0, (HARTUTAR - HARTOPLAMIND) / HARMIKTAR)

                            ' An opening order (txtAkFlag "1") gets a new tracking number for each
                            ' non-variant row that has none. The number comes from GetEtaEvrakNo,
                            ' fed with what ManageSiparis.Takip returns for the current txtgcflag
                            ' value. Otherwise, a non-variant row with a request id in
                            ' SIPHAREKINT1 logs an activity and links the request when Talep is
                            ' True; with Talep False nothing more happens.
                            If TakipNo = "" And txtAkFlag.Text.Trim = "1" And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                                Dim genelTakip = New Obredex.Data.Eta.Genel(com)
                                TakipNo = genelTakip.GetEtaEvrakNo(Enums.Moduller.Tum_Siparisler, New Obredex.Data.Eta.Manage.ManageSiparis(com, Islemler.MasterName, KulKod).Takip(com, CInt(txtgcflag.Text.Trim))).ToString()
                            Else
                                If HAREKINT1 <> 0 And Talep = False And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                                ElseIf HAREKINT1 <> 0 And Talep = True And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                                    com.CommandText = SatinAlmaClass.GetAktiviteKayit(0, 0, HAREKINT1, "", KulAdi & " Tarafından Sipariş Verildi.", "", Enums.SatinAlmaTalepleri.Siparişte)
                                    com.ExecuteNonQuery()

                                    com.CommandText = "SELECT TOP 1 TALTAKIPNO FROM " & SirketName & "..SATTALEP WHERE TALID='" & HAREKINT1 & "'"
                                    ' When no request row matches, ExecuteScalar returns Nothing,
                                    ' and the If below turns that into an empty parameter value
                                    ' before the SATTAKIP insert.
                                    Dim SattalepTakipNo As String = com.ExecuteScalar

                                    com.Parameters.Clear()
                                    com.Parameters.AddWithValue("@TALTAKIPNO", If(SattalepTakipNo, ""))
                                    com.Parameters.AddWithValue("@SIPHARTAKIPNO", TakipNo)
                                    com.CommandText = "INSERT INTO " & SirketName & "..SATTAKIP(TALID,TALTAKIPNO,SIPHARTAKIPNO) VALUES('" & HAREKINT1 & "',@TALTAKIPNO,@SIPHARTAKIPNO)"
                                    com.ExecuteNonQuery()
                                    com.Parameters.Clear()
                                End If
                            End If

                            ' A mail line is added only when all of these hold:
                            ' NumuneOnayMailCariMi returns True, the order is new, the order is an
                            ' opening order, the row's sample flag is 1, and CariStokIlkSiparisMi
                            ' reports this as the customer's first order for that stock under the
                            ' current reference. Each field passes through MailHtml, and the
                            ' quantity uses the n2 format.
                            If NumuneOnayMailCariMi(com) Then
                                If YeniKayit AndAlso txtAkFlag.Text.Trim = "1" AndAlso HARNUMUNEONAY = 1 AndAlso CariStokIlkSiparisMi(com, txtcarkod.Text.Trim, HARSTKKOD, sefRefNo) Then
                                    numuneYeniSatirlar.Add($"{MailHtml(HARSTKKOD)} - {MailHtml(HARSTKCINS)} - {MailHtml(HARSTKBRM)} - {MailHtml(HARMIKTAR.ToString("n2"))} - {MailHtml(TakipNo)}")
                                End If
                            End If

                            ' A closing order (txtAkFlag "2") must refer to a tracking number that
                            ' already exists in SIPHAR for the same customer; a count of 0 rolls
                            ' back and stops. The inner loop then refuses the same tracking number
                            ' on two rows: if rows 0 and 2 hold the same number, the check at i =
                            ' 0, j = 2 rolls back and stops.
                            If TakipNo <> "" And txtAkFlag.Text.Trim = "2" And SIPHARKODTIP <> KodTipi.Varyant_Kod Then
                                com.Parameters.Clear()
                                com.Parameters.AddWithValue("@TAKIPNO", TakipNo)
                                com.Parameters.AddWithValue("@CARKOD", txtcarkod.Text.Trim)
                                com.CommandText = "SELECT COUNT(*) FROM " & SirketName & "..SIPHAR WHERE SIPHARTAKIPNO=@TAKIPNO AND SIPHARCARKOD=@CARKOD"
                                Dim takipSayisi As Integer = CInt(com.ExecuteScalar)
                                com.Parameters.Clear()
                                If takipSayisi = 0 Then
                                    Try
                                        tras.Rollback()
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                        FrmSipFisGridView1.FocusedRowHandle = i
                                        Msg.Mesaj("Takip No Bu Siparişe Ait Değildir ...", True)
                                        Exit Sub
                                    Catch ex As Exception

                                    End Try
                                Else
                                End If

                                ' Only non-empty tracking numbers of other rows are compared; the
                                ' i <> j test keeps a row from matching itself.
                                For j As Integer = 0 To FrmSipFisGridView1.DataRowCount - 1
                                    Dim TAspNo As String = FrmSipFisGridView1.GetRowCellValue(j, "SIPHARTAKIPNO").ToString.Trim
                                    If TAspNo <> "" And i <> j Then
                                        If TakipNo = TAspNo Then
                                            tras.Rollback()
                                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                            FrmSipFisGridView1.FocusedRowHandle = i
                                            Msg.Mesaj("Aynı Takip Numarasından Birden Fazla Bulunamaz ...", True)
                                            Exit Sub
                                        End If
                                    End If
                                Next
                            End If


                            Dim SIPHARTAR As String = If(txttarih.EditValue Is Nothing, "", If(txttarih.EditValue.ToString = "", "", CDate(txttarih.EditValue).ToString("yyyyMMdd")))
                            Dim SIPHARVADETAR As String = If(txtvadetar.EditValue Is Nothing, "", If(txtvadetar.EditValue.ToString = "", "", CDate(txtvadetar.EditValue).ToString("yyyyMMdd")))
                            Dim SIPHAREBTEN As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTEN").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTEN").ToString.Trim))
                            Dim SIPHAREBTBOY As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTBOY").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTBOY").ToString.Trim))
                            Dim SIPHAREBTHCM As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTHCM").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTHCM").ToString.Trim))
                            Dim SIPHAREBTYUK As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTYUK").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTYUK").ToString.Trim))
                            Dim SIPHAREBTAGR As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTAGR").ToString.Trim = "", 0, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHAREBTAGR").ToString.Trim))


                            Dim VarISKYUZ1 As Decimal = CDec(HARISKYUZ1.ToString)
                            Dim VarISKYUZ2 As Decimal = CDec(HARISKYUZ2.ToString)
                            Dim VarISKYUZ3 As Decimal = CDec(HARISKYUZ3.ToString)

                            '---------------------SİPARİŞ HAREKETLERİ TOPLAYICI BİLGİLERİ BAŞLANGIÇ-----------------------
                            siparisHarList.Add(New SIPHAR() With {
                                .SIPHARTAR = CDate(txttarih.EditValue),
                                .SIPHARREFNO = sefRefNo,
                                .SIPHARTIPI = siparisFtno,
                                .SIPHARGCFLAG = CInt(txtgcflag.Text.Trim),
                                .SIPHARAKFLAG = CInt(txtAkFlag.Text.Trim),
                                .SIPHARKAYONC = TipGenel.SIPGENFTKAYONC,
                                .SIPHARKAYNAK = CInt(txtKaynak.EditValue),
                                .SIPHARCARKOD = txtcarkod.Text.Trim,
                                .SIPHAREVRAKNO = EFormatli,
                                .SIPHARSIRANO = i + 1,
                                .SIPHARKODTIP = SIPHARKODTIP,
                                .SIPHARSTKKOD = HARSTKKOD,
                                .SIPHARSTKCINS = HARSTKCINS,
                                .SIPHARMARKA = System.Convert.ToString(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMARKA")).Trim,
                                .SIPHARSTKBRM = HARSTKBRM,
                                .SIPHARDEPOKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDEPOKOD").ToString.Trim,
                                .SIPHARMIKTAR = HARMIKTAR,
                                .SIPHARMIKTAR2 = HARMIKTAR2,
                                .SIPHARMIKTAR3 = HARMIKTAR3,
                                .SIPHARFIYAT = HARFIYAT,
                                .SIPHARTUTAR = HARTUTAR,
                                .SIPHARACIKLAMA = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARACIKLAMA").ToString.Trim,
                                .SIPHARACIKLAMA1 = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARACIKLAMA1").ToString.Trim,
                                .SIPHARACIKLAMA2 = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARACIKLAMA2").ToString.Trim,
                                .SIPHARACIKLAMA3 = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARACIKLAMA3").ToString.Trim,
                                .SIPHARKDVYUZ = HARKDVYUZ,
                                .SIPHARKDVMATRAH = HARKDVMATRAH,
                                .SIPHARKDVTUTAR = HARKDVTUTAR,
                                .SIPHARTOPLAMTUT = HARKDVTUTAR + HARKDVMATRAH,
                                .SIPHARVADETAR = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARVADETAR").ToString.Trim = "", CDate("01.01.1900 00:00:00"), FrmSipFisGridView1.GetRowCellValue(i, "SIPHARVADETAR").ToString.Trim),
                                .SIPHARNETTUTAR = HARTUTAR - HARTOPLAMIND - SIPHARDIGERIND,
                                .SIPHARNETFIYAT = CDec((FiyatTaban - SIPHARDIGERIND).ToString),
                                .SIPHARTERMINTAR = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTERMINTAR").ToString.Trim = "", CDate("01.01.1900 00:00:00"), FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTERMINTAR").ToString.Trim),
                                .SIPHARREZERVFLAG = 0,
                                .SIPHARKARSILAFLAG = GCFLAG,
                                .SIPHARTAKIPNO = TakipNo,
                                .SIPHAREBTBOY = SIPHAREBTBOY,
                                .SIPHAREBTEN = SIPHAREBTEN,
                                .SIPHAREBTAGR = SIPHAREBTAGR,
                                .SIPHAREBTHCM = SIPHAREBTHCM,
                                .SIPHAREBTYUK = SIPHAREBTYUK,
                                .SIPHARTOPLAMIND = HARTOPLAMIND,
                                .SIPHARISKYUZ1 = HARISKYUZ1,
                                .SIPHARISKYUZ2 = HARISKYUZ2,
                                .SIPHARISKYUZ3 = HARISKYUZ3,
                                .SIPHARISKYUZ4 = HARISKYUZ4,
                                .SIPHARISKYUZ5 = HARISKYUZ5,
                                .SIPHARISKYTUT1 = HARISKYTUT1,
                                .SIPHARISKYTUT2 = HARISKYTUT2,
                                .SIPHARISKYTUT3 = HARISKYTUT3,
                                .SIPHARISKYTUT4 = HARISKYTUT4,
                                .SIPHARISKYTUT5 = HARISKYTUT5,
                                .SIPHARDOVKOD = DOVKOD,
                                .SIPHARDOVTUR = DOVTUR,
                                .SIPHARDOVFIYAT = DOVFIYAT,
                                .SIPHARDOVKUR = DOVKUR,
                                .SIPHARDOVTUTAR = DOVTUTAR,
                                .SIPHAREKINT1 = HAREKINT1,
                                .SIPHAROZDESKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHAROZDESKOD").ToString,
                                .SIPHARBENZERKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARBENZERKOD").ToString,
                                .SIPHARBARKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARBARKOD").ToString,
                                .SIPHARAMBALAJ = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARAMBALAJ").ToString,
                                .SIPHARAMBALAJMIK = HARAMBALAJMIK,
                                .SIPHARNUMUNEONAY = HARNUMUNEONAY,
                                .SIPHARPARTINO = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARPARTINO").ToString,
                                .SIPHAROZKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHAROZKOD").ToString,
                                .SIPHARDIGERIND = SIPHARDIGERIND,
                                .SIPHARFIYTIP = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARFIYTIP").ToString
                            })
                            '---------------------SİPARİŞ HAREKETLERİ TOPLAYICI BİLGİLERİ BİTİŞ------------------------
                            If DtOzellik.Rows.Count > 0 Then
                                ' For every saved row, the whole DtOzellik table is appended to
                                ' siparisOzelList with STKFISID 0 and the all-orders module. The
                                ' rows are taken as they are, not matched to the row's stock code.
                                For j As Integer = 0 To DtOzellik.Rows.Count - 1
                                    siparisOzelList.Add(New TSTKHAROZELLIK With {
                                                        .STKFISID = 0,
                                                        .STKHAROZSTKKOD = DtOzellik.Rows(j).Item("STKHAROZSTKKOD").ToString.Trim,
                                                        .STKHARDEGER = DtOzellik.Rows(j).Item("STKHARDEGER").ToString.Trim,
                                                        .STKHARDEGER2 = DtOzellik.Rows(j).Item("STKHARDEGER2").ToString.Trim,
                                                        .STKHARDEGER3 = DtOzellik.Rows(j).Item("STKHARDEGER3").ToString.Trim,
                                                        .STKHARDEGER4 = DtOzellik.Rows(j).Item("STKHARDEGER4").ToString.Trim,
                                                        .STKHARDEGER5 = DtOzellik.Rows(j).Item("STKHARDEGER5").ToString.Trim,
                                                        .STKHAROZELLIK = DtOzellik.Rows(j).Item("STKHAROZELLIK").ToString.Trim,
                                                        .STKMODUL = Obredex.Enums.Moduller.Tum_Siparisler
                                                        })
                                Next
                            End If
                            ' The tracking number, new or existing, is written back into the grid
                            ' cell while YanBekle is True. If the transaction is later rolled
                            ' back, the grid keeps the generated number, so the next save finds it
                            ' filled and draws no new one.
                            YanBekle = True
                            FrmSipFisGridView1.SetRowCellValue(i, "SIPHARTAKIPNO", TakipNo.ToString)
                        End If

                        ' YanBekle is lowered after every grid row, including rows without a stock
                        ' code.
                        YanBekle = False
                        ' GridDegisim is reset only after the commit, so a rolled-back save
                        ' builds every row again on the next save.
                    Next
                End If

                '----------------------------------SİPARİŞ ŞAPKA BİLGİLERİ BAŞLANGIÇ-------------------------------------D
                siparisList.Add(New SIPFIS() With {
                                .SIPFISTAR = CDate(txttarih.EditValue),
                                .SIPFISREFNO = sefRefNo,
                                .SIPFISTIPI = siparisFtno,
                                .SIPFISGCFLAG = CInt(txtgcflag.Text.Trim),
                                .SIPFISAKFLAG = CInt(txtAkFlag.Text.Trim),
                                .SIPFISKAYONC = TipGenel.SIPGENFTKAYONC,
                                .SIPFISKAYNAK = CInt(txtKaynak.EditValue),
                                .SIPFISREZERVFLAG = 0,
                                .SIPFISKARSILAFLAG = GCFLAG,
                                .SIPFISTERMINTAR = If(txttermintar.EditValue Is Nothing Or txttermintar.Text = "", CDate("01.01.1900 00:00:00"), CDate(txttermintar.EditValue)),
                                .SIPFISVADETAR = If(txtvadetar.EditValue Is Nothing Or txtvadetar.Text = "", CDate("01.01.1900 00:00:00"), CDate(txtvadetar.EditValue)),
                                .SIPFISGECERTAR = If(txtgecerliliksuresi.EditValue Is Nothing Or txtgecerliliksuresi.Text = "", CDate("01.01.1900 00:00:00"), CDate(txtgecerliliksuresi.EditValue)),
                                .SIPFISANADEPO = txtDepo.Text.Trim,
                                .SIPFISCARKOD = txtcarkod.Text.Trim,
                                .SIPFISCARUNVAN = txtcarunvan.Text.Trim,
                                .SIPFISEVRAKNO1 = EFormatli,
                                .SIPFISEVRAKNO2 = txtEvrakNo2.Text.Trim,
                                .SIPFISHAZKOD = If(txtHazKod.Text.Trim = "", KulKod, txtHazKod.Text.Trim),
                                .SIPFISHAZNOT = txtHazAciklama.Text.Trim,
                                .SIPFISHAZTAR = If(txtHazTar.EditValue Is Nothing Or txtHazTar.Text = "", CDate("01.01.1900"), CDate(txtHazTar.EditValue)),
                                .SIPFISONAYKOD = txtOnayKod.Text.Trim,
                                .SIPFISONAYTAR = If(txtOnayTar.EditValue Is Nothing Or txtOnayTar.Text = "", CDate("01.01.1900"), CDate(txtOnayTar.EditValue)),
                                .SIPFISONAYNOT = txtOnayAciklama.Text.Trim,
                                .SIPFISKONTKOD = txtKontrolKod.Text.Trim,
                                .SIPFISKONTTAR = If(txtKontrolTar.EditValue Is Nothing Or txtKontrolTar.Text = "", CDate("01.01.1900"), CDate(txtKontrolTar.EditValue)),
                                .SIPFISKONTNOT = txtKontrolAciklama.Text.Trim,
                                .SIPFISKDVORANI = 20,
                                .SIPFISMALTOP = CDec(txtUrunToplami.EditValue),
                                .SIPFISBRUTTOPLAM = CDec(txtAraToplam.EditValue),
                                .SIPFISKDVMATRAHI = CDec(txtAraToplam.EditValue),
                                .SIPFISKDVTUTARI = CDec(txtKdvTutari.EditValue),
                                .SIPFISARATOPLAM = CDec(txtAraToplam.EditValue),
                                .SIPFISGENTOPLAM = CDec(txtGenelToplam.EditValue),
                                .SIPFISDOVTAR = If(txtDovTar.EditValue Is Nothing Or txtDovTar.Text = "", CDate("01.01.1900 00:00:00"), CDate(txtDovTar.EditValue)),
                                .SIPFISSEVNO = CInt(txtSeviyeNo.EditValue),
                                .SIPFISISYKOD = ISYER,
                                .SIPFISTOPOTUT = CDec(txtAraToplam.EditValue),
                                .SIPFISADRESNO = If(txtSevkAdresNo.EditValue Is Nothing OrElse txtSevkAdresNo.EditValue.ToString.Trim = "", 0, CInt(txtSevkAdresNo.EditValue)),
                                .SIPFISFATADRNO = If(txtFatAdresNo.EditValue Is Nothing OrElse txtFatAdresNo.EditValue.ToString.Trim = "", 0, CInt(txtFatAdresNo.EditValue)),
                                .SIPFISADRES1 = txtSevkAdres.Text.Trim,
                                .SIPFISADRES2 = txtSevkAdres2.Text.Trim,
                                .SIPFISADRES3 = txtSevkAdres3.Text.Trim,
                                .SIPFISULKE = txtSevkUlke.Text.Trim,
                                .SIPFISIL = txtSevkIl.Text.Trim,
                                .SIPFISPOSTAKOD = txtSevkPostaKodu.Text.Trim,
                                .SIPFISILCE = txtSevkIlce.Text.Trim,
                                .SIPFISTCKIMLIKNO = txtTcKimlikNo.Text.Trim,
                                .SIPFISVERDAIRE = txtVerdaire.Text.Trim,
                                .SIPFISVERHESNO = txtVerHesNo.Text.Trim,
                                .SIPFISACIKLAMA1 = txtodemesekli.Text.ToString,
                                .SIPFISACIKLAMA2 = If(txtteslimatsekli.EditValue Is Nothing OrElse txtteslimatsekli.EditValue.ToString.Trim = "", 0, CInt(txtteslimatsekli.EditValue)),
                                .SIPFISACIKLAMA3 = txtNot.Text.Trim,
                                .SIPFISSATKOD = txtSaticiKodu.Text.Trim,
                                .SIPFISKESINFLAG = If(chkKesinSiparis.Checked, 1, 0),
                                .SIPFISKAPALIFLAG = If(chkKapaliSiparis.Checked, 1, 0),
                                .SIPFISGENDOVTOP = CDec(txtDovGenelToplam.EditValue.ToString),
                                .SIPFISDOVKOD = txtDovKod.Text.Trim,
                                .SIPFISDOVTUR = txtDovTur.Text.Trim,
                                .SIPFISDOVKUR = CDec(If(txtDovKur.EditValue Is Nothing, 0, txtDovKur.EditValue.ToString)),
                                .SIPFISOZKOD1 = txtOzkod1.Text.Trim,
                                .SIPFISOZKOD2 = txtOzkod2.Text.Trim,
                                .SIPFISOZKOD3 = txtOzkod3.Text.Trim,
                                .SIPFISADRSEVKTELEFON = txtSevkAdrTelNo.Text.Trim,
                                .SIPFISADRSEVKYETKILI = txtSevkYetkili.Text.Trim,
                                .SIPFISFATADR1 = txtFatAdr1.Text.Trim,
                                .SIPFISFATADR2 = txtFatAdr2.Text.Trim,
                                .SIPFISFATADR3 = txtFatAdr3.Text.Trim,
                                .SIPFISFATADRIL = txtFatAdrIl.Text.Trim,
                                .SIPFISYETKILI = txtcaryetkili.Text.Trim,
                                .SIPFISFATADRILCE = txtFatAdrIlce.Text.Trim,
                                .SIPFISFATADRPOSTA = txtFatPostaKodu.Text.Trim,
                                .SIPFISFATADRTELEFON = txtFatAdrTelNo.Text.Trim,
                                .SIPFISFATADRULKE = txtFatAdrUlke.Text.Trim,
                                .SIPFISFATADRYETKILI = txtFatAdrYetkili.Text.Trim,
                                .SIPFISIHRAC = rbgIhracKayitli.SelectedIndex,
                                .SIPFISGENINDTOP = If(txtIskontoTutar.EditValue Is Nothing OrElse txtIskontoTutar.EditValue.ToString.Trim = "", 0, CDec(txtIskontoTutar.EditValue)),
                                .SIPFISKALINDYTOP = If(txtKalamIndirimiDahilToplam.EditValue Is Nothing OrElse txtKalamIndirimiDahilToplam.EditValue.ToString.Trim = "", 0, CDec(txtKalamIndirimiDahilToplam.EditValue)),
                                .SIPFISTASKOD = txtTasiyiciKod.Text.Trim,
                                .SIPFISTASUNVAN = txtTasiyiciUnvan.Text.Trim,
                                .SIPFISVERKIMTIP = txtVergiKimlikTipi.SelectedIndex,
                                .SIPFISVERKIMNO = txtVergiKimlikNo.Text.Trim,
                                .SIPFISTESLIMEDEN = txtTeslimEden.Text.Trim,
                                .SIPFISSURUCUKODU = txtSurucuKodu.Text.Trim,
                                .SIPFISSURUCUADI = txtSurucuAdi.Text.Trim,
                                .SIPFISSURUCUSOYADI = txtSurucuSoyadı.Text.Trim,
                                .SIPFISSURUCUTCNO = txtSurucuTcNo.Text.Trim,
                                .SIPFISARACPLAKA = txtAracPlaka.Text.Trim,
                                .SIPHAREKET = siparisHarList,
                                .SIPHAROZELLIK = siparisOzelList,
                                .SIPFISKAPORA = CInt(CDec(txtKaporaTutar.EditValue)),
                                .SIPFISKAPORADOVKOD = txtKaporaDovizKodu.Text.Trim
                                })
                '----------------------------------SİPARİŞ ŞAPKA BİLGİLERİ BİTİŞ------------------------------------------

                Dim siparisResult As List(Of Obredex.Data.Eta.Manage.ManageSiparis.Result) = New List(Of Obredex.Data.Eta.Manage.ManageSiparis.Result)()

                ' By this point the header is built. Empty dates become 01.01.1900, the VAT rate
                ' is stored as 20, totals come from the summary boxes, and the row and property
                ' lists are attached. When SatinAlmaSiparisMiktariKilitli holds,
                ' SatinAlmaSiparisMiktarlariniDogrula checks the collected rows for this reference
                ' inside the transaction; any exception it raises reaches the inner Catch.
                If SatinAlmaSiparisMiktariKilitli() Then
                    SatinAlmaSiparisMiktarlariniDogrula(com, sefRefNo, siparisHarList)
                End If

                ' --- Tekrar kapanmış parti no kontrolü (Sipariş kapama) ---
                If siparisList(0).SIPFISAKFLAG = 2 Then
                    Dim tekrarParti As String = TekrarKapananPartiNo(com, sefRefNo, siparisHarList)
                    If tekrarParti <> "" Then
                        tras.Rollback()
                        Baglan.Close()
                        Msg.BildirimAlert(Msg.BaslikUyari, $"Parti no {tekrarParti} birden fazla sipariş kapama kaleminde kullanılamaz.", Editors.Messages.BildirimTipi.Uyari, "0", 0, 0, 0, 0, 0, "", "", "", "")
                        Exit Sub
                    End If
                End If

                ' The writes happen in this order. CreateSiparis stores the header and rows and
                ' returns their numbers, mizan.Siparis posts the order by reference, and
                ' UserDetayTan1 stores its detail entries with the same command. For a definite
                ' order with finance publishing allowed, the payment plan is stored too. Only then
                ' is the transaction committed.
                siparisResult = ManageSiparis1.CreateSiparis(siparisList)
                mizan.Siparis(sefRefNo)
                UserDetayTan1.Kaydet(sefRefNo, Enums.Moduller.Tum_Siparisler, "", 1, com)
                If chkKesinSiparis.Checked Then
                    If GSatisSiparisFinansYayinIzinVer = 1 Then UserFinansTopluPlan1.Kaydet(sefRefNo, Enums.Moduller.Tum_Siparisler, txtcarkod.Text.Trim, txtcarunvan.Text.Trim)
                End If
                tras.Commit()
                ' With GridDegisim cleared, a following save with no grid edits builds no SIPHAR
                ' objects and sends the header without rows.
                GridDegisim = False
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If

                ' The first result carries the stored reference and document number, and both
                ' reference boxes get the same value. The title shows the direction and the
                ' opening or closing kind: txtgcflag "1" with txtAkFlag "1" and reference 57 gives
                ' "Sipariş (Alış Açma ) (57)". Other flag values give Satış and Kapama.
                txtrefno.Text = siparisResult(0).RefNo
                txtsipfisrefno.Text = siparisResult(0).RefNo
                txtevrakno.Text = siparisResult(0).EvrakNo.ToString.Trim
                Me.Text = "Sipariş (" & If(txtgcflag.Text.Trim = "1", "Alış", "Satış") & If(txtAkFlag.Text.Trim = "1", " Açma", " Kapama") & " ) (" + txtrefno.Text.Trim + ")"
                ' The finance plan control reloads the stored plan for the saved reference.
                UserFinansTopluPlan1.eskitopluplan(txtsipfisrefno.Text.Trim, Enums.Moduller.Tum_Siparisler)
                Msg.Mesaj(Msg.Saved, False)

                ' The sample-approval mail is offered only after the commit, using the lines
                ' gathered in the row loop. Nothing is passed as the command here because the
                ' connection has already been closed.
                If NumuneOnayMailCariMi(Nothing) Then NumuneOnayMailSor(siparisResult(0).RefNo, numuneYeniSatirlar)


                ' Only the save-and-new button clears the form for a new order of the same type
                ' after saving.
                If e.Item.Name = btnKaydetYeni.Name Then
                    Call Yeni(TipFis.SIPFTNO)
                    txttarih.Focus()
                End If

                Try
                    ' Loading the document list for the saved order has its own Try, so a failure
                    ' only shows an error and leaves the committed save in place.
                    UserDocument1.Getir(Islemler.Path.SiparisPath & txtsipfisrefno.Text.ToString.Trim)
                Catch ex As Exception
                    Msg.Hata(ex)
                End Try

                ' Bekle is lowered once the save has completed.
                Bekle = False

                ' When SatTekId is set, the saved reference is returned through IResult and
                ' DialogResult is set to OK, which closes the form when it was shown as a dialog.
                If SatTekId = 0 Then
                Else
                    IResult = CInt(txtsipfisrefno.Text.Trim)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            Catch ex As Exception
                ' Any failure between BeginTransaction and Commit ends here. The connection is
                ' closed, a rollback is attempted with its own error ignored, and the original
                ' exception text is shown.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()

                Try
                    tras.Rollback()
                Catch ex2 As Exception

                End Try

                Msg.Mesaj(ex.Message.ToString.Trim, True)
            End Try
            '----------------------------Tranasktion İşlemleri BİTİŞ----------------------------
        Catch ex As Exception
            ' Failures before the transaction, such as a cell that CDec cannot convert, are
            ' reported with their message.
            Msg.Mesaj(ex.Message.ToString.Trim, True)
        Finally
            ' This runs on every exit, including each early Exit Sub, so the shared connection is
            ' not left open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub

End Class
