' Lists the active customer complaint records from the SIPSIKAYET table in a DevExpress grid,
' filtered by the purchase/sales flag, a status combo and a free-text search box. On load, the
' form builds its extra grid columns, then attaches the user lookup editor, then sets the caption,
' then fills the grid through ListeyiYukle. Every filter change, refresh and closed detail dialog
' calls ListeyiYukle again. All database work shares the single Baglan connection, which each
' method closes if open, reopens, and closes again in Finally. In selection mode, a double-click
' or Enter returns the chosen reference number to the caller instead of opening the detail form.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports ObredexCommon

Public Class FrmMusteriSikayetList

    ''' <summary>
    ''' One connection object is reused by ListeyiYukle and EnsureSikayetKolonlari, so each of them
    ''' closes it before opening it so that a connection left open does not make Open throw.
    ''' </summary>
    Private ReadOnly Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
    Private ReadOnly Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)
    ''' <summary>
    ''' Left at Tumu unless a constructor sets it, and ListeyiYukle sends it to SQL as an integer
    ''' where 0 disables the flag filter.
    ''' </summary>
    Private ReadOnly GcFlag As FrmSiparisKalemList.GC = FrmSiparisKalemList.GC.Tumu
    ''' <summary>
    ''' When True, picking a row ends the dialog with DialogResult.OK instead of opening the
    ''' complaint form, and the parameterless constructor leaves it False.
    ''' </summary>
    Private ReadOnly SecimModu As Boolean

    ''' <summary>
    ''' Set only in selection mode, just before the form closes with OK, so the caller should read
    ''' it only after that result.
    ''' </summary>
    Public Property SecilenRefNo As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal secimModu As Boolean)
        InitializeComponent()
        Me.SecimModu = secimModu
    End Sub

    Public Sub New(ByVal _GcFlag As FrmSiparisKalemList.GC)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.GcFlag = _GcFlag
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The constructors only combine the two ReadOnly settings, and any value not passed keeps its
    ''' field default.
    ''' </summary>
    Public Sub New(ByVal _GcFlag As FrmSiparisKalemList.GC, ByVal secimModu As Boolean)
        InitializeComponent()
        Me.GcFlag = _GcFlag
        Me.SecimModu = secimModu
    End Sub

    Private Sub FrmMusteriSikayetList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Makes sure the status combo has a selection, so ListeyiYukle does not start from an
            ' empty status text.
            If cmbDurumFiltre.SelectedIndex < 0 Then cmbDurumFiltre.SelectedIndex = 0

            Dim Save As New ObredexCommon.Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            Save.EventObject(GridViewList, MyBase.Name)

            Dim V As New ObredexCommon.Obredex.Views.Grid(GridViewList, BarManager1)
            V.ListeAyar(50, True)

            GridViewList.OptionsView.EnableAppearanceOddRow = False
            GridViewList.OptionsView.EnableAppearanceEvenRow = False

            ' Columns are added before KullaniciRepositoryAyarla because it skips any field that
            ' has no column yet, and SIPSKEKLEYEN, SIPSKGUNCELLEYEN and SIPSKKAPATAN are created
            ' here by KolonEkle.
            GcFlagKolonuAyarla()
            ExcelKolonlariAyarla()
            AuditKolonlariAyarla()
            KullaniciRepositoryAyarla()
            BaslikAyarla()
            ' Runs after the column setup so the DataTable binds to columns that already carry
            ' their captions and formats.
            ListeyiYukle()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub ListeyiYukle()

        Try
            ' Runs first so the SIPSKIADEMALIYETI column named in the SELECT exists before the
            ' query executes.
            EnsureSikayetKolonlari()
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            ' A blank combo text becomes "Tümü", which the WHERE clause treats as no status
            ' filter.
            Dim Durum As String = If(cmbDurumFiltre.Text.Trim = "", "Tümü", cmbDurumFiltre.Text.Trim)
            Dim AraMetni As String = txtAra.Text.Trim

            ' The 1=1 after WHERE lets the OrderCariKisit.Sorgu fragment be empty or begin with
            ' AND, and the EXISTS keeps only complaints whose SIPSKCARKOD matches a CARKART row
            ' that passes that fragment.
            Dim Komut As New SqlCommand With {
                .Connection = Baglan,
                .CommandText =
                    "
SELECT SIPSKREFNO, SIPSKEVRAKNO, SIPSKTAR, SIPSKDURUM, SIPSKONCELIK, SIPSKGCFLAG,
       CASE WHEN SIPSKGCFLAG=1 THEN 'Alış' ELSE 'Satış' END AS SIPSKGCTIP,
       SIPSKKAYKULKOD, SIPSKKAYKULADI, SIPSKKAYTAR, SIPSKEKLEYEN, SIPSKEKLEYENTAR,
       SIPSKDEGKULKOD, SIPSKDEGTAR, SIPSKGUNCELLEYEN, SIPSKGUNCELLEYENTAR, SIPSKSIPREFNO, SIPSKSIPTAKIPNO, SIPSKCARKOD, SIPSKCARUNVAN, SIPSKSTKKOD,
       SIPSKSTKCINS, SIPSKSTKBRM, SIPSKPARTINO, SIPSKSERINO1, SIPSKSIPMIKTAR, SIPSKTESMIKTAR, SIPSKACIKMIKTAR,
       SIPSKMIKTAR, SIPSKTIP, SIPSKMUSTBEKLENTI, SIPSKACIKLAMA, SIPSKMUSTERISIKNO, SIPSKYURTICIDISI, SIPSKHATAPROSES,
       SIPSKTESPITYERI, SIPSKTESPITSEKLI, SIPSKKOKNEDENKATEGORI, SIPSKAGIRLIK, SIPSKTOPLAMAGIRLIK, SIPSKYENIDENISLEM,
       SIPSKAYIKLAMAMALIYETI, SIPSKDUZELTMEMALIYETI, SIPSKTOPLAMMALIYET, SIPSKIADEMALIYETI, SIPSKURUNFIYAT, SIPSKKAPATMATAR, SIPSKCOZUMSURESI,
       SIPSKRAMSLCC, SIPSKKAPATAN, SIPSKAKTIF
FROM " & Islemler.SirketName & "..SIPSIKAYET WITH(NOLOCK)
WHERE SIPSKAKTIF=1
  AND EXISTS (SELECT 1 FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu & " AND CARKOD=SIPSKCARKOD)
  AND (@GCFLAG=0 OR SIPSKGCFLAG=@GCFLAG)
  AND (@DURUM='Tümü' OR SIPSKDURUM=@DURUM)
  AND (@ARA='' OR CAST(SIPSKREFNO AS varchar(20)) LIKE @LIKE OR SIPSKEVRAKNO LIKE @LIKE OR SIPSKSIPTAKIPNO LIKE @LIKE OR SIPSKCARKOD LIKE @LIKE OR SIPSKCARUNVAN LIKE @LIKE OR SIPSKSTKKOD LIKE @LIKE OR SIPSKSTKCINS LIKE @LIKE)
ORDER BY SIPSKREFNO DESC"
            }

            ' With GcFlag converting to 0 all rows pass, otherwise only rows whose SIPSKGCFLAG
            ' equals it, and the SELECT labels flag 1 as "Alış" and any other value as "Satış".
            Komut.Parameters.AddWithValue("@GCFLAG", CInt(GcFlag))
            Komut.Parameters.AddWithValue("@DURUM", Durum)
            Komut.Parameters.AddWithValue("@ARA", AraMetni)
            ' Searching "123" gives @ARA "123" and @LIKE "%123%", which matches the reference
            ' number as text or any of the six text columns, and an empty @ARA skips the search
            ' entirely.
            Komut.Parameters.AddWithValue("@LIKE", "%" & AraMetni & "%")

            Dim DT As New DataTable
            Using DA As New SqlDataAdapter(Komut)
                DA.Fill(DT)
            End Using

            ' Each load replaces the data source with a new DataTable, newest reference number
            ' first.
            GridControlList.DataSource = DT

        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            ' Closes the connection whether the fill worked or failed.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try

    End Sub

    Private Sub EnsureSikayetKolonlari()

        ' Adds SIPSKIADEMALIYETI with default 0 only when the column is missing, and any failure
        ' here is swallowed so the listing still runs.
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Sql As String =
                "
IF NOT EXISTS (SELECT 1 FROM " & Islemler.SirketName & ".INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='SIPSIKAYET' AND COLUMN_NAME='SIPSKIADEMALIYETI')
    ALTER TABLE " & Islemler.SirketName & "..SIPSIKAYET ADD SIPSKIADEMALIYETI DECIMAL(28,9) NOT NULL CONSTRAINT DF_SIPSIKAYET_SIPSKIADEMALIYETI DEFAULT (0);"

            Dim Komut As New SqlCommand(Sql, Baglan)
            Komut.ExecuteNonQuery()

        Catch
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try

    End Sub

    Private Sub GridControlList_DoubleClick(sender As Object, e As EventArgs) Handles GridControlList.DoubleClick

        Try

            ' Negative handles mean no data row is focused, for example a group row or an empty
            ' grid.
            If GridViewList.FocusedRowHandle < 0 Then Exit Sub

            Dim SikayetNo = GridViewList.GetFocusedRowCellValue("SIPSKREFNO")
            ' Nothing and DBNull are both rejected before CInt, which would fail on them.
            If SikayetNo Is Nothing OrElse SikayetNo Is DBNull.Value Then Exit Sub

            ' In selection mode, the form is closed with OK so the caller can read SecilenRefNo.
            If SecimModu Then
                Me.SecilenRefNo = CInt(SikayetNo)
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                ' The detail form gets the row's reference number and the same GcFlag, and the
                ' list reloads after the modal dialog closes so edits show up.
                Dim Frm As New FrmMusteriSikayet(CInt(SikayetNo), GcFlag)
                Frm.ShowDialog()
                ListeyiYukle()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub GridControlList_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControlList.KeyDown

        Try

            ' Enter reuses the double-click path, so it depends on the focused row and mode the
            ' same way, and Escape closes the form without setting a result.
            If e.KeyCode = Keys.Enter Then
                GridControlList_DoubleClick(sender, e)
            ElseIf e.KeyCode = Keys.Escape Then
                Me.Close()
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads on every edit value change, so each keystroke runs a new query.
    ''' </summary>
    Private Sub txtAra_EditValueChanged(sender As Object, e As EventArgs) Handles txtAra.EditValueChanged
        ListeyiYukle()
    End Sub

    Private Sub cmbDurumFiltre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDurumFiltre.SelectedIndexChanged
        ListeyiYukle()
    End Sub

    Private Sub btnYeni_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYeni.ItemClick

        Try

            ' Opens the complaint form for a new record under the current GcFlag, then reloads to
            ' show what was saved.
            Dim Frm As New FrmMusteriSikayet(GcFlag)
            Frm.ShowDialog()
            ListeyiYukle()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnYenile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnYenile.ItemClick
        ListeyiYukle()
    End Sub

    Private Sub btnKapat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnKapat.ItemClick
        Close()
    End Sub

    Private Sub btnDisaVer_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDisaVer.ItemClick

        Try

            ' The export dialog works on the grid view, so it exports the rows the current filters
            ' have loaded.
            Dim Frm As New ObredexForms.FrmExport(GridViewList, "Müşteri Şikayet Listesi")
            Frm.ShowDialog()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub GcFlagKolonuAyarla()

        ' The guard keeps a second call from adding the column twice.
        If GridViewList.Columns.ColumnByFieldName("SIPSKGCTIP") IsNot Nothing Then Exit Sub

        Dim ColGc As New DevExpress.XtraGrid.Columns.GridColumn
        ColGc.Caption = "Alış/Satış"
        ColGc.FieldName = "SIPSKGCTIP"
        ColGc.Name = "colSIPSKGCTIP"
        ColGc.Visible = True
        ' Puts the computed "Alış"/"Satış" text from the SELECT at grid position 5.
        ColGc.VisibleIndex = 5
        ColGc.Width = 80
        GridViewList.Columns.Add(ColGc)

    End Sub

    Private Sub AuditKolonlariAyarla()

        KolonEkle("SIPSKEKLEYEN", "Ekleyen", 23, 90)
        KolonEkle("SIPSKEKLEYENTAR", "Ekleyen Tar.", 24, 120, "dd.MM.yyyy HH:mm", DevExpress.Utils.FormatType.DateTime)
        KolonEkle("SIPSKGUNCELLEYEN", "Güncelleyen", 25, 100)
        KolonEkle("SIPSKGUNCELLEYENTAR", "Güncelleyen Tar.", 26, 120, "dd.MM.yyyy HH:mm", DevExpress.Utils.FormatType.DateTime)

    End Sub

    Private Sub ExcelKolonlariAyarla()

        KolonEkle("SIPSKMUSTERISIKNO", "Müşteri Şik. No", 6, 110)
        KolonEkle("SIPSKYURTICIDISI", "Yurt İçi/Dışı", 7, 95)
        KolonEkle("SIPSKHATAPROSES", "Hatanın Prosesi", 19, 130)
        KolonEkle("SIPSKTESPITYERI", "Tespit Yeri", 20, 110)
        KolonEkle("SIPSKTESPITSEKLI", "Tespit Şekli", 21, 120)
        KolonEkle("SIPSKKOKNEDENKATEGORI", "Kök Neden / Kategori", 22, 140)
        KolonEkle("SIPSKAGIRLIK", "Ağırlık", 23, 80, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKTOPLAMAGIRLIK", "Toplam Ağırlık", 24, 100, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKYENIDENISLEM", "Yeniden İşlem", 25, 90, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKAYIKLAMAMALIYETI", "Ayıklama Maliyeti", 26, 110, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKDUZELTMEMALIYETI", "Düzeltme Maliyeti", 27, 110, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKTOPLAMMALIYET", "Toplam Maliyet", 28, 110, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKIADEMALIYETI", "İade Maliyeti", 29, 100, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKURUNFIYAT", "Ürün Fiyatı", 30, 90, "n2", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKKAPATAN", "Kapatan", 31, 100)
        KolonEkle("SIPSKCOZUMSURESI", "Çözüm Süresi", 32, 90, "n0", DevExpress.Utils.FormatType.Numeric)
        KolonEkle("SIPSKRAMSLCC", "RAMS/LCC", 33, 80)

    End Sub

    Private Sub KolonEkle(ByVal fieldName As String, ByVal caption As String, ByVal visibleIndex As Integer, ByVal width As Integer,
                          Optional ByVal formatString As String = "",
                          Optional ByVal formatType As DevExpress.Utils.FormatType = DevExpress.Utils.FormatType.None)

        ' Skips fields that already have a column, so a column that already exists keeps its own
        ' caption, width and format.
        If GridViewList.Columns.ColumnByFieldName(fieldName) IsNot Nothing Then Exit Sub

        Dim Col As New DevExpress.XtraGrid.Columns.GridColumn
        Col.Caption = caption
        Col.FieldName = fieldName
        Col.Name = "col" & fieldName
        Col.Visible = True
        Col.VisibleIndex = visibleIndex
        Col.Width = width

        ' Display format is set only when a format string is passed, for example "n2" for two
        ' decimals or "dd.MM.yyyy HH:mm" for audit times, and an empty string leaves the default.
        If formatString <> "" Then
            Col.DisplayFormat.FormatString = formatString
            Col.DisplayFormat.FormatType = formatType
        End If

        GridViewList.Columns.Add(Col)

    End Sub

    Private Sub KullaniciRepositoryAyarla()

        Dim KullaniciRepository As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        KullaniciRepository.AutoHeight = False
        KullaniciRepository.NullText = ""
        ' Values are shown by looking up the stored KULKOD in Islemler.DtKullanicilar and
        ' displaying its KULADI, and NullText is blank so an empty cell shows nothing.
        KullaniciRepository.DataSource = Islemler.DtKullanicilar
        KullaniciRepository.ValueMember = "KULKOD"
        KullaniciRepository.DisplayMember = "KULADI"
        KullaniciRepository.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {
            New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Kullanıcı Kodu"),
            New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı")
        })
        GridControlList.RepositoryItems.Add(KullaniciRepository)

        ' One repository item is shared by all five user-code columns, and columns that do not
        ' exist are skipped.
        KullaniciKolonEditAyarla("SIPSKKAYKULKOD", KullaniciRepository)
        KullaniciKolonEditAyarla("SIPSKDEGKULKOD", KullaniciRepository)
        KullaniciKolonEditAyarla("SIPSKEKLEYEN", KullaniciRepository)
        KullaniciKolonEditAyarla("SIPSKGUNCELLEYEN", KullaniciRepository)
        KullaniciKolonEditAyarla("SIPSKKAPATAN", KullaniciRepository)

    End Sub

    Private Sub KullaniciKolonEditAyarla(ByVal fieldName As String, ByVal repository As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
        Dim Col = GridViewList.Columns.ColumnByFieldName(fieldName)
        If Col Is Nothing Then Exit Sub
        Col.ColumnEdit = repository
    End Sub

    Private Sub GridViewList_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles GridViewList.RowStyle

        Try

            ' Negative handles are not data rows, so they keep their default style.
            If e.RowHandle < 0 Then Exit Sub

            ' A DBNull status turns into an empty string, which matches no case, so the row keeps
            ' the default colors.
            Dim Durum As String = GridViewList.GetRowCellValue(e.RowHandle, "SIPSKDURUM").ToString.Trim

            ' Only these five exact status texts get a background color, and any other value
            ' leaves the default appearance.
            Select Case Durum
                Case "Yeni"
                    e.Appearance.BackColor = Color.LightCyan
                    e.Appearance.BackColor2 = Color.White
                    e.Appearance.ForeColor = Color.Black
                Case "İncelemede"
                    e.Appearance.BackColor = Color.Khaki
                    e.Appearance.BackColor2 = Color.White
                    e.Appearance.ForeColor = Color.Black
                Case "Müşteri Dönüşü Bekliyor"
                    e.Appearance.BackColor = Color.LightSkyBlue
                    e.Appearance.BackColor2 = Color.White
                    e.Appearance.ForeColor = Color.Black
                Case "Kapandı"
                    e.Appearance.BackColor = Color.LightGreen
                    e.Appearance.BackColor2 = Color.White
                    e.Appearance.ForeColor = Color.Black
                Case "Reddedildi"
                    e.Appearance.BackColor = Color.LightSalmon
                    e.Appearance.BackColor2 = Color.White
                    e.Appearance.ForeColor = Color.Black
            End Select

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub BaslikAyarla()

        ' Alis and Satis get their own caption, and any other flag value is shown as Tümü.
        If GcFlag = FrmSiparisKalemList.GC.Alis Then
            Me.Text = "Müşteri Şikayet Listesi (Alış)"
        ElseIf GcFlag = FrmSiparisKalemList.GC.Satis Then
            Me.Text = "Müşteri Şikayet Listesi (Satış)"
        Else
            Me.Text = "Müşteri Şikayet Listesi (Tümü)"
        End If

    End Sub

End Class
