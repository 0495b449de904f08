Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.txtKaporaDovizKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", 23, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtKaporaDovizKodu.Size = New System.Drawing.Size(165, 20)
        Me.txtKaporaDovizKodu.TabIndex = 2000000100
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.btnExport, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem1, Me.btnGridFocus, Me.btnSatirYukari, Me.btnSatirAsagi, Me.btnExcel, Me.btnCopy})
        Me.BarManager1.MaxItemId = 12
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(398, 405)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnGridFocus), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatirYukari, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSatirAsagi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnCopy, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExcel, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnExport, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem12, DevExpress.XtraBars.BarItemPaintStyle.Standard)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Satır Ekle"
        Me.BarButtonItem7.Id = 0
        Me.BarButtonItem7.ImageOptions.Image = CType(resources.GetObject("BarButtonItem7.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem7.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem7.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem7.Name = "BarButtonItem7"
        Me.BarButtonItem7.ShortcutKeyDisplayString = "Ctrl + Insert"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Satır Sil"
        Me.BarButtonItem8.Id = 1
        Me.BarButtonItem8.ImageOptions.Image = CType(resources.GetObject("BarButtonItem8.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem8.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem8.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem8.Name = "BarButtonItem8"
        Me.BarButtonItem8.ShortcutKeyDisplayString = "Ctrl + Delete"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Otomatik Genişlik"
        Me.BarButtonItem9.Id = 2
        Me.BarButtonItem9.ImageOptions.Image = CType(resources.GetObject("BarButtonItem9.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem9.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem9.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem9.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.BarButtonItem9.Name = "BarButtonItem9"
        Me.BarButtonItem9.ShortcutKeyDisplayString = "Ctrl+Shift+D"
        '
        'btnGridFocus
        '
        Me.btnGridFocus.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btnGridFocus.Id = 7
        Me.btnGridFocus.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.[Next]), System.Windows.Forms.Keys))
        Me.btnGridFocus.Name = "btnGridFocus"
        '
        'btnSatirYukari
        '
        Me.btnSatirYukari.Caption = "Satırı Yukarı Taşı"
        Me.btnSatirYukari.Id = 8
        Me.btnSatirYukari.ImageOptions.Image = CType(resources.GetObject("btnSatirYukari.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatirYukari.ImageOptions.LargeImage = CType(resources.GetObject("btnSatirYukari.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatirYukari.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys))
        Me.btnSatirYukari.Name = "btnSatirYukari"
        Me.btnSatirYukari.ShortcutKeyDisplayString = "Alt+W"
        Me.btnSatirYukari.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'btnSatirAsagi
        '
        Me.btnSatirAsagi.Caption = "Satırı Aşağı Taşı"
        Me.btnSatirAsagi.Id = 9
        Me.btnSatirAsagi.ImageOptions.Image = CType(resources.GetObject("btnSatirAsagi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSatirAsagi.ImageOptions.LargeImage = CType(resources.GetObject("btnSatirAsagi.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSatirAsagi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.btnSatirAsagi.Name = "btnSatirAsagi"
        Me.btnSatirAsagi.ShortcutKeyDisplayString = "Alt+S"
        Me.btnSatirAsagi.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'btnCopy
        '
        Me.btnCopy.Caption = "Satır Kopyala"
        Me.btnCopy.Id = 11
        Me.btnCopy.ImageOptions.Image = CType(resources.GetObject("btnCopy.ImageOptions.Image"), System.Drawing.Image)
        Me.btnCopy.ImageOptions.LargeImage = CType(resources.GetObject("btnCopy.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.ShortcutKeyDisplayString = "CTRL + SHIFT + * "
        Me.btnCopy.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Yapıştır"
        Me.BarButtonItem1.Id = 6
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.Resources.paste_16x16
        Me.BarButtonItem1.ImageOptions.LargeImage = My.Resources.Resources.paste_32x32
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnExcel
        '
        Me.btnExcel.Caption = "Dışardan Al"
        Me.btnExcel.Id = 10
        Me.btnExcel.ImageOptions.Image = CType(resources.GetObject("btnExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExcel.ImageOptions.LargeImage = CType(resources.GetObject("btnExcel.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnExcel.Name = "btnExcel"
        '
        'btnExport
        '
        Me.btnExport.Caption = "Dışa Ver"
        Me.btnExport.Id = 3
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject("btnExport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExport.ImageOptions.LargeImage = CType(resources.GetObject("btnExport.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnExport.Name = "btnExport"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Sütun Seçimi"
        Me.BarButtonItem11.Id = 4
        Me.BarButtonItem11.ImageOptions.Image = CType(resources.GetObject("BarButtonItem11.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem11.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem11.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Ürün Hareketleri"
        Me.BarButtonItem12.Id = 5
        Me.BarButtonItem12.ImageOptions.Image = CType(resources.GetObject("BarButtonItem12.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(2, 22)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1804, 27)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1808, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 815)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1808, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 815)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1808, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 815)
        '
        'LabelControl82
        '
        Me.LabelControl82.Location = New System.Drawing.Point(8, 58)
        Me.LabelControl82.Name = "LabelControl82"
        Me.LabelControl82.Size = New System.Drawing.Size(26, 13)
        Me.LabelControl82.TabIndex = 2000000095
        Me.LabelControl82.Text = "Tutar"
        '
        'LabelControl83
        '
        Me.LabelControl83.Location = New System.Drawing.Point(8, 181)
        Me.LabelControl83.Name = "LabelControl83"
        Me.LabelControl83.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl83.TabIndex = 31
        Me.LabelControl83.Text = "Özel Kod 5"
        '
        'txtKaporaTutar
        '
        Me.txtKaporaTutar.Location = New System.Drawing.Point(108, 54)
        Me.txtKaporaTutar.Name = "txtKaporaTutar"
        Me.txtKaporaTutar.Properties.AutoHeight = False
        Me.txtKaporaTutar.Properties.DisplayFormat.FormatString = "n2"
        Me.txtKaporaTutar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKaporaTutar.Properties.EditFormat.FormatString = "n2"
        Me.txtKaporaTutar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKaporaTutar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtKaporaTutar.Properties.MaskSettings.Set("mask", "n2")
        Me.txtKaporaTutar.Properties.UseMaskAsDisplayFormat = True
        Me.txtKaporaTutar.Size = New System.Drawing.Size(166, 20)
        Me.txtKaporaTutar.TabIndex = 2000000099
        '
        'chkKapaliSiparis
        '
        Me.chkKapaliSiparis.Location = New System.Drawing.Point(982, 33)
        Me.chkKapaliSiparis.MenuManager = Me.RibbonControl1
        Me.chkKapaliSiparis.Name = "chkKapaliSiparis"
        Me.chkKapaliSiparis.Properties.Caption = "Kapalı Sipariş ( Peşin )"
        Me.chkKapaliSiparis.Size = New System.Drawing.Size(129, 20)
        Me.chkKapaliSiparis.TabIndex = 2000000082
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl1.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl1.ApplicationButtonText = "Dosya"
        Me.RibbonControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Orange
        Me.RibbonControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.btnKaydet, Me.btnKaydetYeni, Me.btnYeni, Me.btnSiparisListe, Me.btnKapat, Me.BarSubItem2, Me.btnYazdir, Me.btnMusteri, Me.btnBarUrunBilgi, Me.btnYeniMusteri, Me.btnYeniPotMusteri, Me.btnSil, Me.btnOnay, Me.btnIlk, Me.btnOnceki, Me.btnSonraki, Me.btnSon, Me.btnKayitBilgi, Me.BarHeaderItem1, Me.BarUrunYonetimi, Me.BarHeaderItem3, Me.btnYeniUrunKarti, Me.btnAktivite, Me.MdlCrmHeader, Me.btnIrsaliye, Me.txtHeaderIrsaliye, Me.btnFatura, Me.txtHeaderFatura, Me.BarHizmetYonetimi, Me.btnYeniHizmetKart, Me.btnBarHizmetBilgi, Me.btnIptal, Me.btnFarkliKaydet, Me.btnOdemePlanHesapla, Me.btnFinansHeader, Me.BarHeaderItem4, Me.btnReceteOlustur})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 48
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.OptionsPageCategories.ShowCaptions = False
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit5})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.[Show]
        Me.RibbonControl1.ShowQatLocationSelector = False
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(1808, 58)
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 1
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        '
        'btnKaydetYeni
        '
        Me.btnKaydetYeni.Caption = "Kaydet && Yeni"
        Me.btnKaydetYeni.Id = 2
        Me.btnKaydetYeni.ImageOptions.Image = My.Resources.Resources.saveandnew_16x16
        Me.btnKaydetYeni.ImageOptions.LargeImage = My.Resources.Resources.saveandnew_32x32
        Me.btnKaydetYeni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.btnKaydetYeni.Name = "btnKaydetYeni"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 3
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'btnSiparisListe
        '
        Me.btnSiparisListe.Caption = "Liste"
        Me.btnSiparisListe.Id = 4
        Me.btnSiparisListe.ImageOptions.Image = CType(resources.GetObject("btnSiparisListe.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSiparisListe.ImageOptions.LargeImage = CType(resources.GetObject("btnSiparisListe.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSiparisListe.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.btnSiparisListe.Name = "btnSiparisListe"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat"
        Me.btnKapat.Id = 6
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Detay Bilgi"
        Me.BarSubItem2.Id = 9
        Me.BarSubItem2.ImageOptions.Image = CType(resources.GetObject("BarSubItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarSubItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniPotMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMusteri), New DevExpress.XtraBars.LinkPersistInfo(Me.BarUrunYonetimi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniUrunKarti), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarUrunBilgi), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHizmetYonetimi), New DevExpress.XtraBars.LinkPersistInfo(Me.btnYeniHizmetKart), New DevExpress.XtraBars.LinkPersistInfo(Me.btnBarHizmetBilgi), New DevExpress.XtraBars.LinkPersistInfo(Me.txtHeaderIrsaliye), New DevExpress.XtraBars.LinkPersistInfo(Me.btnIrsaliye), New DevExpress.XtraBars.LinkPersistInfo(Me.txtHeaderFatura), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFatura), New DevExpress.XtraBars.LinkPersistInfo(Me.MdlCrmHeader), New DevExpress.XtraBars.LinkPersistInfo(Me.btnAktivite), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFinansHeader), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnOdemePlanHesapla, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKayitBilgi), New DevExpress.XtraBars.LinkPersistInfo(Me.BarHeaderItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.btnReceteOlustur)})
        Me.BarSubItem2.Name = "BarSubItem2"
        Me.BarSubItem2.ShowNavigationHeader = DevExpress.Utils.DefaultBoolean.[False]
        '
        'BarHeaderItem1
        '
        Me.BarHeaderItem1.Caption = "Müşteri Yönetimi"
        Me.BarHeaderItem1.Id = 27
        Me.BarHeaderItem1.Name = "BarHeaderItem1"
        '
        'btnYeniMusteri
        '
        Me.btnYeniMusteri.Caption = "Yeni Müşteri"
        Me.btnYeniMusteri.Id = 17
        Me.btnYeniMusteri.ImageOptions.Image = CType(resources.GetObject("btnYeniMusteri.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniMusteri.ImageOptions.LargeImage = CType(resources.GetObject("btnYeniMusteri.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYeniMusteri.Name = "btnYeniMusteri"
        '
        'btnYeniPotMusteri
        '
        Me.btnYeniPotMusteri.Caption = "Yeni Müşteri Adayı"
        Me.btnYeniPotMusteri.Id = 18
        Me.btnYeniPotMusteri.ImageOptions.Image = My.Resources.Resources.bodetails_16x16
        Me.btnYeniPotMusteri.ImageOptions.LargeImage = My.Resources.Resources.bodetails_32x32
        Me.btnYeniPotMusteri.Name = "btnYeniPotMusteri"
        Me.btnYeniPotMusteri.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.btnYeniPotMusteri.VisibleInSearchMenu = False
        '
        'btnMusteri
        '
        Me.btnMusteri.Caption = "Müşteri Bilgileri"
        Me.btnMusteri.Id = 15
        Me.btnMusteri.ImageOptions.Image = My.Resources.Resources.findcustomers_16x16
        Me.btnMusteri.ImageOptions.LargeImage = My.Resources.Resources.findcustomers_32x32
        Me.btnMusteri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
        Me.btnMusteri.Name = "btnMusteri"
        '
        'BarUrunYonetimi
        '
        Me.BarUrunYonetimi.Caption = "Ürün Yönetimi"
        Me.BarUrunYonetimi.Id = 28
        Me.BarUrunYonetimi.Name = "BarUrunYonetimi"
        '
        'btnYeniUrunKarti
        '
        Me.btnYeniUrunKarti.Caption = "Yeni Ürün Kartı"
        Me.btnYeniUrunKarti.Id = 30
        Me.btnYeniUrunKarti.ImageOptions.Image = CType(resources.GetObject("btnYeniUrunKarti.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniUrunKarti.Name = "btnYeniUrunKarti"
        '
        'btnBarUrunBilgi
        '
        Me.btnBarUrunBilgi.Caption = "Ürün Bilgileri"
        Me.btnBarUrunBilgi.Id = 16
        Me.btnBarUrunBilgi.ImageOptions.Image = CType(resources.GetObject("btnBarUrunBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarUrunBilgi.Name = "btnBarUrunBilgi"
        '
        'BarHizmetYonetimi
        '
        Me.BarHizmetYonetimi.Caption = "Hizmet Yönetimi"
        Me.BarHizmetYonetimi.Id = 37
        Me.BarHizmetYonetimi.Name = "BarHizmetYonetimi"
        '
        'btnYeniHizmetKart
        '
        Me.btnYeniHizmetKart.Caption = "Yeni Hizmet Kartı"
        Me.btnYeniHizmetKart.Id = 38
        Me.btnYeniHizmetKart.ImageOptions.Image = CType(resources.GetObject("btnYeniHizmetKart.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeniHizmetKart.Name = "btnYeniHizmetKart"
        '
        'btnBarHizmetBilgi
        '
        Me.btnBarHizmetBilgi.Caption = "Hizmet Bilgileri"
        Me.btnBarHizmetBilgi.Id = 39
        Me.btnBarHizmetBilgi.ImageOptions.Image = CType(resources.GetObject("btnBarHizmetBilgi.ImageOptions.Image"), System.Drawing.Image)
        Me.btnBarHizmetBilgi.Name = "btnBarHizmetBilgi"
        '
        'txtHeaderIrsaliye
        '
        Me.txtHeaderIrsaliye.Caption = "İrsaliye"
        Me.txtHeaderIrsaliye.Id = 34
        Me.txtHeaderIrsaliye.Name = "txtHeaderIrsaliye"
        '
        'btnIrsaliye
        '
        Me.btnIrsaliye.Caption = "İrsaliyeleştir"
        Me.btnIrsaliye.Id = 33
        Me.btnIrsaliye.ImageOptions.Image = CType(resources.GetObject("btnIrsaliye.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIrsaliye.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.btnIrsaliye.Name = "btnIrsaliye"
        '
        'txtHeaderFatura
        '
        Me.txtHeaderFatura.Caption = "Fatura"
        Me.txtHeaderFatura.Id = 36
        Me.txtHeaderFatura.Name = "txtHeaderFatura"
        '
        'btnFatura
        '
        Me.btnFatura.Caption = "Faturalaştır"
        Me.btnFatura.Id = 35
        Me.btnFatura.ImageOptions.Image = CType(resources.GetObject("btnFatura.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFatura.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys))
        Me.btnFatura.Name = "btnFatura"
        '
        'MdlCrmHeader
        '
        Me.MdlCrmHeader.Caption = "Müşteri İlişkileri Yönetimi"
        Me.MdlCrmHeader.Id = 32
        Me.MdlCrmHeader.Name = "MdlCrmHeader"
        '
        'btnAktivite
        '
        Me.btnAktivite.Caption = "Yeni Aktivite"
        Me.btnAktivite.Id = 31
        Me.btnAktivite.ImageOptions.Image = CType(resources.GetObject("btnAktivite.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAktivite.Name = "btnAktivite"
        '
        'btnFinansHeader
        '
        Me.btnFinansHeader.Caption = "Finans"
        Me.btnFinansHeader.Id = 43
        Me.btnFinansHeader.Name = "btnFinansHeader"
        '
        'btnOdemePlanHesapla
        '
        Me.btnOdemePlanHesapla.Caption = "Ödeme Planı Hesapla"
        Me.btnOdemePlanHesapla.Id = 42
        Me.btnOdemePlanHesapla.ImageOptions.Image = CType(resources.GetObject("btnOdemePlanHesapla.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOdemePlanHesapla.Name = "btnOdemePlanHesapla"
        '
        'BarHeaderItem3
        '
        Me.BarHeaderItem3.Caption = "Kayıt Bilgisi"
        Me.BarHeaderItem3.Id = 29
        Me.BarHeaderItem3.Name = "BarHeaderItem3"
        '
        'btnKayitBilgi
        '
        Me.btnKayitBilgi.Caption = "Kayıt Bilgisi"
        Me.btnKayitBilgi.Id = 26
        Me.btnKayitBilgi.ImageOptions.Image = My.Resources.Resources.editcontact_16x161
        Me.btnKayitBilgi.ImageOptions.LargeImage = My.Resources.Resources.editcontact_32x32
        Me.btnKayitBilgi.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.btnKayitBilgi.Name = "btnKayitBilgi"
        Me.btnKayitBilgi.ShowItemShortcut = DevExpress.Utils.DefaultBoolean.[True]
        '
        'BarHeaderItem4
        '
        Me.BarHeaderItem4.Caption = "Üretim"
        Me.BarHeaderItem4.Id = 46
        Me.BarHeaderItem4.Name = "BarHeaderItem4"
        '
        'btnReceteOlustur
        '
        Me.btnReceteOlustur.Caption = "Reçete Oluştur"
        Me.btnReceteOlustur.Id = 47
        Me.btnReceteOlustur.ImageOptions.Image = CType(resources.GetObject("btnReceteOlustur.ImageOptions.Image"), System.Drawing.Image)
        Me.btnReceteOlustur.Name = "btnReceteOlustur"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 11
        Me.btnYazdir.ImageOptions.Image = CType(resources.GetObject("btnYazdir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYazdir.ImageOptions.LargeImage = CType(resources.GetObject("btnYazdir.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnSil
        '
        Me.btnSil.Caption = "Sil"
        Me.btnSil.Id = 19
        Me.btnSil.ImageOptions.Image = CType(resources.GetObject("btnSil.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSil.ImageOptions.LargeImage = CType(resources.GetObject("btnSil.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSil.Name = "btnSil"
        '
        'btnOnay
        '
        Me.btnOnay.Caption = "Onay / Red"
        Me.btnOnay.Id = 20
        Me.btnOnay.ImageOptions.Image = CType(resources.GetObject("btnOnay.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnay.ImageOptions.LargeImage = CType(resources.GetObject("btnOnay.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOnay.Name = "btnOnay"
        Me.btnOnay.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnIlk
        '
        Me.btnIlk.Id = 22
        Me.btnIlk.ImageOptions.Image = CType(resources.GetObject("btnIlk.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIlk.ImageOptions.LargeImage = CType(resources.GetObject("btnIlk.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnIlk.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys))
        Me.btnIlk.Name = "btnIlk"
        ToolTipItem25.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem25.Text = "<b>İlk Sipariş (Ctrl + F11)</b>"
        SuperToolTip9.Items.Add(ToolTipItem25)
        Me.btnIlk.SuperTip = SuperToolTip9
        '
        'btnOnceki
        '
        Me.btnOnceki.Id = 23
        Me.btnOnceki.ImageOptions.Image = CType(resources.GetObject("btnOnceki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnOnceki.ImageOptions.LargeImage = CType(resources.GetObject("btnOnceki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnOnceki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F11)
        Me.btnOnceki.Name = "btnOnceki"
        ToolTipItem26.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem26.Text = "<b>Önceki Sipariş (F11)</b>"
        SuperToolTip10.Items.Add(ToolTipItem26)
        Me.btnOnceki.SuperTip = SuperToolTip10
        '
        'btnSonraki
        '
        Me.btnSonraki.Id = 24
        Me.btnSonraki.ImageOptions.Image = CType(resources.GetObject("btnSonraki.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSonraki.ImageOptions.LargeImage = CType(resources.GetObject("btnSonraki.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSonraki.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.btnSonraki.Name = "btnSonraki"
        ToolTipItem27.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem27.Text = "<b>Sonraki Sipariş (F12)</b>"
        SuperToolTip11.Items.Add(ToolTipItem27)
        Me.btnSonraki.SuperTip = SuperToolTip11
        '
        'btnSon
        '
        Me.btnSon.Id = 25
        Me.btnSon.ImageOptions.Image = CType(resources.GetObject("btnSon.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSon.ImageOptions.LargeImage = CType(resources.GetObject("btnSon.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnSon.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
        Me.btnSon.Name = "btnSon"
        ToolTipItem28.AllowHtmlText = DevExpress.Utils.DefaultBoolean.[True]
        ToolTipItem28.Text = "<b>Son Sipariş (Ctrl + F12)</b>"
        SuperToolTip12.Items.Add(ToolTipItem28)
        Me.btnSon.SuperTip = SuperToolTip12
        '
        'btnIptal
        '
        Me.btnIptal.Caption = "İptal"
        Me.btnIptal.Id = 40
        Me.btnIptal.ImageOptions.Image = CType(resources.GetObject("btnIptal.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIptal.Name = "btnIptal"
        '
        'btnFarkliKaydet
        '
        Me.btnFarkliKaydet.Caption = "Farklı Kaydet"
        Me.btnFarkliKaydet.Id = 41
        Me.btnFarkliKaydet.ImageOptions.Image = CType(resources.GetObject("btnFarkliKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFarkliKaydet.Name = "btnFarkliKaydet"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "İşlemler"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydet)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKaydetYeni)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnFarkliKaydet, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYeni)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSil)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnIptal, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnYazdir, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSiparisListe, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnIlk, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnOnceki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSonraki)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSon)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarSubItem2, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnKapat, True)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        '
        'GroupControl12
        '
        Me.GroupControl12.Controls.Add(Me.rbgIhracKayitli)
        Me.GroupControl12.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.GroupControl12.Location = New System.Drawing.Point(470, 137)
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl12.Size = New System.Drawing.Size(211, 49)
        Me.GroupControl12.TabIndex = 17
        Me.GroupControl12.Text = "Sipariş Tipi"
        '
        'rbgIhracKayitli
        '
        Me.rbgIhracKayitli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbgIhracKayitli.EditValue = 0
        Me.rbgIhracKayitli.EnterMoveNextControl = True
        Me.rbgIhracKayitli.Location = New System.Drawing.Point(2, 22)
        Me.rbgIhracKayitli.Name = "rbgIhracKayitli"
        Me.rbgIhracKayitli.Properties.Appearance.Options.UseTextOptions = True
        Me.rbgIhracKayitli.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.rbgIhracKayitli.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rbgIhracKayitli.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "0 - Yurt İçi"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "1 - Yurt Dışı")})
        Me.rbgIhracKayitli.Size = New System.Drawing.Size(207, 25)
        Me.rbgIhracKayitli.TabIndex = 0
        Me.rbgIhracKayitli.Tag = "1010"
        '
        'checkIhrac
        '
        Me.checkIhrac.Location = New System.Drawing.Point(1152, 167)
        Me.checkIhrac.MenuManager = Me.BarManager1
        Me.checkIhrac.Name = "checkIhrac"
        Me.checkIhrac.Properties.Caption = "İhraç Kayıtlı"
        Me.checkIhrac.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.checkIhrac.Size = New System.Drawing.Size(106, 20)
        Me.checkIhrac.TabIndex = 2000000081
        Me.checkIhrac.Visible = False
        '
        'checkKdvDahil
        '
        Me.checkKdvDahil.Location = New System.Drawing.Point(1188, 20)
        Me.checkKdvDahil.MenuManager = Me.RibbonControl1
        Me.checkKdvDahil.Name = "checkKdvDahil"
        Me.checkKdvDahil.Properties.Caption = "Kdv Dahil"
        Me.checkKdvDahil.Size = New System.Drawing.Size(107, 20)
        Me.checkKdvDahil.TabIndex = 21
        Me.checkKdvDahil.Visible = False
        '
        'checkYazdirildiMi
        '
        Me.checkYazdirildiMi.Enabled = False
        Me.checkYazdirildiMi.Location = New System.Drawing.Point(982, 54)
        Me.checkYazdirildiMi.MenuManager = Me.RibbonControl1
        Me.checkYazdirildiMi.Name = "checkYazdirildiMi"
        Me.checkYazdirildiMi.Properties.Caption = "Yazdırıldı Mı?"
        Me.checkYazdirildiMi.Size = New System.Drawing.Size(107, 20)
        Me.checkYazdirildiMi.TabIndex = 20
        '
        'btnSiparisInfo
        '
        Me.btnSiparisInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSiparisInfo.ImageOptions.Image = CType(resources.GetObject("btnSiparisInfo.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSiparisInfo.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.btnSiparisInfo.Location = New System.Drawing.Point(569, 11)
        Me.btnSiparisInfo.Name = "btnSiparisInfo"
        Me.btnSiparisInfo.Size = New System.Drawing.Size(22, 19)
        Me.btnSiparisInfo.TabIndex = 8
        Me.btnSiparisInfo.ToolTip = "Cari Ait Sipariş Kalemleri"
        '
        'txtCarFiyList
        '
        Me.txtCarFiyList.Location = New System.Drawing.Point(1108, 149)
        Me.txtCarFiyList.Name = "txtCarFiyList"
        Me.txtCarFiyList.Size = New System.Drawing.Size(159, 22)
        Me.txtCarFiyList.TabIndex = 22
        Me.txtCarFiyList.Visible = False
        '
        'txtCarOtoCikFiyNo
        '
        Me.txtCarOtoCikFiyNo.Location = New System.Drawing.Point(1108, 126)
        Me.txtCarOtoCikFiyNo.MenuManager = Me.RibbonControl1
        Me.txtCarOtoCikFiyNo.Name = "txtCarOtoCikFiyNo"
        Me.txtCarOtoCikFiyNo.Size = New System.Drawing.Size(159, 22)
        Me.txtCarOtoCikFiyNo.TabIndex = 21
        Me.txtCarOtoCikFiyNo.Visible = False
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.txtTip)
        Me.GroupControl3.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.GroupControl3.Location = New System.Drawing.Point(1108, 68)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(159, 51)
        Me.GroupControl3.TabIndex = 20
        Me.GroupControl3.Text = "Fiş Tipi"
        Me.GroupControl3.Visible = False
        '
        'txtTip
        '
        Me.txtTip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTip.Location = New System.Drawing.Point(2, 22)
        Me.txtTip.MenuManager = Me.RibbonControl1
        Me.txtTip.Name = "txtTip"
        Me.txtTip.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTip.Properties.Appearance.Options.UseBackColor = True
        Me.txtTip.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtTip.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0, "Teklif"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1, "Sözleşme", False), New DevExpress.XtraEditors.Controls.RadioGroupItem(2, "Sipariş")})
        Me.txtTip.Size = New System.Drawing.Size(155, 27)
        Me.txtTip.TabIndex = 0
        '
        'LabelControl37
        '
        Me.LabelControl37.Location = New System.Drawing.Point(470, 118)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl37.TabIndex = 2000000063
        Me.LabelControl37.Text = "Plasiyer"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(232, 169)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl7.TabIndex = 2000000065
        Me.LabelControl7.Text = "Geçerlilik Süresi"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(232, 144)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(25, 13)
        Me.LabelControl6.TabIndex = 2000000062
        Me.LabelControl6.Text = "Depo"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureEdit1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureEdit1.EnterMoveNextControl = True
        Me.PictureEdit1.Location = New System.Drawing.Point(1594, 0)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.AllowFocused = False
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.ReadOnly = True
        Me.PictureEdit1.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEdit1.Size = New System.Drawing.Size(211, 210)
        ToolTipTitleItem5.Text = "Müşteri Logosu"
        SuperToolTip13.Items.Add(ToolTipTitleItem5)
        Me.PictureEdit1.SuperTip = SuperToolTip13
        Me.PictureEdit1.TabIndex = 2000000047
        Me.PictureEdit1.ToolTip = "Firma Logosu ..."
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(232, 65)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl4.TabIndex = 2000000056
        Me.LabelControl4.Text = "Yetkili Kişi"
        '
        'LabelControl38
        '
        Me.LabelControl38.Location = New System.Drawing.Point(470, 92)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl38.TabIndex = 2000000059
        Me.LabelControl38.Text = "Tc Kimlik No"
        '
        'LabelControl17
        '
        Me.LabelControl17.Location = New System.Drawing.Point(232, 117)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl17.TabIndex = 2000000058
        Me.LabelControl17.Text = "Vergi Hes. No"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(232, 39)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl5.TabIndex = 2000000057
        Me.LabelControl5.Text = "Müşteri Ünvanı"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(232, 91)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl16.TabIndex = 2000000061
        Me.LabelControl16.Text = "Vergi Dairesi"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(232, 11)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl8.TabIndex = 2000000060
        Me.LabelControl8.Text = "Müşteri Kodu"
        '
        'txtkarttipi
        '
        Me.txtkarttipi.EditValue = "Kayıtlı"
        Me.txtkarttipi.EnterMoveNextControl = True
        Me.txtkarttipi.Location = New System.Drawing.Point(610, 10)
        Me.txtkarttipi.Name = "txtkarttipi"
        Me.txtkarttipi.Properties.Appearance.Options.UseTextOptions = True
        Me.txtkarttipi.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtkarttipi.Size = New System.Drawing.Size(71, 22)
        Me.txtkarttipi.TabIndex = 2000000064
        Me.txtkarttipi.Visible = False
        '
        'txtVerdaire
        '
        Me.txtVerdaire.EnterMoveNextControl = True
        Me.txtVerdaire.Location = New System.Drawing.Point(321, 88)
        Me.txtVerdaire.Name = "txtVerdaire"
        Me.txtVerdaire.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", 23, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtVerdaire.Properties.MaxLength = 40
        Me.txtVerdaire.Size = New System.Drawing.Size(143, 22)
        Me.txtVerdaire.TabIndex = 11
        '
        'txtcarkod
        '
        Me.txtcarkod.EnterMoveNextControl = True
        Me.txtcarkod.Location = New System.Drawing.Point(321, 10)
        Me.txtcarkod.Name = "txtcarkod"
        Me.txtcarkod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", 23, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtcarkod.Properties.MaxLength = 40
        Me.txtcarkod.Size = New System.Drawing.Size(242, 22)
        Me.txtcarkod.TabIndex = 7
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(12, 144)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl10.TabIndex = 2000000055
        Me.LabelControl10.Text = "Ödeme Günü"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(12, 13)
        Me.LabelControl9.Name = "LabelControl9"
    End Sub

End Class
