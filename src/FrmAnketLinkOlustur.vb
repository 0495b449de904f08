' Builds a survey link for one customer and hands it back to the caller. A customer code comes
' from a list dialog or is typed in, and CariBilgisiYukle checks it against
' AnketBulutHelper.GetCustomerInfo and fills in the title. Generating the link passes the code,
' language and unit to AnketBulutHelper.EnsureSurveyForCustomer, copies the result to the
' clipboard and sets DialogResult to OK. CreatedUrl then exposes the link.
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Editors

Public Class FrmAnketLinkOlustur
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)

    ''' <summary>
    ''' Reads the text box each time, so it returns whatever link is currently shown, or an empty
    ''' string if none was generated.
    ''' </summary>
    Public ReadOnly Property CreatedUrl As String
        Get
            Return Me.txtLink.Text.Trim
        End Get
    End Property

    Private Sub FrmAnketLinkOlustur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts both combos on their first item, which gives the "satis" and "tr" values when the
        ' link is generated.
        If Me.cmbBirim.SelectedIndex < 0 Then
            Me.cmbBirim.SelectedIndex = 0
        End If

        If Me.cmbDil.SelectedIndex < 0 Then
            Me.cmbDil.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnCariSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCariSec.Click
        Try
            ' CariSec returns "" when the dialog is cancelled, so the check below leaves the
            ' fields untouched.
            Dim sCariKod As String = Me.CariSec()
            If sCariKod.Trim = "" Then
                Exit Sub
            End If

            Me.txtCariKod.Text = sCariKod.Trim
            Me.CariBilgisiYukle()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtCariKod_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCariKod.Leave
        Try
            If Me.txtCariKod.Text.Trim <> "" Then
                Me.CariBilgisiYukle()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnOlustur_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOlustur.ItemClick
        Try
            If Me.txtCariKod.Text.Trim = "" Then
                Msg.Mesaj("Cari seçiniz.", False)
                Me.txtCariKod.Focus()
                Exit Sub
            End If

            ' Reloading here means an unknown typed code throws before any link is requested, and
            ' the code is replaced by the stored CARKOD.
            Me.CariBilgisiYukle()

            ' Only index 1 picks the alternative, and every other index falls back to the default.
            ' For example, cmbDil at index 1 gives "en", while index 0 gives "tr".
            Dim sDil As String = If(Me.cmbDil.SelectedIndex = 1, "en", "tr")
            Dim sBirim As String = If(Me.cmbBirim.SelectedIndex = 1, "servis", "satis")

            Me.txtLink.Text = AnketBulutHelper.EnsureSurveyForCustomer(Me.txtCariKod.Text.Trim, sDil, sBirim)
            Clipboard.SetText(Me.txtLink.Text)
            ' On a form shown with ShowDialog, this closes it, so the caller reads CreatedUrl
            ' afterwards.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKopyala_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKopyala.ItemClick
        Try
            If Me.txtLink.Text.Trim = "" Then
                Exit Sub
            End If

            Clipboard.SetText(Me.txtLink.Text.Trim)
            Msg.Mesaj("Anket linki panoya kopyalandı.", False)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKapat_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Me.Close()
    End Sub

    Private Sub CariBilgisiYukle()
        ' Only the first returned row is used.
        Dim oTable As DataTable = AnketBulutHelper.GetCustomerInfo(Me.txtCariKod.Text.Trim)
        If oTable.Rows.Count = 0 Then
            Me.txtCariUnvan.Text = ""
            ' The title is cleared before throwing, so no previous customer's title stays shown.
            Throw New Exception("Cari bulunamadı.")
        End If

        Me.txtCariKod.Text = oTable.Rows(0)("CARKOD").ToString.Trim
        Me.txtCariUnvan.Text = oTable.Rows(0)("CARUNVAN").ToString.Trim
    End Sub

    Private Function CariSec() As String
        ' Each application type uses its own customer list form, and the code is read from the
        ' first selected result.
        If Islemler.Uygulama = Enums.Uygulama.VELRODEX Then
            Using FoList As New ObredexCariForms.FrmListNCarKart(True)
                If FoList.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return FoList.Result.Item(0).CARI_KOD.ToString.Trim
                End If
            End Using
        Else
            Using FoList As New ObredexCariForms.FrmListCarKart(True)
                If FoList.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return FoList.Result.Item(0).CarKod.ToString.Trim
                End If
            End Using
        End If

        ' Reached when either dialog is not confirmed with OK.
        Return ""
    End Function
End Class
