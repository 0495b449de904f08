' Styles the order-line grid and runs two bulk actions on the selected lines: closing them into a
' new order, and raising a warehouse request. Cell colours depend on the DURUM text and on how the
' SIPHARTERMINTAR date falls against today. Closing first checks that all selected lines share one
' customer and, when the parameter requires it, that samples are approved, using NumuneOnayKontrol
' and its two query helpers. It then opens a FrmSiparis whose header SiparisKapamaGetir fills. The
' warehouse request checks each line against existing TDEPTALHAR quantities before handing SIPHAR
' models to FrmDepoTalep.
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexStokForms

Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each read calls SiparisKalemListesiTablosunuGetir again, so nothing is cached by this
    ''' property.
    ''' </summary>
    Private ReadOnly Property KalemTablosu As DataTable
        Get
            Return SiparisKalemListesiTablosunuGetir()
        End Get
    End Property

#Region "Gridview Satır Stil İşleme"
    ''' <summary>
    ''' Runs once per painted cell. Only the DURUM and SIPHARTERMINTAR columns are recoloured; every
    ''' other cell keeps the grid's default look.
    ''' </summary>
    Private Sub GridViewSipKalList_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles GridViewSipKalList.RowCellStyle
        Try
            ' Negative handles belong to DevExpress group and new-item rows, which have no data
            ' row to read.
            If e.RowHandle < 0 Then Exit Sub
            '--------------------------------- SİPARİŞ DURUMU ---------------------------------'
            If Islemler.Config(0).MdlSiparisBildirim Then
                ' Status colouring applies only when the first config row enables
                ' MdlSiparisBildirim.
                If e.Column.FieldName = "DURUM" Then
                    Dim value As String = GridViewSipKalList.GetRowCellValue(e.RowHandle, "DURUM").ToString().Trim()
                    ' The match is exact after trimming, so only "Hazır", "HAZIR" and "Bekliyor"
                    ' get colours; any other spelling or case stays uncoloured.
                    If value = "Hazır" OrElse value = "HAZIR" Then
                        e.Appearance.BackColor = Global.System.Drawing.Color.LimeGreen
                        e.Appearance.ForeColor = Global.System.Drawing.Color.Black
                    ElseIf value = "Bekliyor" Then
                        e.Appearance.BackColor = Color.Orange
                        e.Appearance.ForeColor = Color.White
                    End If
                End If
            End If
            '--------------------------------- TERMİN TARİHİ İŞLEME ---------------------------------'
            If e.Column.FieldName = "SIPHARTERMINTAR" Then
                ' An empty or NULL deadline leaves the cell unstyled; Return here also skips
                ' nothing else, since this is the last check.
                Dim rawValue = GridViewSipKalList.GetRowCellValue(e.RowHandle, "SIPHARTERMINTAR")
                If rawValue Is Nothing OrElse rawValue Is DBNull.Value Then Return

                Dim deliveryDate As Date = Convert.ToDateTime(rawValue)
                Dim today As Date = Date.Now.Date

                ' The branch order matters. With today as the 10th, a deadline on the 12th matches
                ' here first and turns yellow (up to the 24th). The 10th itself, or the 5th, falls
                ' to light green (the 3rd to the 17th). The 2nd is before the 3rd and gets the
                ' critical colour. Dates after the 24th match no branch.
                If deliveryDate > today AndAlso deliveryDate <= today.AddDays(14) Then
                    e.Appearance.BackColor = Color.Yellow

                ElseIf deliveryDate >= today.AddDays(-7) AndAlso deliveryDate <= today.AddDays(7) Then
                    e.Appearance.BackColor = Color.LightGreen

                ElseIf deliveryDate < today.AddDays(-7) Then
                    e.Appearance.BackColor = Global.DevExpress.LookAndFeel.DXSkinColors.ForeColors.Critical
                    e.Appearance.ForeColor = Color.White
                End If
            End If

        Catch ex As Exception
            ' Any conversion error in a cell is shown as a message box, and that cell keeps its
            ' default appearance.
            Msg.Hata(ex.Message.ToString.Trim)
        End Try
    End Sub
#End Region

#Region "Sipariş Kapama Tuşu"
    ''' <summary>
    ''' Closes the selected lines into a new order. It rejects an empty selection, missing sample
    ''' approval and mixed customers, in that order, and only then asks for the document type.
    ''' </summary>
    Private Sub BarButtonItem6_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSiparisKapama.ItemClick
        Try
            If GridViewSipKalList.SelectedRowsCount = 0 Then
                Msg.Mesaj("Lütfen Seçim Yapınız ...", True)
                GridViewSipKalList.Focus()
                Exit Sub
            End If

            ' FRÇK111/FRÇK161 - Numune Onayı Zorunlu Kontrolü
            If ObredexCommon.Obredex.Params.ParamList.Siparis.GNumuneOnayZorunlu = 1 AndAlso Not NumuneOnayKontrol() Then
                Msg.Mesaj("Numune onay zorunludur. Sipariş kapama yapamazsınız.", True)
                GridViewSipKalList.Focus()
                Exit Sub
            End If

            Dim AlınanCariKodu As String = ""
            Dim AlınanCariUnvan As String = ""

            ' The first selected row fixes the customer code. Every later selected row must match
            ' it, or the whole action stops before any form is opened.
            For i As Integer = 0 To GridViewSipKalList.DataRowCount

                If GridViewSipKalList.IsRowSelected(i) = True Then

                    If AlınanCariKodu <> "" Then
                        If Not GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim = AlınanCariKodu Then
                            Msg.Mesaj("Seçmiş Olduğunuz Cari Bilgileri Uyumsuz ...", True)
                            Exit Sub
                        Else
                            AlınanCariKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim
                            AlınanCariUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                        End If
                    Else
                        AlınanCariKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim
                        AlınanCariUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                    End If
                End If
            Next
            ' The dialog picks the order document type; only the first result's FisTipNo is used.
            Dim siparisList As New FrmSipFisTipList(GcFlag, 2)
            If siparisList.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Siparis As New FrmSiparis
                Siparis.Yeni(siparisList.Result(0).FisTipNo)
                ' The new order is given the customer collected above, so all copied lines belong
                ' to one customer.
                Siparis.Carigetir_teklif(AlınanCariKodu, "Kayıtlı")
                Dim Kapanan As String = ""
                Dim KapananRefNo As Integer = 0
                Dim RefNoListesi As New List(Of Integer)
                ' satirno counts the lines added so far, so the nth selected row writes its
                ' tracking number into row n of the new order grid.
                Dim satirno As Integer = 0
                For i As Integer = 0 To GridViewSipKalList.DataRowCount
                    If GridViewSipKalList.IsRowSelected(i) = True Then
                        Siparis.FrmSipFisGridView1.AddNewRow()

                        Kapanan = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim


                        ' The trimmed text is converted implicitly to Integer. KapananRefNo ends
                        ' up holding the last selected row's reference number.
                        KapananRefNo = GridViewSipKalList.GetRowCellValue(i, "SIPHARREFNO").ToString.Trim
                        ' Only positive reference numbers are collected, each once, so the list's
                        ' size is the number of distinct source orders.
                        If KapananRefNo > 0 Then
                            If Not RefNoListesi.Contains(KapananRefNo) Then
                                RefNoListesi.Add(KapananRefNo)
                            End If
                        End If

                        Siparis.FrmSipFisGridView1.SetRowCellValue(satirno, "SIPHARTAKIPNO", Kapanan)

                        satirno += 1
                    End If
                Next
                ' For example, lines from orders 101 and 102 give two entries. The user is warned
                ' that the header will come from the last selected row's order, which is the
                ' KapananRefNo passed below.
                If RefNoListesi.Count > 1 Then
                    Msg.Mesaj("Farklı siparişleri kapatmak istiyorsunuz. Fiş bilgileri en son seçilen refnodan gelecektir.", True)
                End If
                SiparisKapamaGetir(Siparis, KapananRefNo)
                Siparis.Show()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

#Region "Numune Onayı Kontrol (FRÇK111/FRÇK161)"
    ''' <summary>
    ''' Returns False as soon as any selected order fails the check, or when an error occurs; an
    ''' empty selection returns True.
    ''' </summary>
    Private Function NumuneOnayKontrol() As Boolean
        Try
            If ObredexCommon.Obredex.Params.ParamList.Siparis.GNumuneOnayZorunlu <> 1 Then Return True
            ' The shared connection is closed if open and reopened, so this check starts from a
            ' fresh open state.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlClient.SqlCommand With {.Connection = Baglan}

            Dim KontrolEdilenSiparisRefleri As New List(Of Integer)

            For i As Integer = 0 To GridViewSipKalList.DataRowCount - 1
                If GridViewSipKalList.IsRowSelected(i) = True Then
                    Dim CariKod As String = GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim
                    Dim RefNo As Integer = GridViewSipKalList.GetRowCellValue(i, "SIPHARREFNO").ToString.Trim

                    ' Several lines of one order share a reference number, so each order is
                    ' queried only once.
                    If KontrolEdilenSiparisRefleri.Contains(RefNo) Then Continue For
                    KontrolEdilenSiparisRefleri.Add(RefNo)

                    ' The approval is required only for customers flagged in TCARGENEL; orders of
                    ' other customers pass without a second query.
                    If CariNumuneKontrolZorunlu(komut, CariKod) Then
                        If Not SiparisNumuneOnayVar(komut, RefNo) Then
                            Return False
                        End If
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        Finally
            ' The connection is closed even on an early Return False, and a failure while closing
            ' is ignored.
            Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Catch
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Counts TCARGENEL rows for the customer with module 2, subject 1 and GENINT equal to 1. Any
    ''' count above zero means the customer needs sample approval.
    ''' </summary>
    Private Function CariNumuneKontrolZorunlu(komut As SqlClient.SqlCommand, CariKod As String) As Boolean
        Try
            ' The command object is shared with the other helper, so parameters are cleared before
            ' and after use to avoid duplicate names.
            komut.Parameters.Clear()
            komut.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TCARGENEL WITH(NOLOCK) " & vbCrLf &
                                "WHERE GENCARKOD=@GENCARKOD AND GENMODUL=@GENMODUL AND GENKONU=@GENKONU AND ISNULL(GENINT,0)=1"
            komut.Parameters.AddWithValue("@GENCARKOD", CariKod)
            komut.Parameters.AddWithValue("@GENMODUL", 2)
            komut.Parameters.AddWithValue("@GENKONU", 1)
            ' Any failure is passed on to the caller, which then refuses the close.
            Dim sonuc As Integer = komut.ExecuteScalar()
            komut.Parameters.Clear()
            Return sonuc > 0
        Catch ex As Exception
            komut.Parameters.Clear()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Counts the order's SIPHAR lines whose first matching TSIPHARTOPLAM row, joined on reference
    ''' and tracking number for the NumuneOnayi subject, has SHTSAYI1 equal to 1. One approved line
    ''' is enough to return True.
    ''' </summary>
    Private Function SiparisNumuneOnayVar(komut As SqlClient.SqlCommand, RefNo As Integer) As Boolean
        Try
            komut.Parameters.Clear()
            ' ISNULL turns a line with no approval row into 0, so it does not count.
            komut.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..SIPHAR WITH(NOLOCK)" & vbCrLf &
                                "WHERE SIPHARREFNO=@REFNO AND ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WITH(NOLOCK)" & vbCrLf &
                                "WHERE SHTREFNO=SIPHARREFNO AND SHTEVRAKNO2=SIPHARTAKIPNO AND SHTKONU=@SHTKONU),0)=1"
            komut.Parameters.AddWithValue("@REFNO", RefNo)
            komut.Parameters.AddWithValue("@SHTKONU", Global.ObredexCommon.Obredex.Enums.Eta.SipHarTopKonu.NumuneOnayi)
            Dim sonuc As Integer = komut.ExecuteScalar()
            komut.Parameters.Clear()
            Return sonuc > 0
        Catch ex As Exception
            komut.Parameters.Clear()
            ' Unlike CariNumuneKontrolZorunlu, an error here is swallowed and reads as not
            ' approved, which still makes the caller refuse the close.
            Return False
        End Try
    End Function
#End Region

#Region "Sipariş Kapama Getir"
    ''' <summary>
    ''' Copies the header, totals and property rows of order AcmaRefNo into form f. The header is
    ''' read only when the order is flagged AKFLAG 1, TESLIMFLAG 0 and KESINFLAG 1.
    ''' </summary>
    Sub SiparisKapamaGetir(f As FrmSiparis, AcmaRefNo As Integer)
        Try
            Dim FisRefno As Integer = 0
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlClient.SqlCommand With {.Connection = Baglan}
            komut.CommandText = "select TOP 1 * FROM " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK)
WHERE SIPFISREFNO=@ACMAREFNO AND SIPFISAKFLAG=1 AND SIPFISTESLIMFLAG=0 AND SIPFISKESINFLAG=1"
            komut.Parameters.AddWithValue("@ACMAREFNO", AcmaRefNo.ToString)
            Dim dr As SqlClient.SqlDataReader = komut.ExecuteReader
            If dr.Read Then
                f.txtOzkod1.Text = dr.Item("SIPFISOZKOD1").ToString.Trim
                f.txtOzkod2.Text = dr.Item("SIPFISOZKOD2").ToString.Trim
                f.txtOzkod3.Text = dr.Item("SIPFISOZKOD3").ToString.Trim
                ' The address number is set between AdrBekle True and False, so whatever
                ' FrmSiparis does with that flag covers this one assignment only.
                f.AdrBekle = True
                f.txtSevkAdresNo.EditValue = dr.Item("SIPFISADRESNO").ToString.Trim
                f.AdrBekle = False
                f.txtSevkAdres.Text = dr.Item("SIPFISADRES1").ToString.Trim
                f.txtSevkAdres2.Text = dr.Item("SIPFISADRES2").ToString.Trim
                f.txtSevkAdres3.Text = dr.Item("SIPFISADRES3").ToString.Trim
                f.txtSevkIl.Text = dr.Item("SIPFISIL").ToString.Trim
                f.txtSevkIlce.Text = dr.Item("SIPFISILCE").ToString.Trim
                f.txtSevkUlke.Text = dr.Item("SIPFISULKE").ToString.Trim
                f.txtSevkPostaKodu.Text = dr.Item("SIPFISPOSTAKOD").ToString.Trim
                f.txtSaticiKodu.Text = dr.Item("SIPFISSATKOD").ToString.Trim
                ' A currency date in year 1900 is shown as an empty field instead of that date.
                f.txtDovTar.EditValue = If(CDate(dr.Item("SIPFISDOVTAR")).Year = 1900, "", dr.Item("SIPFISDOVTAR"))
                f.txtDovKur.EditValue = CDec(dr.Item("SIPFISDOVKUR").ToString.Trim)
                f.txtDovKod.EditValue = dr.Item("SIPFISDOVKOD").ToString.Trim
                f.txtDovTur.EditValue = dr.Item("SIPFISDOVTUR").ToString.Trim
                ' The header's SIPFISEVRAKNO1 goes into the form's second document-number box.
                f.txtEvrakNo2.Text = dr.Item("SIPFISEVRAKNO1").ToString.Trim
                f.txtodemesekli.Text = dr.Item("SIPFISACIKLAMA1").ToString.Trim
                ' When no header row matches, FisRefno stays 0, and the totals and property
                ' queries below run with 0.
                FisRefno = CInt(dr.Item("SIPFISREFNO").ToString.Trim)
                dr.Close()
            Else
                dr.Close()
            End If
            komut.Parameters.Clear()
            komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..SIPFISTOPLAM " & " WITH(NOLOCK) WHERE SPTREFNO =@FISREFNO"
            komut.Parameters.AddWithValue("@FISREFNO", FisRefno.ToString)
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(komut)
            Dim DtToplam As New DataTable
            da.Fill(DtToplam)
            For i As Integer = 0 To DtToplam.Rows.Count - 1
                Dim SPTKONU As Integer = CInt(DtToplam.Rows(i)("SPTKONU").ToString)
                Dim SPTACIKLAMA1 As String = DtToplam.Rows(i)("SPTACIKLAMA1").ToString
                Dim SPTTAMSAYI1 As String = DtToplam.Rows(i)("SPTTAMSAYI1").ToString
                ' An empty total or rate becomes 0; otherwise the text is converted implicitly to
                ' Decimal.
                Dim SPTTUTAR As Decimal = If(DtToplam.Rows(i)("SPTTUTAR").ToString = "", 0, DtToplam.Rows(i)("SPTTUTAR").ToString)
                Dim SPTORAN As Decimal = If(DtToplam.Rows(i)("SPTORAN").ToString = "", 0, DtToplam.Rows(i)("SPTORAN").ToString)
                ' Each SPTKONU code fills the form field shown; codes not listed are ignored.
                Select Case SPTKONU
                    Case 85
                        f.txtFatAdr1.Text = SPTACIKLAMA1.ToString
                    Case 86
                        f.txtFatAdr2.Text = SPTACIKLAMA1.ToString
                    Case 87
                        f.txtFatAdr3.Text = SPTACIKLAMA1.ToString
                    Case 89
                        f.txtFatAdrIl.Text = SPTACIKLAMA1.ToString
                    Case 90
                        f.txtFatAdrIlce.Text = SPTACIKLAMA1.ToString
                    Case 91
                        f.txtFatPostaKodu.Text = SPTACIKLAMA1.ToString
                    Case 84
                        f.txtFatAdrTelNo.Text = SPTACIKLAMA1.ToString
                    Case 83
                        f.txtFatAdrYetkili.Text = SPTACIKLAMA1.ToString
                    Case 88
                        f.txtFatAdrUlke.Text = SPTACIKLAMA1.ToString
                    Case 80
                        f.AdrBekle = True
                        ' The number is set between AdrBekle True and False, the same as the
                        ' shipping address number above.
                        f.txtFatAdresNo.EditValue = CInt(SPTTAMSAYI1.ToString)
                        f.AdrBekle = False
                    Case 31 'Iskonto
                        f.txtIskontoTutar.EditValue = SPTTUTAR
                        f.txtIskontoYuzde.EditValue = SPTORAN
                    Case 82
                        f.txtSevkAdrTelNo.Text = SPTACIKLAMA1.ToString
                    Case 81
                        f.txtSevkYetkili.Text = SPTACIKLAMA1.ToString
                    Case 63
                        f.rbgIhracKayitli.SelectedIndex = SPTTAMSAYI1
                    Case 6757
                        f.txtTasiyiciKod.Text = SPTACIKLAMA1.ToString
                    Case 6417
                        f.txtTasiyiciUnvan.Text = SPTACIKLAMA1.ToString
                    Case 6418
                        f.txtVergiKimlikTipi.SelectedIndex = SPTTAMSAYI1.ToString
                    Case 6419
                        f.txtVergiKimlikNo.Text = SPTACIKLAMA1.ToString
                    Case 6753
                        f.txtTeslimEden.Text = SPTACIKLAMA1.ToString
                    Case 6758
                        f.txtSurucuKodu.Text = SPTACIKLAMA1.ToString
                    Case 6421
                        f.txtSurucuAdi.Text = SPTACIKLAMA1.ToString
                    Case 6422
                        f.txtSurucuSoyadı.Text = SPTACIKLAMA1.ToString
                    Case 6423
                        f.txtSurucuTcNo.Text = SPTACIKLAMA1.ToString
                    Case 6424
                        f.txtAracPlaka.Text = SPTACIKLAMA1.ToString
                    Case Else
                End Select
            Next
            ' Earlier property rows on the form are dropped before the order's own rows are
            ' loaded.
            f.DtOzellik.Rows.Clear()
            ' @FISREFNO is still attached from the totals query, because Parameters were not
            ' cleared, so this query reuses it.
            komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TSTKHAROZELLIK WITH(NOLOCK) WHERE STKFISID=@FISREFNO AND STKMODUL='17'"
            da = New SqlClient.SqlDataAdapter(komut)
            da.Fill(f.DtOzellik)
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            ' Fields already copied before an error stay on the form; only the message is shown.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

#Region "Depo Talep Alanı"
    ''' <summary>
    ''' Builds warehouse request lines from the selection. Any rejected row, whether already
    ''' requested, from another customer or with no remaining quantity, stops the whole action
    ''' before FrmDepoTalep opens.
    ''' </summary>
    Private Sub btnDepoTalep_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDepoTalep.ItemClick
        Try
            If GridViewSipKalList.SelectedRowsCount = 0 Then
                Msg.Mesaj("Lütfen Seçim Yapınız ...", True)
                GridViewSipKalList.Focus()
                Exit Sub
            End If
            Dim SiparisFisLines As New List(Of ModelSiparisGrup.SIPHAR)
            Dim olusanFisRefleri As New List(Of Integer)
            Dim CariKodu As String = ""
            Dim CariUnvan As String = ""
            Dim EvrakNo2 As String = ""
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlClient.SqlCommand With {.Connection = Baglan}

            For i As Integer = 0 To GridViewSipKalList.DataRowCount - 1

                If GridViewSipKalList.IsRowSelected(i) Then

                    Dim takipNo As String = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim
                    komut.Parameters.Clear()
                    ' Returns 0 when the TDEPTALHAR quantities for the tracking number already
                    ' reach the ordered quantity, otherwise 1. Ordered 10 with 6 requested gives
                    ' 1; with 10 requested it gives 0. It only looks at lines with GCFLAG '2' and
                    ' AKFLAG '1'.
                    komut.CommandText = "SELECT
    CASE
        WHEN COALESCE(
                (
                    SELECT SUM(TALHARSTKMIKTAR)
                    FROM " & Islemler.SirketName & "..TDEPTALHAR
                    WHERE TALHARTAKIPNO = SH.SIPHARTAKIPNO
                ),0)
             >= SH.SIPHARMIKTAR
        THEN 0
        ELSE 1
    END AS SONUC
FROM " & Islemler.SirketName & "..SIPHAR SH
WHERE SH.SIPHARTAKIPNO = @TAKIPNO
  AND SH.SIPHARGCFLAG = '2'
  AND SH.SIPHARAKFLAG = '1';"
                    komut.Parameters.AddWithValue("@TAKIPNO", takipNo)
                    ' If no SIPHAR line matches, ExecuteScalar returns Nothing, which becomes 0
                    ' and is handled like an existing request.
                    Dim Sonuc As Integer = komut.ExecuteScalar()
                    If Sonuc = 0 Then
                        Msg.Mesaj("Takip No: " & takipNo & " için zaten depo talebi mevcut!", True)
                        Exit Sub
                    End If
                    ' Same customer rule as closing: the first selected row sets the customer.
                    ' EvrakNo2 ends up with the last selected row's SIPFISEVRAKNO1.
                    If CariKodu <> "" Then
                        If Not GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim = CariKodu Then
                            Msg.Mesaj("Seçmiş Olduğunuz Cari Bilgileri Uyumsuz ...", True)
                            Exit Sub
                        Else
                            CariKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim
                            CariUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                            EvrakNo2 = GridViewSipKalList.GetRowCellValue(i, "SIPFISEVRAKNO1").ToString.Trim
                        End If
                    Else
                        CariKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARCARKOD").ToString.Trim
                        CariUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                        EvrakNo2 = GridViewSipKalList.GetRowCellValue(i, "SIPFISEVRAKNO1").ToString.Trim
                    End If

                    Dim KalanMiktar As Decimal = Convert.ToDecimal(GridViewSipKalList.GetRowCellValue(i, "SIPHARKALMIKTAR"))
                    ' A remaining quantity of zero or less stops the action.
                    If KalanMiktar > 0 Then
                    Else
                        Msg.Mesaj("Kalan Miktar Sıfırdan Küçük Olamaz !", True)
                        Exit Sub
                    End If
                    ' Each selected row becomes one SIPHAR model carrying both the ordered and the
                    ' remaining quantity.
                    Dim SiparisFisLine As New ModelSiparisGrup.SIPHAR With {
                        .SIPHARSTKKOD = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim,
                        .SIPHARSTKCINS = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKCINS").ToString.Trim,
                        .SIPHARMARKA = Convert.ToString(GridViewSipKalList.GetRowCellValue(i, "SIPHARMARKA")).Trim(),
                        .SIPHARMIKTAR = Convert.ToDecimal(GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR")),
                        .SIPHARKALMIKTAR = Convert.ToDecimal(GridViewSipKalList.GetRowCellValue(i, "SIPHARKALMIKTAR")),
                        .SIPHARSTKBRM = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKBRM"),
                        .SIPHARDEPOKOD = GridViewSipKalList.GetRowCellValue(i, "SIPHARDEPOKOD").ToString.Trim,
                        .SIPHARACIKLAMA = GridViewSipKalList.GetRowCellValue(i, "SIPHARACIKLAMA").ToString.Trim,
                        .SIPHARTAKIPNO = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim,
                        .SIPHARTAR = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAR").ToString.Trim,
                        .SIPHARREFNO = Convert.ToInt32(GridViewSipKalList.GetRowCellValue(i, "SIPHARREFNO"))
                    }

                    SiparisFisLines.Add(SiparisFisLine)
                End If
            Next

            If SiparisFisLines.Count > 0 Then
                Dim FrmDepoTalebi As New FrmDepoTalep

                ' olusanFisRefleri is passed still empty, since nothing in this method adds to it.
                FrmDepoTalebi.Yeni(Obredex.Enums.Moduller.Siparis, EvrakNo2, CariKodu, olusanFisRefleri, SiparisFisLines)
                FrmDepoTalebi.Show()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            ' The Finally block closes the shared connection on every exit path, including the
            ' early Exit Sub calls inside the loop.
            Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Catch
            End Try
        End Try
    End Sub
#End Region
End Class
