' An order list form that loads its list table on a background thread and binds it to the header
' grid, then re-reads the focused order's lines into the second grid. Toolbar handlers take the
' selected rows' SIPFISREFNO values into the invoicing and waybill forms, and call Getir to reload
' when either dialog returns OK. Printing checks permissions, reads the grand total straight from
' the database and can mark the order as printed. Both grids colour the shipped-quantity cells
' against the remaining quantity. Exports copy either grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexFaturaForms
Imports ObredexIrsaliyeForms
Imports ObredexForms

Partial Public Class FrmSiparisList
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' GcFlag holds one of these; btnYazdir checks the sales-order print permission only for Satis,
    ''' and the purchasing permission for every other value.
    ''' </summary>
    Public Enum GC
        BOS
        Alis
        Satis
        Tumu
    End Enum
    Public Enum TeslimTipi
        Bekliyor
        TeslimEdildi
        Tumu
    End Enum
    Public Class IResult
        Public Property RefNo As Integer
    End Class


    ''' <summary>
    ''' The table is built on a pool thread so the UI stays responsive, and binding happens after
    ''' the Await back on the calling context. Nothing loads unless the list permission was
    ''' confirmed. Binding is skipped if the form closed during the wait, since its controls would
    ''' already be disposed.
    ''' </summary>
    Private Async Function SiparisListesiniYenileAsync() As Task
        Dim dt As DataTable

        If ListeYetkisiOnaylandi = True Then
            dt = Await Task.Run(AddressOf SiparisListesiTablosunuGetir)

            If Not (IsDisposed OrElse Disposing) Then
                ' Raised while the grid takes its new data source; the Finally clears it even if
                ' binding throws. The focused order's lines are then read again.
                ListeVerisiUygulaniyor = True
                Try
                    GridControl1.DataSource = dt
                Finally
                    ListeVerisiUygulaniyor = False
                End Try
                ' Nothing is passed as the event arguments; the call is only made so the lines
                ' grid follows the focused row of the newly bound data.
                GridView1_FocusedRowObjectChanged(FrmSipListGridView1, Nothing)
            End If
        End If


    End Function

    ''' <summary>
    ''' Async Sub, so the Try must wrap the Await for refresh errors to reach Msg.Hata rather than
    ''' escape the handler. When no refresh manager is set, the plain synchronous Getir reload is
    ''' used instead.
    ''' </summary>
    Private Async Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick

        Try
            If YenilemeYoneticisi IsNot Nothing Then
                Await YenilemeYoneticisi.YenileAsync(True)
            Else
                Getir()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem4.ItemClick

        Try
            ' Reuses the double-click handler, so the toolbar button and a grid double-click act
            ' the same way.
            GridControl1_DoubleClick(sender, e)

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick

        Try

            Me.Close()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try


    End Sub


    ''' <summary>
    ''' Colours the TOPLAMSEVK cell against SIPHARKALMIKTAR in the same row: equal shows green, less
    ''' shows orange, and more keeps the default look. For example, 3 against 3 is green and 4
    ''' against 3 stays uncoloured.
    ''' </summary>
    Private Sub GridView2_RowCellStyle(sender As System.Object, e As RowCellStyleEventArgs) Handles FrmSipKalListGridView2.RowCellStyle
        Try
            If e.Column.FieldName = "TOPLAMSEVK" Then
                ' Nothing is coloured while the grid has no focused row, because the focused
                ' handle is then negative.
                If FrmSipKalListGridView2.FocusedRowHandle < 0 Then Exit Sub
                If e.CellValue IsNot Nothing Then
                    ' Both sides are compared at full precision for the equality test, so 2.6
                    ' shipped against 3 ordered shows orange.
                    Dim deger1 As Decimal = CDec(e.CellValue)
                    Dim deger2 As Decimal = CDec(FrmSipKalListGridView2.GetRowCellValue(e.RowHandle, "SIPHARKALMIKTAR"))
                    ' A zero remaining quantity leaves the cell uncoloured; otherwise 0 against 0
                    ' would show green.
                    If deger2 = 0 Then Exit Sub
                    If deger1 = deger2 Then
                        e.Appearance.BackColor = Color.Green
                        e.Appearance.ForeColor = Color.White
                    End If
                    If deger1 < deger2 Then
                        e.Appearance.BackColor = Color.Orange
                        e.Appearance.ForeColor = Color.White
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub



    ''' <summary>
    ''' Same rule for the header grid, comparing TOPSEVKMIKTAR with TOPKALMIKTAR. A conversion error
    ''' is caught by the inner Try, so the outer one only sees failures from Msg.Hata itself.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(sender As System.Object, e As RowCellStyleEventArgs) Handles FrmSipListGridView1.RowCellStyle
        Try
            Try
                If e.Column.FieldName = "TOPSEVKMIKTAR" Then
                    If FrmSipListGridView1.FocusedRowHandle < 0 Then Exit Sub
                    If e.CellValue IsNot Nothing Then
                        Dim deger1 As Decimal = CDec(e.CellValue)
                        Dim deger2 As Decimal = CDec(FrmSipListGridView1.GetRowCellValue(e.RowHandle, "TOPKALMIKTAR"))
                        If deger2 = 0 Then Exit Sub
                        If deger1 = deger2 Then
                            e.Appearance.BackColor = Color.Green
                            e.Appearance.ForeColor = Color.White
                        End If
                        If deger1 < deger2 Then
                            e.Appearance.BackColor = Color.Orange
                            e.Appearance.ForeColor = Color.White
                        End If

                    End If
                End If

            Catch ex As Exception
                Msg.Hata(ex)
            End Try

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when the invoice module is off. Otherwise it collects the reference numbers of
    ''' the selected data rows, in row order, and passes them with the shared connection and company
    ''' name. An empty selection passes an empty list.
    ''' </summary>
    Private Sub btnFaturalastir_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFaturalastir.ItemClick
        Try
            If Config(0).MdlFatura = False Then Exit Sub

            Dim RefNo As New List(Of Integer)
            For i As Integer = 0 To FrmSipListGridView1.DataRowCount - 1
                If FrmSipListGridView1.IsRowSelected(i) = True Then
                    ' A null reference cell makes the conversion throw, and the Catch below
                    ' reports it.
                    RefNo.Add(CInt((FrmSipListGridView1.GetRowCellValue(i, "SIPFISREFNO")).ToString))

                End If
            Next

            Dim frm As New FrmFaturalastirma(RefNo, Baglan, FrmFaturalastirma.FatModul.Siparisler, SirketName, 3)
            'faturalastirma
            If frm.ShowDialog = DialogResult.OK Then
                Getir()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as invoicing, gated by the waybill module and opening the waybill form.
    ''' </summary>
    Private Sub btnIrsaliyelestir_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnIrsaliyelestir.ItemClick
        Try
            If Config(0).MdlIrsaliye = False Then Exit Sub
            Dim RefNo As New List(Of Integer)
            For i As Integer = 0 To FrmSipListGridView1.DataRowCount - 1
                If FrmSipListGridView1.IsRowSelected(i) = True Then
                    RefNo.Add(CInt((FrmSipListGridView1.GetRowCellValue(i, "SIPFISREFNO")).ToString))

                End If
            Next

            Dim frm As New FrmIrsaliyestir(RefNo, Baglan, FrmIrsaliyestir.IrsModul.Siparisler, SirketName, 3)
            If frm.ShowDialog = DialogResult.OK Then
                Getir()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnYazdir_ItemClick(sender As System.Object, e As ItemClickEventArgs) Handles btnYazdir.ItemClick

        Try
            ' Printing works only on the focused row, so a negative handle means there is nothing
            ' to print.
            If FrmSipListGridView1.FocusedRowHandle < 0 Then Exit Sub
            If GcFlag = GC.Satis Then
                If Yetki.Siparis(ObredexCommon.Obredex.Yetki.Siparis.SatisSipYazdir, True) = False Then Exit Sub
            Else
                If Yetki.Satinalma(ObredexCommon.Obredex.Yetki.Satinalma.SipListesiYazdir, True) = False Then Exit Sub
            End If

            Dim isprintY As Boolean = CBool(FrmSipListGridView1.GetFocusedRowCellValue("SIPFISBASFLAG2").ToString)
            Dim RefNo As Integer = CInt(FrmSipListGridView1.GetFocusedRowCellValue("SIPFISREFNO").ToString)

            ' A row already flagged as printed needs an explicit OK before it can be printed
            ' again.
            If isprintY = True Then
                Select Case Msg.Sor("Yazdırmak İstediğiniz Sipariş Daha Önce Yazdırılmış." & vbCrLf & "Yinede Yazdırmak İstediğinizden Emin misiniz ...", True)
                    Case DialogResult.OK
                    Case Else
                        Exit Sub
                End Select
            End If

            ' Closing first means the Open below never fails on an already-open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim dr As SqlDataReader
            Dim cmd As New SqlCommand

            cmd.Connection = Baglan
            ' The grand total is read fresh from the database instead of the grid. NOLOCK lets the
            ' read go ahead without waiting on locks held by other writers.
            cmd.CommandText = "SELECT TOP 1 SIPFISGENTOPLAM FROM " & SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO=@RefNo"
            cmd.Parameters.AddWithValue("@RefNo", RefNo)

            dr = cmd.ExecuteReader

            If dr.Read = True Then
                ' The ref number goes in as text, and the grand total goes in converted to words
                ' by TrYaziyaCevir.
                Dim frm As New FrmListDizaynTip(ObredexCommon.Obredex.Enums.Design.Moduller.Siparisler, CStr(RefNo), "", New ObredexCommon.Obredex.Convert().TrYaziyaCevir(CDec(dr("SIPFISGENTOPLAM").ToString)))

                If frm.ShowDialog = DialogResult.OK Then
                    If isprintY = True Then
                        dr.Close()
                    Else
                        ' The reader must be closed before the same connection can run the UPDATE
                        ' below.
                        dr.Close()
                        Select Case Msg.Sor("Yazdırıldı Olarak İşaretlensin Mi ...", True)
                            Case DialogResult.OK
                                ' Reuses the command and its @RefNo parameter. Getir then reloads
                                ' the list so the new flag shows.
                                cmd.CommandText = "UPDATE " & SirketName & "..SIPFIS SET SIPFISBASFLAG=1 WHERE SIPFISREFNO=@RefNo"
                                cmd.ExecuteNonQuery()
                                Getir()
                        End Select
                    End If
                Else
                    dr.Close()
                End If
                dr.Close()
            Else
                dr.Close()
            End If

        Catch ex As Exception
            ' Closing the connection also closes a reader left open by an error.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnFisListDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFisListDisaVer.ItemClick

        Try
            ' Exports the header grid; the one below exports the lines grid.
            Dim frm As New FrmExport(FrmSipListGridView1, "Fiş Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Dim frm As New FrmExport(FrmSipKalListGridView2, "Kalem Listesi")
            frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Dates in year 1900 are shown as empty cells; only the display text changes, not the
    ''' underlying value.
    ''' </summary>
    Private Sub FrmSipKalListGridView2_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles FrmSipKalListGridView2.CustomColumnDisplayText
        If e.Column.FieldName = "SIPHARVADETAR" AndAlso e.Value IsNot Nothing AndAlso e.Value IsNot DBNull.Value Then
            Dim Value As Date
            ' A value that does not parse as a date keeps its normal display text.
            If Date.TryParse(e.Value.ToString(), Value) Then
                If Value.Year = 1900 Then
                    e.DisplayText = String.Empty
                End If
            End If
        End If
    End Sub

End Class
