''' <summary>The main window: one entry for each top-level job.</summary>
Public Class frmPanel
    Private Sub btnSeriNo_Click(sender As Object, e As EventArgs) Handles btnSeriNo.Click
        Dim frm As New FrmSeriNo("")
        frm.Show()
    End Sub

    Private Sub btnAnketler_Click(sender As Object, e As EventArgs) Handles btnAnketler.Click
        Dim frm As New FrmAnketListesi
        frm.Show()
    End Sub

    Private Sub btnSipCarSatis_Click(sender As Object, e As EventArgs) Handles btnSipCarSatis.Click
        Using frm As New FrmListSipCar(ObredexCommon.Obredex.Enums.Eta.Gcflag.GELEN, ObredexCommon.Obredex.Enums.Eta.AkFlag.ALACAK)
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnSipCarAlis_Click(sender As Object, e As EventArgs) Handles btnSipCarAlis.Click
        Using frm As New FrmListSipCar(ObredexCommon.Obredex.Enums.Eta.Gcflag.GIDEN, ObredexCommon.Obredex.Enums.Eta.AkFlag.ALACAK)
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnAylikOzet_Click(sender As Object, e As EventArgs) Handles btnAylikOzet.Click
        Dim frm As New FrmSiparisAcmaAylikOzet
        frm.Show()
    End Sub
End Class
