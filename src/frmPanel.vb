Imports System.Data.SqlClient
Imports ObredexCommon

''' <summary>The main window: one entry for each top-level job.</summary>
Public Class frmPanel
    ''' <summary>
    ''' Windows opened with Show run modeless and are not disposed here; the order customer lists
    ''' below are modal and disposed by Using.
    ''' </summary>
    Private Sub btnSeriNo_Click(sender As Object, e As EventArgs) Handles btnSeriNo.Click
        Dim frm As New FrmSeriNo("")
        frm.Show()
    End Sub

    Private Sub btnAnketler_Click(sender As Object, e As EventArgs) Handles btnAnketler.Click
        Dim frm As New FrmAnketListesi
        frm.Show()
    End Sub

    Private Sub btnSipCarSatis_Click(sender As Object, e As EventArgs) Handles btnSipCarSatis.Click
        ' Sales pass GELEN and purchases pass GIDEN; both use ALACAK.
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

    Private Sub btnSatisSiparisi_Click(sender As Object, e As EventArgs) Handles btnSatisSiparisi.Click
        YeniSiparis(ObredexCommon.Obredex.Enums.Eta.Gcflag.GELEN)
    End Sub

    Private Sub btnAlisSiparisi_Click(sender As Object, e As EventArgs) Handles btnAlisSiparisi.Click
        YeniSiparis(ObredexCommon.Obredex.Enums.Eta.Gcflag.GIDEN)
    End Sub

    ''' <summary>A new order slip of the direction's first opening slip type (SIPGENFISTIP).</summary>
    Private Sub YeniSiparis(gcFlag As ObredexCommon.Obredex.Enums.Eta.Gcflag)
        ' Picks the lowest opening slip type (SIPGENFTACKAPA 1) whose SIPGENFTTIP is the
        ' direction's value, on the connection opened at start-up.
        Using komut As New SqlCommand("SELECT TOP 1 SIPGENFTNO FROM " & Islemler.SirketName & "..SIPGENFISTIP WITH(NOLOCK) WHERE SIPGENFTTIP=@TIP AND SIPGENFTACKAPA=1 ORDER BY SIPGENFTNO", Islemler.Command.Connection)
            komut.Parameters.AddWithValue("@TIP", CInt(gcFlag))
            Dim frm As New FrmSiparis
            ' With no such slip type ExecuteScalar gives Nothing, which CInt turns into 0.
            frm.Yeni(CInt(komut.ExecuteScalar()))
            frm.Show()
        End Using
    End Sub

    Private Sub btnSiparisListesi_Click(sender As Object, e As EventArgs) Handles btnSatisAcmaListe.Click, btnSatisKapamaListe.Click, btnAlisAcmaListe.Click, btnAlisKapamaListe.Click
        ' One handler serves the four list buttons. The two sales buttons give Satis and the rest
        ' give Alis; opening buttons give 1 and closing buttons 2, so btnAlisKapamaListe opens
        ' Alis with 2.
        Dim gc = If(sender Is btnSatisAcmaListe OrElse sender Is btnSatisKapamaListe, FrmSiparisList.GC.Satis, FrmSiparisList.GC.Alis)
        Dim akFlag = If(sender Is btnSatisAcmaListe OrElse sender Is btnAlisAcmaListe, 1, 2)
        Dim frm As New FrmSiparisList(gc, akFlag, FrmSiparisList.TeslimTipi.Tumu, False)
        frm.Show()
    End Sub

    Private Sub btnSiparisKalemleri_Click(sender As Object, e As EventArgs) Handles btnSiparisKalemleri.Click
        ' Always sales lines still waiting.
        Dim frm As New FrmSiparisKalemList(FrmSiparisKalemList.GC.Satis, FrmSiparisKalemList.TeslimTipi.Bekliyor, False)
        frm.Show()
    End Sub

    Private Sub btnSikayetler_Click(sender As Object, e As EventArgs) Handles btnSikayetler.Click
        Dim frm As New FrmMusteriSikayetList
        frm.Show()
    End Sub

    ''' <summary>Bulk mail to the customers of the open sales orders: a row per order, with the customer's e-mail address.</summary>
    Private Sub btnTopluMail_Click(sender As Object, e As EventArgs) Handles btnTopluMail.Click
        Dim liste As New List(Of FrmTopluMail.TopluMailModel)
        ' Lists open sales orders with their customer. The inner join drops orders whose customer
        ' card is missing, and a customer with three open orders gets three rows.
        Using komut As New SqlCommand("SELECT F.SIPFISREFNO, F.SIPFISCARKOD, C.CARUNVAN, C.CAREPOSTA FROM " & Islemler.SirketName & "..SIPFIS F WITH(NOLOCK) INNER JOIN " & Islemler.SirketName & "..CARKART C WITH(NOLOCK) ON C.CARKOD=F.SIPFISCARKOD WHERE F.SIPFISGCFLAG=@GC AND F.SIPFISKAPALIFLAG=0 ORDER BY F.SIPFISREFNO", Islemler.Command.Connection)
            komut.Parameters.AddWithValue("@GC", CInt(ObredexCommon.Obredex.Enums.Eta.Gcflag.GELEN))
            ' The reader is closed by Using before the form opens, freeing the shared connection.
            Using dr = komut.ExecuteReader
                While dr.Read
                    ' A null e-mail turns into an empty string, since DBNull's ToString gives one.
                    liste.Add(New FrmTopluMail.TopluMailModel With {.TekRefNo = CInt(dr("SIPFISREFNO")), .MusteriKodu = dr("SIPFISCARKOD").ToString.Trim, .MusteriUnvani = dr("CARUNVAN").ToString.Trim, .Adres = dr("CAREPOSTA").ToString.Trim})
                End While
            End Using
        End Using
        Dim frm As New FrmTopluMail(liste)
        frm.Show()
    End Sub
End Class
