' Sets up the order form when it is built and loaded. The constructor picks lookup queries by
' application type and fills the unit and address lists through one private connection. It then
' applies per-column number settings and module-based visibility. The Load handler applies user
' permissions, grid list settings and parameters. Config(0), Islemler and the Obredex parameter
' list are read as shared state. Talep must be set before Load runs, which Yeni(FisTipNo, _Talep)
' does before calling Yeni(FisTipNo). YetkiKontol reads txtgcflag at Load time, so its value then
' decides whether price columns and money tabs are shown.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.PrileZo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents checkYazdirildiMi As DevExpress.XtraEditors.CheckEdit
    Public WithEvents txtDovKur As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents chkKapaliSiparis As DevExpress.XtraEditors.CheckEdit
    Public WithEvents txtKaporaDovizKodu As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtKaporaTutar As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Private connection built from the shared command's connection string, so opening and closing
    ''' it for the constructor's lookups leaves Islemler.Command's own connection untouched.
    ''' </summary>
    Dim Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)

    ''' <summary>
    ''' Error reporter tied to the application name and this form; every Catch that reports rather
    ''' than swallows goes through Msg.Hata.
    ''' </summary>
    Dim Msg As New Obredex.Editors.Messages(Islemler.ApplicationName, Me)

    Dim LimitBilgileri As Boolean = False

    Public YanBekle As Boolean = False

    Dim Bekle As Boolean = False

    Dim Komut As New SqlClient.SqlCommand

    Dim Cevir As New Obredex.Convert

    Dim GridDegisim As Boolean = False

    Public Talep As Boolean = False


    Public SatTekId As Integer = 0

    Dim IResult As Integer = 0

    ''' <summary>
    ''' Permission checker for the current user's permission code; YetkiKontol asks it for purchase
    ''' or sales price rights.
    ''' </summary>
    Dim Yetki As New Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
    ''' <summary>
    ''' Feature table whose seven text columns are added in the constructor; it starts with no rows.
    ''' </summary>
    Friend DtOzellik As New DataTable

    Public IskTutar As Boolean = False
    Public IskYuz As Boolean = False

    Public AdrBekle As Boolean = False
    Dim GenelIskOrani As Decimal = 0D
    ''' <summary>
    ''' Runs the designer setup first, because every control touched below must already exist, then
    ''' branches on Islemler.Uygulama to load unit codes and address titles, and finishes with grid,
    ''' digit, module and payment setup.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        Dim YetkiCef As New Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
        ' The object is not stored, so any setup it gives txtteslimatsekli must happen during its
        ' construction with the shared command.
        Dim TeslimatTip As New Obredex.Data.PrileZo.Repository.TeslimatTip(Islemler.Command, txtteslimatsekli)

        XtraUserControl11.Parameters(UserFinansTopluPlan1.GridViewFinansOdemePlan)

        ' Under ETA, code-type, price-type, special-code, similar-code and barcode columns are
        ' hidden and also taken out of the customization form, so users cannot bring them back.
        If Islemler.Uygulama = Obredex.Enums.Uygulama.ETA Then
            colSIPHARKODTIP.Visible = False
            colSIPHARKODTIP.OptionsColumn.ShowInCustomizationForm = False

            colSIPHARFIYTIP.Visible = False
            colSIPHARFIYTIP.OptionsColumn.ShowInCustomizationForm = False

            colSIPHAROZDESKOD.Visible = False
            colSIPHAROZDESKOD.OptionsColumn.ShowInCustomizationForm = False

            colSIPHARBENZERKOD.Visible = False
            colSIPHARBENZERKOD.OptionsColumn.ShowInCustomizationForm = False

            colSIPHARBARKOD.Visible = False
            colSIPHARBARKOD.OptionsColumn.ShowInCustomizationForm = False


            ' The invoice-address group and BarButtonItem12 are hidden only in the ETA branch; the
            ' other branch leaves them as the designer set them.
            grpFatAdr.Visible = False
            BarButtonItem12.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

            ' Closing first guarantees Open does not throw when the connection was left open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Sql As New SqlClient.SqlCommand
            Sql.Connection = Baglan
            ' ETA reads unit codes from distinct non-null OLCU_BR1 values of TBLSTSABIT, aliased
            ' to STKBIRIMKOD so both branches yield the same column name.
            Sql.CommandText = "select DISTINCT OLCU_BR1 as STKBIRIMKOD from TBLSTSABIT WITH(NOLOCK) WHERE OLCU_BR1 IS NOT NULL"

            Dim Da As New SqlClient.SqlDataAdapter(Sql)
            Dim Tb As New DataTable
            Da.Fill(Tb)


            ' The adapter keeps a reference to Sql, so changing CommandText and calling Fill again
            ' runs this second query into a new table. Each row shows as number-dash-code, e.g.
            ' BASITEMNO 3 with BASKOD X displays as "3-X".
            Sql.CommandText = "select BASITEMNO,cast(BASITEMNO as varchar) + '-' + BASKOD as BASKOD from  " & Islemler.SirketName & "..BASLIKTAN WITH(NOLOCK) " & vbCrLf & "WHERE BASMODUL=2 AND BASKONU=41 ORDER BY BASITEMNO"

            Dim Tb2 As New DataTable
            Da.Fill(Tb2)
            txtSevkAdresNo.Properties.DataSource = Tb2
            txtSevkAdresNo.Properties.ValueMember = "BASITEMNO"
            txtSevkAdresNo.Properties.DisplayMember = "BASKOD"


            ' Shipping and invoice address lookups share the same DataTable instance, so both list
            ' exactly the same rows.
            txtFatAdresNo.Properties.DataSource = Tb2
            txtFatAdresNo.Properties.ValueMember = "BASITEMNO"
            txtFatAdresNo.Properties.DisplayMember = "BASKOD"


            ' Only the first column of each unit row is added to secBrm, as text; an empty result
            ' leaves the list empty.
            For i = 0 To Tb.Rows.Count - 1
                secBrm.Items.Add(Tb.Rows(i)(0).ToString)
            Next

            ' The adapter leaves an already open connection open, so it has to be closed
            ' explicitly here.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Dim enum_Cevir As New Obredex.Convert
            ' txtKaynak lists the Moduller enum as a table read through its ID and NAME columns.
            txtKaynak.Properties.DataSource = enum_Cevir.EnumToDatatable(GetType(Obredex.Enums.Moduller))
            txtKaynak.Properties.ValueMember = "ID"
            txtKaynak.Properties.DisplayMember = "NAME"

            ' Set in both branches even though ETA hides this column, so the column always has
            ' this editor.
            colSIPHARKODTIP.ColumnEdit = New Obredex.Data.Eta.Repository.KodTipGrid()

        Else

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Dim Sql As New SqlClient.SqlCommand
            Sql.Connection = Baglan
            ' Outside ETA, unit codes come from the company database's STKBIRIM table, with the
            ' database name from Islemler.SirketName placed before the table name.
            Sql.CommandText = "select STKBIRIMKOD from " & Islemler.SirketName & "..STKBIRIM WITH(NOLOCK)"

            Dim Da As New SqlClient.SqlDataAdapter(Sql)
            Dim Tb As New DataTable
            Da.Fill(Tb)


            Sql.CommandText = "select BASITEMNO,cast(BASITEMNO as varchar) + '-' + BASKOD as BASKOD from " & Islemler.SirketName & "..BASLIKTAN WITH(NOLOCK) " & vbCrLf & "WHERE BASMODUL=2 AND BASKONU=41 ORDER BY BASITEMNO"

            Dim Tb2 As New DataTable
            Da.Fill(Tb2)
            txtSevkAdresNo.Properties.DataSource = Tb2
            txtSevkAdresNo.Properties.ValueMember = "BASITEMNO"
            txtSevkAdresNo.Properties.DisplayMember = "BASKOD"


            txtFatAdresNo.Properties.DataSource = Tb2
            txtFatAdresNo.Properties.ValueMember = "BASITEMNO"
            txtFatAdresNo.Properties.DisplayMember = "BASKOD"


            For i = 0 To Tb.Rows.Count - 1
                secBrm.Items.Add(Tb.Rows(i)(0).ToString)
            Next

            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Dim enum_Cevir As New Obredex.Convert
            txtKaynak.Properties.DataSource = enum_Cevir.EnumToDatatable(GetType(Obredex.Enums.Moduller))
            txtKaynak.Properties.ValueMember = "ID"
            txtKaynak.Properties.DisplayMember = "NAME"

            colSIPHARKODTIP.ColumnEdit = New Obredex.Data.Eta.Repository.KodTipGrid()

        End If

        '------------------------------------------
        'GRİD AYARLARI
        Dim gv As New Obredex.Views.Grid(FrmSipFisGridView1)
        ' Grid helper applied to the order line grid; VeriListeAyar(50) is called on a separate
        ' helper instance in Load.
        gv.Indicator(50)
        gv.EditSettings()
        ' With the CRM module on, the CRM header and activity button show and are left out of the
        ' search menu. With it off, they are hidden but flagged for the search menu.
        If Config(0).MdlCrm = True Then
            MdlCrmHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            MdlCrmHeader.VisibleInSearchMenu = False

            btnAktivite.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            btnAktivite.VisibleInSearchMenu = False
        Else
            MdlCrmHeader.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            MdlCrmHeader.VisibleInSearchMenu = True

            btnAktivite.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            btnAktivite.VisibleInSearchMenu = True
        End If
        '------------------------------------------------
        'BasamakAyar

        Obredex.Editors.HaneBoy.Column(colSIPHARMIKTAR, Islemler.HaneBoy.Miktar)
        ' Each column gets the Islemler.HaneBoy setting for its value kind. Quantities and
        ' packaging use Miktar, and currency price uses DovizFiyat. Indicator total, VAT amount
        ' and VAT base also use DovizFiyat. Unit price, VAT rate, discount rates and amounts, and
        ' the EBT columns use Fiyat.
        Obredex.Editors.HaneBoy.Column(colSIPHARMIKTAR2, Islemler.HaneBoy.Miktar)
        Obredex.Editors.HaneBoy.Column(colSIPHARMIKTAR3, Islemler.HaneBoy.Miktar)
        Obredex.Editors.HaneBoy.Column(colSIPHARAMBALAJMIK, Islemler.HaneBoy.Miktar)
        ' Called between the quantity and price settings; its own logic decides the
        ' sample-approval column's state.
        NumuneOnayKolonGoster()
        Obredex.Editors.HaneBoy.Column(colSIPHARDOVFIYAT, Islemler.HaneBoy.DovizFiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARFIYAT, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARTUTAR, Islemler.HaneBoy.Tutar)

        Obredex.Editors.HaneBoy.Column(colSIPHARDOVKUR, Islemler.HaneBoy.DovizKur)
        Obredex.Editors.HaneBoy.Column(colSIPHARDOVTUTAR, Islemler.HaneBoy.DovizTutar)

        Obredex.Editors.HaneBoy.Column(colSIPHARTOPLAMIND, Islemler.HaneBoy.DovizFiyat)

        Obredex.Editors.HaneBoy.Column(colSIPHARKDVTUTAR, Islemler.HaneBoy.DovizFiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARKDVMATRAH, Islemler.HaneBoy.DovizFiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARKDVYUZ, Islemler.HaneBoy.Fiyat)

        Obredex.Editors.HaneBoy.Column(colSIPHARISKYUZ1, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYUZ2, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYUZ3, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYUZ4, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYUZ5, Islemler.HaneBoy.Fiyat)

        Obredex.Editors.HaneBoy.Column(colSIPHARISKYTUT1, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYTUT2, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYTUT3, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYTUT4, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHARISKYTUT5, Islemler.HaneBoy.Fiyat)

        Obredex.Editors.HaneBoy.Column(colSIPHAREBTAGR, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHAREBTHCM, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHAREBTBOY, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHAREBTEN, Islemler.HaneBoy.Fiyat)
        Obredex.Editors.HaneBoy.Column(colSIPHAREBTYUK, Islemler.HaneBoy.Fiyat)


        ' Any failure while adding the feature columns is swallowed, leaving DtOzellik with
        ' whatever columns were added before it.
        Try
            DtOzellik.Columns.Add("STKHAROZELLIK")
            DtOzellik.Columns.Add("STKHARDEGER")
            DtOzellik.Columns.Add("STKHARDEGER2")
            DtOzellik.Columns.Add("STKHARDEGER3")
            DtOzellik.Columns.Add("STKHARDEGER4")
            DtOzellik.Columns.Add("STKHARDEGER5")
            DtOzellik.Columns.Add("STKHAROZSTKKOD")

        Catch ex As Exception

        End Try

        ' Module visibility, then payment data, then focus: the date box is focused last so the
        ' form opens on it.
        ModulGizleGoster()

        OdemeGetir()

        Me.tabFisBilgileri.Focus()
        Me.txttarih.Focus()

    End Sub

    ''' <summary>
    ''' Shows or hides product and service bar items from Config(0) module flags. It also shows the
    ''' second button of secParti (index 1) only when the quotation module is on. Any error, such as
    ''' a missing Config row or fewer than two buttons, is swallowed and leaves earlier settings in
    ''' place.
    ''' </summary>
    Sub ModulGizleGoster()

        Try
            If Config(0).MdlUrun Then
                BarUrunYonetimi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                btnYeniUrunKarti.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                btnBarUrunBilgi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                BarUrunYonetimi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnYeniUrunKarti.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnBarUrunBilgi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If Config(0).MdlHizmet Then
                BarHizmetYonetimi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                btnYeniHizmetKart.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                btnBarHizmetBilgi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                BarHizmetYonetimi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnYeniHizmetKart.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                btnBarHizmetBilgi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If Config(0).MdlObredexTeklif Then
                secParti.Buttons.Item(1).Visible = True
            Else
                secParti.Buttons.Item(1).Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies per-load settings in order: application-type controls, Talep restrictions,
    ''' permissions, grid list settings (VeriListeAyar 50), headers and parameters. Any exception
    ''' stops the remaining steps and is shown through Msg.Hata.
    ''' </summary>
    Private Sub FrmSiparis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            If Islemler.Uygulama = Obredex.Enums.Uygulama.ETA Then
                PictureEdit1.Visible = False
                btnYeniMusteri.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Else
                PictureEdit1.Visible = True
                btnYeniMusteri.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If

            ' In Talep mode the second document number and firm-order check are locked and
            ' Save-and-New is hidden. Talep must already be True before Load fires.
            If Talep Then
                txtEvrakNo2.Enabled = False
                chkKesinSiparis.Enabled = False
                btnKaydetYeni.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            Me.tabFisBilgileri.Focus()
            Me.txttarih.TabIndex = 0
            Me.txttarih.Focus()

            YetkiKontol()

            Dim gv As New Obredex.Views.Grid(FrmSipFisGridView1)
            gv.VeriListeAyar(50)

            BaslikGetir()

            EnumGizleGoster()


            ' Focus is set again after the setup calls so the date box ends up focused even if a
            ' step moved focus.
            Me.tabFisBilgileri.Focus()
            Me.txttarih.Focus()


        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A parameter value of 1 lets users type into secParti. Any other value hides its text box so
    ''' only its buttons can be used. Errors are swallowed.
    ''' </summary>
    Sub EnumGizleGoster()

        Try
            If Obredex.Params.ParamList.Siparis.GSatisSiparisPartiGiriseIzinVer = 1 Then
                secParti.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
            Else
                secParti.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Picks purchase or sales price rights from txtgcflag and shows or hides every column whose
    ''' Tag contains FIYAT, plus the money groups, tabs and deposit group, together.
    ''' </summary>
    Sub YetkiKontol()
        Try

            Dim it As Boolean = False
            Dim bt As Boolean = False

            ' The trimmed text is compared with a number, so "1" means purchase and "2" means
            ' sales. Any other number leaves bt False and hides all price items. Non-numeric text
            ' raises an error reported by Msg.Hata.
            If txtgcflag.Text.Trim = 1 Then   'Alış siparişi yetkileri
                bt = Yetki.Satinalma(Obredex.Yetki.Satinalma.AlSSiparisTutar) 'Birim Fiyat
                it = Yetki.Satinalma(Obredex.Yetki.Satinalma.AlSSiparisIskOran)

            ElseIf txtgcflag.Text.Trim = 2 Then
                bt = Yetki.Siparis(Obredex.Yetki.Siparis.SatSSiparisTutar) 'Birim Fiyat
                it = Yetki.Siparis(Obredex.Yetki.Siparis.SatSSiparisIskOran)
            End If

            If bt = True Then
                For Each cl As GridColumn In FrmSipFisGridView1.Columns
                    ' Only tagged columns are touched; columns with no Tag keep their designer
                    ' visibility.
                    If cl.Tag IsNot Nothing AndAlso cl.Tag.ToString.Contains("FIYAT") Then
                        cl.Visible = True
                        cl.OptionsColumn.ShowInCustomizationForm = True
                    End If
                Next

                GroupControl5.Visible = True
                GroupControl6.Visible = True
                tabDovizBilgileri.PageVisible = True
                tabToplamlar.PageVisible = True
                tabOdemePlan.PageVisible = True
                grupKapora.Visible = True
                tabDetayBilgi.PageVisible = True


            Else
                For Each cl As GridColumn In FrmSipFisGridView1.Columns
                    If cl.Tag IsNot Nothing AndAlso cl.Tag.ToString.Contains("FIYAT") Then
                        cl.Visible = False
                        cl.OptionsColumn.ShowInCustomizationForm = False
                    End If
                Next
                GroupControl5.Visible = False
                GroupControl6.Visible = False

                tabDovizBilgileri.PageVisible = False
                tabToplamlar.PageVisible = False
                tabOdemePlan.PageVisible = False
                grupKapora.Visible = False
                tabDetayBilgi.PageVisible = False
            End If

            ' The payment-plan button follows the payment-plan tab, so it shows only when price
            ' rights were granted above.
            If tabOdemePlan.PageVisible = True Then
                btnOdemePlanHesapla.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Else
                btnOdemePlanHesapla.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If



        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Talep to True whatever _Talep holds, then runs the single-argument Yeni, so Talep is
    ''' already True during that call.
    ''' </summary>
    Public Sub Yeni(ByVal FisTipNo As Integer, _Talep As Boolean)
        Try
            Talep = True
            Yeni(FisTipNo)

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
