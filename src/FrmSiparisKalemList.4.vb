' Lists order line items in a grid and acts on the focused or selected rows. A double-click or
' Enter either returns the picked rows as Result entries in IResult and closes with OK when
' FormDialog is true, or opens the order form for the row's reference number. The other handlers
' export the grid and blank certain date cells. They also delete a single line item inside a
' transaction on the Baglan connection, removing the header and totals too when it is the order's
' last line, and open a status form for the focused line. Exceptions in each handler are caught
' and shown through Msg.Hata rather than passed to the caller.
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexForms

Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"

#End Region


#Region "GridView1_DoubleClick"

    ''' <summary>
    ''' Reads every column of the focused row up front so the single-row path and the non-dialog
    ''' path have values ready. The multi-select path overwrites them row by row.
    ''' </summary>
    Private Sub GridControl2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControl2.DoubleClick
        Try
            ' A negative focused handle means no data row is focused, for example an empty grid or
            ' a group row, so nothing is read or returned.
            If GridViewSipKalList.FocusedRowHandle < 0 Then Exit Sub
            ' The trimmed text is implicitly converted to Integer or Decimal using the current
            ' culture. A DBNull cell gives an empty string, which makes the conversion throw, and
            ' the outer Catch then reports it.
            Dim RefNo As Integer = GridViewSipKalList.GetFocusedRowCellValue("SIPFISREFNO").ToString.Trim
            ' The flag goes through ToResultGcFlag rather than ToString, so null and DBNull cells
            ' map to a value instead of failing.
            Dim HarGcFlag As GC = ToResultGcFlag(GridViewSipKalList.GetFocusedRowCellValue("SIPHARGCFLAG"))
            Dim TakipNo As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARTAKIPNO").ToString.Trim
            Dim StkKod As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
            Dim StkCinsi As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARSTKCINS").ToString.Trim
            Dim Birim As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARSTKBRM").ToString.Trim
            Dim PartiNo As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARPARTINO").ToString.Trim
            Dim SeriNo1 As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARSERINO1").ToString.Trim
            Dim Miktar As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARMIKTAR").ToString.Trim
            Dim HarDepo As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARDEPOKOD").ToString.Trim
            Dim Depo As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISANADEPO").ToString.Trim
            Dim Miktar2 As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARMIKTAR2").ToString.Trim
            Dim Miktar3 As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARMIKTAR3").ToString.Trim
            Dim Miktar4 As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARMIKTAR4").ToString.Trim
            Dim Miktar5 As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARMIKTAR5").ToString.Trim
            Dim Fiyat As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARFIYAT").ToString.Trim
            Dim Tutar As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARTUTAR").ToString.Trim
            Dim DovizFiyati As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARDOVFIYAT").ToString.Trim
            Dim KDV As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARKDVYUZ").ToString.Trim
            Dim DovizTutari As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARDOVTUTAR").ToString.Trim
            Dim DovizKodu As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim
            Dim DovizKuru As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARDOVKUR").ToString.Trim
            Dim KalMiktar As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARKALMIKTAR").ToString.Trim
            Dim TesMiktar As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPHARTESMIKTAR").ToString.Trim
            Dim CarKod As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISCARKOD").ToString.Trim
            Dim CarUnvan As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISCARUNVAN").ToString.Trim
            Dim FisOzkod1 As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISOZKOD1").ToString.Trim
            Dim FisOzkod2 As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISOZKOD2").ToString.Trim
            Dim FisOzkod3 As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISOZKOD3").ToString.Trim
            Dim FisDovtar As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISDOVTAR").ToString.Trim
            Dim FisDovKur As Decimal = GridViewSipKalList.GetFocusedRowCellValue("SIPFISDOVKUR").ToString.Trim
            Dim FisDovKod As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISDOVKOD").ToString.Trim
            Dim FisDovtur As String = GridViewSipKalList.GetFocusedRowCellValue("SIPFISDOVTUR").ToString.Trim
            ' In dialog mode the form acts as a picker that fills IResult for its caller.
            ' Otherwise it only opens the order for viewing.
            If FormDialog Then
                ' When any rows are selected, only the selected rows are returned. The focused row
                ' is ignored unless it is also selected.
                If GridViewSipKalList.SelectedRowsCount <> 0 Then

                    ' Handles from 0 to DataRowCount - 1 cover the data rows in grid order, so
                    ' Results are appended in displayed order. For example, with four rows of
                    ' which 0 and 2 are selected, two Results are added: row 0's, then row 2's.
                    For i = 0 To GridViewSipKalList.DataRowCount - 1
                        If GridViewSipKalList.IsRowSelected(i) Then
                            RefNo = GridViewSipKalList.GetRowCellValue(i, "SIPFISREFNO").ToString.Trim
                            HarGcFlag = ToResultGcFlag(GridViewSipKalList.GetRowCellValue(i, "SIPHARGCFLAG"))
                            TakipNo = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim
                            StkKod = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim
                            StkCinsi = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKCINS").ToString.Trim
                            Miktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim
                            Miktar2 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim
                            Miktar3 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim
                            Miktar4 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR4").ToString.Trim
                            Miktar5 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR5").ToString.Trim
                            KalMiktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARKALMIKTAR").ToString.Trim
                            TesMiktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARTESMIKTAR").ToString.Trim
                            CarKod = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARKOD").ToString.Trim
                            CarUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                            Fiyat = GridViewSipKalList.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim
                            Tutar = GridViewSipKalList.GetRowCellValue(i, "SIPHARTUTAR").ToString.Trim
                            DovizFiyati = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim
                            KDV = GridViewSipKalList.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim
                            DovizTutari = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim
                            DovizKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim
                            DovizKuru = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim
                            FisOzkod1 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD1").ToString.Trim
                            FisOzkod2 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD2").ToString.Trim
                            FisOzkod3 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD3").ToString.Trim
                            HarDepo = GridViewSipKalList.GetRowCellValue(i, "SIPHARDEPOKOD").ToString.Trim
                            Depo = GridViewSipKalList.GetRowCellValue(i, "SIPFISANADEPO").ToString.Trim
                            FisDovtar = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVTAR").ToString.Trim
                            FisDovKur = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVKUR").ToString.Trim
                            FisDovKod = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVKOD").ToString.Trim
                            FisDovtur = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVTUR").ToString.Trim

                            ' Birim, PartiNo and SeriNo1 are read straight from row i here. The
                            ' variables with those names still hold the focused row's values and
                            ' would be wrong for other selected rows.
                            IResult.Add(New Result With {.RefNo = RefNo, .GcFlag = HarGcFlag, .KalMiktar = KalMiktar, .Miktar = Miktar, .StkCinsi = StkCinsi, .StkKod = StkKod, .Birim = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKBRM").ToString.Trim, .PartiNo = GridViewSipKalList.GetRowCellValue(i, "SIPHARPARTINO").ToString.Trim, .SeriNo1 = GridViewSipKalList.GetRowCellValue(i, "SIPHARSERINO1").ToString.Trim, .TakipNo = TakipNo, .TesMiktar = TesMiktar, .FisDovkod = FisDovKod, .FisDovkur = FisDovKur, .FisDovtar = FisDovtar, .FisDovtur = FisDovtur, .CarKod = CarKod, .CarUnvan = CarUnvan, .Miktar2 = Miktar2, .Miktar3 = Miktar3, .Miktar4 = Miktar4, .Miktar5 = Miktar5, .Fiyat = Fiyat, .DovizFiyati = DovizFiyati, .DovizKodu = DovizKodu, .DovizKuru = DovizKuru, .Tutar = Tutar, .DovizTutari = DovizTutari, .KDV = KDV, .FisOzkod1 = FisOzkod1, .FisOzkod2 = FisOzkod2, .FisOzkod3 = FisOzkod3, .Depo = Depo, .HarDepo = HarDepo})

                        End If
                    Next
                Else
                    GridViewSipKalList.IsRowSelected(GridViewSipKalList.FocusedRowHandle)
                    ' The range starts and ends at the focused handle, so the body runs exactly
                    ' once for that row.
                    For i = GridViewSipKalList.FocusedRowHandle To GridViewSipKalList.FocusedRowHandle
                        RefNo = GridViewSipKalList.GetRowCellValue(i, "SIPFISREFNO").ToString.Trim
                        HarGcFlag = ToResultGcFlag(GridViewSipKalList.GetRowCellValue(i, "SIPHARGCFLAG"))
                        TakipNo = GridViewSipKalList.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim
                        StkKod = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim
                        StkCinsi = GridViewSipKalList.GetRowCellValue(i, "SIPHARSTKCINS").ToString.Trim
                        Miktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim
                        Miktar2 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR2").ToString.Trim
                        Miktar3 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR3").ToString.Trim
                        Miktar4 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR4").ToString.Trim
                        Miktar5 = GridViewSipKalList.GetRowCellValue(i, "SIPHARMIKTAR5").ToString.Trim
                        KalMiktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARKALMIKTAR").ToString.Trim
                        TesMiktar = GridViewSipKalList.GetRowCellValue(i, "SIPHARTESMIKTAR").ToString.Trim
                        CarKod = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARKOD").ToString.Trim
                        CarUnvan = GridViewSipKalList.GetRowCellValue(i, "SIPFISCARUNVAN").ToString.Trim
                        Fiyat = GridViewSipKalList.GetRowCellValue(i, "SIPHARFIYAT").ToString.Trim
                        Tutar = GridViewSipKalList.GetRowCellValue(i, "SIPHARTUTAR").ToString.Trim
                        DovizFiyati = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim
                        KDV = GridViewSipKalList.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim
                        DovizKodu = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim
                        DovizKuru = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim
                        HarDepo = GridViewSipKalList.GetRowCellValue(i, "SIPHARDEPOKOD").ToString.Trim
                        Depo = GridViewSipKalList.GetRowCellValue(i, "SIPFISANADEPO").ToString.Trim
                        DovizTutari = GridViewSipKalList.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim
                        FisOzkod1 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD1").ToString.Trim
                        FisOzkod2 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD2").ToString.Trim
                        FisOzkod3 = GridViewSipKalList.GetRowCellValue(i, "SIPFISOZKOD3").ToString.Trim
                        FisDovtar = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVTAR").ToString.Trim
                        FisDovKur = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVKUR").ToString.Trim
                        FisDovKod = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVKOD").ToString.Trim
                        FisDovtur = GridViewSipKalList.GetRowCellValue(i, "SIPFISDOVTUR").ToString.Trim
                        ' Birim, PartiNo and SeriNo1 come from the values read at the top. That
                        ' matches, because i is the focused row in this branch.
                        IResult.Add(New Result With {.RefNo = RefNo, .GcFlag = HarGcFlag, .KalMiktar = KalMiktar, .Miktar = Miktar, .StkCinsi = StkCinsi, .StkKod = StkKod, .Birim = Birim, .PartiNo = PartiNo, .SeriNo1 = SeriNo1, .TakipNo = TakipNo, .TesMiktar = TesMiktar, .FisDovkod = FisDovKod, .FisDovkur = FisDovKur, .FisDovtar = FisDovtar, .FisDovtur = FisDovtur, .CarKod = CarKod, .CarUnvan = CarUnvan, .Miktar2 = Miktar2, .Miktar3 = Miktar3, .Miktar4 = Miktar4, .Miktar5 = Miktar5, .Fiyat = Fiyat, .DovizFiyati = DovizFiyati, .DovizKodu = DovizKodu, .DovizKuru = DovizKuru, .Tutar = Tutar, .DovizTutari = DovizTutari, .KDV = KDV, .FisOzkod1 = FisOzkod1, .FisOzkod2 = FisOzkod2, .FisOzkod3 = FisOzkod3, .Depo = Depo, .HarDepo = HarDepo})

                    Next
                End If
                ' Setting DialogResult on a form shown with ShowDialog closes it and reports OK.
                ' The caller then reads the Results appended to IResult, which this handler adds
                ' to without clearing.
                Me.DialogResult = DialogResult.OK
            Else
                ' Outside dialog mode, the order form is loaded through Eski with the focused
                ' row's SIPFISREFNO and shown modally.
                Dim Buy As New FrmSiparis
                Buy.Eski(RefNo)
                Buy.ShowDialog()
            End If
        Catch ex As System.Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Passes the grid view and the form's caption to FrmExport, which is shown modally.
    ''' </summary>
    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Dim Export As New FrmExport(GridViewSipKalList, Text)
            Export.ShowDialog()
        Catch ex As System.Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Enter reuses the double-click handler, so dialog and non-dialog behaviour match. Escape
    ''' closes the form. The two keys are checked independently.
    ''' </summary>
    Private Sub GridControl2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControl2.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                GridControl2_DoubleClick(sender, e)
            End If
            If e.KeyCode = Keys.Escape Then Me.Close()
        Catch ex As System.Exception
            Msg.Hata(ex)
        End Try
    End Sub


    ''' <summary>
    ''' For the three date columns, the cell text is blanked when the value is Nothing or DBNull, or
    ''' when its year is 1900. Any other date keeps its normal display. CDate throws on a non-date
    ''' value, and that exception is reported by the Catch.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridViewSipKalList.CustomColumnDisplayText
        Try
            If e.Column.FieldName = "SIPHARTERMINTAR" Or e.Column.FieldName = "SIPHARVADETAR" Or e.Column.FieldName = "SIPHARTESSONTAR" Then e.DisplayText = If(Not (IsDBNull(e.Value) Or e.Value Is Nothing), If(CDate(e.Value).Year = 1900, "", e.Value), "")

        Catch ex As System.Exception
            Msg.Hata(ex)
        End Try
    End Sub
#Region "DeleteRecord"

    ''' <summary>
    ''' Deletes the focused line item, identified by SIPHARREFNO plus SIPHARTAKIPNO. The order
    ''' header and totals are also deleted when no other line shares the reference number. It
    ''' refuses when a line with that tracking number has SIPHARAKFLAG 2, which is the case the
    ''' message calls a delivered item.
    ''' </summary>
    Private Sub BarButtonItem6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        Try
            If GridViewSipKalList.FocusedRowHandle < 0 Then Exit Sub
            Dim RefNo As Integer = GridViewSipKalList.GetFocusedRowCellValue("SIPHARREFNO").ToString.Trim
            Dim TakipNo As String = GridViewSipKalList.GetFocusedRowCellValue("SIPHARTAKIPNO").ToString.Trim
            Dim RefSiraNo As Integer = GridViewSipKalList.GetFocusedRowCellValue("SIPHARSIRANO").ToString.Trim
            ' Closing first and then opening guarantees Open is called on a closed connection.
            ' Calling Open on an already open connection throws. The connection is left open after
            ' this handler finishes.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim SqlCmd As SqlClient.SqlCommand
            SqlCmd = New SqlClient.SqlCommand
            SqlCmd.Connection = Baglan
            ' The @TakipNo parameter is added once. Every later command text is run through the
            ' same SqlCmd and reuses it.
            SqlCmd.Parameters.AddWithValue("@TakipNo", TakipNo)

            SqlCmd.CommandText = "SELECT TOP 1 * FROM " & Islemler.SirketName & "..SIPHAR WITH(NOLOCK) WHERE SIPHARTAKIPNO=@TakipNo and SIPHARAKFLAG=2"
            Dim R = SqlCmd.ExecuteReader
            ' The reader is closed on both branches before the next command runs. A connection
            ' cannot run another command while a reader on it is still open.
            If R.Read Then
                Msg.Mesaj("Teslim Edilmiş Sipariş Kalemi Silenemez ...", True)
                R.Close()
                Exit Sub
            Else
                R.Close()
            End If
            ' The user must confirm with OK. Any other answer leaves the data untouched, and
            ' nothing has been written at this point.
            If Msg.Sor(Msg.AskDelete, True) = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If

            ' Counts the other lines of the same order, meaning lines with the same reference
            ' number but a different tracking number. This count runs before the transaction
            ' starts, so it decides whether the header goes too.
            SqlCmd.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPHARREFNO='" & RefNo & "' AND SIPHARTAKIPNO<>@TakipNo"
            Dim Adet As Integer = SqlCmd.ExecuteScalar

            Dim Trans As SqlClient.SqlTransaction = Baglan.BeginTransaction
            ' The command must be enlisted in the transaction. A command on a connection with a
            ' pending transaction that lacks its Transaction property set fails when executed.
            SqlCmd.Transaction = Trans

            Try
                ' When the count is 0, this is the order's last line, so its SIPFIS header and
                ' SIPFISTOPLAM totals are removed in the same transaction. For an order with three
                ' lines, the count is 2 and only the SIPHAR row below is deleted.
                If Adet = 0 Then
                    SqlCmd.CommandText = "delete from " & Islemler.SirketName & "..SIPFIS WHERE SIPFISREFNO='" & RefNo & "'"
                    SqlCmd.ExecuteNonQuery()

                    SqlCmd.CommandText = "DELETE FROM " & Islemler.SirketName & "..SIPFISTOPLAM WHERE SPTREFNO='" & RefNo & "'"
                    SqlCmd.ExecuteNonQuery()

                End If
                ' The line itself is deleted last. Both the reference number and the tracking
                ' number must match, so other lines of the order stay.
                SqlCmd.CommandText = "DELETE FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPHARREFNO='" & RefNo & "' AND SIPHARTAKIPNO=@TakipNo"
                SqlCmd.ExecuteNonQuery()


                ' The list is refreshed through Liste only after a successful commit, so the grid
                ' never shows a half-applied delete.
                Trans.Commit()
                Liste()
                Msg.Mesaj(Msg.Deleted, True)

            Catch ex As System.Exception
                ' A failure during rollback is swallowed so that the original exception is the one
                ' reported.
                Try
                    Trans.Rollback()
                Catch exx As System.Exception

                End Try
                Msg.Hata(ex)
            End Try

        Catch ex As System.Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region
#Region "ToResultGcFlag"

    ''' <summary>
    ''' Returns GC.Alis only when the value, trimmed and compared as text, equals "1". Nothing,
    ''' DBNull and every other value give GC.Satis. For example, " 1 " gives Alis, while "0", "" and
    ''' "2" give Satis.
    ''' </summary>
    Private Function ToResultGcFlag(value As Object) As GC
        If value IsNot Nothing AndAlso Not value Is DBNull.Value AndAlso CStr(value.ToString.Trim) = 1.ToString Then
            Return GC.Alis
        Else
            Return GC.Satis
        End If
    End Function

#End Region

#Region "DurumBildir"

    ''' <summary>
    ''' Opens FrmSiparisKalemDurum modally for the focused line's SIPHARREFNO, loaded through Yeni.
    ''' A negative focused handle exits without opening anything.
    ''' </summary>
    Private Sub btnDurumBildir_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDurumBildir.ItemClick
        Try
            If GridViewSipKalList.FocusedRowHandle < 0 Then Exit Sub
            ' The string is implicitly converted to Integer, so an empty or non-numeric reference
            ' number throws and is reported below.
            Dim SipRefNo As Integer = GridViewSipKalList.GetFocusedRowCellValue("SIPHARREFNO").ToString
            Dim frm As New FrmSiparisKalemDurum
            frm.Yeni(SipRefNo)
            frm.ShowDialog()

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub


#End Region

End Class
