' Sends bulk e-mail to the rows selected in GridView1 and records sends as activities in the
' TEKAKT and TEKAKTILG tables. gonder is the entry point. It prepares a command on Baglan that
' holds the chosen template's query, then takes one of two paths. It can hand off to
' KullaniciAliciMailGonder, which sends one message to every selected address and closes the form.
' Otherwise it sends one message per selected row, can attach a PDF rendered from the template,
' logs the activity and pauses between rows. Each row's progress or error text goes into its MESAJ
' cell, and OtomatikKapat lets FormClosing skip its confirmation.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Data.SqlClient
Imports DevExpress.XtraBars.Ribbon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Design
Imports ObredexCommon.Obredex.Enums.Satinalma
Imports ObredexCommon.Obredex.Enums.Ortak
Imports ObredexCommon.Obredex.Satinalma
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FrmTopluMail
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Class TopluMailModel
        Public MusteriKodu As String, MusteriUnvani As String, Adres As String, TekRefNo As Integer, Path As String, KOD1 As String, KOD2 As String, KOD3 As String, KOD4 As String
    End Class


    ''' <summary>
    ''' Holds the CC addresses, separated by semicolons, and both send paths read it.
    ''' </summary>
    Friend WithEvents txtBilgi As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Sends the mail using the form's SMTP settings, the txtKonu subject and the HTML from
    ''' MailHtmlHazirla, and reports results in each selected row's MESAJ cell.
    ''' </summary>
    Public Sub gonder()
        Try
            Dim eposta_adi_soyadi_ = eposta_adi_soyadi
            Dim eposta_ = eposta
            Dim eposta_sifre_ = eposta_sifre
            ' The port is converted once, before any row is touched, so a non-numeric setting
            ' fails into the outer Catch and nothing is sent.
            Dim eposta_port_ = CInt(eposta_port)
            Dim eposta_host_ = eposta_host
            Dim eposta_ssl_ = eposta_ssl
            Dim eposta_konu = txtKonu.Text.Trim

            Dim SAApi As ISatinAlma = New ISatinAlma(ObredexCommon.Islemler.KulKod, ObredexCommon.Islemler.KulAdi)
            ' Closing first means Open always starts from a closed connection, whatever state an
            ' earlier call left it in.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Comm As New SqlCommand
            Comm.Connection = Baglan

            Dim MailSablonRow As DataRow = Nothing
            If Not txtDizaynName.EditValue Is Nothing Then
                MailSablonRow = MailSablonSeciliRow()
            End If

            ' With no template, or no DESQUERY column, CommandText stays empty, and SablonSorgu
            ' keeps that empty text.
            If MailSablonRow IsNot Nothing AndAlso MailSablonRow.Table.Columns.Contains("DESQUERY") Then Comm.CommandText = MailSablonRow.Item("DESQUERY").ToString
            Dim SablonSorgu As String = Comm.CommandText
            ' Both branches below rely on starting with no parameters. The activity log adds fixed
            ' names such as @AKTREFNO, and these must not already be present.
            Comm.Parameters.Clear()

            Dim SqlAdp = New SqlDataAdapter

            ' In this mode all selected rows share one message, and the per-row loop below is
            ' skipped.
            If KullaniciAliciListesi Then
                KullaniciAliciMailGonder(Comm)
                Exit Sub
            End If


            For Ana = 0 To GridView1.DataRowCount - 1
                Try
                    If GridView1.IsRowSelected(Ana) = True Then

                        Dim Alicilar = If(GridView1.GetRowCellValue(Ana, "CAREPOSTA").ToString.Trim = "", "", GridView1.GetRowCellValue(Ana, "CAREPOSTA").ToString.Trim).Split(";"c)
                        GridView1.SetRowCellValue(Ana, "MESAJ", "Gönderiliyor ...")
                        Dim CarRefNo = CInt(GridView1.GetRowCellValue(Ana, "CARREFNO").ToString.Trim)

                        ' Clearing per row drops the previous row's @PARAM1 and @AKT parameters,
                        ' so each row re-adds them under the same names without duplicates.
                        Comm.Parameters.Clear()
                        ' The template query reads @PARAM1, so the PDF data is fetched per
                        ' recipient from that row's CARREFNO.
                        Comm.Parameters.AddWithValue("@PARAM1", CarRefNo.ToString)

                        If Alicilar.Length > -1 Then
                            Using ePostaIcerik = New System.Net.Mail.MailMessage
                                Try
                                    For Each Alici In Alicilar
                                        If Not Alici.Trim = "" Then
                                            ePostaIcerik.To.Add(Alici.Trim)
                                        End If
                                    Next

                                    If ePostaIcerik.To.Count = 0 Then
                                        GridView1.SetRowCellValue(Ana, "MESAJ", "E-Posta adresi boş")
                                        ' Continue For leaves the Using block, so the unsent
                                        ' message is disposed before the next row.
                                        Continue For
                                    End If

                                    ePostaIcerik.From = New System.Net.Mail.MailAddress(eposta_, eposta_adi_soyadi_, System.Text.Encoding.Default)
                                    ePostaIcerik.Subject = eposta_konu
                                    ePostaIcerik.Body = ""
                                    ePostaIcerik.IsBodyHtml = True
                                    If Not txtBilgi.Text.Trim = "" Then
                                        Dim Bilgiler = txtBilgi.Text.Trim.Split(";"c)
                                        For Each Bilgi In Bilgiler
                                            If Not Bilgi = "" Then
                                                ePostaIcerik.CC.Add(Bilgi)
                                            End If
                                        Next
                                    End If
                                    Dim PdfPath As String
                                    ' One fixed file is reused for every row. Deleting it first
                                    ' makes sure this row's export starts from an empty path.
                                    PdfPath = Application.StartupPath & "\temp\" & "Teklif.pdf"
                                    If My.Computer.FileSystem.FileExists(PdfPath) Then
                                        Kill(PdfPath)
                                    End If

                                    ' A PDF is produced only when attachments are requested and a
                                    ' template row exists. It is the template's report layout
                                    ' filled with the query result for this CarRefNo.
                                    If PdfEkle AndAlso Not MailSablonRow Is Nothing Then
                                        Comm.CommandText = SablonSorgu
                                        SqlAdp.SelectCommand = Comm
                                        Dim Dt = New DataTable
                                        SqlAdp.Fill(Dt)

                                        Dim rp As New DevExpress.XtraReports.UI.XtraReport
                                        ' The layout file is located by joining the design folder
                                        ' with the template's DESNAME.
                                        rp.LoadLayout(ObredexCommon.Islemler.Path.DizaynPath & "\" & MailSablonRow.Item("DESNAME").ToString.Trim)
                                        rp.DataSource = Dt
                                        rp.ExportToPdf(PdfPath)

                                        Dim eposta_ek4P As New System.Net.Mail.Attachment(PdfPath)
                                        ePostaIcerik.Attachments.Add(eposta_ek4P)
                                    End If

                                    ' Body stays empty; the HTML travels as a text/html alternate
                                    ' view built with the system default encoding.
                                    Dim Html = MailHtmlHazirla()

                                    Using memStream As New System.IO.MemoryStream()
                                        Try
                                            Dim alternativeHTMLFromString As System.Net.Mail.AlternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(Html, System.Text.Encoding.Default, "text/html")
                                            ePostaIcerik.AlternateViews.Add(alternativeHTMLFromString)

                                            ' The SMTP client is created and disposed per row, so
                                            ' every message opens its own connection with the same
                                            ' host, port, SSL flag and credentials.
                                            Using smtp = New System.Net.Mail.SmtpClient
                                                smtp.Host = eposta_host_
                                                smtp.Port = eposta_port_
                                                smtp.EnableSsl = eposta_ssl_
                                                smtp.Credentials = New System.Net.NetworkCredential(eposta_, eposta_sifre_)
                                                smtp.Send(ePostaIcerik)

                                                ' Disposing right after sending releases the PDF
                                                ' attachment's file handle before the pause, so the
                                                ' next row can delete and rewrite Teklif.pdf.
                                                ePostaIcerik.Dispose()

                                                GridView1.SetRowCellValue(Ana, "MESAJ", "Gönderme Başarılı")

                                                ' The next sequence number is MAX+1 per reference
                                                ' and module. Existing numbers 1, 2 and 3 give 4,
                                                ' and no rows gives ISNULL(NULL,0)+1 = 1.
                                                Dim AktSIraNo As Integer = 0
                                                Comm.Parameters.AddWithValue("@AKTREFNO", CarRefNo.ToString)
                                                Comm.Parameters.AddWithValue("@AKTMODUL", CInt(AktiviteModul).ToString)
                                                Comm.CommandText = "select TOP 1 ISNULL(MAX(TEKAKTSIRANO),0)+1 AS KOD from TEKAKT 
WHERE TEKAKTREFNO=@AKTREFNO  and TEKAKTMODUL=@AKTMODUL"
                                                Dim reader = Comm.ExecuteReader
                                                If reader.Read Then
                                                    AktSIraNo = reader.Item("KOD")
                                                End If
                                                ' The reader must be closed before the same command
                                                ' runs the INSERTs below, because one connection
                                                ' can't run a command while a reader is still open
                                                ' on it.
                                                reader.Close()
                                                Comm.Parameters.AddWithValue("@AKTSIRANO", AktSIraNo.ToString)
                                                Comm.Parameters.AddWithValue("@AKTTAR", Now.ToString("yyyyMMdd HH:mm:ss"))
                                                Comm.Parameters.AddWithValue("@AKTNOT", KulAdi & " Tarafından E-Posta Gönderildi")
                                                Comm.Parameters.AddWithValue("@AKTKULKOD", If(KulKod, ""))
                                                ' The VB Booleans are concatenated into the SQL as
                                                ' the quoted text 'True' and 'False'. The user code
                                                ' fills both the adder and updater columns.
                                                Comm.CommandText = "INSERT INTO TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTSIRANO,TEKAKTMODUL,TEKAKTTAMAM,
TEKAKTTAR,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,
TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTDURUMU,TEKAKTNEDEN)
values(@AKTREFNO,'',@AKTSIRANO,
@AKTMODUL,'" & True & "',
@AKTTAR,
@AKTNOT,'" & False & "','',
'',@AKTKULKOD,@AKTKULKOD,GETDATE(),GETDATE(),
'E-Posta Gönderildi','')"
                                                Comm.ExecuteNonQuery()


                                                ' Adds the companion TEKAKTILG row, linked to the
                                                ' same reference, module and sequence number just
                                                ' used.
                                                Comm.CommandText = "INSERT INTO TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,
TEKAKTILGSIRANO,TEKAKTILGTAMAM,TEKAKTILGMODUL)
VALUES(@AKTKULKOD,@AKTREFNO,'',@AKTSIRANO,'" & True & "',@AKTMODUL)"
                                                Comm.ExecuteNonQuery()
                                                ' The 30-second pause follows only successful sends
                                                ' and blocks the calling thread. Ten successful rows
                                                ' therefore take at least 300 seconds.
                                                System.Threading.Thread.Sleep(30000)
                                            End Using

                                        Catch ex As Exception
                                            ePostaIcerik.Dispose()
                                            GridView1.SetRowCellValue(Ana, "MESAJ", ex.Message)
                                        End Try
                                    End Using
                                Catch ex As Exception
                                    ePostaIcerik.Dispose()
                                    GridView1.SetRowCellValue(Ana, "MESAJ", ex.Message)
                                End Try
                            End Using
                        End If
                    End If
                Catch ex As Exception
                    GridView1.SetRowCellValue(Ana, "MESAJ", ex.Message)
                End Try
            Next
        Catch ex As Exception
            ' Reached only by setup failures before the row loop, such as the connection or
            ' settings.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the addresses of every selected row into one message, sends it once, and then marks
    ''' all selected rows with the outcome. It logs one activity and closes the form. komut arrives
    ''' with its parameters already cleared by gonder.
    ''' </summary>
    Private Sub KullaniciAliciMailGonder(komut As SqlCommand)
        Try
            Dim RefNo As Integer = 0
            Using ePostaIcerik = New System.Net.Mail.MailMessage
                For Ana = 0 To GridView1.DataRowCount - 1
                    If GridView1.IsRowSelected(Ana) = True Then
                        GridView1.SetRowCellValue(Ana, "MESAJ", "Gönderiliyor ...")
                        ' Only the first selected row's CARREFNO is kept, so the single activity
                        ' record is attached to that reference.
                        If RefNo = 0 Then
                            RefNo = CInt(GridView1.GetRowCellValue(Ana, "CARREFNO").ToString.Trim)
                        End If
                        Dim Alicilar = If(GridView1.GetRowCellValue(Ana, "CAREPOSTA").ToString.Trim = "", "", GridView1.GetRowCellValue(Ana, "CAREPOSTA").ToString.Trim).Split(";"c)
                        For Each Alici In Alicilar
                            If Not Alici.Trim = "" Then
                                ePostaIcerik.To.Add(Alici.Trim)
                            End If
                        Next
                    End If
                Next
                ' The Using block is exited here, so nothing is sent and no row's MESAJ is updated
                ' beyond "Gönderiliyor ...".
                If ePostaIcerik.To.Count = 0 Then
                    Msg.BildirimAlert(Msg.BaslikHata, "Seçili kullanıcılarda e-posta adresi bulunamadı ...", Messages.BildirimTipi.Hata, "0", 0, 0, 0, 0, 0, "", "", "", "")
                    Exit Sub
                End If

                ePostaIcerik.From = New System.Net.Mail.MailAddress(eposta, eposta_adi_soyadi, System.Text.Encoding.Default)
                ePostaIcerik.Subject = txtKonu.Text.Trim
                ePostaIcerik.Body = ""
                ePostaIcerik.IsBodyHtml = True
                If Not txtBilgi.Text.Trim = "" Then
                    Dim Bilgiler = txtBilgi.Text.Trim.Split(";"c)
                    For Each Bilgi In Bilgiler
                        ' Unlike the per-row path, CC entries here are trimmed before being added.
                        If Not Bilgi.Trim = "" Then
                            ePostaIcerik.CC.Add(Bilgi.Trim)
                        End If
                    Next
                End If

                Dim Html = MailHtmlHazirla()
                Dim alternativeHTMLFromString As System.Net.Mail.AlternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(Html, System.Text.Encoding.Default, "text/html")
                ePostaIcerik.AlternateViews.Add(alternativeHTMLFromString)

                Using smtp = New System.Net.Mail.SmtpClient
                    smtp.Host = eposta_host
                    smtp.Port = CInt(eposta_port)
                    smtp.EnableSsl = eposta_ssl
                    smtp.Credentials = New System.Net.NetworkCredential(eposta, eposta_sifre)
                    smtp.Send(ePostaIcerik)
                End Using
            End Using

            ' Success is written only after Send returns, because one message covers all selected
            ' rows and they succeed or fail together.
            For Ana = 0 To GridView1.DataRowCount - 1
                If GridView1.IsRowSelected(Ana) = True Then
                    GridView1.SetRowCellValue(Ana, "MESAJ", "Gönderme Başarılı")
                End If
            Next
            ' A RefNo of 0 means either no row was selected or the first row's CARREFNO was 0. In
            ' both cases no activity is recorded.
            If RefNo <> 0 Then
                ' This call catches and reports its own errors, so a failed log still leads to the
                ' success message and the form closing.
                MailAktiviteKaydiOlustur(komut, RefNo)
            End If
            Msg.Mesaj("Başarıyla Gönderildi", False)
            ' Setting this flag first lets the FormClosing handler close the form without asking.
            OtomatikKapat = True
            Me.Close()
        Catch ex As Exception
            ' Every selected row receives the same error text, since they all shared the failed
            ' message.
            For Ana = 0 To GridView1.DataRowCount - 1
                If GridView1.IsRowSelected(Ana) = True Then
                    GridView1.SetRowCellValue(Ana, "MESAJ", ex.Message)
                End If
            Next
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub MailAktiviteKaydiOlustur(komut As SqlCommand, RefNo As Integer)
        Try
            Dim AktSIraNo As Integer = 0
            komut.Parameters.AddWithValue("@AKTREFNO", RefNo.ToString)
            komut.Parameters.AddWithValue("@AKTMODUL", CInt(AktiviteModul).ToString)
            ' MAX+1 per reference and module gives the next sequence number, and it starts at 1
            ' when the reference has no activities yet.
            komut.CommandText = "select TOP 1 ISNULL(MAX(TEKAKTSIRANO),0)+1 AS KOD from TEKAKT 
WHERE TEKAKTREFNO=@AKTREFNO  and TEKAKTMODUL=@AKTMODUL"
            Dim reader = komut.ExecuteReader
            If reader.Read Then
                AktSIraNo = reader.Item("KOD")
            End If
            ' The reader is closed before the command is reused for the INSERTs, because the
            ' connection can't run them while it is open.
            reader.Close()
            komut.Parameters.AddWithValue("@AKTSIRANO", AktSIraNo.ToString)
            komut.Parameters.AddWithValue("@AKTTAR", Now.ToString("yyyyMMdd HH:mm:ss"))
            komut.Parameters.AddWithValue("@AKTNOT", KulAdi & " Tarafından E-Posta Gönderildi")
            komut.Parameters.AddWithValue("@AKTKULKOD", If(KulKod, ""))
            komut.CommandText = "INSERT INTO TEKAKT(TEKAKTREFNO,TEKAKTKOD,TEKAKTSIRANO,TEKAKTMODUL,TEKAKTTAMAM,
TEKAKTTAR,TEKAKTNOT,TEKAKTHATIRLAT,TEKAKTHATTAR,TEKAKTHATNOT,TEKAKTEKLEYEN,
TEKAKTGUNCELLEYEN,TEKAKTEKLEMETAR,TEKAKTGUNCELLEMETAR,TEKAKTDURUMU,TEKAKTNEDEN)
values(@AKTREFNO,'',@AKTSIRANO,
@AKTMODUL,'" & True & "',
@AKTTAR,
@AKTNOT,'" & False & "','',
'',@AKTKULKOD,@AKTKULKOD,GETDATE(),GETDATE(),
'E-Posta Gönderildi','')"
            komut.ExecuteNonQuery()


            komut.CommandText = "INSERT INTO TEKAKTILG(TEKAKTILGSATKOD,TEKAKTILGREFNO,TEKAKTILGKOD,
TEKAKTILGSIRANO,TEKAKTILGTAMAM,TEKAKTILGMODUL)
VALUES(@AKTKULKOD,@AKTREFNO,'',@AKTSIRANO,'" & True & "',@AKTMODUL)"
            komut.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the user before closing unless OtomatikKapat is set. Only an OK answer lets the form
    ''' close, and any exception is swallowed, which leaves e.Cancel as it was.
    ''' </summary>
    Private Sub FrmTopluMail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If OtomatikKapat Then Exit Sub
            If Msg.Sor("Pencereyi Kapatmak İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTopluMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Turns off cross-thread checks for every control in the application, so controls can
            ' be updated from threads other than the one that created them without raising the
            ' debugging exception.
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' While PdfEkle is set, the selected design drives the PDF attachment, and changing it does
    ''' not reload the mail template.
    ''' </summary>
    Private Sub txtDizaynName_EditValueChanged(sender As Object, e As EventArgs) Handles txtDizaynName.EditValueChanged
        If PdfEkle Then Exit Sub
        MailSablonYukle()
    End Sub
    ''' <summary>
    ''' Both menu save items do nothing while PdfEkle is set, whereas btnMailSablonKaydet saves in
    ''' either mode.
    ''' </summary>
    Private Sub FileSaveAsItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FileSaveAsItem1.ItemClick
        If PdfEkle Then Exit Sub
        MailSablonKaydet()
    End Sub
    Private Sub FileSaveItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FileSaveItem1.ItemClick
        If PdfEkle Then Exit Sub
        MailSablonKaydet()
    End Sub
    Private Sub btnMailSablonYeni_Click(sender As Object, e As EventArgs) Handles btnMailSablonYeni.Click
        MailSablonTasarla()
    End Sub
    Private Sub btnMailSablonKaydet_Click(sender As Object, e As EventArgs) Handles btnMailSablonKaydet.Click
        MailSablonKaydet()
    End Sub

    ''' <summary>
    ''' Opens the design list for the focused row. If that row's CARREFNO is not an integer, CInt
    ''' throws and the error is shown without opening the window.
    ''' </summary>
    Private Sub secPreview_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secPreview.ButtonClick
        Try
            Dim RefNo As Integer = CInt(GridView1.GetFocusedRowCellValue("CARREFNO").ToString)
            Dim Pencere As New ObredexForms.FrmListDizaynTip(DizaynModul, CStr(RefNo), "", "")
            Pencere.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
