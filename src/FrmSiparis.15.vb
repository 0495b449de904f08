' Runs the order form's line grid and header editors. Focusing or deleting a grid row refreshes
' the stock balance panel from that row's code type and stock code. Toolbar buttons move lines by
' swapping cell values, and deletion is blocked for rows whose SIPHARTESFLAG2 is set. After an
' Excel import, each row's code is resolved through StokGetir and the stock, barcode and detail
' tables. Every database step shares the form's Baglan connection, closing and reopening it around
' each query, while the GridDegisim, YanBekle and AdrBekle flags record grid changes and
' in-progress work.
Imports ObredexCommon
Imports ObredexForms
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports System
Imports System.Linq
Imports DevExpress.DirectX.NativeInterop.Direct2D
Imports ObredexCommon.Obredex.Views
Imports ObredexCommon.Obredex.Enums
Imports System.Data.SqlClient
Imports System.Data
Imports ObredexCommon.Obredex
Imports TfonStokForms = ObredexStokForms
Imports Tfon = ObredexCommon.Obredex
Imports TfonForms = ObredexForms
Imports DevExpress.XtraEditors

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The code type decides what the balance panel shows. Stock rows pass their trimmed
    ''' SIPHARSTKKOD, and service rows pass an empty code.
    ''' </summary>
    Private Sub GridView1_FocusedRowObjectChanged(sender As Object, e As FocusedRowObjectChangedEventArgs) Handles FrmSipFisGridView1.FocusedRowObjectChanged
        Try

            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                ' A blank type counts as STOK. A DBNull cell converts to an empty string, so it
                ' also counts as STOK; any other value is converted to the enum.
                Dim KodTipi As Enums.Eta.KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString().Trim() = "", Enums.Eta.KodTipi.STOK, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP"))
                If KodTipi = Enums.Eta.KodTipi.STOK Then
                    'Ürün Stok Bakiye Göster

                    'Ürünü Stokta Aratıp Varsa Bakiyesi Getirmesi Gerekiyor (UserStokBakiye.Kod Göndermek Gerekir!)
                    UserStokBakiye1.Getir(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString().Trim)
                Else
                    'Hizmet
                    UserStokBakiye1.Getir("")
                End If
            Else
                ' A negative focused handle, such as a group row, gets the same empty code as a
                ' service row.
                UserStokBakiye1.Getir("")
            End If


        Catch ex As Exception
            ' Errors are shown through Msg.Hata instead of escaping the event handler.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shipment address boxes from the first ADRESLER row for the account and address
    ''' item. Tip "Kayıtlı" searches the Kartlar module, and any other Tip searches module 43.
    ''' </summary>
    Sub SevkAdresGetir(ByVal _Carkod As String, ByVal _AdrNo As Integer, ByVal Tip As String)
        Try

            ' Opening a SqlConnection that is already open throws, so any state left by another
            ' method is closed first.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim cmd As New System.Data.SqlClient.SqlCommand
            cmd.Connection = Baglan
            If Tip = "Kayıtlı" Then
                ' Only the account code goes in as a parameter. The item number is placed in the
                ' text, so _AdrNo 2 becomes ADRITEMNO='2'.
                cmd.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..ADRESLER WHERE ADRMODUL='" & Tfon.Enums.Moduller.Kartlar & "' AND ADRKONU=1 AND ADRTIP=1 AND ADRKOD1=@Carkod AND ADRITEMNO='" & _AdrNo & "'"
            Else
                cmd.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..ADRESLER WHERE ADRMODUL='" & 43 & "' AND ADRKONU=1 AND ADRTIP=1  AND ADRKOD1=@Carkod AND ADRITEMNO='" & _AdrNo & "'"
            End If
            ' A Nothing account code is sent as an empty string, so the parameter always carries a
            ' value and simply matches no real account.
            cmd.Parameters.AddWithValue("@Carkod", If(_Carkod, ""))

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                ' AdrBekle is True only while the address number editor is set, and it goes back
                ' to False before the text fields are filled.
                AdrBekle = True
                txtSevkAdresNo.EditValue = _AdrNo
                AdrBekle = False
                txtSevkAdres.Text = dr("ADRADRES1").ToString
                txtSevkAdres2.Text = dr("ADRADRES2").ToString
                txtSevkAdres3.Text = dr("ADRADRES3").ToString
                txtSevkUlke.Text = dr("ADRULKE").ToString
                txtSevkIl.Text = dr("ADRIL").ToString
                txtSevkIlce.Text = dr("ADRILCE").ToString
                txtSevkPostaKodu.Text = dr("ADRPOSTAKOD").ToString.Trim
                txtSevkYetkili.Text = dr("ADRYETKILI").ToString.Trim
                txtSevkAdrTelNo.Text = dr("ADRTEL1").ToString.Trim
                ' The reader is closed in both branches before the method returns.
                dr.Close()
            Else

                ' With no matching address every text field is cleared, but txtSevkAdresNo keeps
                ' its previous value.
                txtSevkAdres.Text = ""
                txtSevkAdres2.Text = ""
                txtSevkAdres3.Text = ""
                txtSevkUlke.Text = ""
                txtSevkIl.Text = ""
                txtSevkIlce.Text = ""
                txtSevkPostaKodu.Text = ""
                txtSevkAdrTelNo.Text = ""
                txtSevkYetkili.Text = ""
                dr.Close()
            End If
        Catch ex As Exception
            ' On failure the connection is closed before the error is shown.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.EditorKeyDown
        Try
            ' Home inside a cell editor jumps to the first visible column of the same row. With no
            ' visible columns the index throws and the catch reports it.
            If e.KeyCode = Keys.Home Then
                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.VisibleColumns(0)

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the cursor in the first visible column of the focused row with its editor open. The
    ''' column is set first because ShowEditor opens the editor of the focused cell.
    ''' </summary>
    Sub GridFocus()
        Try
            FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.VisibleColumns(0)
            FrmSipFisGridView1.Focus()
            FrmSipFisGridView1.ShowEditor()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub btnGridFocus_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnGridFocus.ItemClick
        Try
            ' The toolbar button shares GridFocus, including its own error handling.
            GridFocus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the first selected line up one place by swapping every DataTable column value with the
    ''' row above, not by reordering rows. Example: selected handle 3 exchanges values with handle 2
    ''' and focus goes to 2. Handle 0 changes nothing.
    ''' </summary>
    Private Sub btnSatirYukari_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatirYukari.ItemClick
        Try
            If FrmSipFisGridView1.RowCount > 0 AndAlso FrmSipFisGridView1.SelectedRowsCount > 0 Then
                Dim SelectedRowHandle As Integer = FrmSipFisGridView1.GetSelectedRows()(0)
                ' Closing the editor commits a pending edit, so the swap copies the typed value
                ' and not the old one.
                FrmSipFisGridView1.CloseEditor()
                ' Columns(0) is the first column in the collection, which may differ from the
                ' first visible one.
                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns(0)
                If SelectedRowHandle > 0 Then
                    Dim sourceRow As DataRow = FrmSipFisGridView1.GetDataRow(SelectedRowHandle)
                    Dim destinationRow As DataRow = FrmSipFisGridView1.GetDataRow(SelectedRowHandle - 1)
                    ' tempValues keeps the neighbour's values before they are overwritten. The
                    ' three passes are save, copy over, and restore into the source row.
                    Dim tempValues As New Dictionary(Of String, Object)()
                    For Each column As DataColumn In sourceRow.Table.Columns
                        tempValues(column.ColumnName) = destinationRow(column.ColumnName)
                    Next

                    For Each column As DataColumn In sourceRow.Table.Columns
                        destinationRow(column.ColumnName) = sourceRow(column.ColumnName)
                    Next

                    For Each column As DataColumn In sourceRow.Table.Columns
                        sourceRow(column.ColumnName) = tempValues(column.ColumnName)
                    Next

                    ' Focus follows the moved content, so pressing the button again keeps moving
                    ' the same line.
                    FrmSipFisGridView1.FocusedRowHandle = SelectedRowHandle - 1
                    FrmSipFisGridView1.ShowEditor()

                    ' GridDegisim marks the lines as changed after a move.
                    GridDegisim = True
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler. It swaps the first selected row with the next row, and focus
    ''' follows the moved line.
    ''' </summary>
    Private Sub btnSatirAsagi_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSatirAsagi.ItemClick
        Try
            If FrmSipFisGridView1.RowCount > 0 AndAlso FrmSipFisGridView1.SelectedRowsCount > 0 Then
                Dim SelectedRowHandle As Integer = FrmSipFisGridView1.GetSelectedRows()(0)
                FrmSipFisGridView1.CloseEditor()
                FrmSipFisGridView1.FocusedColumn = FrmSipFisGridView1.Columns(0)
                ' The last row cannot move down. Example: with 5 rows, handle 4 fails 4 < 4 and
                ' nothing changes.
                If SelectedRowHandle < FrmSipFisGridView1.RowCount - 1 Then
                    Dim sourceRow As DataRow = FrmSipFisGridView1.GetDataRow(SelectedRowHandle)
                    Dim destinationRow As DataRow = FrmSipFisGridView1.GetDataRow(SelectedRowHandle + 1)
                    Dim tempValues As New Dictionary(Of String, Object)()
                    For Each column As DataColumn In sourceRow.Table.Columns
                        tempValues(column.ColumnName) = destinationRow(column.ColumnName)
                    Next

                    For Each column As DataColumn In sourceRow.Table.Columns
                        destinationRow(column.ColumnName) = sourceRow(column.ColumnName)
                    Next

                    For Each column As DataColumn In sourceRow.Table.Columns
                        sourceRow(column.ColumnName) = tempValues(column.ColumnName)
                    Next
                    FrmSipFisGridView1.FocusedRowHandle = SelectedRowHandle + 1
                    FrmSipFisGridView1.ShowEditor()
                    ' As with moving up, the move counts as a grid change.
                    GridDegisim = True
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels deletion of any row whose SIPHARTESFLAG2 converts to True and shows the message.
    ''' Rows where the flag is Nothing, DBNull or False are deleted normally.
    ''' </summary>
    Private Sub FrmSipFisGridView1_RowDeleting(sender As Object, e As DevExpress.Data.RowDeletingEventArgs) Handles FrmSipFisGridView1.RowDeleting
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim cellValue As Object = view.GetRowCellValue(e.RowHandle, "SIPHARTESFLAG2")
        If cellValue IsNot Nothing AndAlso Not IsDBNull(cellValue) AndAlso CBool(cellValue) Then
            e.Cancel = True ' Prevent the row from being deleted
            Msg.Mesaj("Teslim edilmiş satırlar silinemez!", True)
        End If
    End Sub
    ''' <summary>
    ''' After a deletion the grid is marked changed and the balance panel follows whichever row now
    ''' has focus. AltToplam then runs again so the totals drop the removed line.
    ''' </summary>
    Private Sub GridView1_RowDeleted(sender As Object, e As DevExpress.Data.RowDeletedEventArgs) Handles FrmSipFisGridView1.RowDeleted
        Try
            GridDegisim = True
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim KodTipi As Enums.Eta.KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString().Trim() = "", Enums.Eta.KodTipi.STOK, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP"))
                If KodTipi = Enums.Eta.KodTipi.STOK Then
                    'Ürün Stok Bakiye Göster

                    'Ürünü Stokta Aratıp Varsa Bakiyesi Getirmesi Gerekiyor (UserStokBakiye.Kod Göndermek Gerekir!)
                    UserStokBakiye1.Getir(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString().Trim)
                Else
                    'Hizmet
                    UserStokBakiye1.Getir("")
                End If
            Else
                UserStokBakiye1.Getir("")
            End If

            AltToplam()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads rows from a file into the grid through FrmImports for the SatSip module, then walks
    ''' the rows and resolves each row's code. YanBekle stays True for the whole loop.
    ''' </summary>
    Private Sub BarButtonItem10_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExcel.ItemClick
        Try
            ' The import waits for the dialog, so the loop below sees the imported rows.
            Dim frm As New TfonForms.FrmImports(FrmSipFisGridView1, Tfon.Enums.Moduller.[SatSip])
            frm.ShowDialog()

            YanBekle = True
            For Rec = 0 To FrmSipFisGridView1.DataRowCount - 1
                Dim KodTipi As Enums.Eta.KodTipi = 1
                Dim Kod As String
                ' The ?. operator leaves Kod as Nothing when the cell is Nothing instead of
                ' throwing.
                Kod = FrmSipFisGridView1.GetRowCellValue(Rec, "SIPHARSTKKOD")?.ToString.Trim
                ' Focus moves to each row so the later SetFocusedRowCellValue calls write into the
                ' row being processed.
                FrmSipFisGridView1.FocusedRowHandle = Rec
                ' In VB, comparing a String to Nothing with = treats Nothing as empty. A missing,
                ' blank or whitespace-only code therefore ends the loop at that row, and the rows
                ' after it are not processed.
                If Kod = Nothing Then
                    Exit For
                End If

                If Kod.ToString <> "" Then

                    StokGetir(Kod)

                    If KodTipi = Enums.Eta.KodTipi.STOK Then
                        'Ürün Stok Bakiye Göster
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        'Ürünü Stokta Aratıp Varsa Bakiyesi Getirmesi Gerekiyor (UserStokBakiye.Kod Göndermek Gerekir!)
                        Baglan.Open()

                        Dim cmd = New SqlClient.SqlCommand()
                        Dim dr As SqlClient.SqlDataReader = Nothing

                        cmd.Connection = Baglan
                        ' @Ara turns * into the SQL wildcard for the LIKE searches, so "AB*12"
                        ' matches '%AB%12%'. @Kod keeps the exact text for the barcode and detail
                        ' lookups.
                        cmd.Parameters.AddWithValue("@Ara", Replace(Kod.ToString.Trim, "*", "%"))
                        cmd.Parameters.AddWithValue("@Kod", Kod.ToString.Trim)

                        'Önce Tekil Stok Var mı Bakıyoruz

                        If Islemler.Uygulama = Tfon.Enums.Uygulama.eTransfer Then
                            ' For eTransfer the count comes from TBLSTSABIT, matching on code plus
                            ' name after dbo.TRK. Otherwise it comes from the company STKKART
                            ' table.
                            cmd.CommandText = "SELECT COUNT(*) FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @Ara + '%'"
                        Else
                            cmd.CommandText = "select COUNT(*) from " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD + STKCINSI LIKE '%' + @Ara + '%'"
                        End If

                        Dim StkSayi As Integer = cmd.ExecuteScalar

                        ' Exactly one matching card means its real code is fetched and passed to
                        ' StokGetir. Example: a partial text matching only card V001 calls
                        ' StokGetir("V001"). Zero or several matches go on to the alternate code
                        ' lookups.
                        If StkSayi = 1 Then
                            If Islemler.Uygulama = Tfon.Enums.Uygulama.eTransfer Then
                                cmd.CommandText = "SELECT TOP 1  dbo.TRK(STOK_KODU) AS STKKOD FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @Ara + '%'"
                            Else
                                cmd.CommandText = "select top 1 STKKOD from " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD + STKCINSI LIKE '%' + @Ara + '%'"
                            End If

                            dr = cmd.ExecuteReader
                            If dr.Read Then
                                Dim SBarkod As String = dr("STKKOD").ToString.Trim
                                dr.Close()
                                ' The connection is closed before StokGetir runs, so that call
                                ' starts from a closed connection.
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                StokGetir(SBarkod)
                            Else
                                dr.Close()

                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            End If
                        Else
                            'StokSayi=1 Degilse

                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            ' For eTransfer no alternate code lookup is made.
                            If Islemler.Uygulama = Tfon.Enums.Uygulama.eTransfer Then

                            Else

                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Baglan.Open()
                                cmd.Connection = Baglan
                                'Önce Barkodlardan Bakalım. Ürün Barkod Olarak Girilmiş Olabilir
                                cmd.CommandText = "SELECT top 1 STKBARSTKKOD FROM " & Islemler.SirketName & "..STKBARKOD WITH(NOLOCK) WHERE STKBARKOD=@Kod"
                                dr = cmd.ExecuteReader

                                If dr.Read Then
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARBARKOD", Kod.ToString)
                                    dr.Close()
                                Else
                                    dr.Close()
                                    ' A special-code match in STKDETAY stores the imported text in
                                    ' SIPHAROZDESKOD.
                                    cmd.CommandText = "select TOP 1 STKDETSKOD from " & Islemler.SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Tfon.Enums.Eta.StokYakinTipi.OZELKOD & "' and STKDETBKOD=@Kod"
                                    dr = cmd.ExecuteReader
                                    If dr.Read Then
                                        dr.Close()
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAROZDESKOD", Kod.ToString)
                                    Else
                                        dr.Close()

                                        ' A similar-code match stores the imported text in
                                        ' SIPHARBENZERKOD.
                                        cmd.CommandText = "select TOP 1 STKDETSKOD from " & Islemler.SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & Tfon.Enums.Eta.StokYakinTipi.BENZERKOD & "' and STKDETBKOD=@Kod"
                                        dr = cmd.ExecuteReader
                                        If dr.Read Then
                                            dr.Close()
                                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARBENZERKOD", Kod.ToString)
                                        Else
                                            Dim FrmStk As New TfonStokForms.FrmListStk(True)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ElseIf KodTipi = Enums.Eta.KodTipi.HIZMET Then

                        ' The service branch counts HIZMET entries whose code plus name contain
                        ' the search text. A single match passes its HIZKOD to StokGetir, and any
                        ' other count only closes the connection.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim cmd As New SqlCommand
                        cmd.Connection = Baglan
                        cmd.Parameters.AddWithValue("@Ara", Replace(Kod.ToString.Trim, "*", "%"))
                        cmd.CommandText = "select COUNT(*) from " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD + HIZADI LIKE '%' + @Ara + '%'"
                        Dim HizSayi As Integer = cmd.ExecuteScalar

                        If HizSayi = 1 Then
                            cmd.CommandText = "select top 1 HIZKOD from " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD + HIZADI LIKE '%' + @Ara + '%'"
                            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                            If dr.Read Then
                                Dim SBarkod As String = dr("HIZKOD").ToString.Trim
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                StokGetir(SBarkod)
                            Else
                                dr.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            End If
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        End If

                    End If
                End If

            Next
            ' The flag is reset only when the loop finishes without an exception. After an error
            ' it is left True.
            YanBekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnCopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCopy.ItemClick
        Try
            ' The focused row is duplicated by the shared grid helper Tfon.Views.Grid.CopyRow.
            Tfon.Views.Grid.CopyRow(FrmSipFisGridView1)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub txtOzkod2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOzkod2.ButtonClick
        Try
            ' Opens the list of special codes for slot 2 of the SatSip module. On OK the first
            ' selected entry's OzKod fills the box.
            Dim Frm As New FrmListOzkod(2, Tfon.Enums.Moduller.SatSip)
            If Frm.ShowDialog = DialogResult.OK Then
                txtOzkod2.Text = Frm.Result.Item(0).OzKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtOzkod1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOzkod1.ButtonClick
        Try
            ' Same picker for slot 1, filling txtOzkod1 from the first selected entry.
            Dim Frm As New FrmListOzkod(1, Tfon.Enums.Moduller.SatSip)
            If Frm.ShowDialog = DialogResult.OK Then
                txtOzkod1.Text = Frm.Result.Item(0).OzKod
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub SecDovTur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SecDovTur.ButtonClick
        Try
            ' The chosen currency type is written to the focused grid row's SIPHARDOVTUR, not to a
            ' header field.
            Dim Frm As New FrmListDovizTur()
            If Frm.ShowDialog = DialogResult.OK Then
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVTUR", Frm.Result.Item(0).DovTurKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the currency code box sets the rate: USD takes UsdSatis, EURO takes EuroSatis, and
    ''' any other non-blank code takes 0. A blank code leaves the rate unchanged.
    ''' </summary>
    Private Sub txtDovKod_Leave(sender As Object, e As EventArgs) Handles txtDovKod.Leave
        Try
            Dim DovTurKod = txtDovKod.Text.Trim
            If DovTurKod <> "" Then
                Dim DovKurlari As New DovizKurlari
                Select Case DovTurKod
                    Case "USD"
                        txtDovKur.EditValue = DovKurlari.Detay.UsdSatis
                    Case "EURO"
                        txtDovKur.EditValue = DovKurlari.Detay.EuroSatis
                    Case Else
                        txtDovKur.EditValue = 0D
                End Select
            End If
        Catch ex As Exception
            ' If loading the rates fails, the rate is set to 0 before the error is shown.
            txtDovKur.EditValue = 0D
            Msg.Hata(ex)
        End Try
    End Sub
End Class
