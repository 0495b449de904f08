' Lists purchase or sales orders filtered by direction, open/close state and delivery type, and
' shows the lines of the focused order in a second grid. The constructor stores the three filter
' flags before Getir loads the header table, because the query reads them. Load then sets the
' caption, button and column visibility and the lookup editors, and creates a refresh manager only
' if list permission was granted. Focusing a header row reloads the detail grid through the shared
' Baglan connection, which several methods open and close in turn. Double-click or Enter either
' returns the chosen reference number to a dialog caller or opens the order form.
Imports System.Data.SqlClient
Imports ObredexCommon

Partial Public Class FrmSiparisList
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(_Gcflag As GC, _AkFlag As Integer, _TesFlag As TeslimTipi, _FormDialog As Boolean)
        InitializeComponent()
        GcFlag = _Gcflag
        AkFlag = _AkFlag
        TesFlag = _TesFlag
        ' Getir builds its SQL from GcFlag, AkFlag and TesFlag, so those three must be assigned
        ' first. FormDialog is read only by the double-click handler, so setting it afterwards is
        ' enough.
        Getir()
        FormDialog = _FormDialog

        ' Layouts are stored per user code. The key below joins the form name, GcFlag and AkFlag,
        ' so each direction and open/close combination keeps its own saved layout for all three
        ' controls.
        Dim Sr As New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
        Sr.EventObject(FrmSipListGridView1, Me.Name & GcFlag & AkFlag)
        Sr.EventObject(FrmSipKalListGridView2, Me.Name & GcFlag & AkFlag)
        Sr.EventObject(SplitContainerControl1, Me.Name & GcFlag & AkFlag)

        Dim ViewGr As New Obredex.Views.Grid(FrmSipListGridView1, BarManager1)
        ViewGr.ListeAyar(50)
        ' Even-row shading is turned off on the header grid only; that grid's rows are coloured by
        ' its RowStyle handler instead.
        FrmSipListGridView1.OptionsView.EnableAppearanceEvenRow = False

        Dim ViewGr2 As New Obredex.Views.Grid(FrmSipKalListGridView2, BarManager1)
        ViewGr2.ListeAyar(50)
    End Sub

    Private Sub FrmSiparisList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' YetkiKontrol only shows or hides price columns. The loops further down set the
            ' number format of those same columns whether they are visible or not.
            YetkiKontrol()

            If GcFlag = GC.Alis Then
                Me.Text = "Alış "
            Else
                Me.Text = "Satış "
            End If


            ' AkFlag 1 builds the "Açma" list and hides the action buttons. Any other value builds
            ' the "Kapama" list with multi-row selection. There the delivery-note and invoice
            ' buttons are turned on only when their module is enabled; otherwise they keep their
            ' designer visibility.
            If AkFlag = 1 Then
                Me.Text += "Açma "
                btnIslemler.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnIslemler.VisibleInSearchMenu = False
                btnFaturalastir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnFaturalastir.VisibleInSearchMenu = False
                btnIrsaliyelestir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnIrsaliyelestir.VisibleInSearchMenu = False
            Else
                If Islemler.Config(0).MdlIrsaliye Then
                    btnIrsaliyelestir.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    btnIrsaliyelestir.VisibleInSearchMenu = True
                End If
                If Islemler.Config(0).MdlFatura Then
                    btnFaturalastir.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    btnFaturalastir.VisibleInSearchMenu = True
                End If
                Me.Text += "Kapama "
                FrmSipListGridView1.OptionsSelection.MultiSelect = True
                FrmSipListGridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
            End If
            ' For example, GcFlag Alis with AkFlag 1 gives the title "Alış Açma Sipariş Listesi",
            ' and GcFlag Satis with AkFlag 0 gives "Satış Kapama Sipariş Listesi".
            Me.Text += "Sipariş Listesi"

            colSIPFISACIKLAMA2.ColumnEdit = New Obredex.Data.TTech.Repository.TeslimatTipGrid(Islemler.Command)
            colSIPHARKODTIPI.ColumnEdit = New Obredex.Data.Eta.Repository.KodTipGrid()
            ' The three shipment columns are tied to the shipment module flag, both when showing
            ' and when hiding them.
            If Islemler.Config(0).MdlSevk Then
                colSevkTesFlag.Visible = True
                colSevkHar.Visible = True
                colSevk.Visible = True
            Else
                colSevkTesFlag.Visible = False
                colSevkHar.Visible = False
                colSevk.Visible = False
            End If

            With colSIPHARNUMUNEONAY
                ' The sample-approval column is visible and offered in the customization form only
                ' when the parameter equals exactly 1.
                .Visible = (Obredex.Params.ParamList.Siparis.GNumuneOnayZorunlu = 1)
                .OptionsColumn.ShowInCustomizationForm = (Obredex.Params.ParamList.Siparis.GNumuneOnayZorunlu = 1)
            End With

            ' The shared connection is reopened here and stays open until KullaniciGetir closes
            ' it.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmdSrlOzkod As New SqlCommand
            cmdSrlOzkod.Connection = Baglan
            ' Fills the address-type lookup from title rows of module '2', subject 41. The display
            ' text joins the item number and code, so item 3 with code ABC shows as "3-ABC" while
            ' the stored value stays 3.
            cmdSrlOzkod.CommandText = "select BASITEMNO,cast(BASITEMNO as varchar) + '-' + BASKOD as BASKOD from " & Islemler.SirketName & "..BASLIKTAN WITH(NOLOCK) 
WHERE BASMODUL='2' AND BASKONU=41 ORDER BY BASITEMNO"
            Dim DtSerOzkod As New DataTable
            Dim DasrSerOzkod As SqlDataAdapter
            DasrSerOzkod = New SqlDataAdapter(cmdSrlOzkod)
            DasrSerOzkod.Fill(DtSerOzkod)
            secAdresTipi.DataSource = DtSerOzkod
            secAdresTipi.ValueMember = "BASITEMNO"
            secAdresTipi.DisplayMember = "BASKOD"

            ' KullaniciGetir closes the Baglan connection opened above. PlasiyerGetir closes it
            ' again only if it is still open.
            KullaniciGetir()
            BaslikGetir()
            PlasiyerGetir()

            ' Price columns are found by a Tag containing "FIYAT", on both grids. They get their
            ' decimal digits from the shared price setting.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipListGridView1.Columns
                If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                    Obredex.Editors.HaneBoy.Column(col, Islemler.HaneBoy.Fiyat)
                End If
            Next
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipKalListGridView2.Columns
                If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                    Obredex.Editors.HaneBoy.Column(col, Islemler.HaneBoy.Fiyat)
                End If
            Next

            ' Yenileme yöneticisi oluştur
            If ListeYetkisiOnaylandi Then
                ' The refresh manager exists only when Getir found list permission. Its key also
                ' includes TesFlag, unlike the layout key. SiparisListesiniYenileAsync is passed
                ' as the reload callback.
                YenilemeYoneticisi = New Obredex.Views.ListeYenilemeYoneticisi(Me, BarManager1, Bar1, FrmSipListGridView1, Me.Name & "." & GcFlag & "." & AkFlag & "." & TesFlag, AddressOf SiparisListesiniYenileAsync, 300, False)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub BaslikGetir()
        Try
            ' Fetches the order-module titles. The next lines use them to rename the three
            ' special-code columns with the captions of fields 1 to 3.
            Dim Baslik As New Obredex.Data.Eta.Titles(Islemler.Command, Obredex.Enums.Moduller.Is_)
            Dim res = Baslik.Islem(Obredex.Data.Eta.Titles.[Type].Siparis)

            colSIPFISOZKOD1.Caption = res.Saha1
            colSIPFISOZKOD2.Caption = res.Saha2
            colSIPFISOZKOD3.Caption = res.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub YetkiKontrol()
        Try
            Dim YetkiSatisYaz As Boolean = False
            Dim YetkiSatisOku As Boolean = False
            ' Write permission controls the price columns of the header grid, and read permission
            ' controls those of the line grid. Passing False as the second argument is the same
            ' message switch that ListeYetkisiKontrol forwards. When GcFlag is Tumu, neither
            ' branch runs, so both values stay False and every price column is hidden.
            If GcFlag = GC.Alis Then
                YetkiSatisOku = Yetki.Satinalma(Obredex.Yetki.Satinalma.SiparisListOku, False)
                YetkiSatisYaz = Yetki.Satinalma(Obredex.Yetki.Satinalma.SiparisListYaz, False)
            ElseIf GcFlag = GC.Satis Then
                YetkiSatisOku = Yetki.Siparis(Obredex.Yetki.Siparis.SiparisListOku, False)
                YetkiSatisYaz = Yetki.Siparis(Obredex.Yetki.Siparis.SiparisListYaz, False)
            End If

            If YetkiSatisYaz = True Then
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipListGridView1.Columns
                    If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                        col.Visible = True
                        col.OptionsColumn.ShowInCustomizationForm = True
                    End If
                Next
            Else
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipListGridView1.Columns
                    If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                        col.Visible = False
                        col.OptionsColumn.ShowInCustomizationForm = False
                    End If
                Next
            End If

            If YetkiSatisOku = True Then
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipKalListGridView2.Columns
                    If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                        col.Visible = True
                        col.OptionsColumn.ShowInCustomizationForm = True
                    End If
                Next
            Else
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In FrmSipKalListGridView2.Columns
                    If col.Tag IsNot Nothing AndAlso col.Tag.ToString.Contains("FIYAT") Then
                        col.Visible = False
                        col.OptionsColumn.ShowInCustomizationForm = False
                    End If
                Next
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub PlasiyerGetir()
        Try
            ' Binds the salesperson lookup to the cached table, showing the title and storing the
            ' code. The connection close that follows does no query work here.
            secPlasiyer.DataSource = Islemler.DtPlasiyerler
            secPlasiyer.ValueMember = "SATPLSKOD"
            secPlasiyer.DisplayMember = "SATPLSUNVAN"
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub KullaniciGetir()
        Try
            ' Binds the user lookup to the cached user table. It then closes the Baglan connection
            ' that Load opened for the address-type query.
            secKullanici.DataSource = Islemler.DtKullanicilar
            secKullanici.ValueMember = "KULKOD"
            secKullanici.DisplayMember = "KULADI"
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Sub Getir()
        Try
            ' The result is kept in a field because Load also reads it to decide whether to create
            ' the refresh manager. When permission is denied, the grid is left without a data
            ' source.
            ListeYetkisiOnaylandi = ListeYetkisiKontrol()
            If Not ListeYetkisiOnaylandi Then Return
            GridControl1.DataSource = SiparisListesiTablosunuGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Function ListeYetkisiKontrol(Optional mesajGoster As Boolean = True) As Boolean
        ' Only Satis checks sales permission. Every other value, including Tumu, checks the
        ' purchasing permission.
        If GcFlag = GC.Satis Then
            Return Yetki.Siparis(Obredex.Yetki.Siparis.SiparisListesi, mesajGoster)
        Else
            Return Yetki.Satinalma(Obredex.Yetki.Satinalma.SiparisListesi, mesajGoster)
        End If
    End Function

    Private Function SiparisListesiTablosunuGetir() As DataTable
        ' Uses its own connection built from the shared command's connection string, so it does
        ' not touch Baglan. The connection is disposed when the Using block ends.
        Using baglanti = New SqlConnection(Islemler.Command.Connection.ConnectionString)
            baglanti.Open()
            Using cmd = New SqlCommand()
                cmd.Connection = baglanti
                Dim plasiyerErisimKisit As String = ""
                ' The salesperson limit applies only to non-admin users when the parameter equals
                ' 1. An order passes if its salesperson code belongs to a user in the same
                ' non-empty department who is the current user, has a higher KULSEVNO, or has an
                ' equal KULSEVNO while the department's DEPESSEVGORFLAG is 1. For example, at
                ' level 2 a level-3 colleague is included, a level-2 colleague only with that
                ' flag, and a level-1 colleague never.
                If Islemler.KulInfo.KULYONETICI <> 1 Then
                    If Obredex.Params.ParamList.Teklif.GPlasiyerErisimKisitlama = 1 Then
                        plasiyerErisimKisit = " AND SIPFISSATKOD IN (
                    SELECT T1.KULKOD COLLATE Turkish_CI_AS
                    FROM " & Islemler.MasterName & "..TKULDETAY T1 WITH(NOLOCK)
                    WHERE T1.KULDEPARTMAN = @KulDepartman
                    AND T1.KULDEPARTMAN <> ''
                    AND (
                        T1.KULKOD = @KulKod
                        OR T1.KULSEVNO > " & Islemler.KulSevNo & "
                        OR (
                            ISNULL((SELECT TOP 1 DEPESSEVGORFLAG FROM " & Islemler.MasterName & "..TKULDEPARTMAN WITH(NOLOCK)
                                    WHERE DEPADI = T1.KULDEPARTMAN), 0) = 1
                            AND T1.KULSEVNO = " & Islemler.KulSevNo & "
                        )
                    ))"
                        cmd.Parameters.AddWithValue("@KulDepartman", Islemler.KulDepartman)
                        cmd.Parameters.AddWithValue("@KulKod", Islemler.KulKod)
                    End If
                End If
                ' TOPKALMIKTAR sums the remaining quantity of the order's lines, and TOPSEVKMIKTAR
                ' sums the shipment quantities recorded under those lines' tracking numbers.
                ' SEVKTESLIMFLAG is 1 when the two are equal, for example 10 remaining and 10
                ' shipped. An order with no lines gives 0, because the unwrapped SUM is NULL. For
                ' a Tumu filter the column is compared with itself, which keeps every row where
                ' that column is not NULL.
                cmd.CommandText = "SELECT 
ISNULL(T2.SIRLOGILKKULKOD,'') AS EKLEYEN,
ISNULL(T2.SIRLOGILKTAR,'') AS EKLEMETARIHI,
ISNULL(T2.SIRLOGSONKULKOD,'') AS GUNCELLEYEN,
ISNULL(T2.SIRLOGSONTAR,'') AS GUNCELLEMETARIHI,
    (SELECT ISNULL(SUM(SIPHARKALMIKTAR),0) FROM SIPHAR WHERE SIPFISREFNO=SIPHARREFNO) AS TOPKALMIKTAR,
    (SELECT ISNULL(SUM(TOPLAMSEVK), 0) AS TOPLAMSEVK
        FROM (
            SELECT ISNULL(SUM(SEVKHARMIKTAR), 0) AS TOPLAMSEVK
            FROM " & Islemler.SirketName & "..TSEVKEMRHAR
            WHERE SEVKEMRTAKIPNO IN (SELECT SIPHARTAKIPNO FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPHARREFNO = AQ.SIPFISREFNO)
        ) AS TOPSEVKMIKTAR
    ) AS TOPSEVKMIKTAR,
    *,
    (SELECT TOP 1 SIPFTACIKLAMA FROM " & Islemler.SirketName & "..SIPFISTIP WHERE SIPFISTIP.SIPFTNO=SIPFISTIPI) AS SIPFTACIKLAMA,
    CAST(CASE WHEN 
    (SELECT SUM(SIPHARKALMIKTAR) FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPFISREFNO=SIPHARREFNO) = 
    (SELECT ISNULL(SUM(TOPLAMSEVK), 0)
        FROM (
            SELECT ISNULL(SUM(SEVKHARMIKTAR), 0) AS TOPLAMSEVK
            FROM " & Islemler.SirketName & "..TSEVKEMRHAR
            WHERE SEVKEMRTAKIPNO IN (SELECT SIPHARTAKIPNO FROM " & Islemler.SirketName & "..SIPHAR WHERE SIPHARREFNO = AQ.SIPFISREFNO)
        ) AS TOPSEVKMIKTAR
    )
THEN 1 ELSE 0 END AS bit) AS SEVKTESLIMFLAG,
CAST(AQ.SIPFISBASFLAG AS BIT) AS SIPFISBASFLAG2,
CAST(AQ.SIPFISIRSFLAG AS BIT) AS SIPFISIRSFLAG2,
CAST(AQ.SIPFISFATFLAG AS BIT) AS SIPFISFATFLAG2,
CAST(AQ.SIPFISKAPALIFLAG AS BIT) AS SIPFISKAPALIFLAG2,
CAST(AQ.SIPFISKESINFLAG AS BIT) AS SIPFISKESINFLAG2
FROM " & Islemler.SirketName & "..SIPFIS AQ WITH(NOLOCK)
LEFT JOIN " & Islemler.SirketName & "..SIRKETLOG T2 WITH(NOLOCK) ON(AQ.SIPFISREFNO=T2.SIRLOGKYTREFNO AND T2.SIRLOGMODUL='17' AND T2.SIRLOGKONU='2' AND T2.SIRLOGKYTTIPI='3')
 WHERE SIPFISGCFLAG=" & If(GcFlag = GC.Tumu, "SIPFISGCFLAG", GcFlag) & " AND SIPFISAKFLAG=" & AkFlag & " AND
            SIPFISTESLIMFLAG=" & If(TesFlag = TeslimTipi.Tumu, "SIPFISTESLIMFLAG", TesFlag) & "
            AND EXISTS (SELECT 1 FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=AQ.SIPFISCARKOD) " & plasiyerErisimKisit & "
            ORDER BY SIPFISTAR DESC, SIPFISREFNO DESC"
                Dim Dt As New DataTable
                Using Da = New SqlDataAdapter(cmd)
                    Da.Fill(Dt)
                End Using
                Return Dt
            End Using
        End Using
    End Function

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' Only handles of zero or more are data rows. Negative handles, such as group rows,
            ' are ignored.
            If FrmSipListGridView1.FocusedRowHandle >= 0 Then
                Dim RefNo As Integer = CInt(FrmSipListGridView1.GetFocusedRowCellValue("SIPFISREFNO").ToString)
                If FormDialog Then
                    ' In dialog mode the reference number is added to Result, and setting
                    ' DialogResult closes the form with OK.
                    Result.Add(New IResult With {.RefNo = RefNo})
                    DialogResult = Windows.Forms.DialogResult.OK
                Else
                    Dim frm As New FrmSiparis
                    frm.Eski(RefNo)
                    frm.Show()
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridView1_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles FrmSipListGridView1.FocusedRowObjectChanged
        Try
            ' The handler skips its work while ListeVerisiUygulaniyor is set, so the line grid is
            ' not reloaded in the middle of a list update.
            If ListeVerisiUygulaniyor Then Return
            If FrmSipListGridView1.FocusedRowHandle >= 0 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                ' Loads the focused order's lines in SIPHARSIRANO order. It also reads packaging
                ' text (SHTKONU 1), packaging quantity (2) and the sample-approval flag (4) from
                ' the totals table, plus the quantity shipped under each line's tracking number,
                ' which is 0 when there is none.
                cmd.CommandText = "select *,
" & SiparisMarka.SorguAlani() & ",
ISNULL((SELECT TOP 1 SHTACIKLAMA1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO  AND SHTEVRAKNO2=SIPHARTAKIPNO  AND SHTKONU='1'),'') AS SIPHARAMBALAJ,
ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND SHTEVRAKNO2=SIPHARTAKIPNO AND SHTKONU='2'),0) AS SIPHARAMBALAJMIK,
CAST(ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND SHTEVRAKNO2=SIPHARTAKIPNO AND SHTKONU='4'),0) AS BIT) AS SIPHARNUMUNEONAY,
ISNULL((select SUM(SEVKHARMIKTAR) FROM " & Islemler.SirketName & "..TSEVKEMRHAR WHERE SEVKEMRTAKIPNO=SIPHAR.SIPHARTAKIPNO ),0) TOPLAMSEVK
from " & Islemler.SirketName & "..SIPHAR WHERE SIPHARREFNO=@SipRefNo ORDER BY SIPHARSIRANO"
                cmd.Parameters.AddWithValue("@SipRefNo", FrmSipListGridView1.GetFocusedRowCellValue("SIPFISREFNO").ToString)

                Dim Das As New SqlDataAdapter(cmd)
                Dim DtSip As New DataTable
                Das.Fill(DtSip)
                GridControl2.DataSource = DtSip

                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else
                ' When no data row is focused, the line grid is emptied.
                GridControl2.DataSource = ""
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub FrmSipListGridView1_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles FrmSipListGridView1.RowStyle
        Try
            If e.RowHandle >= 0 Then
                ' The bit column comes back as text such as "True" or "False", which VB converts
                ' to Boolean. Rows whose flag is False get a salmon-to-white gradient.
                Dim Kapali As Boolean = FrmSipListGridView1.GetRowCellValue(e.RowHandle, "SIPFISKESINFLAG2").ToString.Trim
                If Kapali = False Then
                    e.Appearance.BackColor = Drawing.Color.Salmon
                    e.Appearance.BackColor2 = Drawing.Color.White
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            ' Enter reuses the double-click logic and Escape closes the form. Up on the first row
            ' moves focus to -1, and Down on the last row wraps focus back to row 0. Errors raised
            ' here are ignored without a message.
            If e.KeyCode = Keys.Enter Then GridControl1_DoubleClick(sender, e)
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.Up And FrmSipListGridView1.FocusedRowHandle = 0 Then FrmSipListGridView1.FocusedRowHandle = -1
            If e.KeyCode = Keys.Down And FrmSipListGridView1.FocusedRowHandle = FrmSipListGridView1.DataRowCount - 1 Then FrmSipListGridView1.FocusedRowHandle = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
