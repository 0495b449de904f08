' Shows survey records in a grid, filtered by search text and a three-state status combo. Every
' filter edit, the refresh button and F5 re-run ListeyiYukle, which fetches rows from
' AnketBulutHelper.ListSurveys and binds them to the grid. Other buttons create a link through a
' dialog, copy the focused row's link, export the grid or close the form. Each handler reports
' exceptions through Msg.Hata instead of letting them escape.
Imports DevExpress.XtraBars
Imports ObredexCommon

Public Class FrmAnketListesi

    Private ReadOnly Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)

    Private Sub FrmAnketListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Index 0 maps to a Nothing status in ListeyiYukle, so the first load passes no status
            ' filter.
            If cmbDurum.SelectedIndex < 0 Then cmbDurum.SelectedIndex = 0
            Dim vw As New Obredex.Views.Grid(GridViewList, BarManager1)
            vw.ListeAyar(50, True)
            ListeyiYukle()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub ListeyiYukle()
        Try
            ' Index 1 sends False, index 2 sends True; index 0 or any other index leaves Nothing.
            Dim cevapDurumu As Boolean? = Nothing
            If cmbDurum.SelectedIndex = 1 Then cevapDurumu = False
            If cmbDurum.SelectedIndex = 2 Then cevapDurumu = True
            ' The search text is trimmed, so "  abc " is sent as "abc".
            GridControlList.DataSource = AnketBulutHelper.ListSurveys(txtAra.Text.Trim(), cevapDurumu)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnYenile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYenile.ItemClick
        ListeyiYukle()
    End Sub

    Private Sub btnSiparistenLink_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSiparistenLink.ItemClick
        Try

            Using frm As New FrmAnketLinkOlustur
                ' Only an OK result reloads the list. An empty CreatedUrl skips the clipboard but
                ' still reloads.
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    If frm.CreatedUrl <> "" Then
                        Clipboard.SetText(frm.CreatedUrl)
                    End If
                    ListeyiYukle()
                End If
            End Using

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnLinkKopyala_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnLinkKopyala.ItemClick
        Try
            ' A negative handle means no data row is focused, for example when the grid is empty.
            If GridViewList.FocusedRowHandle < 0 Then Exit Sub
            ' Convert.ToString turns a Nothing or DBNull cell into "", so the check below exits
            ' quietly.
            Dim url As String = Convert.ToString(GridViewList.GetFocusedRowCellValue("SIPMEMANKETURL"))
            If url.Trim = "" Then Exit Sub
            Clipboard.SetText(url)
            Msg.Mesaj("Anket linki panoya kopyalandı.", False)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDisaVer.ItemClick
        Try
            Using fr As New ObredexForms.FrmExport(GridViewList, "Müşteri Memnuniyet Anketleri")
                fr.ShowDialog()
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Me.Close()
    End Sub

    Private Sub txtAra_EditValueChanged(sender As Object, e As EventArgs) Handles txtAra.EditValueChanged
        ' Fires on each edit, so every keystroke runs a new query.
        ListeyiYukle()
    End Sub

    Private Sub cmbDurum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDurum.SelectedIndexChanged
        ListeyiYukle()
    End Sub

    Private Sub FrmAnketListesi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 does the same as the refresh button, and Escape the same as the close button.
        If e.KeyCode = Keys.F5 Then ListeyiYukle()
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
