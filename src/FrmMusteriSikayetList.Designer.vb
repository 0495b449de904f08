<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMusteriSikayetList
    Inherits DevExpress.XtraEditors.XtraForm

    'Form, bileşen listesini temizlemek için dispose işlemini geçersiz kılar.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı tarafından gerektir, isteğe bağlı.
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gerekli olabilir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Üzerinde kod düzenleyicisi kullanılarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMusteriSikayetList))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYenile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.pnlFiltre = New DevExpress.XtraEditors.PanelControl()
        Me.cmbDurumFiltre = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDurumFiltre = New DevExpress.XtraEditors.LabelControl()
        Me.txtAra = New DevExpress.XtraEditors.TextEdit()
        Me.lblAra = New DevExpress.XtraEditors.LabelControl()
        Me.GridControlList = New DevExpress.XtraGrid.GridControl()
        Me.GridViewList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSIPSKREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKEVRAKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKDURUM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKONCELIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSIPREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSIPTAKIPNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSTKKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSTKCINS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSTKBRM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKPARTINO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSERINO1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKSIPMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKTESMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKACIKMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKMUSTBEKLENTI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKKAYKULKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKKAYKULADI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKKAYTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKDEGKULKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKDEGTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKKAPATMATAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKKAPATAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPSKAKTIF = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFiltre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltre.SuspendLayout()
        CType(Me.cmbDurumFiltre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAra.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnYeni, Me.btnYenile, Me.btnDisaVer, Me.btnKapat})
        Me.BarManager1.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Müşteri Şikayet Listesi"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYeni, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYenile, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Müşteri Şikayet Listesi"
        '
        'btnYeni
        '
        Me.btnYeni.Caption = "Yeni"
        Me.btnYeni.Id = 0
        Me.btnYeni.ImageOptions.Image = CType(resources.GetObject("btnYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnYeni.Name = "btnYeni"
        '
        'btnYenile
        '
        Me.btnYenile.Caption = "Yenile (F5)"
        Me.btnYenile.Id = 1
        Me.btnYenile.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.btnYenile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.btnYenile.Name = "btnYenile"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 2
        Me.btnDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat (Esc)"
        Me.btnKapat.Id = 3
        Me.btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnKapat.Name = "btnKapat"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1180, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 700)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1180, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 667)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1180, 33)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 667)
        '
        'pnlFiltre
        '
        Me.pnlFiltre.Controls.Add(Me.cmbDurumFiltre)
        Me.pnlFiltre.Controls.Add(Me.lblDurumFiltre)
        Me.pnlFiltre.Controls.Add(Me.txtAra)
        Me.pnlFiltre.Controls.Add(Me.lblAra)
        Me.pnlFiltre.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltre.Location = New System.Drawing.Point(0, 33)
        Me.pnlFiltre.Name = "pnlFiltre"
        Me.pnlFiltre.Size = New System.Drawing.Size(1180, 62)
        Me.pnlFiltre.TabIndex = 4
        '
        'cmbDurumFiltre
        '
        Me.cmbDurumFiltre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDurumFiltre.Location = New System.Drawing.Point(1008, 28)
        Me.cmbDurumFiltre.MenuManager = Me.BarManager1
        Me.cmbDurumFiltre.Name = "cmbDurumFiltre"
        Me.cmbDurumFiltre.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDurumFiltre.Properties.Items.AddRange(New Object() {"Tümü", "Yeni", "İncelemede", "Müşteri Dönüşü Bekliyor", "Kapandı", "Reddedildi"})
        Me.cmbDurumFiltre.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDurumFiltre.Size = New System.Drawing.Size(160, 22)
        Me.cmbDurumFiltre.TabIndex = 1
        '
        'lblDurumFiltre
        '
        Me.lblDurumFiltre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDurumFiltre.Location = New System.Drawing.Point(1008, 10)
        Me.lblDurumFiltre.Name = "lblDurumFiltre"
        Me.lblDurumFiltre.Size = New System.Drawing.Size(31, 13)
        Me.lblDurumFiltre.TabIndex = 3
        Me.lblDurumFiltre.Text = "Durum"
        '
        'txtAra
        '
        Me.txtAra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAra.Location = New System.Drawing.Point(12, 28)
        Me.txtAra.MenuManager = Me.BarManager1
        Me.txtAra.Name = "txtAra"
        Me.txtAra.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAra.Size = New System.Drawing.Size(982, 22)
        Me.txtAra.TabIndex = 0
        '
        'lblAra
        '
        Me.lblAra.Location = New System.Drawing.Point(12, 10)
        Me.lblAra.Name = "lblAra"
        Me.lblAra.Size = New System.Drawing.Size(17, 13)
        Me.lblAra.TabIndex = 2
        Me.lblAra.Text = "Ara"
        '
        'GridControlList
        '
        Me.GridControlList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlList.Location = New System.Drawing.Point(0, 95)
        Me.GridControlList.MainView = Me.GridViewList
        Me.GridControlList.MenuManager = Me.BarManager1
        Me.GridControlList.Name = "GridControlList"
        Me.GridControlList.Size = New System.Drawing.Size(1180, 605)
        Me.GridControlList.TabIndex = 5
        Me.GridControlList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewList})
        '
        'GridViewList
        '
        Me.GridViewList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSIPSKREFNO, Me.colSIPSKEVRAKNO, Me.colSIPSKTAR, Me.colSIPSKDURUM, Me.colSIPSKONCELIK, Me.colSIPSKSIPREFNO, Me.colSIPSKSIPTAKIPNO, Me.colSIPSKCARKOD, Me.colSIPSKCARUNVAN, Me.colSIPSKSTKKOD, Me.colSIPSKSTKCINS, Me.colSIPSKSTKBRM, Me.colSIPSKPARTINO, Me.colSIPSKSERINO1, Me.colSIPSKSIPMIKTAR, Me.colSIPSKTESMIKTAR, Me.colSIPSKACIKMIKTAR, Me.colSIPSKMIKTAR, Me.colSIPSKTIP, Me.colSIPSKMUSTBEKLENTI, Me.colSIPSKACIKLAMA, Me.colSIPSKKAYKULKOD, Me.colSIPSKKAYKULADI, Me.colSIPSKKAYTAR, Me.colSIPSKDEGKULKOD, Me.colSIPSKDEGTAR, Me.colSIPSKKAPATMATAR, Me.colSIPSKKAPATAN, Me.colSIPSKAKTIF})
        Me.GridViewList.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridViewList.GridControl = Me.GridControlList
        Me.GridViewList.Name = "GridViewList"
        Me.GridViewList.OptionsBehavior.Editable = False
        Me.GridViewList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewList.OptionsView.ColumnAutoWidth = False
        Me.GridViewList.OptionsView.ShowAutoFilterRow = True
        Me.GridViewList.OptionsView.ShowGroupPanel = False
        Me.GridViewList.OptionsView.ShowIndicator = False
        '
        'colSIPSKREFNO
        '
        Me.colSIPSKREFNO.Caption = "Ref"
        Me.colSIPSKREFNO.FieldName = "SIPSKREFNO"
        Me.colSIPSKREFNO.Name = "colSIPSKREFNO"
        Me.colSIPSKREFNO.Visible = True
        Me.colSIPSKREFNO.VisibleIndex = 0
        Me.colSIPSKREFNO.Width = 55
        '
        'colSIPSKEVRAKNO
        '
        Me.colSIPSKEVRAKNO.Caption = "Şikayet No"
        Me.colSIPSKEVRAKNO.FieldName = "SIPSKEVRAKNO"
        Me.colSIPSKEVRAKNO.Name = "colSIPSKEVRAKNO"
        Me.colSIPSKEVRAKNO.Visible = True
        Me.colSIPSKEVRAKNO.VisibleIndex = 1
        Me.colSIPSKEVRAKNO.Width = 110
        '
        'colSIPSKTAR
        '
        Me.colSIPSKTAR.Caption = "Tarih"
        Me.colSIPSKTAR.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.colSIPSKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPSKTAR.FieldName = "SIPSKTAR"
        Me.colSIPSKTAR.Name = "colSIPSKTAR"
        Me.colSIPSKTAR.Visible = True
        Me.colSIPSKTAR.VisibleIndex = 2
        Me.colSIPSKTAR.Width = 86
        '
        'colSIPSKDURUM
        '
        Me.colSIPSKDURUM.Caption = "Durum"
        Me.colSIPSKDURUM.FieldName = "SIPSKDURUM"
        Me.colSIPSKDURUM.Name = "colSIPSKDURUM"
        Me.colSIPSKDURUM.Visible = True
        Me.colSIPSKDURUM.VisibleIndex = 3
        Me.colSIPSKDURUM.Width = 130
        '
        'colSIPSKONCELIK
        '
        Me.colSIPSKONCELIK.Caption = "Öncelik"
        Me.colSIPSKONCELIK.FieldName = "SIPSKONCELIK"
        Me.colSIPSKONCELIK.Name = "colSIPSKONCELIK"
        Me.colSIPSKONCELIK.Visible = True
        Me.colSIPSKONCELIK.VisibleIndex = 4
        Me.colSIPSKONCELIK.Width = 80
        '
        'colSIPSKSIPREFNO
        '
        Me.colSIPSKSIPREFNO.Caption = "Sipariş Ref"
        Me.colSIPSKSIPREFNO.FieldName = "SIPSKSIPREFNO"
        Me.colSIPSKSIPREFNO.Name = "colSIPSKSIPREFNO"
        Me.colSIPSKSIPREFNO.Visible = True
        Me.colSIPSKSIPREFNO.VisibleIndex = 5
        Me.colSIPSKSIPREFNO.Width = 82
        '
        'colSIPSKSIPTAKIPNO
        '
        Me.colSIPSKSIPTAKIPNO.Caption = "Takip No"
        Me.colSIPSKSIPTAKIPNO.FieldName = "SIPSKSIPTAKIPNO"
        Me.colSIPSKSIPTAKIPNO.Name = "colSIPSKSIPTAKIPNO"
        Me.colSIPSKSIPTAKIPNO.Visible = True
        Me.colSIPSKSIPTAKIPNO.VisibleIndex = 6
        Me.colSIPSKSIPTAKIPNO.Width = 110
        '
        'colSIPSKCARKOD
        '
        Me.colSIPSKCARKOD.Caption = "Cari Kod"
        Me.colSIPSKCARKOD.FieldName = "SIPSKCARKOD"
        Me.colSIPSKCARKOD.Name = "colSIPSKCARKOD"
        Me.colSIPSKCARKOD.Visible = True
        Me.colSIPSKCARKOD.VisibleIndex = 7
        Me.colSIPSKCARKOD.Width = 95
        '
        'colSIPSKCARUNVAN
        '
        Me.colSIPSKCARUNVAN.Caption = "Cari Ünvan"
        Me.colSIPSKCARUNVAN.FieldName = "SIPSKCARUNVAN"
        Me.colSIPSKCARUNVAN.Name = "colSIPSKCARUNVAN"
        Me.colSIPSKCARUNVAN.Visible = True
        Me.colSIPSKCARUNVAN.VisibleIndex = 8
        Me.colSIPSKCARUNVAN.Width = 220
        '
        'colSIPSKSTKKOD
        '
        Me.colSIPSKSTKKOD.Caption = "Stok Kod"
        Me.colSIPSKSTKKOD.FieldName = "SIPSKSTKKOD"
        Me.colSIPSKSTKKOD.Name = "colSIPSKSTKKOD"
        Me.colSIPSKSTKKOD.Visible = True
        Me.colSIPSKSTKKOD.VisibleIndex = 9
        Me.colSIPSKSTKKOD.Width = 110
        '
        'colSIPSKSTKCINS
        '
        Me.colSIPSKSTKCINS.Caption = "Stok Cinsi"
        Me.colSIPSKSTKCINS.FieldName = "SIPSKSTKCINS"
        Me.colSIPSKSTKCINS.Name = "colSIPSKSTKCINS"
        Me.colSIPSKSTKCINS.Visible = True
        Me.colSIPSKSTKCINS.VisibleIndex = 10
        Me.colSIPSKSTKCINS.Width = 220
        '
        'colSIPSKSTKBRM
        '
        Me.colSIPSKSTKBRM.Caption = "Birim"
        Me.colSIPSKSTKBRM.FieldName = "SIPSKSTKBRM"
        Me.colSIPSKSTKBRM.Name = "colSIPSKSTKBRM"
        Me.colSIPSKSTKBRM.Visible = True
        Me.colSIPSKSTKBRM.VisibleIndex = 11
        Me.colSIPSKSTKBRM.Width = 60
        '
        'colSIPSKPARTINO
        '
        Me.colSIPSKPARTINO.Caption = "Parti No"
        Me.colSIPSKPARTINO.FieldName = "SIPSKPARTINO"
        Me.colSIPSKPARTINO.Name = "colSIPSKPARTINO"
        Me.colSIPSKPARTINO.Visible = True
        Me.colSIPSKPARTINO.VisibleIndex = 12
        Me.colSIPSKPARTINO.Width = 95
        '
        'colSIPSKSERINO1
        '
        Me.colSIPSKSERINO1.Caption = "Seri No"
        Me.colSIPSKSERINO1.FieldName = "SIPSKSERINO1"
        Me.colSIPSKSERINO1.Name = "colSIPSKSERINO1"
        Me.colSIPSKSERINO1.Visible = True
        Me.colSIPSKSERINO1.VisibleIndex = 13
        Me.colSIPSKSERINO1.Width = 95
        '
        'colSIPSKSIPMIKTAR
        '
        Me.colSIPSKSIPMIKTAR.Caption = "Sip. Miktar"
        Me.colSIPSKSIPMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPSKSIPMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPSKSIPMIKTAR.FieldName = "SIPSKSIPMIKTAR"
        Me.colSIPSKSIPMIKTAR.Name = "colSIPSKSIPMIKTAR"
        Me.colSIPSKSIPMIKTAR.Visible = True
        Me.colSIPSKSIPMIKTAR.VisibleIndex = 14
        Me.colSIPSKSIPMIKTAR.Width = 90
        '
        'colSIPSKTESMIKTAR
        '
        Me.colSIPSKTESMIKTAR.Caption = "Tes. Miktar"
        Me.colSIPSKTESMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPSKTESMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPSKTESMIKTAR.FieldName = "SIPSKTESMIKTAR"
        Me.colSIPSKTESMIKTAR.Name = "colSIPSKTESMIKTAR"
        Me.colSIPSKTESMIKTAR.Visible = True
        Me.colSIPSKTESMIKTAR.VisibleIndex = 15
        Me.colSIPSKTESMIKTAR.Width = 90
        '
        'colSIPSKACIKMIKTAR
        '
        Me.colSIPSKACIKMIKTAR.Caption = "Açık Miktar"
        Me.colSIPSKACIKMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPSKACIKMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPSKACIKMIKTAR.FieldName = "SIPSKACIKMIKTAR"
        Me.colSIPSKACIKMIKTAR.Name = "colSIPSKACIKMIKTAR"
        Me.colSIPSKACIKMIKTAR.Visible = True
        Me.colSIPSKACIKMIKTAR.VisibleIndex = 16
        Me.colSIPSKACIKMIKTAR.Width = 90
        '
        'colSIPSKMIKTAR
        '
        Me.colSIPSKMIKTAR.Caption = "Şik. Miktar"
        Me.colSIPSKMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPSKMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPSKMIKTAR.FieldName = "SIPSKMIKTAR"
        Me.colSIPSKMIKTAR.Name = "colSIPSKMIKTAR"
        Me.colSIPSKMIKTAR.Visible = True
        Me.colSIPSKMIKTAR.VisibleIndex = 17
        Me.colSIPSKMIKTAR.Width = 90
        '
        'colSIPSKTIP
        '
        Me.colSIPSKTIP.Caption = "Şikayet Tipi"
        Me.colSIPSKTIP.FieldName = "SIPSKTIP"
        Me.colSIPSKTIP.Name = "colSIPSKTIP"
        Me.colSIPSKTIP.Visible = True
        Me.colSIPSKTIP.VisibleIndex = 18
        Me.colSIPSKTIP.Width = 140
        '
        'colSIPSKMUSTBEKLENTI
        '
        Me.colSIPSKMUSTBEKLENTI.Caption = "Müşteri Beklentisi"
        Me.colSIPSKMUSTBEKLENTI.FieldName = "SIPSKMUSTBEKLENTI"
        Me.colSIPSKMUSTBEKLENTI.Name = "colSIPSKMUSTBEKLENTI"
        Me.colSIPSKMUSTBEKLENTI.Visible = True
        Me.colSIPSKMUSTBEKLENTI.VisibleIndex = 19
        Me.colSIPSKMUSTBEKLENTI.Width = 140
        '
        'colSIPSKACIKLAMA
        '
        Me.colSIPSKACIKLAMA.Caption = "Açıklama"
        Me.colSIPSKACIKLAMA.FieldName = "SIPSKACIKLAMA"
        Me.colSIPSKACIKLAMA.Name = "colSIPSKACIKLAMA"
        Me.colSIPSKACIKLAMA.Visible = True
        Me.colSIPSKACIKLAMA.VisibleIndex = 20
        Me.colSIPSKACIKLAMA.Width = 260
        '
        'colSIPSKKAYKULKOD
        '
        Me.colSIPSKKAYKULKOD.Caption = "Kaydeden Kod"
        Me.colSIPSKKAYKULKOD.FieldName = "SIPSKKAYKULKOD"
        Me.colSIPSKKAYKULKOD.Name = "colSIPSKKAYKULKOD"
        Me.colSIPSKKAYKULKOD.Visible = True
        Me.colSIPSKKAYKULKOD.VisibleIndex = 21
        Me.colSIPSKKAYKULKOD.Width = 100
        '
        'colSIPSKKAYKULADI
        '
        Me.colSIPSKKAYKULADI.Caption = "Kaydeden"
        Me.colSIPSKKAYKULADI.FieldName = "SIPSKKAYKULADI"
        Me.colSIPSKKAYKULADI.Name = "colSIPSKKAYKULADI"
        Me.colSIPSKKAYKULADI.Visible = True
        Me.colSIPSKKAYKULADI.VisibleIndex = 22
        Me.colSIPSKKAYKULADI.Width = 110
        '
        'colSIPSKKAYTAR
        '
        Me.colSIPSKKAYTAR.Caption = "Kayıt Tarihi"
        Me.colSIPSKKAYTAR.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.colSIPSKKAYTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPSKKAYTAR.FieldName = "SIPSKKAYTAR"
        Me.colSIPSKKAYTAR.Name = "colSIPSKKAYTAR"
        Me.colSIPSKKAYTAR.Visible = True
        Me.colSIPSKKAYTAR.VisibleIndex = 23
        Me.colSIPSKKAYTAR.Width = 120
        '
        'colSIPSKDEGKULKOD
        '
        Me.colSIPSKDEGKULKOD.Caption = "Güncelleyen"
        Me.colSIPSKDEGKULKOD.FieldName = "SIPSKDEGKULKOD"
        Me.colSIPSKDEGKULKOD.Name = "colSIPSKDEGKULKOD"
        Me.colSIPSKDEGKULKOD.Visible = True
        Me.colSIPSKDEGKULKOD.VisibleIndex = 24
        Me.colSIPSKDEGKULKOD.Width = 100
        '
        'colSIPSKDEGTAR
        '
        Me.colSIPSKDEGTAR.Caption = "Güncelleme"
        Me.colSIPSKDEGTAR.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.colSIPSKDEGTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPSKDEGTAR.FieldName = "SIPSKDEGTAR"
        Me.colSIPSKDEGTAR.Name = "colSIPSKDEGTAR"
        Me.colSIPSKDEGTAR.Visible = True
        Me.colSIPSKDEGTAR.VisibleIndex = 25
        Me.colSIPSKDEGTAR.Width = 120
        '
        'colSIPSKKAPATMATAR
        '
        Me.colSIPSKKAPATMATAR.Caption = "Kapatma Tarihi"
        Me.colSIPSKKAPATMATAR.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.colSIPSKKAPATMATAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPSKKAPATMATAR.FieldName = "SIPSKKAPATMATAR"
        Me.colSIPSKKAPATMATAR.Name = "colSIPSKKAPATMATAR"
        Me.colSIPSKKAPATMATAR.Visible = True
        Me.colSIPSKKAPATMATAR.VisibleIndex = 26
        Me.colSIPSKKAPATMATAR.Width = 120
        '
        'colSIPSKKAPATAN
        '
        Me.colSIPSKKAPATAN.Caption = "Kapatan"
        Me.colSIPSKKAPATAN.FieldName = "SIPSKKAPATAN"
        Me.colSIPSKKAPATAN.Name = "colSIPSKKAPATAN"
        Me.colSIPSKKAPATAN.Visible = True
        Me.colSIPSKKAPATAN.VisibleIndex = 27
        Me.colSIPSKKAPATAN.Width = 100
        '
        'colSIPSKAKTIF
        '
        Me.colSIPSKAKTIF.Caption = "Aktif"
        Me.colSIPSKAKTIF.FieldName = "SIPSKAKTIF"
        Me.colSIPSKAKTIF.Name = "colSIPSKAKTIF"
        Me.colSIPSKAKTIF.Visible = True
        Me.colSIPSKAKTIF.VisibleIndex = 28
        Me.colSIPSKAKTIF.Width = 55
        '
        'FrmMusteriSikayetList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1180, 700)
        Me.Controls.Add(Me.GridControlList)
        Me.Controls.Add(Me.pnlFiltre)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmMusteriSikayetList.IconOptions.Image"), System.Drawing.Image)
        Me.MinimumSize = New System.Drawing.Size(980, 600)
        Me.Name = "FrmMusteriSikayetList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Müşteri Şikayet Listesi"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFiltre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltre.ResumeLayout(False)
        Me.pnlFiltre.PerformLayout()
        CType(Me.cmbDurumFiltre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYenile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pnlFiltre As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbDurumFiltre As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblDurumFiltre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAra As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAra As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridControlList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSIPSKREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKEVRAKNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKDURUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKONCELIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSIPREFNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSIPTAKIPNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKCARKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKCARUNVAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSTKKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSTKCINS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSTKBRM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKPARTINO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSERINO1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKSIPMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKTESMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKACIKMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKTIP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKMUSTBEKLENTI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKKAYKULKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKKAYKULADI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKKAYTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKDEGKULKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKDEGTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKKAPATMATAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKKAPATAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPSKAKTIF As DevExpress.XtraGrid.Columns.GridColumn

End Class
