''' <summary>The main window: one entry for each top-level job.</summary>
Public Class frmPanel
    Private Sub btnSeriNo_Click(sender As Object, e As EventArgs) Handles btnSeriNo.Click
        Dim frm As New FrmSeriNo("")
        frm.Show()
    End Sub
End Class
