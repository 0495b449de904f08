' Handles a group of FrmSiparis events and helpers: deleting the current record inside a SQL
' transaction, filling FrmSipFisGridView1 rows from TSERVISHARPAR records or from pasted clipboard
' text, loading three label captions, and opening picker dialogs whose results go back into
' editors or grid cells. The handlers share the form's Baglan connection, the FrmSipFisGridView1
' view and the txtcarkod and txtgcflag editors, and each reports its exceptions through Msg.Hata
' instead of letting them propagate. Grid fillers write into the current row and then call
' AddNewRow, so the next item lands on the following handle. The YanBekle and AdrBekle flags are
' set True just before certain programmatic writes and set back to False right after them.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCariForms
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.Eta
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexForms
Imports ObredexStokForms


#End Region

Partial Public Class FrmSiparis
    Inherits XtraForm

#Region " Methods "

#Region " DELETE BTN "

    ''' <summary>
    ''' Runs a permission check chosen by txtgcflag, requires a loaded txtrefno and a confirmation,
    ''' then deletes through ManageSiparis in one transaction and resets the form with Yeni. Any
    ''' failure before the commit rolls back and leaves the form still showing the record.
    ''' </summary>
    Private Sub btnSil_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSil.ItemClick
        Try
            Dim oYetkili As Boolean
            ' CDbl on empty or non-numeric txtgcflag text throws, and the outer Catch reports it,
            ' so no check passes and nothing is deleted; a value of exactly 2 selects
            ' Yetki.Siparis, and any other number selects Yetki.Satinalma.
            If CDbl(txtgcflag.Text.Trim) = 2 Then
                oYetkili = Yetki.Siparis(Obredex.Yetki.Siparis.Sil, True)
                If oYetkili = True Then
                Else
                    Exit Sub
                End If
            Else
                oYetkili = Yetki.Satinalma(Obredex.Yetki.Satinalma.SiparisSil, True)
                If oYetkili = True Then
                Else
                    Exit Sub
                End If
            End If

            ' An empty txtrefno stops here before any database work, and a declined confirmation
            ' stops just after it.
            If txtrefno.Text = "" Then
                Msg.Mesaj("Silinecek Kayıt Bulunamadı ...", True)
                Exit Sub
            Else
                If Msg.Sor(Msg.AskDelete, True) = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If

            ' Closing first means Open never runs on an already open connection, so the
            ' transaction always starts on a freshly opened Baglan.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim oComm As New SqlCommand
            oComm.Connection = Baglan
            ' SqlClient requires a command's Transaction to be set when its connection has a
            ' pending local transaction, so every call made through oComm below joins this
            ' transaction.
            Dim oTran As SqlTransaction = Baglan.BeginTransaction
            oComm.Transaction = oTran

            Try
                Dim oGenel As New Obredex.Data.Eta.Genel(oComm)
                ' The lock call comes before the deletion and SetLockTable after it, both through
                ' oComm, so they share the transaction with DeleteSipFis.
                oGenel.GetLockTable(Moduller.SipSat)

                Dim oMan As New Obredex.Data.Eta.Manage.ManageSiparis(oComm, Islemler.MasterName, Islemler.KulKod)

                ' The trimmed reference number is converted with CInt; non-numeric text throws and
                ' goes to the rollback branch.
                oMan.DeleteSipFis(CInt(txtrefno.Text.Trim), True, True) ' FIŞ SİLME BURADAN YAPILMAKTA.

                oGenel.SetLockTable(Moduller.SipSat)
                ' Yeni, the success message and the focus change run only after a successful
                ' commit.
                oTran.Commit()

                Yeni(TipGenel.SIPGENFTNO)
                Msg.Mesaj(Msg.Deleted, False)
                txttarih.Focus()
            Catch ex As Exception
                ' The rollback has its own Try so a failing rollback cannot replace the original
                ' exception, which is still reported below.
                Try
                    oTran.Rollback()
                Catch exx As Exception

                End Try
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

#Region " GRID FUNCTION "

    ''' <summary>
    ''' For each id in ParcaList, reads one TSERVISHARPAR row from the Islemler.SirketName database
    ''' and copies its fields into grid row oRsatir, starting at handle 0. An id with no matching
    ''' row is skipped without advancing oRsatir, so filled rows stay contiguous: for ParcaList {5,
    ''' 9, 12} where 9 has no row, 5 fills row 0 and 12 fills row 1, with two AddNewRow calls.
    ''' </summary>
    Public Sub ListToGrid(Kaynak As Integer, EvrNo As String, Carkod As String, ParcaList As List(Of Integer))
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim oRsatir As Integer = 0
            Dim Comm As New SqlCommand
            Dim MasterDr As SqlDataReader = Nothing
            Comm.Connection = Baglan

            For Each item As Integer In ParcaList
                ' The table name is qualified as database..table, so the query targets the default
                ' schema of that database; the id is sent as quoted text for SQL Server to convert
                ' to the column's type.
                Comm.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TSERVISHARPAR WHERE SERHARPARID='" & item & "'"
                ' One reader variable serves every id, and both branches close it, because the
                ' same connection cannot open the next reader while one is still open.
                MasterDr = Comm.ExecuteReader

                If MasterDr.Read = True Then
                    ' YanBekle stays True only while this row's cells are being written.
                    YanBekle = True
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARSTKKOD", MasterDr("SERHARPARKOD").ToString.Trim)
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARKODTIP", MasterDr("SERHARPARKODTIP").ToString.Trim)
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARSTKCINS", MasterDr("SERHARPARCINS").ToString.Trim)
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARSTKBRM", MasterDr("SERHARPARBIRIM").ToString.Trim)
                    ' A DBNull in quantity, price or amount becomes empty text, which CDec
                    ' rejects; the exception ends the loop through the Catch.
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARMIKTAR", CDec(MasterDr("SERHARPARMIKTAR").ToString))
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARFIYAT", CDec(MasterDr("SERHARPARFIYAT").ToString))
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARTUTAR", CDec(MasterDr("SERHARPARTUTAR").ToString))
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARDOVKOD", If(IsDBNull(MasterDr("SERHARPARDOVKOD")), "", MasterDr("SERHARPARDOVKOD").ToString.Trim))
                    ' DBNull.ToString gives empty text, so a missing rate is stored as 0 instead
                    ' of failing CDec.
                    FrmSipFisGridView1.SetRowCellValue(oRsatir, "SIPHARDOVKUR", If(MasterDr("SERHARPARDOVKUR").ToString = "", 0D, CDec(MasterDr("SERHARPARDOVKUR").ToString)))

                    YanBekle = False
                    MasterDr.Close()

                    oRsatir += 1
                    FrmSipFisGridView1.AddNewRow()
                Else
                    MasterDr.Close()
                End If
            Next

            ' The document number and totals are set only after all lines are in. Any
            ' exception ends the method with a message and keeps the rows already written.
            txtEvrakNo2.Text = EvrNo
            AltToplam()

        Catch ex As Exception
            ' Clears YanBekle here as well, so an exception in the middle of a row does not leave
            ' it raised.
            YanBekle = False
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parses clipboard text into a KOD/MIKTAR table, then inserts that many new grid rows and
    ''' fills code and quantity from the row that had focus.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim dt As New DataTable
        With dt.Columns
            .Add("KOD", GetType(String))
            .Add("MIKTAR", GetType(Decimal))
        End With
        Try
            ' Removing LF and then splitting on CR makes both CRLF and bare CR line endings work;
            ' triple tabs are stripped, so "A1" followed by three tabs becomes the single field
            ' "A1".
            Dim GelenVeri As String = Clipboard.GetText.Replace(vbLf, "").Replace(vbTab & vbTab & vbTab, "")
            Dim Gelen() As String = GelenVeri.Split(CChar(vbCr))
            For i = 0 To Gelen.Length - 1
                Dim oStr As String = Gelen(i).Replace(vbLf, "")
                If oStr = "" Then Continue For
                ' Example: "A1<tab>3" gives (A1, 3) and "B2" gives (B2, 0); a line with three or
                ' more tab-separated fields matches no Case and is dropped.
                Select Case oStr.Split(CChar(vbTab)).Length
                    Case 0
                    Case 1
                        dt.Rows.Add(oStr.Split(CChar(vbTab))(0), 0)
                    Case 2
                        ' The second field goes into the Decimal column, so non-numeric text makes
                        ' Rows.Add throw and the whole paste is reported through the Catch before
                        ' any grid row is added.
                        dt.Rows.Add(oStr.Split(CChar(vbTab))(0), oStr.Split(CChar(vbTab))(1))
                End Select
            Next


            ' SelRow is one less than the focused handle, so the first write lands on the handle
            ' that had focus before the paste; with focus on 4 and two pasted lines, handles 4 and
            ' 5 are written.
            Dim SelRow As Integer = FrmSipFisGridView1.FocusedRowHandle - 1
            For i = 0 To dt.Rows.Count - 1
                ' All new rows are added before any values are written, so the handles written in
                ' the next loop already exist.
                FrmSipFisGridView1.AddNewRow()
            Next
            For i = 0 To dt.Rows.Count - 1
                FrmSipFisGridView1.FocusedRowHandle = SelRow + 1 + i
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKKOD", dt.Rows(i)(0).ToString.Trim)
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARMIKTAR", dt.Rows(i)(1).ToString.Trim)
            Next
        Catch ex As Exception
            dt.Dispose()
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

#Region " INFO FUNCTION "

    ''' <summary>
    ''' Fetches the three title fields for Moduller.SipSat through Titles with Islemler.Command and
    ''' shows Saha1 to Saha3 on the three labels.
    ''' </summary>
    Public Sub BaslikGetir()
        Try
            Dim oDatTitle As New Obredex.Data.Eta.Titles(Islemler.Command, Moduller.SipSat)
            Dim oResult As Obredex.Data.Eta.Titles.IResult
            oResult = oDatTitle.Islem(Obredex.Data.Eta.Titles.Type.Getir)
            lblOzkod1.Text = oResult.Saha1
            lblOzkod2.Text = oResult.Saha2
            lblOzkod3.Text = oResult.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

#Region " EVENTS "
    ''' <summary>
    ''' Chooses a picker from the focused column and the focused row's SIPHARSTKKOD, then writes the
    ''' first selected item back into that same column.
    ''' </summary>
    Private Sub secOzdes_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secOzdes.ButtonClick
        Dim oField, oStkKod As String
        Dim oTip As StokDetayTip
        Try
            oField = FrmSipFisGridView1.FocusedColumn.FieldName
            ' A focused row with no SIPHARSTKKOD value makes ToString throw on Nothing, which is
            ' reported through the Catch.
            oStkKod = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
            Dim oFrmDetay As FrmListStkDet
            ' SIPHARBARKOD uses its own dialog and exits; any column not listed leaves oTip at the
            ' enum's default value and still opens FrmListStkDet.
            Select Case oField
                Case "SIPHAROZDESKOD"
                    oTip = StokDetayTip.OzDes
                Case "SIPHARBENZERKOD"
                    oTip = StokDetayTip.Benzer
                Case "SIPHARBARKOD"
                    Dim oFrmBarkod As New FrmListStkBarkod(oStkKod, True)
                    If oFrmBarkod.ShowDialog = DialogResult.OK Then
                        FrmSipFisGridView1.SetFocusedRowCellValue(oField, oFrmBarkod.Result(0).BarkodKod.ToString)
                    End If
                    Exit Sub
            End Select

            oFrmDetay = New FrmListStkDet(oStkKod, oTip, True)
            If oFrmDetay.ShowDialog = DialogResult.OK Then
                FrmSipFisGridView1.SetFocusedRowCellValue(oField, oFrmDetay.Result(0).DetayKod.ToString)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a selected txtcarkod, opens FrmSiparisKalemList for waiting items, and writes each
    ''' returned TakipNo into consecutive rows starting at the focused handle.
    ''' </summary>
    Private Sub secTakipNo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secTakipNo.ButtonClick
        Try
            If txtcarkod.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Cari Seçimi Yapınız ...", True)
                Exit Sub
            End If

            ' CType converts the trimmed txtgcflag text to the GC enum; non-numeric text throws
            ' and is reported.
            Dim oFrmList As New FrmSiparisKalemList(CType(txtgcflag.Text.Trim, FrmSiparisKalemList.GC), FrmSiparisKalemList.TeslimTipi.Bekliyor, txtcarkod.Text.Trim, True)

            If oFrmList.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim f As Integer = 0
                Dim RowStart As Integer = FrmSipFisGridView1.FocusedRowHandle
                f = RowStart
                For Each item As FrmSiparisKalemList.Result In oFrmList.IResult
                    ' Example: focus on handle 2 and three results write rows 2, 3 and 4, with an
                    ' AddNewRow after each; f then restores focus to 2.
                    FrmSipFisGridView1.SetRowCellValue(RowStart, "SIPHARTAKIPNO", item.TakipNo)
                    RowStart += 1
                    FrmSipFisGridView1.AddNewRow()
                Next

                ' The message is shown after the rows are written, and those rows are kept.
                If FarkliAcmaRefNoVar(oFrmList.IResult) Then
                    Msg.Mesaj("Farklı siparişleri kapatmak istiyorsunuz. Fiş bilgileri en son seçilen refnodan gelecektir.", True)
                End If
                FrmSipFisGridView1.FocusedRowHandle = f
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the same list with TeslimTipi.Tumu only for viewing: no txtcarkod check is made and
    ''' the dialog result is ignored.
    ''' </summary>
    Private Sub btnSiparisInfo_Click(sender As Object, e As EventArgs) Handles btnSiparisInfo.Click
        Try
            Dim oFrm As New FrmSiparisKalemList(CType(txtgcflag.Text.Trim, FrmSiparisKalemList.GC), FrmSiparisKalemList.TeslimTipi.Tumu, txtcarkod.Text.Trim, True)
            oFrm.ShowDialog()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


#Region " BUTTON FUNCTIONS "
    ''' <summary>
    ''' Fills txtOzkod3 with the OzKod of the first selected item from list 3 of Moduller.SipSat.
    ''' </summary>
    Private Sub txtOzkod3_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtOzkod3.ButtonClick
        Try
            Dim oFrmListeleme As New FrmListOzkod(3, Moduller.SipSat)
            If oFrmListeleme.ShowDialog = DialogResult.OK Then
                txtOzkod3.Text = oFrmListeleme.Result(0).OzKod
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Button 0 fills txtDovKod from the picker; button 1 passes this editor to Degistir to copy
    ''' its value into the grid rows.
    ''' </summary>
    Private Sub txtDovKod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDovKod.ButtonClick
        Try
            If e.Button.Index = 0 Then
                Dim foForm As New FrmListDovizKod()
                If foForm.ShowDialog() = DialogResult.OK Then
                    txtDovKod.Text = foForm.Result(0).DovKod
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Button 0 fills txtDovTur from the picker; button 1 passes this editor to Degistir.
    ''' </summary>
    Private Sub txtDovTur_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDovTur.ButtonClick
        Try
            If e.Button.Index = 0 Then
                Dim oFrmListeleme As New FrmListDovizTur
                If oFrmListeleme.ShowDialog = DialogResult.OK Then
                    txtDovTur.Text = oFrmListeleme.Result(0).DovTurKod
                End If
            ElseIf e.Button.Index = 1 Then
                Degistir(sender)
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Matches the sender by its Name against five editors, picks the grid field and value to copy,
    ''' asks for confirmation, then writes that value into every grid row that has a stock code.
    ''' sender.name is resolved late-bound at run time.
    ''' </summary>
    Public Sub Degistir(ByVal sender As Object)
        Try
            Dim foBaslik As String = ""
            Dim foString As String = ""
            Dim foField As String = ""
            ' A sender that matches none of the cases leaves foField and foBaslik empty and still
            ' reaches the confirmation.
            Select Case sender.name
                Case txtDepo.Name
                    If txtDepo.Text = "" Then
                        Msg.Mesaj("Lütfen Depo Kodu Girişi Sağlayınız ...", True)
                        Exit Sub
                    Else
                        foString = txtDepo.Text.Trim
                        foBaslik = "Depoları"
                        foField = "SIPHARDEPOKOD"
                    End If
                Case txttermintar.Name
                    ' An empty editor stops the method with a message before the confirmation is
                    ' shown.
                    If txttermintar.EditValue Is Nothing = True Or txttermintar.Text = "" Then
                        Msg.Mesaj("Lütfen Termin Tarihi Girişi Sağlayınız ...", True)
                        Exit Sub
                    Else
                        foString = txttermintar.EditValue.ToString.Trim
                        foField = "SIPHARTERMINTAR"
                        foBaslik = "Termin Tarihlerini"
                    End If
                Case txtDovKod.Name
                    If txtDovKod.EditValue Is Nothing = True Or txtDovKod.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kodu Girişi Sağlayınız ...", True)
                        Exit Sub
                    Else
                        foString = txtDovKod.Text.Trim
                        foField = "SIPHARDOVKOD"
                        foBaslik = "Döviz Kodlarını"
                    End If
                Case txtDovTur.Name
                    If txtDovTur.EditValue Is Nothing = True Or txtDovTur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Türü Girişi Sağlayınız ...", True)
                        Exit Sub
                    Else
                        foString = txtDovTur.Text.Trim
                        foField = "SIPHARDOVTUR"
                        foBaslik = "Döviz Türlerini"
                    End If
                Case txtDovKur.Name
                    If txtDovKur.EditValue Is Nothing = True Or txtDovKur.Text = "" Then
                        Msg.Mesaj("Lütfen Döviz Kuru Girişi Sağlayınız ...", True)
                        Exit Sub
                    Else
                        foString = CStr(txtDovKur.EditValue)
                        foField = "SIPHARDOVKUR"
                        foBaslik = "Döviz Kurlarını"
                    End If
            End Select

            If Msg.Sor("Tüm " & foBaslik & " Değiştirmek İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then
            Else
                Exit Sub
            End If

            ' DataRowCount counts only data rows, not the new-item row. A row whose SIPHARSTKKOD
            ' is empty text is left unchanged: for codes "A", "" and "B", rows 0 and 2 are
            ' updated.
            For i = 0 To FrmSipFisGridView1.DataRowCount - 1
                Dim foSelCari As String = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim
                If foSelCari = "" Then
                Else
                    FrmSipFisGridView1.SetRowCellValue(i, foField, foString)
                End If
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtIsyeri with the ISYKOD of the first selected item from FrmListIsyeri.
    ''' </summary>
    Private Sub txt_Isyeri_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtIsyeri.ButtonClick
        Try
            Dim frm As New FrmListIsyeri(True)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtIsyeri.Text = frm.Result(0).ISYKOD
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

#End Region

#Region "Adress Events"

    ''' <summary>
    ''' Button 1 requires a txtcarkod, picks an address and copies it into the txtSevk editors;
    ''' button 2 reloads them through SevkAdresGetir; other buttons do nothing here.
    ''' </summary>
    Private Sub txtAdresNo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSevkAdresNo.ButtonClick
        Try
            If e.Button.Index = 1 Then
                If txtcarkod.Text.Trim = "" Then
                    Msg.Mesaj("Lütfen Cari Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                Dim oFrm As New FrmListCarAdres(txtcarkod.Text.Trim, Moduller.CariStok)
                If oFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' AdrBekle is True only while txtSevkAdresNo.EditValue is set; the address
                    ' text editors are filled after it is cleared.
                    AdrBekle = True
                    txtSevkAdresNo.EditValue = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRTIP

                    AdrBekle = False
                    txtSevkAdres.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES1
                    txtSevkAdres2.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES2
                    txtSevkAdres3.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES3
                    txtSevkUlke.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRULKE
                    txtSevkIl.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRIL
                    txtSevkIlce.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRILCE
                    txtSevkPostaKodu.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRPOSTAKOD
                    txtSevkAdrTelNo.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRTEL1
                    txtSevkYetkili.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRYETKILI
                End If
            ElseIf e.Button.Index = 2 Then
                ' CInt on an empty or non-numeric EditValue throws, and the Catch reports it, so
                ' SevkAdresGetir is not called.
                SevkAdresGetir(txtcarkod.Text.Trim, CInt(txtSevkAdresNo.EditValue), txtkarttipi.Text.Trim)
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the shipment handler, but fills the txtFat editors and reloads through
    ''' FatAdresGetir, with AdrBekle again raised only while txtFatAdresNo.EditValue is set.
    ''' </summary>
    Private Sub txtFatAdresNo_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFatAdresNo.ButtonClick
        Try
            If e.Button.Index = 1 Then
                If txtcarkod.Text.Trim = "" Then
                    Msg.Mesaj("Lütfen Cari Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                Dim oFrm As New FrmListCarAdres(txtcarkod.Text.Trim, Moduller.CariStok)
                If oFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    AdrBekle = True
                    txtFatAdresNo.EditValue = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRTIP

                    AdrBekle = False
                    txtFatAdr1.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES1
                    txtFatAdr2.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES2
                    txtFatAdr3.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRADRES3
                    txtFatAdrUlke.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRULKE
                    txtFatAdrIl.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRIL
                    txtFatAdrIlce.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRILCE
                    txtFatPostaKodu.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRPOSTAKOD
                    txtFatAdrTelNo.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRTEL1
                    txtFatAdrYetkili.Text = DirectCast(oFrm.IResult, ModelCariGrup.ADRESLER).ADRYETKILI
                End If
            ElseIf e.Button.Index = 2 Then
                FatAdresGetir(txtcarkod.Text.Trim, CInt(txtFatAdresNo.EditValue), txtkarttipi.Text.Trim)
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

#End Region

End Class
