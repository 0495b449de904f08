Partial Class FrmMusteriSikayet
    Inherits DevExpress.XtraEditors.XtraForm

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMusteriSikayet))
        BarManager1 = New DevExpress.XtraBars.BarManager(components)
        Bar1 = New DevExpress.XtraBars.Bar()
        btnYeni = New DevExpress.XtraBars.BarButtonItem()
        btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        btnListe = New DevExpress.XtraBars.BarButtonItem()
        btnSiparisKalemiSec = New DevExpress.XtraBars.BarButtonItem()
        btnKapat = New DevExpress.XtraBars.BarButtonItem()
        barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        GridControlList = New DevExpress.XtraGrid.GridControl()
        GridViewList = New DevExpress.XtraGrid.Views.Grid.GridView()
        colSikRefNo = New DevExpress.XtraGrid.Columns.GridColumn()
        colTarih = New DevExpress.XtraGrid.Columns.GridColumn()
        colDurum = New DevExpress.XtraGrid.Columns.GridColumn()
        colOncelik = New DevExpress.XtraGrid.Columns.GridColumn()
        colCariUnvan = New DevExpress.XtraGrid.Columns.GridColumn()
        colStok = New DevExpress.XtraGrid.Columns.GridColumn()
        colMiktar = New DevExpress.XtraGrid.Columns.GridColumn()
        PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        cmbDurumFiltre = New DevExpress.XtraEditors.ComboBoxEdit()
        lblDurumFiltre = New DevExpress.XtraEditors.LabelControl()
        txtAra = New DevExpress.XtraEditors.TextEdit()
        lblAra = New DevExpress.XtraEditors.LabelControl()
        tabs = New DevExpress.XtraTab.XtraTabControl()
        tabGenel = New DevExpress.XtraTab.XtraTabPage()
        pnlGenel = New DevExpress.XtraEditors.PanelControl()
        grpSikayet = New DevExpress.XtraEditors.GroupControl()
        lblSikRefNo = New DevExpress.XtraEditors.LabelControl()
        txtSikRefNo = New DevExpress.XtraEditors.TextEdit()
        lblTarih = New DevExpress.XtraEditors.LabelControl()
        txtTarih = New DevExpress.XtraEditors.DateEdit()
        lblDurum = New DevExpress.XtraEditors.LabelControl()
        txtDurum = New DevExpress.XtraEditors.ComboBoxEdit()
        lblOncelik = New DevExpress.XtraEditors.LabelControl()
        txtOncelik = New DevExpress.XtraEditors.ComboBoxEdit()
        lblSipRefNo = New DevExpress.XtraEditors.LabelControl()
        txtSipRefNo = New DevExpress.XtraEditors.TextEdit()
        lblTakipNo = New DevExpress.XtraEditors.LabelControl()
        txtTakipNo = New DevExpress.XtraEditors.TextEdit()
        lblCariKod = New DevExpress.XtraEditors.LabelControl()
        txtCariKod = New DevExpress.XtraEditors.ButtonEdit()
        lblCariUnvan = New DevExpress.XtraEditors.LabelControl()
        txtCariUnvan = New DevExpress.XtraEditors.TextEdit()
        lblStkKod = New DevExpress.XtraEditors.LabelControl()
        txtStkKod = New DevExpress.XtraEditors.ButtonEdit()
        lblStkCins = New DevExpress.XtraEditors.LabelControl()
        txtStkCins = New DevExpress.XtraEditors.TextEdit()
        lblBirim = New DevExpress.XtraEditors.LabelControl()
        txtBirim = New DevExpress.XtraEditors.TextEdit()
        lblPartiNo = New DevExpress.XtraEditors.LabelControl()
        txtPartiNo = New DevExpress.XtraEditors.TextEdit()
        lblSeriNo1 = New DevExpress.XtraEditors.LabelControl()
        txtSeriNo1 = New DevExpress.XtraEditors.TextEdit()
        lblSipMiktar = New DevExpress.XtraEditors.LabelControl()
        txtSipMiktar = New DevExpress.XtraEditors.SpinEdit()
        lblTesMiktar = New DevExpress.XtraEditors.LabelControl()
        txtTesMiktar = New DevExpress.XtraEditors.SpinEdit()
        lblAcikMiktar = New DevExpress.XtraEditors.LabelControl()
        txtAcikMiktar = New DevExpress.XtraEditors.SpinEdit()
        lblSikMiktar = New DevExpress.XtraEditors.LabelControl()
        txtSikMiktar = New DevExpress.XtraEditors.SpinEdit()
        lblSikTip = New DevExpress.XtraEditors.LabelControl()
        txtSikTip = New DevExpress.XtraEditors.ComboBoxEdit()
        lblMusteriBeklenti = New DevExpress.XtraEditors.LabelControl()
        txtMusteriBeklenti = New DevExpress.XtraEditors.ComboBoxEdit()
        lblMusteriSikayetNo = New DevExpress.XtraEditors.LabelControl()
        txtMusteriSikayetNo = New DevExpress.XtraEditors.TextEdit()
        lblYurtIciDisi = New DevExpress.XtraEditors.LabelControl()
        txtYurtIciDisi = New DevExpress.XtraEditors.ComboBoxEdit()
        lblHataProsesi = New DevExpress.XtraEditors.LabelControl()
        txtHataProsesi = New DevExpress.XtraEditors.ComboBoxEdit()
        lblTespitYeri = New DevExpress.XtraEditors.LabelControl()
        txtTespitYeri = New DevExpress.XtraEditors.ComboBoxEdit()
        lblTespitSekli = New DevExpress.XtraEditors.LabelControl()
        txtTespitSekli = New DevExpress.XtraEditors.ComboBoxEdit()
        lblMalzemeKalitesi = New DevExpress.XtraEditors.LabelControl()
        txtMalzemeKalitesi = New DevExpress.XtraEditors.TextEdit()
        lblAgirlik = New DevExpress.XtraEditors.LabelControl()
        txtAgirlik = New DevExpress.XtraEditors.SpinEdit()
        lblToplamAgirlik = New DevExpress.XtraEditors.LabelControl()
        txtToplamAgirlik = New DevExpress.XtraEditors.SpinEdit()
        lblReworkAdet = New DevExpress.XtraEditors.LabelControl()
        txtReworkAdet = New DevExpress.XtraEditors.SpinEdit()
        lblSortingFiyat = New DevExpress.XtraEditors.LabelControl()
        txtSortingFiyat = New DevExpress.XtraEditors.SpinEdit()
        lblRetouchingFiyat = New DevExpress.XtraEditors.LabelControl()
        txtRetouchingFiyat = New DevExpress.XtraEditors.SpinEdit()
        lblSikayetMaliyeti = New DevExpress.XtraEditors.LabelControl()
        txtSikayetMaliyeti = New DevExpress.XtraEditors.SpinEdit()
        lblUrunFiyati = New DevExpress.XtraEditors.LabelControl()
        txtUrunFiyati = New DevExpress.XtraEditors.SpinEdit()
        lblIadeMaliyeti = New DevExpress.XtraEditors.LabelControl()
        txtIadeMaliyeti = New DevExpress.XtraEditors.SpinEdit()
        lblDovizBilgi = New DevExpress.XtraEditors.LabelControl()
        txtDovizKodu = New DevExpress.XtraEditors.ButtonEdit()
        lblKapanmaTarihi = New DevExpress.XtraEditors.LabelControl()
        txtKapanmaTarihi = New DevExpress.XtraEditors.DateEdit()
        lblCozumSuresi = New DevExpress.XtraEditors.LabelControl()
        txtCozumSuresi = New DevExpress.XtraEditors.SpinEdit()
        lblRamsLcc = New DevExpress.XtraEditors.LabelControl()
        txtRamsLcc = New DevExpress.XtraEditors.ComboBoxEdit()
        lblSikayetAciklama = New DevExpress.XtraEditors.LabelControl()
        txtSikayetAciklama = New DevExpress.XtraEditors.MemoEdit()
        tabDokuman = New DevExpress.XtraTab.XtraTabPage()
        doc = New ObredexComponents.userDocument()
        BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(components)
        CType(BarManager1, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl1, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl1.Panel1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel1.SuspendLayout()
        CType(SplitContainerControl1.Panel2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel2.SuspendLayout()
        SplitContainerControl1.SuspendLayout()
        CType(GridControlList, ComponentModel.ISupportInitialize).BeginInit()
        CType(GridViewList, ComponentModel.ISupportInitialize).BeginInit()
        CType(PanelControl1, ComponentModel.ISupportInitialize).BeginInit()
        PanelControl1.SuspendLayout()
        CType(cmbDurumFiltre.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtAra.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(tabs, ComponentModel.ISupportInitialize).BeginInit()
        tabs.SuspendLayout()
        tabGenel.SuspendLayout()
        CType(pnlGenel, ComponentModel.ISupportInitialize).BeginInit()
        pnlGenel.SuspendLayout()
        CType(grpSikayet, ComponentModel.ISupportInitialize).BeginInit()
        grpSikayet.SuspendLayout()
        CType(txtSikRefNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTarih.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTarih.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtDurum.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtOncelik.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSipRefNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTakipNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtCariKod.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtCariUnvan.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtStkKod.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtStkCins.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtBirim.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtPartiNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSeriNo1.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSipMiktar.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTesMiktar.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtAcikMiktar.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSikMiktar.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSikTip.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtMusteriBeklenti.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtMusteriSikayetNo.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtYurtIciDisi.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtHataProsesi.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTespitYeri.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtTespitSekli.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtMalzemeKalitesi.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtAgirlik.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtToplamAgirlik.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtReworkAdet.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSortingFiyat.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtRetouchingFiyat.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSikayetMaliyeti.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtUrunFiyati.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtIadeMaliyeti.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtDovizKodu.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtKapanmaTarihi.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtKapanmaTarihi.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtCozumSuresi.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtRamsLcc.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(txtSikayetAciklama.Properties, ComponentModel.ISupportInitialize).BeginInit()
        tabDokuman.SuspendLayout()
        CType(BehaviorManager1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' BarManager1
        ' 
        BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Bar1})
        BarManager1.DockControls.Add(barDockControlTop)
        BarManager1.DockControls.Add(barDockControlBottom)
        BarManager1.DockControls.Add(barDockControlLeft)
        BarManager1.DockControls.Add(barDockControlRight)
        BarManager1.Form = Me
        BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {btnYeni, btnKaydet, btnListe, btnKapat, btnSiparisKalemiSec})
        BarManager1.MaxItemId = 5
        ' 
        ' Bar1
        ' 
        Bar1.BarName = "Araç Çubuğu"
        Bar1.DockCol = 0
        Bar1.DockRow = 0
        Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, btnYeni, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, btnKaydet, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, btnListe, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, btnSiparisKalemiSec, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, btnKapat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Bar1.OptionsBar.AllowQuickCustomization = False
        Bar1.OptionsBar.DrawBorder = False
        Bar1.OptionsBar.DrawDragBorder = False
        Bar1.OptionsBar.UseWholeRow = True
        Bar1.Text = "Araç Çubuğu"
        ' 
        ' btnYeni
        ' 
        btnYeni.Caption = "Yeni"
        btnYeni.Id = 0
        btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), Image)
        btnYeni.Name = "btnYeni"
        ' 
        ' btnKaydet
        ' 
        btnKaydet.Caption = "Kaydet (F2)"
        btnKaydet.Id = 1
        btnKaydet.ImageOptions.Image = My.Resources.Resources.save_16x16
        btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.F2)
        btnKaydet.Name = "btnKaydet"
        ' 
        ' btnListe
        ' 
        btnListe.Caption = "Liste"
        btnListe.Id = 2
        btnListe.ImageOptions.Image = CType(resources.GetObject("btnListe.ImageOptions.Image"), Image)
        btnListe.Name = "btnListe"
        ' 
        ' btnSiparisKalemiSec
        ' 
        btnSiparisKalemiSec.Caption = "Sipariş Kalemi Seç (F3)"
        btnSiparisKalemiSec.Id = 4
        btnSiparisKalemiSec.ImageOptions.Image = My.Resources.Resources.boorderitem_16x16
        btnSiparisKalemiSec.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.F3)
        btnSiparisKalemiSec.Name = "btnSiparisKalemiSec"
        ' 
        ' btnKapat
        ' 
        btnKapat.Caption = "Kapat (Esc)"
        btnKapat.Id = 3
        btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), Image)
        btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.Escape)
        btnKapat.Name = "btnKapat"
        ' 
        ' barDockControlTop
        ' 
        barDockControlTop.CausesValidation = False
        barDockControlTop.Dock = DockStyle.Top
        barDockControlTop.Location = New Point(0, 0)
        barDockControlTop.Manager = BarManager1
        barDockControlTop.Size = New Size(980, 33)
        ' 
        ' barDockControlBottom
        ' 
        barDockControlBottom.CausesValidation = False
        barDockControlBottom.Dock = DockStyle.Bottom
        barDockControlBottom.Location = New Point(0, 700)
        barDockControlBottom.Manager = BarManager1
        barDockControlBottom.Size = New Size(980, 0)
        ' 
        ' barDockControlLeft
        ' 
        barDockControlLeft.CausesValidation = False
        barDockControlLeft.Dock = DockStyle.Left
        barDockControlLeft.Location = New Point(0, 33)
        barDockControlLeft.Manager = BarManager1
        barDockControlLeft.Size = New Size(0, 667)
        ' 
        ' barDockControlRight
        ' 
        barDockControlRight.CausesValidation = False
        barDockControlRight.Dock = DockStyle.Right
        barDockControlRight.Location = New Point(980, 33)
        barDockControlRight.Manager = BarManager1
        barDockControlRight.Size = New Size(0, 667)
        ' 
        ' SplitContainerControl1
        ' 
        SplitContainerControl1.Dock = DockStyle.Fill
        SplitContainerControl1.Location = New Point(0, 33)
        SplitContainerControl1.Name = "SplitContainerControl1"
        ' 
        ' SplitContainerControl1.Panel1
        ' 
        SplitContainerControl1.Panel1.Controls.Add(GridControlList)
        SplitContainerControl1.Panel1.Controls.Add(PanelControl1)
        SplitContainerControl1.Panel1.MinSize = 300
        ' 
        ' SplitContainerControl1.Panel2
        ' 
        SplitContainerControl1.Panel2.Controls.Add(tabs)
        SplitContainerControl1.Panel2.MinSize = 690
        SplitContainerControl1.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2
        SplitContainerControl1.Size = New Size(980, 667)
        SplitContainerControl1.SplitterPosition = 0
        SplitContainerControl1.TabIndex = 4
        ' 
        ' GridControlList
        ' 
        GridControlList.Dock = DockStyle.Fill
        GridControlList.Location = New Point(0, 62)
        GridControlList.MainView = GridViewList
        GridControlList.MenuManager = BarManager1
        GridControlList.Name = "GridControlList"
        GridControlList.Size = New Size(0, 0)
        GridControlList.TabIndex = 0
        GridControlList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {GridViewList})
        ' 
        ' GridViewList
        ' 
        GridViewList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colSikRefNo, colTarih, colDurum, colOncelik, colCariUnvan, colStok, colMiktar})
        GridViewList.GridControl = GridControlList
        GridViewList.Name = "GridViewList"
        GridViewList.OptionsBehavior.Editable = False
        GridViewList.OptionsSelection.EnableAppearanceFocusedCell = False
        GridViewList.OptionsView.ColumnAutoWidth = False
        GridViewList.OptionsView.ShowAutoFilterRow = True
        GridViewList.OptionsView.ShowGroupPanel = False
        GridViewList.OptionsView.ShowIndicator = False
        ' 
        ' colSikRefNo
        ' 
        colSikRefNo.Caption = "No"
        colSikRefNo.FieldName = "SIPSKEVRAKNO"
        colSikRefNo.Name = "colSikRefNo"
        colSikRefNo.Visible = True
        colSikRefNo.VisibleIndex = 0
        colSikRefNo.Width = 55
        ' 
        ' colTarih
        ' 
        colTarih.Caption = "Tarih"
        colTarih.DisplayFormat.FormatString = "dd.MM.yyyy"
        colTarih.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        colTarih.FieldName = "SIPSKTAR"
        colTarih.Name = "colTarih"
        colTarih.Visible = True
        colTarih.VisibleIndex = 1
        colTarih.Width = 76
        ' 
        ' colDurum
        ' 
        colDurum.Caption = "Durum"
        colDurum.FieldName = "SIPSKDURUM"
        colDurum.Name = "colDurum"
        colDurum.Visible = True
        colDurum.VisibleIndex = 2
        colDurum.Width = 110
        ' 
        ' colOncelik
        ' 
        colOncelik.Caption = "Öncelik"
        colOncelik.FieldName = "SIPSKONCELIK"
        colOncelik.Name = "colOncelik"
        colOncelik.Visible = True
        colOncelik.VisibleIndex = 3
        colOncelik.Width = 70
        ' 
        ' colCariUnvan
        ' 
        colCariUnvan.Caption = "Müşteri"
        colCariUnvan.FieldName = "SIPSKCARUNVAN"
        colCariUnvan.Name = "colCariUnvan"
        colCariUnvan.Visible = True
        colCariUnvan.VisibleIndex = 4
        colCariUnvan.Width = 150
        ' 
        ' colStok
        ' 
        colStok.Caption = "Stok"
        colStok.FieldName = "SIPSKSTKKOD"
        colStok.Name = "colStok"
        colStok.Visible = True
        colStok.VisibleIndex = 5
        colStok.Width = 95
        ' 
        ' colMiktar
        ' 
        colMiktar.Caption = "Miktar"
        colMiktar.DisplayFormat.FormatString = "n2"
        colMiktar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colMiktar.FieldName = "SIPSKMIKTAR"
        colMiktar.Name = "colMiktar"
        colMiktar.Visible = True
        colMiktar.VisibleIndex = 6
        colMiktar.Width = 70
        ' 
        ' PanelControl1
        ' 
        PanelControl1.Controls.Add(cmbDurumFiltre)
        PanelControl1.Controls.Add(lblDurumFiltre)
        PanelControl1.Controls.Add(txtAra)
        PanelControl1.Controls.Add(lblAra)
        PanelControl1.Dock = DockStyle.Top
        PanelControl1.Location = New Point(0, 0)
        PanelControl1.Name = "PanelControl1"
        PanelControl1.Size = New Size(0, 62)
        PanelControl1.TabIndex = 1
        ' 
        ' cmbDurumFiltre
        ' 
        cmbDurumFiltre.Location = New Point(238, 28)
        cmbDurumFiltre.Name = "cmbDurumFiltre"
        cmbDurumFiltre.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        cmbDurumFiltre.Properties.Items.AddRange(New Object() {"Tümü", "Yeni", "İncelemede", "Müşteri Dönüşü Bekliyor", "Kapandı", "Reddedildi"})
        cmbDurumFiltre.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        cmbDurumFiltre.Size = New Size(142, 22)
        cmbDurumFiltre.TabIndex = 0
        ' 
        ' lblDurumFiltre
        ' 
        lblDurumFiltre.Location = New Point(237, 10)
        lblDurumFiltre.Name = "lblDurumFiltre"
        lblDurumFiltre.Size = New Size(31, 13)
        lblDurumFiltre.TabIndex = 1
        lblDurumFiltre.Text = "Durum"
        ' 
        ' txtAra
        ' 
        txtAra.Location = New Point(10, 28)
        txtAra.Name = "txtAra"
        txtAra.Size = New Size(220, 22)
        txtAra.TabIndex = 2
        ' 
        ' lblAra
        ' 
        lblAra.Location = New Point(9, 10)
        lblAra.Name = "lblAra"
        lblAra.Size = New Size(17, 13)
        lblAra.TabIndex = 3
        lblAra.Text = "Ara"
        ' 
        ' tabs
        ' 
        tabs.Dock = DockStyle.Fill
        tabs.Location = New Point(0, 0)
        tabs.Name = "tabs"
        tabs.SelectedTabPage = tabGenel
        tabs.Size = New Size(980, 667)
        tabs.TabIndex = 0
        tabs.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {tabGenel, tabDokuman})
        ' 
        ' tabGenel
        ' 
        tabGenel.Controls.Add(pnlGenel)
        tabGenel.ImageOptions.Image = My.Resources.Resources.info_16x16
        tabGenel.Name = "tabGenel"
        tabGenel.Size = New Size(978, 641)
        tabGenel.Text = "Genel Bilgiler"
        ' 
        ' pnlGenel
        ' 
        pnlGenel.Controls.Add(grpSikayet)
        pnlGenel.Dock = DockStyle.Fill
        pnlGenel.Location = New Point(0, 0)
        pnlGenel.Name = "pnlGenel"
        pnlGenel.Size = New Size(978, 641)
        pnlGenel.TabIndex = 0
        ' 
        ' grpSikayet
        ' 
        grpSikayet.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grpSikayet.CaptionImageOptions.Image = My.Resources.Resources.botask_16x16
        grpSikayet.Controls.Add(lblSikRefNo)
        grpSikayet.Controls.Add(txtSikRefNo)
        grpSikayet.Controls.Add(lblTarih)
        grpSikayet.Controls.Add(txtTarih)
        grpSikayet.Controls.Add(lblDurum)
        grpSikayet.Controls.Add(txtDurum)
        grpSikayet.Controls.Add(lblOncelik)
        grpSikayet.Controls.Add(txtOncelik)
        grpSikayet.Controls.Add(lblSipRefNo)
        grpSikayet.Controls.Add(txtSipRefNo)
        grpSikayet.Controls.Add(lblTakipNo)
        grpSikayet.Controls.Add(txtTakipNo)
        grpSikayet.Controls.Add(lblCariKod)
        grpSikayet.Controls.Add(txtCariKod)
        grpSikayet.Controls.Add(lblCariUnvan)
        grpSikayet.Controls.Add(txtCariUnvan)
        grpSikayet.Controls.Add(lblStkKod)
        grpSikayet.Controls.Add(txtStkKod)
        grpSikayet.Controls.Add(lblStkCins)
        grpSikayet.Controls.Add(txtStkCins)
        grpSikayet.Controls.Add(lblBirim)
        grpSikayet.Controls.Add(txtBirim)
        grpSikayet.Controls.Add(lblPartiNo)
        grpSikayet.Controls.Add(txtPartiNo)
        grpSikayet.Controls.Add(lblSeriNo1)
        grpSikayet.Controls.Add(txtSeriNo1)
        grpSikayet.Controls.Add(lblSipMiktar)
        grpSikayet.Controls.Add(txtSipMiktar)
        grpSikayet.Controls.Add(lblTesMiktar)
        grpSikayet.Controls.Add(txtTesMiktar)
        grpSikayet.Controls.Add(lblAcikMiktar)
        grpSikayet.Controls.Add(txtAcikMiktar)
        grpSikayet.Controls.Add(lblSikMiktar)
        grpSikayet.Controls.Add(txtSikMiktar)
        grpSikayet.Controls.Add(lblSikTip)
        grpSikayet.Controls.Add(txtSikTip)
        grpSikayet.Controls.Add(lblMusteriBeklenti)
        grpSikayet.Controls.Add(txtMusteriBeklenti)
        grpSikayet.Controls.Add(lblMusteriSikayetNo)
        grpSikayet.Controls.Add(txtMusteriSikayetNo)
        grpSikayet.Controls.Add(lblYurtIciDisi)
        grpSikayet.Controls.Add(txtYurtIciDisi)
        grpSikayet.Controls.Add(lblHataProsesi)
        grpSikayet.Controls.Add(txtHataProsesi)
        grpSikayet.Controls.Add(lblTespitYeri)
        grpSikayet.Controls.Add(txtTespitYeri)
        grpSikayet.Controls.Add(lblTespitSekli)
        grpSikayet.Controls.Add(txtTespitSekli)
        grpSikayet.Controls.Add(lblMalzemeKalitesi)
        grpSikayet.Controls.Add(txtMalzemeKalitesi)
        grpSikayet.Controls.Add(lblAgirlik)
        grpSikayet.Controls.Add(txtAgirlik)
        grpSikayet.Controls.Add(lblToplamAgirlik)
        grpSikayet.Controls.Add(txtToplamAgirlik)
        grpSikayet.Controls.Add(lblReworkAdet)
        grpSikayet.Controls.Add(txtReworkAdet)
        grpSikayet.Controls.Add(lblSortingFiyat)
        grpSikayet.Controls.Add(txtSortingFiyat)
        grpSikayet.Controls.Add(lblRetouchingFiyat)
        grpSikayet.Controls.Add(txtRetouchingFiyat)
        grpSikayet.Controls.Add(lblSikayetMaliyeti)
        grpSikayet.Controls.Add(txtSikayetMaliyeti)
        grpSikayet.Controls.Add(lblUrunFiyati)
        grpSikayet.Controls.Add(txtUrunFiyati)
        grpSikayet.Controls.Add(lblIadeMaliyeti)
        grpSikayet.Controls.Add(txtIadeMaliyeti)
        grpSikayet.Controls.Add(lblDovizBilgi)
        grpSikayet.Controls.Add(txtDovizKodu)
        grpSikayet.Controls.Add(lblKapanmaTarihi)
        grpSikayet.Controls.Add(txtKapanmaTarihi)
        grpSikayet.Controls.Add(lblCozumSuresi)
        grpSikayet.Controls.Add(txtCozumSuresi)
        grpSikayet.Controls.Add(lblRamsLcc)
        grpSikayet.Controls.Add(txtRamsLcc)
        grpSikayet.Controls.Add(lblSikayetAciklama)
        grpSikayet.Controls.Add(txtSikayetAciklama)
        grpSikayet.Location = New Point(12, 8)
        grpSikayet.Name = "grpSikayet"
        grpSikayet.Size = New Size(962, 625)
        grpSikayet.TabIndex = 0
        grpSikayet.Text = "Müşteri Şikayet Kaydı"
        ' 
        ' lblSikRefNo
        ' 
        lblSikRefNo.Location = New Point(16, 36)
        lblSikRefNo.Name = "lblSikRefNo"
        lblSikRefNo.Size = New Size(51, 13)
        lblSikRefNo.TabIndex = 0
        lblSikRefNo.Text = "Şikayet No"
        ' 
        ' txtSikRefNo
        ' 
        txtSikRefNo.Location = New Point(16, 54)
        txtSikRefNo.Name = "txtSikRefNo"
        txtSikRefNo.Properties.ReadOnly = True
        txtSikRefNo.Size = New Size(219, 22)
        txtSikRefNo.TabIndex = 1
        ' 
        ' lblTarih
        ' 
        lblTarih.Location = New Point(251, 36)
        lblTarih.Name = "lblTarih"
        lblTarih.Size = New Size(24, 13)
        lblTarih.TabIndex = 2
        lblTarih.Text = "Tarih"
        ' 
        ' txtTarih
        ' 
        txtTarih.EditValue = New DateTime(2026, 5, 13, 0, 0, 0, 0)
        txtTarih.Location = New Point(251, 54)
        txtTarih.Name = "txtTarih"
        txtTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtTarih.Size = New Size(219, 22)
        txtTarih.TabIndex = 3
        ' 
        ' lblDurum
        ' 
        lblDurum.Location = New Point(486, 36)
        lblDurum.Name = "lblDurum"
        lblDurum.Size = New Size(31, 13)
        lblDurum.TabIndex = 4
        lblDurum.Text = "Durum"
        ' 
        ' txtDurum
        ' 
        txtDurum.Location = New Point(486, 54)
        txtDurum.Name = "txtDurum"
        txtDurum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtDurum.Properties.Items.AddRange(New Object() {"Yeni", "İncelemede", "Müşteri Dönüşü Bekliyor", "Kapandı", "Reddedildi"})
        txtDurum.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtDurum.Size = New Size(219, 22)
        txtDurum.TabIndex = 5
        ' 
        ' lblOncelik
        ' 
        lblOncelik.Location = New Point(721, 36)
        lblOncelik.Name = "lblOncelik"
        lblOncelik.Size = New Size(34, 13)
        lblOncelik.TabIndex = 6
        lblOncelik.Text = "Öncelik"
        ' 
        ' txtOncelik
        ' 
        txtOncelik.Location = New Point(721, 54)
        txtOncelik.Name = "txtOncelik"
        txtOncelik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtOncelik.Properties.Items.AddRange(New Object() {"Normal", "Düşük", "Yüksek", "Kritik"})
        txtOncelik.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtOncelik.Size = New Size(219, 22)
        txtOncelik.TabIndex = 7
        ' 
        ' lblSipRefNo
        ' 
        lblSipRefNo.Location = New Point(16, 88)
        lblSipRefNo.Name = "lblSipRefNo"
        lblSipRefNo.Size = New Size(67, 13)
        lblSipRefNo.TabIndex = 8
        lblSipRefNo.Text = "Sipariş Ref No"
        ' 
        ' txtSipRefNo
        ' 
        txtSipRefNo.Location = New Point(16, 106)
        txtSipRefNo.Name = "txtSipRefNo"
        txtSipRefNo.Properties.ReadOnly = True
        txtSipRefNo.Size = New Size(219, 22)
        txtSipRefNo.TabIndex = 9
        ' 
        ' lblTakipNo
        ' 
        lblTakipNo.Location = New Point(251, 88)
        lblTakipNo.Name = "lblTakipNo"
        lblTakipNo.Size = New Size(41, 13)
        lblTakipNo.TabIndex = 10
        lblTakipNo.Text = "Takip No"
        ' 
        ' txtTakipNo
        ' 
        txtTakipNo.Location = New Point(251, 106)
        txtTakipNo.Name = "txtTakipNo"
        txtTakipNo.Properties.ReadOnly = True
        txtTakipNo.Size = New Size(219, 22)
        txtTakipNo.TabIndex = 11
        ' 
        ' lblCariKod
        ' 
        lblCariKod.Location = New Point(486, 88)
        lblCariKod.Name = "lblCariKod"
        lblCariKod.Size = New Size(40, 13)
        lblCariKod.TabIndex = 12
        lblCariKod.Text = "Cari Kod"
        ' 
        ' txtCariKod
        ' 
        txtCariKod.Location = New Point(486, 106)
        txtCariKod.Name = "txtCariKod"
        txtCariKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        txtCariKod.Size = New Size(120, 22)
        txtCariKod.TabIndex = 13
        ' 
        ' lblCariUnvan
        ' 
        lblCariUnvan.Location = New Point(620, 88)
        lblCariUnvan.Name = "lblCariUnvan"
        lblCariUnvan.Size = New Size(53, 13)
        lblCariUnvan.TabIndex = 14
        lblCariUnvan.Text = "Cari Ünvan"
        ' 
        ' txtCariUnvan
        ' 
        txtCariUnvan.Location = New Point(620, 106)
        txtCariUnvan.Name = "txtCariUnvan"
        txtCariUnvan.Size = New Size(320, 22)
        txtCariUnvan.TabIndex = 15
        ' 
        ' lblStkKod
        ' 
        lblStkKod.Location = New Point(16, 140)
        lblStkKod.Name = "lblStkKod"
        lblStkKod.Size = New Size(42, 13)
        lblStkKod.TabIndex = 16
        lblStkKod.Text = "Stok Kod"
        ' 
        ' txtStkKod
        ' 
        txtStkKod.Location = New Point(16, 158)
        txtStkKod.Name = "txtStkKod"
        txtStkKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        txtStkKod.Size = New Size(219, 22)
        txtStkKod.TabIndex = 17
        ' 
        ' lblStkCins
        ' 
        lblStkCins.Location = New Point(251, 140)
        lblStkCins.Name = "lblStkCins"
        lblStkCins.Size = New Size(46, 13)
        lblStkCins.TabIndex = 18
        lblStkCins.Text = "Stok Cinsi"
        ' 
        ' txtStkCins
        ' 
        txtStkCins.Location = New Point(251, 158)
        txtStkCins.Name = "txtStkCins"
        txtStkCins.Size = New Size(454, 22)
        txtStkCins.TabIndex = 19
        ' 
        ' lblBirim
        ' 
        lblBirim.Location = New Point(721, 140)
        lblBirim.Name = "lblBirim"
        lblBirim.Size = New Size(22, 13)
        lblBirim.TabIndex = 20
        lblBirim.Text = "Birim"
        ' 
        ' txtBirim
        ' 
        txtBirim.Location = New Point(721, 158)
        txtBirim.Name = "txtBirim"
        txtBirim.Size = New Size(102, 22)
        txtBirim.TabIndex = 21
        ' 
        ' lblPartiNo
        ' 
        lblPartiNo.Location = New Point(837, 140)
        lblPartiNo.Name = "lblPartiNo"
        lblPartiNo.Size = New Size(38, 13)
        lblPartiNo.TabIndex = 22
        lblPartiNo.Text = "Parti No"
        ' 
        ' txtPartiNo
        ' 
        txtPartiNo.Location = New Point(837, 158)
        txtPartiNo.Name = "txtPartiNo"
        txtPartiNo.Properties.ReadOnly = True
        txtPartiNo.Size = New Size(103, 22)
        txtPartiNo.TabIndex = 23
        ' 
        ' lblSeriNo1
        ' 
        lblSeriNo1.Location = New Point(16, 192)
        lblSeriNo1.Name = "lblSeriNo1"
        lblSeriNo1.Size = New Size(34, 13)
        lblSeriNo1.TabIndex = 24
        lblSeriNo1.Text = "Seri No"
        ' 
        ' txtSeriNo1
        ' 
        txtSeriNo1.Location = New Point(16, 210)
        txtSeriNo1.Name = "txtSeriNo1"
        txtSeriNo1.Properties.ReadOnly = True
        txtSeriNo1.Size = New Size(219, 22)
        txtSeriNo1.TabIndex = 25
        ' 
        ' lblSipMiktar
        ' 
        lblSipMiktar.Location = New Point(251, 192)
        lblSipMiktar.Name = "lblSipMiktar"
        lblSipMiktar.Size = New Size(65, 13)
        lblSipMiktar.TabIndex = 26
        lblSipMiktar.Text = "Sipariş Miktarı"
        ' 
        ' txtSipMiktar
        ' 
        txtSipMiktar.EditValue = CDec(0D)
        txtSipMiktar.Location = New Point(251, 210)
        txtSipMiktar.Name = "txtSipMiktar"
        txtSipMiktar.Properties.DisplayFormat.FormatString = "n2"
        txtSipMiktar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSipMiktar.Properties.EditFormat.FormatString = "n2"
        txtSipMiktar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSipMiktar.Properties.Mask.EditMask = "n2"
        txtSipMiktar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtSipMiktar.Properties.ReadOnly = True
        txtSipMiktar.Size = New Size(219, 22)
        txtSipMiktar.TabIndex = 27
        ' 
        ' lblTesMiktar
        ' 
        lblTesMiktar.Location = New Point(486, 192)
        lblTesMiktar.Name = "lblTesMiktar"
        lblTesMiktar.Size = New Size(63, 13)
        lblTesMiktar.TabIndex = 28
        lblTesMiktar.Text = "Teslim Miktarı"
        ' 
        ' txtTesMiktar
        ' 
        txtTesMiktar.EditValue = CDec(0D)
        txtTesMiktar.Location = New Point(486, 210)
        txtTesMiktar.Name = "txtTesMiktar"
        txtTesMiktar.Properties.DisplayFormat.FormatString = "n2"
        txtTesMiktar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtTesMiktar.Properties.EditFormat.FormatString = "n2"
        txtTesMiktar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtTesMiktar.Properties.Mask.EditMask = "n2"
        txtTesMiktar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtTesMiktar.Properties.ReadOnly = True
        txtTesMiktar.Size = New Size(219, 22)
        txtTesMiktar.TabIndex = 29
        ' 
        ' lblAcikMiktar
        ' 
        lblAcikMiktar.Location = New Point(721, 192)
        lblAcikMiktar.Name = "lblAcikMiktar"
        lblAcikMiktar.Size = New Size(63, 13)
        lblAcikMiktar.TabIndex = 30
        lblAcikMiktar.Text = "Şikayete Açık"
        ' 
        ' txtAcikMiktar
        ' 
        txtAcikMiktar.EditValue = CDec(0D)
        txtAcikMiktar.Location = New Point(721, 210)
        txtAcikMiktar.Name = "txtAcikMiktar"
        txtAcikMiktar.Properties.DisplayFormat.FormatString = "n2"
        txtAcikMiktar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtAcikMiktar.Properties.EditFormat.FormatString = "n2"
        txtAcikMiktar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtAcikMiktar.Properties.Mask.EditMask = "n2"
        txtAcikMiktar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtAcikMiktar.Properties.ReadOnly = True
        txtAcikMiktar.Size = New Size(219, 22)
        txtAcikMiktar.TabIndex = 31
        ' 
        ' lblSikMiktar
        ' 
        lblSikMiktar.Location = New Point(16, 244)
        lblSikMiktar.Name = "lblSikMiktar"
        lblSikMiktar.Size = New Size(69, 13)
        lblSikMiktar.TabIndex = 32
        lblSikMiktar.Text = "Şikayet Miktarı"
        ' 
        ' txtSikMiktar
        ' 
        txtSikMiktar.EditValue = CDec(0D)
        txtSikMiktar.Location = New Point(16, 262)
        txtSikMiktar.Name = "txtSikMiktar"
        txtSikMiktar.Properties.DisplayFormat.FormatString = "n2"
        txtSikMiktar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSikMiktar.Properties.EditFormat.FormatString = "n2"
        txtSikMiktar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSikMiktar.Properties.Mask.EditMask = "n2"
        txtSikMiktar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtSikMiktar.Size = New Size(219, 22)
        txtSikMiktar.TabIndex = 33
        ' 
        ' lblSikTip
        ' 
        lblSikTip.Location = New Point(251, 244)
        lblSikTip.Name = "lblSikTip"
        lblSikTip.Size = New Size(54, 13)
        lblSikTip.TabIndex = 34
        lblSikTip.Text = "Şikayet Tipi"
        ' 
        ' txtSikTip
        ' 
        txtSikTip.Location = New Point(251, 262)
        txtSikTip.Name = "txtSikTip"
        txtSikTip.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtSikTip.Properties.Items.AddRange(New Object() {"Eksik Parça", "Sıçrantı", "Eksik Temizlik", "Ters Montaj", "Boyutsal (Delik)", "Yanlış Parça", "Düzlemsellik", "Malzeme / Ürün Kalitesi", "Diğer"})
        txtSikTip.Size = New Size(219, 22)
        txtSikTip.TabIndex = 35
        ' 
        ' lblMusteriBeklenti
        ' 
        lblMusteriBeklenti.Location = New Point(486, 244)
        lblMusteriBeklenti.Name = "lblMusteriBeklenti"
        lblMusteriBeklenti.Size = New Size(82, 13)
        lblMusteriBeklenti.TabIndex = 36
        lblMusteriBeklenti.Text = "Müşteri Beklentisi"
        ' 
        ' txtMusteriBeklenti
        ' 
        txtMusteriBeklenti.Location = New Point(486, 262)
        txtMusteriBeklenti.Name = "txtMusteriBeklenti"
        txtMusteriBeklenti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtMusteriBeklenti.Properties.Items.AddRange(New Object() {"Teknik İnceleme", "Değişim", "İade", "Hurda", "Tamir", "İskonto", "Bilgilendirme"})
        txtMusteriBeklenti.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtMusteriBeklenti.Size = New Size(454, 22)
        txtMusteriBeklenti.TabIndex = 37
        ' 
        ' lblMusteriSikayetNo
        ' 
        lblMusteriSikayetNo.Location = New Point(16, 314)
        lblMusteriSikayetNo.Name = "lblMusteriSikayetNo"
        lblMusteriSikayetNo.Size = New Size(89, 13)
        lblMusteriSikayetNo.TabIndex = 40
        lblMusteriSikayetNo.Text = "Müşteri Şikayet No"
        ' 
        ' txtMusteriSikayetNo
        ' 
        txtMusteriSikayetNo.Location = New Point(16, 332)
        txtMusteriSikayetNo.Name = "txtMusteriSikayetNo"
        txtMusteriSikayetNo.Size = New Size(219, 22)
        txtMusteriSikayetNo.TabIndex = 41
        ' 
        ' lblYurtIciDisi
        ' 
        lblYurtIciDisi.Location = New Point(251, 314)
        lblYurtIciDisi.Name = "lblYurtIciDisi"
        lblYurtIciDisi.Size = New Size(77, 13)
        lblYurtIciDisi.TabIndex = 42
        lblYurtIciDisi.Text = "Yurt İçi/Yurt Dışı"
        ' 
        ' txtYurtIciDisi
        ' 
        txtYurtIciDisi.Location = New Point(251, 332)
        txtYurtIciDisi.Name = "txtYurtIciDisi"
        txtYurtIciDisi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtYurtIciDisi.Properties.Items.AddRange(New Object() {"Yurt İçi", "Yurt Dışı"})
        txtYurtIciDisi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtYurtIciDisi.Size = New Size(219, 22)
        txtYurtIciDisi.TabIndex = 43
        ' 
        ' lblHataProsesi
        ' 
        lblHataProsesi.Location = New Point(486, 314)
        lblHataProsesi.Name = "lblHataProsesi"
        lblHataProsesi.Size = New Size(118, 13)
        lblHataProsesi.TabIndex = 44
        lblHataProsesi.Text = "Hatanın Oluştuğu Proses"
        ' 
        ' txtHataProsesi
        ' 
        txtHataProsesi.Location = New Point(486, 332)
        txtHataProsesi.Name = "txtHataProsesi"
        txtHataProsesi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtHataProsesi.Properties.Items.AddRange(New Object() {"Büküm", "Kesim", "Hammadde", "Tedarikçi", "Çatım", "Kaynakhane", "Final Temizlik", "Talaşlı İmalat", "Boya", "Montaj", "Sevkiyat", "Diğer"})
        txtHataProsesi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtHataProsesi.Size = New Size(219, 22)
        txtHataProsesi.TabIndex = 45
        ' 
        ' lblTespitYeri
        ' 
        lblTespitYeri.Location = New Point(16, 366)
        lblTespitYeri.Name = "lblTespitYeri"
        lblTespitYeri.Size = New Size(101, 13)
        lblTespitYeri.TabIndex = 46
        lblTespitYeri.Text = "Nerede Tespit Edilmiş"
        ' 
        ' txtTespitYeri
        ' 
        txtTespitYeri.Location = New Point(16, 384)
        txtTespitYeri.Name = "txtTespitYeri"
        txtTespitYeri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtTespitYeri.Properties.Items.AddRange(New Object() {"Boya Öncesi", "Boya Sonrası", "Müşteride", "Giriş Kalite", "Üretim", "Kullanımda", "Montajda", "Final Kontrol", "Sevkiyat", "Diğer"})
        txtTespitYeri.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtTespitYeri.Size = New Size(219, 22)
        txtTespitYeri.TabIndex = 47
        ' 
        ' lblTespitSekli
        ' 
        lblTespitSekli.Location = New Point(251, 366)
        lblTespitSekli.Name = "lblTespitSekli"
        lblTespitSekli.Size = New Size(88, 13)
        lblTespitSekli.TabIndex = 48
        lblTespitSekli.Text = "Nasıl Tespit Edilmiş"
        ' 
        ' txtTespitSekli
        ' 
        txtTespitSekli.Location = New Point(251, 384)
        txtTespitSekli.Name = "txtTespitSekli"
        txtTespitSekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtTespitSekli.Properties.Items.AddRange(New Object() {"Görsel Kontrol", "Ölçüm", "Fonksiyon Testi", "Müşteri Bildirimi", "Montajda", "Diğer"})
        txtTespitSekli.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtTespitSekli.Size = New Size(219, 22)
        txtTespitSekli.TabIndex = 49
        ' 
        ' lblMalzemeKalitesi
        ' 
        lblMalzemeKalitesi.Location = New Point(721, 314)
        lblMalzemeKalitesi.Name = "lblMalzemeKalitesi"
        lblMalzemeKalitesi.Size = New Size(101, 13)
        lblMalzemeKalitesi.TabIndex = 50
        lblMalzemeKalitesi.Text = "Kök Neden / Kategori"
        ' 
        ' txtMalzemeKalitesi
        ' 
        txtMalzemeKalitesi.Location = New Point(721, 332)
        txtMalzemeKalitesi.Name = "txtMalzemeKalitesi"
        txtMalzemeKalitesi.Size = New Size(219, 22)
        txtMalzemeKalitesi.TabIndex = 51
        ' 
        ' lblAgirlik
        ' 
        lblAgirlik.Location = New Point(486, 366)
        lblAgirlik.Name = "lblAgirlik"
        lblAgirlik.Size = New Size(28, 13)
        lblAgirlik.TabIndex = 52
        lblAgirlik.Text = "Ağırlık"
        ' 
        ' txtAgirlik
        ' 
        txtAgirlik.EditValue = CDec(0D)
        txtAgirlik.Location = New Point(486, 384)
        txtAgirlik.Name = "txtAgirlik"
        txtAgirlik.Properties.DisplayFormat.FormatString = "n2"
        txtAgirlik.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtAgirlik.Properties.EditFormat.FormatString = "n2"
        txtAgirlik.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtAgirlik.Properties.Mask.EditMask = "n2"
        txtAgirlik.Properties.Mask.UseMaskAsDisplayFormat = True
        txtAgirlik.Size = New Size(102, 22)
        txtAgirlik.TabIndex = 53
        ' 
        ' lblToplamAgirlik
        ' 
        lblToplamAgirlik.Location = New Point(604, 366)
        lblToplamAgirlik.Name = "lblToplamAgirlik"
        lblToplamAgirlik.Size = New Size(65, 13)
        lblToplamAgirlik.TabIndex = 54
        lblToplamAgirlik.Text = "Toplam Ağırlık"
        ' 
        ' txtToplamAgirlik
        ' 
        txtToplamAgirlik.EditValue = CDec(0D)
        txtToplamAgirlik.Location = New Point(604, 384)
        txtToplamAgirlik.Name = "txtToplamAgirlik"
        txtToplamAgirlik.Properties.DisplayFormat.FormatString = "n2"
        txtToplamAgirlik.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtToplamAgirlik.Properties.EditFormat.FormatString = "n2"
        txtToplamAgirlik.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtToplamAgirlik.Properties.Mask.EditMask = "n2"
        txtToplamAgirlik.Properties.Mask.UseMaskAsDisplayFormat = True
        txtToplamAgirlik.Size = New Size(103, 22)
        txtToplamAgirlik.TabIndex = 55
        ' 
        ' lblReworkAdet
        ' 
        lblReworkAdet.Location = New Point(16, 418)
        lblReworkAdet.Name = "lblReworkAdet"
        lblReworkAdet.Size = New Size(66, 13)
        lblReworkAdet.TabIndex = 56
        lblReworkAdet.Text = "Yeniden İşlem"
        ' 
        ' txtReworkAdet
        ' 
        txtReworkAdet.EditValue = CDec(0D)
        txtReworkAdet.Location = New Point(16, 436)
        txtReworkAdet.Name = "txtReworkAdet"
        txtReworkAdet.Properties.DisplayFormat.FormatString = "n2"
        txtReworkAdet.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtReworkAdet.Properties.EditFormat.FormatString = "n2"
        txtReworkAdet.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtReworkAdet.Properties.Mask.EditMask = "n2"
        txtReworkAdet.Properties.Mask.UseMaskAsDisplayFormat = True
        txtReworkAdet.Size = New Size(102, 22)
        txtReworkAdet.TabIndex = 57
        ' 
        ' lblSortingFiyat
        ' 
        lblSortingFiyat.Location = New Point(134, 418)
        lblSortingFiyat.Name = "lblSortingFiyat"
        lblSortingFiyat.Size = New Size(81, 13)
        lblSortingFiyat.TabIndex = 58
        lblSortingFiyat.Text = "Ayıklama Maliyeti"
        ' 
        ' txtSortingFiyat
        ' 
        txtSortingFiyat.EditValue = CDec(0D)
        txtSortingFiyat.Location = New Point(134, 436)
        txtSortingFiyat.Name = "txtSortingFiyat"
        txtSortingFiyat.Properties.DisplayFormat.FormatString = "n2"
        txtSortingFiyat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSortingFiyat.Properties.EditFormat.FormatString = "n2"
        txtSortingFiyat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSortingFiyat.Properties.Mask.EditMask = "n2"
        txtSortingFiyat.Properties.Mask.UseMaskAsDisplayFormat = True
        txtSortingFiyat.Size = New Size(102, 22)
        txtSortingFiyat.TabIndex = 59
        ' 
        ' lblRetouchingFiyat
        ' 
        lblRetouchingFiyat.Location = New Point(251, 418)
        lblRetouchingFiyat.Name = "lblRetouchingFiyat"
        lblRetouchingFiyat.Size = New Size(83, 13)
        lblRetouchingFiyat.TabIndex = 60
        lblRetouchingFiyat.Text = "Düzeltme Maliyeti"
        ' 
        ' txtRetouchingFiyat
        ' 
        txtRetouchingFiyat.EditValue = CDec(0D)
        txtRetouchingFiyat.Location = New Point(251, 436)
        txtRetouchingFiyat.Name = "txtRetouchingFiyat"
        txtRetouchingFiyat.Properties.DisplayFormat.FormatString = "n2"
        txtRetouchingFiyat.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtRetouchingFiyat.Properties.EditFormat.FormatString = "n2"
        txtRetouchingFiyat.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtRetouchingFiyat.Properties.Mask.EditMask = "n2"
        txtRetouchingFiyat.Properties.Mask.UseMaskAsDisplayFormat = True
        txtRetouchingFiyat.Size = New Size(102, 22)
        txtRetouchingFiyat.TabIndex = 61
        ' 
        ' lblSikayetMaliyeti
        ' 
        lblSikayetMaliyeti.Location = New Point(369, 418)
        lblSikayetMaliyeti.Name = "lblSikayetMaliyeti"
        lblSikayetMaliyeti.Size = New Size(71, 13)
        lblSikayetMaliyeti.TabIndex = 62
        lblSikayetMaliyeti.Text = "Toplam Maliyet"
        ' 
        ' txtSikayetMaliyeti
        ' 
        txtSikayetMaliyeti.EditValue = CDec(0D)
        txtSikayetMaliyeti.Location = New Point(369, 436)
        txtSikayetMaliyeti.Name = "txtSikayetMaliyeti"
        txtSikayetMaliyeti.Properties.DisplayFormat.FormatString = "n2"
        txtSikayetMaliyeti.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSikayetMaliyeti.Properties.EditFormat.FormatString = "n2"
        txtSikayetMaliyeti.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtSikayetMaliyeti.Properties.Mask.EditMask = "n2"
        txtSikayetMaliyeti.Properties.Mask.UseMaskAsDisplayFormat = True
        txtSikayetMaliyeti.Size = New Size(102, 22)
        txtSikayetMaliyeti.TabIndex = 63
        ' 
        ' lblUrunFiyati
        ' 
        lblUrunFiyati.Location = New Point(486, 418)
        lblUrunFiyati.Name = "lblUrunFiyati"
        lblUrunFiyati.Size = New Size(52, 13)
        lblUrunFiyati.TabIndex = 64
        lblUrunFiyati.Text = "Ürün Fiyatı"
        ' 
        ' txtUrunFiyati
        ' 
        txtUrunFiyati.EditValue = CDec(0D)
        txtUrunFiyati.Location = New Point(486, 436)
        txtUrunFiyati.Name = "txtUrunFiyati"
        txtUrunFiyati.Properties.DisplayFormat.FormatString = "n2"
        txtUrunFiyati.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtUrunFiyati.Properties.EditFormat.FormatString = "n2"
        txtUrunFiyati.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtUrunFiyati.Properties.Mask.EditMask = "n2"
        txtUrunFiyati.Properties.Mask.UseMaskAsDisplayFormat = True
        txtUrunFiyati.Size = New Size(102, 22)
        txtUrunFiyati.TabIndex = 65
        ' 
        ' lblIadeMaliyeti
        ' 
        lblIadeMaliyeti.Location = New Point(604, 418)
        lblIadeMaliyeti.Name = "lblIadeMaliyeti"
        lblIadeMaliyeti.Size = New Size(61, 13)
        lblIadeMaliyeti.TabIndex = 76
        lblIadeMaliyeti.Text = "İade Maliyeti"
        ' 
        ' txtIadeMaliyeti
        ' 
        txtIadeMaliyeti.EditValue = CDec(0D)
        txtIadeMaliyeti.Location = New Point(604, 436)
        txtIadeMaliyeti.Name = "txtIadeMaliyeti"
        txtIadeMaliyeti.Properties.DisplayFormat.FormatString = "n2"
        txtIadeMaliyeti.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIadeMaliyeti.Properties.EditFormat.FormatString = "n2"
        txtIadeMaliyeti.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIadeMaliyeti.Properties.Mask.EditMask = "n2"
        txtIadeMaliyeti.Properties.Mask.UseMaskAsDisplayFormat = True
        txtIadeMaliyeti.Size = New Size(102, 22)
        txtIadeMaliyeti.TabIndex = 77
        ' 
        ' lblDovizBilgi
        ' 
        lblDovizBilgi.Location = New Point(486, 468)
        lblDovizBilgi.Name = "lblDovizBilgi"
        lblDovizBilgi.Size = New Size(26, 13)
        lblDovizBilgi.TabIndex = 74
        lblDovizBilgi.Text = "Döviz"
        ' 
        ' txtDovizKodu
        ' 
        txtDovizKodu.Location = New Point(528, 464)
        txtDovizKodu.Name = "txtDovizKodu"
        txtDovizKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        txtDovizKodu.Size = New Size(60, 22)
        txtDovizKodu.TabIndex = 75
        ' 
        ' lblKapanmaTarihi
        ' 
        lblKapanmaTarihi.Location = New Point(721, 418)
        lblKapanmaTarihi.Name = "lblKapanmaTarihi"
        lblKapanmaTarihi.Size = New Size(73, 13)
        lblKapanmaTarihi.TabIndex = 66
        lblKapanmaTarihi.Text = "Kapanma Tarihi"
        ' 
        ' txtKapanmaTarihi
        ' 
        txtKapanmaTarihi.EditValue = New DateTime(2026, 5, 18, 0, 0, 0, 0)
        txtKapanmaTarihi.Location = New Point(721, 436)
        txtKapanmaTarihi.Name = "txtKapanmaTarihi"
        txtKapanmaTarihi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtKapanmaTarihi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtKapanmaTarihi.Properties.DisplayFormat.FormatString = "dd.MM.yyyy"
        txtKapanmaTarihi.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        txtKapanmaTarihi.Properties.EditFormat.FormatString = "dd.MM.yyyy"
        txtKapanmaTarihi.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        txtKapanmaTarihi.Size = New Size(102, 22)
        txtKapanmaTarihi.TabIndex = 67
        ' 
        ' lblCozumSuresi
        ' 
        lblCozumSuresi.Location = New Point(837, 418)
        lblCozumSuresi.Name = "lblCozumSuresi"
        lblCozumSuresi.Size = New Size(93, 13)
        lblCozumSuresi.TabIndex = 68
        lblCozumSuresi.Text = "Çözüm Süresi (gün)"
        ' 
        ' txtCozumSuresi
        ' 
        txtCozumSuresi.EditValue = CDec(0D)
        txtCozumSuresi.Location = New Point(837, 436)
        txtCozumSuresi.Name = "txtCozumSuresi"
        txtCozumSuresi.Properties.DisplayFormat.FormatString = "n0"
        txtCozumSuresi.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtCozumSuresi.Properties.EditFormat.FormatString = "n0"
        txtCozumSuresi.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtCozumSuresi.Properties.Mask.EditMask = "n0"
        txtCozumSuresi.Properties.Mask.UseMaskAsDisplayFormat = True
        txtCozumSuresi.Size = New Size(102, 22)
        txtCozumSuresi.TabIndex = 69
        ' 
        ' lblRamsLcc
        ' 
        lblRamsLcc.Location = New Point(604, 462)
        lblRamsLcc.Name = "lblRamsLcc"
        lblRamsLcc.Size = New Size(85, 13)
        lblRamsLcc.TabIndex = 70
        lblRamsLcc.Text = "RAMS/LCC (Ops.)"
        ' 
        ' txtRamsLcc
        ' 
        txtRamsLcc.Location = New Point(604, 480)
        txtRamsLcc.Name = "txtRamsLcc"
        txtRamsLcc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtRamsLcc.Properties.Items.AddRange(New Object() {"RAMS", "LCC", "Yok"})
        txtRamsLcc.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        txtRamsLcc.Size = New Size(103, 22)
        txtRamsLcc.TabIndex = 71
        ' 
        ' lblSikayetAciklama
        ' 
        lblSikayetAciklama.Location = New Point(19, 489)
        lblSikayetAciklama.Name = "lblSikayetAciklama"
        lblSikayetAciklama.Size = New Size(86, 13)
        lblSikayetAciklama.TabIndex = 72
        lblSikayetAciklama.Text = "Şikayet Açıklaması"
        ' 
        ' txtSikayetAciklama
        ' 
        txtSikayetAciklama.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        txtSikayetAciklama.Location = New Point(16, 508)
        txtSikayetAciklama.Name = "txtSikayetAciklama"
        txtSikayetAciklama.Size = New Size(926, 97)
        txtSikayetAciklama.TabIndex = 73
        ' 
        ' tabDokuman
        ' 
        tabDokuman.Controls.Add(doc)
        tabDokuman.ImageOptions.Image = My.Resources.Resources.paste_16x16
        tabDokuman.Name = "tabDokuman"
        tabDokuman.Size = New Size(978, 641)
        tabDokuman.Text = "Dokümanlar"
        ' 
        ' doc
        ' 
        doc.Dock = DockStyle.Fill
        doc.Location = New Point(0, 0)
        doc.Name = "doc"
        doc.Size = New Size(978, 641)
        doc.TabIndex = 0
        ' 
        ' FrmMusteriSikayet
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(980, 700)
        Controls.Add(SplitContainerControl1)
        Controls.Add(barDockControlLeft)
        Controls.Add(barDockControlRight)
        Controls.Add(barDockControlBottom)
        Controls.Add(barDockControlTop)
        IconOptions.Image = CType(resources.GetObject("FrmMusteriSikayet.IconOptions.Image"), Image)
        MinimumSize = New Size(900, 600)
        Name = "FrmMusteriSikayet"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Müşteri Şikayet Yönetimi"
        CType(BarManager1, ComponentModel.ISupportInitialize).EndInit()
        CType(SplitContainerControl1.Panel1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(SplitContainerControl1.Panel2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(SplitContainerControl1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.ResumeLayout(False)
        CType(GridControlList, ComponentModel.ISupportInitialize).EndInit()
        CType(GridViewList, ComponentModel.ISupportInitialize).EndInit()
        CType(PanelControl1, ComponentModel.ISupportInitialize).EndInit()
        PanelControl1.ResumeLayout(False)
        PanelControl1.PerformLayout()
        CType(cmbDurumFiltre.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtAra.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(tabs, ComponentModel.ISupportInitialize).EndInit()
        tabs.ResumeLayout(False)
        tabGenel.ResumeLayout(False)
        CType(pnlGenel, ComponentModel.ISupportInitialize).EndInit()
        pnlGenel.ResumeLayout(False)
        CType(grpSikayet, ComponentModel.ISupportInitialize).EndInit()
        grpSikayet.ResumeLayout(False)
        grpSikayet.PerformLayout()
        CType(txtSikRefNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTarih.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTarih.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtDurum.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtOncelik.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSipRefNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTakipNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtCariKod.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtCariUnvan.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtStkKod.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtStkCins.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtBirim.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtPartiNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSeriNo1.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSipMiktar.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTesMiktar.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtAcikMiktar.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSikMiktar.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSikTip.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtMusteriBeklenti.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtMusteriSikayetNo.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtYurtIciDisi.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtHataProsesi.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTespitYeri.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtTespitSekli.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtMalzemeKalitesi.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtAgirlik.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtToplamAgirlik.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtReworkAdet.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSortingFiyat.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtRetouchingFiyat.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSikayetMaliyeti.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtUrunFiyati.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtIadeMaliyeti.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtDovizKodu.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtKapanmaTarihi.Properties.CalendarTimeProperties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtKapanmaTarihi.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtCozumSuresi.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtRamsLcc.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(txtSikayetAciklama.Properties, ComponentModel.ISupportInitialize).EndInit()
        tabDokuman.ResumeLayout(False)
        CType(BehaviorManager1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
