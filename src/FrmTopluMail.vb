' Runs a bulk-mail form. The constructor builds a recipient table, either from the passed
' TopluMailModel list or, when KullaniciAliciListesi is set, from Islemler.DtKullanicilar, and
' binds it to the grid. It also fills a design lookup that merges OBREDEX_DESIGN rows (queried
' only when PdfEkle is set) with .snx template files found in MailSablonPath. Template files are
' saved, created and loaded through the Snap editor txtMesaj, and every template step reads the
' current lookup row through MailSablonSeciliRow. When a file template is loaded outside design
' mode, its KOD1–KOD4 placeholders are replaced with the MailKod values, which come from the
' constructor or from the first list item. The send button checks the subject, the design and the
' grid selection, blocks re-entry with MailGonderiliyor, and shows a wait form around the send.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums.Design
Imports DevExpress.XtraRichEdit
Imports ObredexCommon.Obredex.DetayEntegratör.Enums
Imports System.IO
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraLayout.Utils
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.DXErrorProvider.ErrorType
Imports DevExpress.Snap.Core.API
Imports DevExpress.Snap
Imports DevExpress.XtraSnap
Imports DevExpress.Snap.Extensions
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraRichEdit.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider

Partial Public Class FrmTopluMail
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtMesaj As DevExpress.Snap.SnapControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents HomeRibbonPage1 As DevExpress.XtraRichEdit.UI.HomeRibbonPage
    Friend WithEvents ınsertRibbonPage1 As DevExpress.XtraRichEdit.UI.InsertRibbonPage
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtKonu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDizaynName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtMailSablonAdi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnMailSablonYeni As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMailSablonKaydet As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Dt holds one row per recipient and is the grid's data source. Path is the HTML file whose
    ''' text, if present, seeds the message body on open. MailSablonPath is the folder scanned for
    ''' .snx mail templates.
    ''' </summary>
    Private Dt As New DataTable, Path As String = Application.StartupPath & "\MailMessage.html", MailSablonPath As String = ObredexCommon.Islemler.Path.DizaynPath & "\MailSablonlari"
    ''' <summary>
    ''' DizaynModul selects which OBREDEX_DESIGN rows are queried. Both values default to the
    ''' order-mail modules and are overwritten by the full constructor.
    ''' </summary>
    Private DizaynModul As ObredexCommon.Obredex.Enums.Design.Moduller = ObredexCommon.Obredex.Enums.Design.Moduller.SiparisMail, AktiviteModul As ObredexCommon.Obredex.Enums.Moduller = ObredexCommon.Obredex.Enums.Moduller.Siparisler
    Private DizaynZorunlu As Boolean = True
    Private PdfEkle As Boolean = True
    Private PreviewAktif As Boolean = True
    ''' <summary>
    ''' When True, the recipients come from the users table instead of the passed list, and the
    ''' first two grid captions are relabelled for users.
    ''' </summary>
    Private KullaniciAliciListesi As Boolean = False
    ''' <summary>
    ''' When True, the send button's finally block leaves the form locked (flag set, button
    ''' disabled, wait cursor on) after a send.
    ''' </summary>
    Private OtomatikKapat As Boolean = False
    ''' <summary>
    ''' Re-entry guard for the send button. It is set before sending and cleared in its finally
    ''' block unless OtomatikKapat is set.
    ''' </summary>
    Private MailGonderiliyor As Boolean = False
    ''' <summary>
    ''' Once set by MailSablonTasarla it stays True, so later template loads keep the raw KOD
    ''' placeholders instead of replacing them.
    ''' </summary>
    Private SablonTasarimModu As Boolean = False
    ''' <summary>
    ''' Values substituted for the KOD1 to KOD4 placeholders in the message HTML. One set serves the
    ''' whole batch.
    ''' </summary>
    Private MailKod1 As String = ""
    Private MailKod2 As String = ""
    Private MailKod3 As String = ""
    Private MailKod4 As String = ""

    Public eposta_sifre As String = Islemler.KulInfo.KULMAILSIFRE
    Public eposta_adi_soyadi As String = Islemler.KulInfo.KULMAILADI
    Public eposta As String = Islemler.KulInfo.KULMAIL
    Public eposta_host As String = Islemler.KulInfo.KULMAILHOST
    ''' <summary>
    ''' SSL is on only when the stored flag equals exactly 1; any other value turns it off.
    ''' </summary>
    Public eposta_ssl As Boolean = If(Islemler.KulInfo.KULMAILSSL = 1, True, False)
    Public eposta_port As String = Islemler.KulInfo.KULMAILPORT
    Public Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)

    Private Msg As New Messages(Islemler.ApplicationName, Me)
    ''' <summary>
    ''' Shortcut for the order-mail case. It forwards to the full constructor with design required,
    ''' PDF attached, an empty subject and message, and every later optional left at its default.
    ''' </summary>
    Sub New(liste As List(Of TopluMailModel))
        Me.New(liste:=liste, _DizaynModul:=ObredexCommon.Obredex.Enums.Design.Moduller.SiparisMail, _AktiviteModul:=ObredexCommon.Obredex.Enums.Moduller.Siparisler, _DizaynZorunlu:=True, _PdfEkle:=True, _Konu:="", _Mesaj:="")
    End Sub
    ''' <summary>
    ''' Setup order matters: recipients and grid first, then the body text, then the design lookup,
    ''' and finally auto-selection of a single design, which reads the lookup's data source.
    ''' </summary>
    Sub New(liste As List(Of TopluMailModel), _DizaynModul As ObredexCommon.Obredex.Enums.Design.Moduller, _AktiviteModul As ObredexCommon.Obredex.Enums.Moduller, Optional _DizaynZorunlu As Boolean = True, Optional _PdfEkle As Boolean = True, Optional _Konu As String = "", Optional _Mesaj As String = "", Optional _PreviewAktif As Boolean = True, Optional _KullaniciAliciListesi As Boolean = False, Optional _Kod1 As String = "", Optional _Kod2 As String = "", Optional _Kod3 As String = "", Optional _Kod4 As String = "")
        InitializeComponent()
        ' Any error below stops setup at the failing step and is shown as a message.
        Try

            DizaynModul = _DizaynModul
            AktiviteModul = _AktiviteModul
            DizaynZorunlu = _DizaynZorunlu
            PdfEkle = _PdfEkle
            PreviewAktif = _PreviewAktif
            KullaniciAliciListesi = _KullaniciAliciListesi
            MailKod1 = _Kod1
            MailKod2 = _Kod2
            MailKod3 = _Kod3
            MailKod4 = _Kod4

            ' A blank or whitespace-only code falls back to the first list item, e.g. _Kod1 "" and
            ' liste(0).KOD1 "S-100" gives MailKod1 "S-100". Codes passed by the caller win.
            If liste IsNot Nothing AndAlso liste.Count > 0 Then
                If MailKod1.Trim = "" Then MailKod1 = liste(0).KOD1
                If MailKod2.Trim = "" Then MailKod2 = liste(0).KOD2
                If MailKod3.Trim = "" Then MailKod3 = liste(0).KOD3
                If MailKod4.Trim = "" Then MailKod4 = liste(0).KOD4
            End If

            Dt.Columns.Add("CARKOD", GetType(String))
            Dt.Columns.Add("CARUNVAN", GetType(String))
            Dt.Columns.Add("CAREPOSTA", GetType(String))
            Dt.Columns.Add("CARREFNO", GetType(String))
            Dt.Columns.Add("MESAJ", GetType(String))
            ' Rows are added positionally in the column order above: code, name, address into
            ' CAREPOSTA, reference number, and an empty MESAJ.
            If KullaniciAliciListesi Then
                KullaniciAlicilariniYukle(liste)
            Else
                If liste IsNot Nothing Then
                    For Each m As TopluMailModel In liste
                        Dt.Rows.Add(m.MusteriKodu, m.MusteriUnvani, m.Adres, m.TekRefNo, "")
                    Next
                End If
            End If
            GridControl1.DataSource = Dt

            RibbonControl1.SelectedPage = HomeRibbonPage1
            ' A saved MailMessage.html seeds the body, but a non-blank _Mesaj passed by the caller
            ' replaces it two lines later.
            If My.Computer.FileSystem.FileExists(Path) Then
                txtMesaj.HtmlText = My.Computer.FileSystem.ReadAllText(Path)
            End If
            If _Konu.Trim <> "" Then txtKonu.Text = _Konu.Trim
            If _Mesaj.Trim <> "" Then txtMesaj.HtmlText = _Mesaj

            ' The shared connection is closed first if already open, so Open does not throw on a
            ' connection that was left open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            'Dizayn
            If PdfEkle Then
                ' The table is qualified with the company database name, and NOLOCK lets the read
                ' proceed without waiting on row locks. Rows are matched by the module enum's
                ' numeric value passed as text.
                cmd.CommandText = "select * from " & Islemler.SirketName & "..OBREDEX_DESIGN WITH(NOLOCK) " & vbLf &
                                "WHERE DESMODUL=@DESMODUL"
                cmd.Parameters.AddWithValue("@DESMODUL", CStr(CInt(DizaynModul)))
                Dim da = New SqlClient.SqlDataAdapter(cmd)
                Dim dtDizayn = New DataTable
                da.Fill(dtDizayn)

                ' Database design rows come in only when a PDF is attached. Otherwise the lookup
                ' starts from an empty table and shows only file templates.
                MailSablonListesiYukle(dtDizayn)
            Else
                MailSablonListesiYukle()
            End If

            txtDizaynName.Enabled = True
            ' The preview column is shown only when previews are enabled.
            GridColumn5.Visible = PreviewAktif
            If KullaniciAliciListesi Then
                GridColumn1.Caption = "Kullanıcı Kodu"
                GridColumn2.Caption = "Kullanıcı"
            End If
            MailSablonKontrolleriGoster()

            ' With exactly one entry in the lookup it is pre-selected, so the user need not pick
            ' it before sending.
            Dim dt3 = DirectCast(txtDizaynName.Properties.DataSource, DataTable)
            If dt3.Rows.Count = 1 Then
                txtDizaynName.EditValue = CInt(dt3.Rows(0)("DESID").ToString)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every recipient row gets the first list item's reference number, or 0 for an empty list.
    ''' Users with no e-mail address are skipped, and any error stops the loop silently, keeping the
    ''' rows added so far.
    ''' </summary>
    Private Sub KullaniciAlicilariniYukle(liste As List(Of TopluMailModel))
        Try
            Dim tekRefNo As Integer = 0
            If liste IsNot Nothing AndAlso liste.Count > 0 Then tekRefNo = liste(0).TekRefNo

            For Each row As DataRow In Islemler.DtKullanicilar.Rows
                ' The first of these column names that exists in the users table is used, even if
                ' its value is empty. Later names are then not tried, and that user is skipped.
                Dim eposta As String = KullaniciKolonDeger(row, "KULMAIL", "KULEPOSTA", "POSTEPOSTA", "EMAIL", "EPOSTA")
                If eposta.Trim = "" Then Continue For

                Dt.Rows.Add(
                    KullaniciKolonDeger(row, "KULKOD"),
                    KullaniciKolonDeger(row, "KULADI"),
                    eposta, tekRefNo, "")
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the trimmed text of the first listed column present in the row. It returns "" if
    ''' none exists or reading fails, and DBNull also yields "".
    ''' </summary>
    Private Function KullaniciKolonDeger(Row As DataRow, ParamArray Kolonlar() As String) As String
        Try
            For Each k In Kolonlar
                If Row.Table.Columns.Contains(k) Then Return Row(k).ToString.Trim
            Next
        Catch ex As Exception
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Called with the database design table, or with nothing to start an empty table. Each call
    ''' rebuilds the lookup's data source from that table plus the current template files.
    ''' </summary>
    Private Sub MailSablonListesiYukle(Optional Dt3 As DataTable = Nothing)
        Try
            If Dt3 Is Nothing Then
                Dt3 = New DataTable()
                Dt3.Columns.Add("DESID", GetType(Integer))
                Dt3.Columns.Add("DESNAME", GetType(String))
                Dt3.Columns.Add("DESQUERY", GetType(String))
            End If

            ' DESPATH and DESTIP are added when missing, so database rows and file rows share one
            ' schema. Database rows keep these values empty.
            If Not Dt3.Columns.Contains("DESPATH") Then
                Dt3.Columns.Add("DESPATH", GetType(String))
            End If

            If Not Dt3.Columns.Contains("DESTIP") Then
                Dt3.Columns.Add("DESTIP", GetType(String))
            End If

            If IO.Directory.Exists(MailSablonPath) Then
                ' File templates get negative IDs counting down in GetFiles order; three files
                ' become -1, -2 and -3. IDs are reassigned on every reload, so the file path is
                ' the stable key.
                Dim id As Integer = -1
                For Each dosya In IO.Directory.GetFiles(MailSablonPath, "*.snx")
                    Dim yeniRow = Dt3.NewRow()
                    yeniRow("DESID") = id
                    yeniRow("DESNAME") = IO.Path.GetFileNameWithoutExtension(dosya)
                    If Dt3.Columns.Contains("DESQUERY") Then yeniRow("DESQUERY") = ""
                    yeniRow("DESPATH") = dosya
                    yeniRow("DESTIP") = "MAIL"
                    Dt3.Rows.Add(yeniRow)
                    id -= 1
                Next
            End If

            ' The lookup stores DESID as its value and shows DESNAME. Errors leave the previous
            ' data source in place.
            txtDizaynName.Properties.DataSource = Dt3
            txtDizaynName.Properties.ValueMember = "DESID"
            txtDizaynName.Properties.DisplayMember = "DESNAME"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the editor's current document as an .snx file named after the template, then reloads
    ''' the lookup and re-selects the saved file by path, because its ID may have changed.
    ''' </summary>
    Private Sub MailSablonKaydet()
        Try
            If Not IO.Directory.Exists(MailSablonPath) Then IO.Directory.CreateDirectory(MailSablonPath)

            Dim sablonAdi As String = MailSablonAdiAl("Mail Şablonu Kaydet")
            ' An empty name, from a cancelled or blank prompt, exits without saving.
            If sablonAdi Is Nothing OrElse sablonAdi.Trim = "" Then Exit Sub

            Dim dosyaAdi = IO.Path.Combine(MailSablonPath, sablonAdi.Trim & ".snx")
            txtMesaj.SaveDocument(dosyaAdi)
            txtMailSablonAdi.Text = sablonAdi.Trim
            ' This rebuild passes no table, so the lookup now holds only file templates.
            MailSablonListesiYukle()
            Dim dtSablon = DirectCast(txtDizaynName.Properties.DataSource, DataTable)
            For Each r As DataRow In dtSablon.Rows
                If r("DESPATH").ToString.Trim = dosyaAdi Then
                    txtDizaynName.EditValue = CInt(r("DESID").ToString)
                    Exit For
                End If
            Next
            Msg.Mesaj("Mail şablonu kaydedildi ...", False)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the name already in the name box, or else prompts for one. It replaces every character
    ''' that is invalid in a file name with an underscore, e.g. "Teklif/Yeni" becomes "Teklif_Yeni",
    ''' and returns "" when the prompt gives Nothing.
    ''' </summary>
    Private Function MailSablonAdiAl(Baslik As String) As String
        Dim sablonAdi As String = txtMailSablonAdi.Text.Trim
        If sablonAdi = "" Then
            sablonAdi = XtraInputBox.Show(Me, "Mail şablon adını giriniz.", Baslik, "")
        End If
        If sablonAdi Is Nothing Then Return ""

        For Each ch In IO.Path.GetInvalidFileNameChars()
            sablonAdi = sablonAdi.Replace(ch, "_"c)
        Next
        Return sablonAdi.Trim
    End Function

    ''' <summary>
    ''' Opens a template for editing. It uses the selected file template, or prompts for a name when
    ''' the selection has no file path. A new name creates and saves an empty document, so the file
    ''' exists and can be selected in the reloaded lookup.
    ''' </summary>
    Private Sub MailSablonTasarla()
        Try
            ' Set before any early exit, so design mode stays on even if the user cancels the name
            ' prompt.
            SablonTasarimModu = True
            If Not IO.Directory.Exists(MailSablonPath) Then IO.Directory.CreateDirectory(MailSablonPath)

            Dim dosyaAdi As String = ""
            Dim row = MailSablonSeciliRow()
            If row IsNot Nothing AndAlso row.Table.Columns.Contains("DESPATH") Then
                dosyaAdi = row("DESPATH").ToString.Trim
            End If

            If dosyaAdi = "" Then
                Dim sablonAdi = MailSablonAdiAl("Mail Şablonu Tasarla")
                If sablonAdi = "" Then Exit Sub
                txtMailSablonAdi.Text = sablonAdi
                dosyaAdi = IO.Path.Combine(MailSablonPath, sablonAdi & ".snx")
            Else
                txtMailSablonAdi.Text = IO.Path.GetFileNameWithoutExtension(dosyaAdi)
            End If

            If IO.File.Exists(dosyaAdi) Then
                txtMesaj.LoadDocument(dosyaAdi)
            Else
                txtMesaj.CreateNewDocument(False)
                txtMesaj.SaveDocument(dosyaAdi)
                MailSablonListesiYukle()
                Dim dtSablon = DirectCast(txtDizaynName.Properties.DataSource, DataTable)
                For Each r As DataRow In dtSablon.Rows
                    If r("DESPATH").ToString.Trim = dosyaAdi Then
                        txtDizaynName.EditValue = CInt(r("DESID").ToString)
                        Exit For
                    End If
                Next
            End If

            ' Design mode makes the editor writable in page layout with both rulers, and switches
            ' to the message tab and the insert ribbon page.
            txtMesaj.ReadOnly = False
            txtMesaj.ActiveViewType = RichEditViewType.PrintLayout
            txtMesaj.Options.HorizontalRuler.Visibility = RichEditRulerVisibility.Visible
            txtMesaj.Options.VerticalRuler.Visibility = RichEditRulerVisibility.Visible
            XtraTabControl1.SelectedTabPage = XtraTabPage1
            RibbonControl1.SelectedPage = ınsertRibbonPage1
            txtMesaj.Focus()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The template name box and its two buttons appear only for non-PDF mails. With a PDF
    ''' attached, all three layout items are hidden.
    ''' </summary>
    Private Sub MailSablonKontrolleriGoster()
        Try
            Dim visiblity = If(PdfEkle, LayoutVisibility.Never, LayoutVisibility.Always)
            LayoutControlItem7.Visibility = visiblity
            LayoutControlItem8.Visibility = visiblity
            LayoutControlItem9.Visibility = visiblity
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected template's file into the editor. Database design rows have an empty
    ''' DESPATH, so they stop after only the name box is filled, and so does a path whose file is
    ''' missing.
    ''' </summary>
    Private Sub MailSablonYukle()
        Try
            Dim row = MailSablonSeciliRow()
            If row Is Nothing Then Exit Sub

            txtMailSablonAdi.Text = row("DESNAME").ToString.Trim

            If Not row.Table.Columns.Contains("DESPATH") Then Exit Sub
            Dim dosyaAdi = row("DESPATH").ToString.Trim
            If dosyaAdi = "" Then Exit Sub
            If Not IO.File.Exists(dosyaAdi) Then Exit Sub

            txtMesaj.LoadDocument(dosyaAdi)
            ' Outside design mode the KOD placeholders are filled in right after loading. In
            ' design mode they stay visible for editing.
            If Not SablonTasarimModu Then
                MailKodlariniYukle()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the lookup's current row. The lookup's own selection is tried first; otherwise its
    ''' DataTable is scanned for a row whose DESID text equals EditValue's text, e.g. EditValue -2
    ''' matches DESID "-2". Nothing is returned when no row matches or an error occurs.
    ''' </summary>
    Private Function MailSablonSeciliRow() As DataRow
        Try
            Dim selectedRow = txtDizaynName.GetSelectedDataRow()
            If TypeOf selectedRow Is DataRowView Then
                Return DirectCast(selectedRow, DataRowView).Row
            End If
            If TypeOf selectedRow Is DataRow Then
                Return DirectCast(selectedRow, DataRow)
            End If

            If txtDizaynName.EditValue IsNot Nothing AndAlso txtDizaynName.Properties.DataSource IsNot Nothing Then
                Dim Dt3 = TryCast(txtDizaynName.Properties.DataSource, DataTable)
                If Dt3 IsNot Nothing Then
                    For Each r As DataRow In Dt3.Rows
                        If r("DESID").ToString.Trim = txtDizaynName.EditValue.ToString.Trim Then
                            Return r
                        End If
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Rewrites the editor content as HTML with the codes replaced. Any error leaves the editor
    ''' unchanged.
    ''' </summary>
    Private Sub MailKodlariniYukle()
        Try
            Dim html = MailHtmlHazirla()
            txtMesaj.HtmlText = html

        Catch ex As Exception
        End Try
    End Sub


    Private Function MailHtmlHazirla() As String
        Dim html = txtMesaj.HtmlText
        html = KodDegistir(html, "KOD1", MailKod1)
        html = KodDegistir(html, "KOD2", MailKod2)
        html = KodDegistir(html, "KOD3", MailKod3)
        html = KodDegistir(html, "KOD4", MailKod4)
        Return html
    End Function

    ''' <summary>
    ''' Replaces the {Kod} and [Kod] forms before the bare Kod. Done the other way round, "{KOD1}"
    ''' with value "A12" would leave "{A12}". The replacement is case-sensitive and also hits the
    ''' bare code anywhere in the HTML text; a Nothing value becomes an empty string.
    ''' </summary>
    Private Function KodDegistir(Html As String, Kod As String, Deger As String) As String
        If Deger Is Nothing Then Deger = ""

        Html = Html.Replace("{" & Kod & "}", Deger)
        Html = Html.Replace("[" & Kod & "]", Deger)
        Html = Html.Replace(Kod, Deger)

        Return Html
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' A click while a send is running, or after an auto-close send, does nothing.
            If MailGonderiliyor Then Exit Sub
            If txtKonu.Text.Trim = "" Then
                Msg.BildirimAlert(Msg.BaslikHata, "Lütfen Konu Giriniz ...", Messages.BildirimTipi.Hata, "0", 0, 0, 0, 0, 0, "", "", "", "")
                Exit Sub
            End If
            ' The design check runs only when a design is required. Otherwise mail can be sent
            ' with no lookup selection.
            If DizaynZorunlu AndAlso txtDizaynName.EditValue Is Nothing Then
                Msg.BildirimAlert(Msg.BaslikHata, "Lütfen Dizayn Tipi Seçiniz ...", Messages.BildirimTipi.Hata, "0", 0, 0, 0, 0, 0, "", "", "", "")
                txtDizaynName.Focus()
                Exit Sub
            End If
            If GridView1.SelectedRowsCount = 0 Then
                Msg.BildirimAlert(Msg.BaslikHata, "Lütfen Alıcı Seçiniz ...", Messages.BildirimTipi.Hata, "0", 0, 0, 0, 0, 0, "", "", "", "")
                Exit Sub
            End If

            ' Moving focus to an invalid handle leaves no grid row focused, ending any cell edit
            ' before sending.
            GridView1.FocusedRowHandle = -1

            MailGonderiliyor = True
            SimpleButton1.Enabled = False
            UseWaitCursor = True
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowDefaultWaitForm("Lütfen Bekleyiniz", "Mail gönderiliyor ...")
            ' DoEvents lets the wait form and cursor paint before the send runs on the UI thread.
            Application.DoEvents()

            gonder()

        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            Try
                ' Closing the wait form is attempted even after a failure, and any error from it
                ' is ignored.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseDefaultWaitForm()
            Catch ex As Exception
            End Try

            ' Unless the form is set to close automatically, the guard, the button and the cursor
            ' are restored so the user can send again.
            If Not OtomatikKapat Then
                MailGonderiliyor = False
                SimpleButton1.Enabled = True
                UseWaitCursor = False
            End If
        End Try
    End Sub

End Class
