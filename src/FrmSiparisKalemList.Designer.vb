Partial Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparisKalemList))
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSipKalList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSIPHARMARKA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARMIKTAR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTOPLAMTUT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTOPLAMIND = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKDVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secFisTip = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDURUM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTARIH = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARAMBALAJ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARAMBALAJMIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARNUMUNEONAY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPlasiyer = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colSIPFISKAPALIFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARPARTINO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISKESINFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colTALACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.secTeslimat = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnSiparisKapama = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDepoTalep = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDurumBildir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSipKalList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secFisTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secTeslimat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 33)
        Me.GridControl2.MainView = Me.GridViewSipKalList
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secFisTip, Me.RepositoryItemCheckEdit1, Me.secTeslimat, Me.secPlasiyer, Me.RepositoryItemCheckEdit2, Me.RepositoryItemMemoEdit2, Me.RepositoryItemCheckEdit3})
        Me.GridControl2.Size = New System.Drawing.Size(1831, 661)
        Me.GridControl2.TabIndex = 1
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSipKalList})
        '
        'GridViewSipKalList
        '
        Me.GridViewSipKalList.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridViewSipKalList.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewSipKalList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.colSIPHARMIKTAR2, Me.colSIPHARFIYAT, Me.colSIPHARDOVFIYAT, Me.colSIPHARTUTAR, Me.colSIPHARDOVTUTAR, Me.colSIPHARTOPLAMTUT, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.colSIPHARISKYUZ1, Me.colSIPHARISKYUZ2, Me.colSIPHARISKYUZ3, Me.colSIPHARISKYUZ4, Me.colSIPHARISKYUZ5, Me.colSIPHARTOPLAMIND, Me.GridColumn14, Me.colSIPHARKDVTUTAR, Me.colSIPHARFIYTIP, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.colSIPHARVADETAR, Me.GridColumn22, Me.colSIPHARMARKA, Me.GridColumn5, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn11, Me.GridColumn12, Me.GridColumn6, Me.GridColumn13, Me.GridColumn15, Me.colSIPFISACIKLAMA2, Me.colSIPFISOZKOD1, Me.colSIPFISOZKOD2, Me.colSIPFISOZKOD3, Me.colDURUM, Me.colTARIH, Me.colMIKTAR, Me.colSIPHARAMBALAJ, Me.colSIPHARAMBALAJMIK, Me.colSIPHARNUMUNEONAY, Me.GridColumn16, Me.colSIPFISKAPALIFLAG, Me.colSIPHARPARTINO, Me.colSIPHAROZKOD, Me.colSIPHARDOVKOD, Me.colSIPHARDOVTUR, Me.colSIPHARDOVKUR, Me.colSIPFISKESINFLAG, Me.colTALACIKLAMA, Me.GridColumn7})
        Me.GridViewSipKalList.GridControl = Me.GridControl2
        Me.GridViewSipKalList.IndicatorWidth = 40
        Me.GridViewSipKalList.Name = "GridViewSipKalList"
        Me.GridViewSipKalList.OptionsBehavior.Editable = False
        Me.GridViewSipKalList.OptionsSelection.CheckBoxSelectorColumnWidth = 35
        Me.GridViewSipKalList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewSipKalList.OptionsSelection.MultiSelect = True
        Me.GridViewSipKalList.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.[Grid].GridMultiSelectMode.CheckBoxRowSelect
        Me.GridViewSipKalList.OptionsView.ColumnAutoWidth = False
        Me.GridViewSipKalList.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridViewSipKalList.OptionsView.RowAutoHeight = True
        Me.GridViewSipKalList.OptionsView.ShowAutoFilterRow = True
        Me.GridViewSipKalList.OptionsView.ShowFooter = True
        Me.GridViewSipKalList.OptionsView.ShowGroupPanel = False
        Me.GridViewSipKalList.OptionsView.ShowIndicator = False
        '
        'colSIPHARMARKA
        '
        Me.colSIPHARMARKA.Caption = "Marka"
        Me.colSIPHARMARKA.FieldName = "SIPHARMARKA"
        Me.colSIPHARMARKA.Name = "colSIPHARMARKA"
        Me.colSIPHARMARKA.OptionsColumn.AllowEdit = False
        Me.colSIPHARMARKA.OptionsColumn.ReadOnly = True
        Me.colSIPHARMARKA.Visible = True
        Me.colSIPHARMARKA.VisibleIndex = 16
        Me.colSIPHARMARKA.Width = 110
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ürün Kodu"
        Me.GridColumn1.FieldName = "SIPHARSTKKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SIPHARSTKKOD", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 14
        Me.GridColumn1.Width = 85
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridColumn2.Caption = "Ürün Cinsi"
        Me.GridColumn2.FieldName = "SIPHARSTKCINS"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 15
        Me.GridColumn2.Width = 239
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Birim"
        Me.GridColumn3.FieldName = "SIPHARSTKBRM"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 17
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Miktar 1"
        Me.GridColumn4.DisplayFormat.FormatString = "n2"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "SIPHARMIKTAR"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR", "{0:n2}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 18
        '
        'colSIPHARMIKTAR2
        '
        Me.colSIPHARMIKTAR2.Caption = "Miktar 2"
        Me.colSIPHARMIKTAR2.DisplayFormat.FormatString = "n2"
        Me.colSIPHARMIKTAR2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARMIKTAR2.FieldName = "SIPHARMIKTAR2"
        Me.colSIPHARMIKTAR2.Name = "colSIPHARMIKTAR2"
        Me.colSIPHARMIKTAR2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Custom, "SIPHARMIKTAR2", "{0:n2}")})
        Me.colSIPHARMIKTAR2.Visible = True
        Me.colSIPHARMIKTAR2.VisibleIndex = 19
        '
        'colSIPHARFIYAT
        '
        Me.colSIPHARFIYAT.Caption = "Fiyat"
        Me.colSIPHARFIYAT.FieldName = "SIPHARFIYAT"
        Me.colSIPHARFIYAT.Name = "colSIPHARFIYAT"
        Me.colSIPHARFIYAT.Tag = "FIYAT"
        Me.colSIPHARFIYAT.Visible = True
        Me.colSIPHARFIYAT.VisibleIndex = 21
        '
        'colSIPHARDOVFIYAT
        '
        Me.colSIPHARDOVFIYAT.Caption = "Döviz Fiyatı"
        Me.colSIPHARDOVFIYAT.FieldName = "SIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.GroupFormat.FormatString = "n2"
        Me.colSIPHARDOVFIYAT.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVFIYAT.Name = "colSIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.Tag = "FIYAT"
        Me.colSIPHARDOVFIYAT.Visible = True
        Me.colSIPHARDOVFIYAT.VisibleIndex = 29
        '
        'colSIPHARTUTAR
        '
        Me.colSIPHARTUTAR.Caption = "Tutar"
        Me.colSIPHARTUTAR.FieldName = "SIPHARTUTAR"
        Me.colSIPHARTUTAR.Name = "colSIPHARTUTAR"
        Me.colSIPHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARTUTAR", "{0:n2}")})
        Me.colSIPHARTUTAR.Tag = "FIYAT"
        Me.colSIPHARTUTAR.Visible = True
        Me.colSIPHARTUTAR.VisibleIndex = 24
        '
        'colSIPHARDOVTUTAR
        '
        Me.colSIPHARDOVTUTAR.Caption = "Döviz Tutarı"
        Me.colSIPHARDOVTUTAR.FieldName = "SIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.GroupFormat.FormatString = "n2"
        Me.colSIPHARDOVTUTAR.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVTUTAR.Name = "colSIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.Tag = "FIYAT"
        Me.colSIPHARDOVTUTAR.Visible = True
        Me.colSIPHARDOVTUTAR.VisibleIndex = 30
        '
        'colSIPHARTOPLAMTUT
        '
        Me.colSIPHARTOPLAMTUT.Caption = "Toplam Tutar"
        Me.colSIPHARTOPLAMTUT.FieldName = "SIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.Name = "colSIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.Tag = "FIYAT"
        Me.colSIPHARTOPLAMTUT.Visible = True
        Me.colSIPHARTOPLAMTUT.VisibleIndex = 25
        Me.colSIPHARTOPLAMTUT.Width = 67
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Barkod"
        Me.GridColumn8.FieldName = "SIPHARBARKOD"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 62
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Özdeş Kod"
        Me.GridColumn9.FieldName = "SIPHAROZDESKOD"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 63
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Benzer Kod"
        Me.GridColumn10.FieldName = "SIPHARBENZERKOD"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 61
        '
        'colSIPHARISKYUZ1
        '
        Me.colSIPHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colSIPHARISKYUZ1.FieldName = "SIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ1.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ1.Name = "colSIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.Tag = "FIYAT"
        Me.colSIPHARISKYUZ1.Visible = True
        Me.colSIPHARISKYUZ1.VisibleIndex = 31
        '
        'colSIPHARISKYUZ2
        '
        Me.colSIPHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colSIPHARISKYUZ2.FieldName = "SIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ2.Name = "colSIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.Tag = "FIYAT"
        Me.colSIPHARISKYUZ2.Visible = True
        Me.colSIPHARISKYUZ2.VisibleIndex = 32
        '
        'colSIPHARISKYUZ3
        '
        Me.colSIPHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colSIPHARISKYUZ3.FieldName = "SIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ3.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ3.Name = "colSIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.Tag = "FIYAT"
        Me.colSIPHARISKYUZ3.Visible = True
        Me.colSIPHARISKYUZ3.VisibleIndex = 33
        '
        'colSIPHARISKYUZ4
        '
        Me.colSIPHARISKYUZ4.Caption = "İsk.4 (%)"
        Me.colSIPHARISKYUZ4.FieldName = "SIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ4.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ4.Name = "colSIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.Tag = "FIYAT"
        Me.colSIPHARISKYUZ4.Visible = True
        Me.colSIPHARISKYUZ4.VisibleIndex = 34
        '
        'colSIPHARISKYUZ5
        '
        Me.colSIPHARISKYUZ5.Caption = "İsk.5 (%)"
        Me.colSIPHARISKYUZ5.FieldName = "SIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ5.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ5.Name = "colSIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.Tag = "FIYAT"
        Me.colSIPHARISKYUZ5.Visible = True
        Me.colSIPHARISKYUZ5.VisibleIndex = 35
        '
        'colSIPHARTOPLAMIND
        '
        Me.colSIPHARTOPLAMIND.Caption = "Toplam İndirim"
        Me.colSIPHARTOPLAMIND.FieldName = "SIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.GroupFormat.FormatString = "n2"
        Me.colSIPHARTOPLAMIND.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTOPLAMIND.Name = "colSIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.Tag = "FIYAT"
        Me.colSIPHARTOPLAMIND.Visible = True
        Me.colSIPHARTOPLAMIND.VisibleIndex = 36
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Kdv (%)"
        Me.GridColumn14.FieldName = "SIPHARKDVYUZ"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Tag = "FIYAT"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 22
        '
        'colSIPHARKDVTUTAR
        '
        Me.colSIPHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colSIPHARKDVTUTAR.FieldName = "SIPHARKDVTUTAR"
        Me.colSIPHARKDVTUTAR.Name = "colSIPHARKDVTUTAR"
        Me.colSIPHARKDVTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARKDVTUTAR", "{0:n2}")})
        Me.colSIPHARKDVTUTAR.Tag = "FIYAT"
        Me.colSIPHARKDVTUTAR.Visible = True
        Me.colSIPHARKDVTUTAR.VisibleIndex = 23
        '
        'colSIPHARFIYTIP
        '
        Me.colSIPHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colSIPHARFIYTIP.FieldName = "SIPHARFIYTIP"
        Me.colSIPHARFIYTIP.Name = "colSIPHARFIYTIP"
        Me.colSIPHARFIYTIP.Tag = "FIYAT"
        Me.colSIPHARFIYTIP.Visible = True
        Me.colSIPHARFIYTIP.VisibleIndex = 20
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Kod Tipi"
        Me.GridColumn17.FieldName = "SIPHARKODTIP"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 13
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Kalan Miktar"
        Me.GridColumn18.DisplayFormat.FormatString = "n2"
        Me.GridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn18.FieldName = "SIPHARKALMIKTAR"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 37
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Teslim Edilen Miktar"
        Me.GridColumn19.DisplayFormat.FormatString = "n2"
        Me.GridColumn19.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn19.FieldName = "SIPHARTESMIKTAR"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 38
        Me.GridColumn19.Width = 81
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Son Teslim Tarihi"
        Me.GridColumn20.FieldName = "SIPHARTESSONTAR"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 44
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Termin Tarihi"
        Me.GridColumn21.FieldName = "SIPHARTERMINTAR"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 41
        '
        'colSIPHARVADETAR
        '
        Me.colSIPHARVADETAR.Caption = "Vade Tarihi"
        Me.colSIPHARVADETAR.DisplayFormat.FormatString = "dd.MM.yyyy"
        Me.colSIPHARVADETAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPHARVADETAR.FieldName = "SIPHARVADETAR"
        Me.colSIPHARVADETAR.Name = "colSIPHARVADETAR"
        Me.colSIPHARVADETAR.OptionsColumn.AllowEdit = False
        Me.colSIPHARVADETAR.Visible = True
        Me.colSIPHARVADETAR.VisibleIndex = 43
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Takip No"
        Me.GridColumn22.FieldName = "SIPHARTAKIPNO"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 45
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Açıklama"
        Me.GridColumn5.FieldName = "SIPHARACIKLAMA"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 55
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Açıklama 1"
        Me.GridColumn23.FieldName = "SIPHARACIKLAMA1"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 56
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Açıklama 2"
        Me.GridColumn24.FieldName = "SIPHARACIKLAMA2"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 57
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Açıklama 3"
        Me.GridColumn25.FieldName = "SIPHARACIKLAMA3"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 58
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Tarih"
        Me.GridColumn26.FieldName = "SIPHARTAR"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SIPHARTAR", "{0}")})
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 6
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Sipariş No"
        Me.GridColumn27.FieldName = "SIPFISEVRAKNO1"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 7
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Müşteri Kod"
        Me.GridColumn28.FieldName = "SIPFISCARKOD"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 8
        Me.GridColumn28.Width = 107
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Müşteri Ünvan"
        Me.GridColumn29.FieldName = "SIPFISCARUNVAN"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 9
        Me.GridColumn29.Width = 173
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "İşlem"
        Me.GridColumn30.FieldName = "TIP"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 5
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Fiş Tipi"
        Me.GridColumn31.ColumnEdit = Me.secFisTip
        Me.GridColumn31.FieldName = "SIPFISTIPI"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 1
        '
        'secFisTip
        '
        Me.secFisTip.AutoHeight = False
        Me.secFisTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secFisTip.Name = "secFisTip"
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Not"
        Me.GridColumn32.FieldName = "SIPFISACIKLAMA3"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 10
        Me.GridColumn32.Width = 158
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "İrsaliyeleşti Mi ?"
        Me.GridColumn11.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn11.FieldName = "SIPFISIRSFLAG2"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 48
        Me.GridColumn11.Width = 63
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Faturalaştı Mı ?"
        Me.GridColumn12.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn12.FieldName = "SIPFISFATFLAG2"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 50
        Me.GridColumn12.Width = 104
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "İrsaliye Ref. No"
        Me.GridColumn6.FieldName = "SIPFISIRSREFNO"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 49
        Me.GridColumn6.Width = 120
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Fatura Ref. No"
        Me.GridColumn13.FieldName = "SIPFISFATREFNO"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 51
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Ödeme Şekli"
        Me.GridColumn15.FieldName = "SIPFISACIKLAMA1"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 11
        Me.GridColumn15.Width = 102
        '
        'colSIPFISACIKLAMA2
        '
        Me.colSIPFISACIKLAMA2.Caption = "Teslimat Şekli"
        Me.colSIPFISACIKLAMA2.FieldName = "SIPFISACIKLAMA2"
        Me.colSIPFISACIKLAMA2.Name = "colSIPFISACIKLAMA2"
        Me.colSIPFISACIKLAMA2.Visible = True
        Me.colSIPFISACIKLAMA2.VisibleIndex = 12
        Me.colSIPFISACIKLAMA2.Width = 99
        '
        'colSIPFISOZKOD1
        '
        Me.colSIPFISOZKOD1.Caption = "Özel Kod 1"
        Me.colSIPFISOZKOD1.FieldName = "SIPFISOZKOD1"
        Me.colSIPFISOZKOD1.Name = "colSIPFISOZKOD1"
        Me.colSIPFISOZKOD1.Visible = True
        Me.colSIPFISOZKOD1.VisibleIndex = 52
        '
        'colSIPFISOZKOD2
        '
        Me.colSIPFISOZKOD2.Caption = "Özel Kod 2"
        Me.colSIPFISOZKOD2.FieldName = "SIPFISOZKOD2"
        Me.colSIPFISOZKOD2.Name = "colSIPFISOZKOD2"
        Me.colSIPFISOZKOD2.Visible = True
        Me.colSIPFISOZKOD2.VisibleIndex = 53
        '
        'colSIPFISOZKOD3
        '
        Me.colSIPFISOZKOD3.Caption = "Özel Kod 3"
        Me.colSIPFISOZKOD3.FieldName = "SIPFISOZKOD3"
        Me.colSIPFISOZKOD3.Name = "colSIPFISOZKOD3"
        Me.colSIPFISOZKOD3.Visible = True
        Me.colSIPFISOZKOD3.VisibleIndex = 54
        '
        'colDURUM
        '
        Me.colDURUM.Caption = "Durumu"
        Me.colDURUM.FieldName = "DURUM"
        Me.colDURUM.Name = "colDURUM"
        Me.colDURUM.Visible = True
        Me.colDURUM.VisibleIndex = 2
        '
        'colTARIH
        '
        Me.colTARIH.Caption = "Durum Tarihi"
        Me.colTARIH.DisplayFormat.FormatString = "g"
        Me.colTARIH.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colTARIH.FieldName = "TARIH"
        Me.colTARIH.Name = "colTARIH"
        Me.colTARIH.Visible = True
        Me.colTARIH.VisibleIndex = 3
        '
        'colMIKTAR
        '
        Me.colMIKTAR.Caption = "Durum Miktarı"
        Me.colMIKTAR.DisplayFormat.FormatString = "n2"
        Me.colMIKTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMIKTAR.FieldName = "MIKTAR"
        Me.colMIKTAR.Name = "colMIKTAR"
        Me.colMIKTAR.Visible = True
        Me.colMIKTAR.VisibleIndex = 4
        '
        'colSIPHARAMBALAJ
        '
        Me.colSIPHARAMBALAJ.Caption = "Ambalaj Türü"
        Me.colSIPHARAMBALAJ.FieldName = "SIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Name = "colSIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Visible = True
        Me.colSIPHARAMBALAJ.VisibleIndex = 39
        '
        'colSIPHARAMBALAJMIK
        '
        Me.colSIPHARAMBALAJMIK.Caption = "Ambalaj Miktarı"
        Me.colSIPHARAMBALAJMIK.DisplayFormat.FormatString = "n2"
        Me.colSIPHARAMBALAJMIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARAMBALAJMIK.FieldName = "SIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Name = "colSIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Visible = True
        Me.colSIPHARAMBALAJMIK.VisibleIndex = 40
        '
        'colSIPHARNUMUNEONAY
        '
        Me.colSIPHARNUMUNEONAY.Caption = "Numune Onay"
        Me.colSIPHARNUMUNEONAY.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPHARNUMUNEONAY.FieldName = "SIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Name = "colSIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Visible = True
        Me.colSIPHARNUMUNEONAY.VisibleIndex = 42
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Plasiyer"
        Me.GridColumn16.ColumnEdit = Me.secPlasiyer
        Me.GridColumn16.FieldName = "SIPFISSATKOD"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 64
        '
        'secPlasiyer
        '
        Me.secPlasiyer.AutoHeight = False
        Me.secPlasiyer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secPlasiyer.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Satıcı Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Satıcı Unvan")})
        Me.secPlasiyer.Name = "secPlasiyer"
        '
        'colSIPFISKAPALIFLAG
        '
        Me.colSIPFISKAPALIFLAG.Caption = "Kapalı Sipariş Mi ?"
        Me.colSIPFISKAPALIFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISKAPALIFLAG.FieldName = "SIPFISKAPALIFLAG2"
        Me.colSIPFISKAPALIFLAG.Name = "colSIPFISKAPALIFLAG"
        Me.colSIPFISKAPALIFLAG.Visible = True
        Me.colSIPFISKAPALIFLAG.VisibleIndex = 47
        '
        'colSIPHARPARTINO
        '
        Me.colSIPHARPARTINO.Caption = "Parti No"
        Me.colSIPHARPARTINO.FieldName = "SIPHARPARTINO"
        Me.colSIPHARPARTINO.Name = "colSIPHARPARTINO"
        Me.colSIPHARPARTINO.Visible = True
        Me.colSIPHARPARTINO.VisibleIndex = 60
        '
        'colSIPHAROZKOD
        '
        Me.colSIPHAROZKOD.Caption = "Özel Kod"
        Me.colSIPHAROZKOD.FieldName = "SIPHAROZKOD"
        Me.colSIPHAROZKOD.Name = "colSIPHAROZKOD"
        Me.colSIPHAROZKOD.Visible = True
        Me.colSIPHAROZKOD.VisibleIndex = 59
        '
        'colSIPHARDOVKOD
        '
        Me.colSIPHARDOVKOD.Caption = "Döviz Kodu"
        Me.colSIPHARDOVKOD.FieldName = "SIPHARDOVKOD"
        Me.colSIPHARDOVKOD.Name = "colSIPHARDOVKOD"
        Me.colSIPHARDOVKOD.Tag = ""
        Me.colSIPHARDOVKOD.Visible = True
        Me.colSIPHARDOVKOD.VisibleIndex = 26
        '
        'colSIPHARDOVTUR
        '
        Me.colSIPHARDOVTUR.Caption = "Döviz Türü"
        Me.colSIPHARDOVTUR.FieldName = "SIPHARDOVTUR"
        Me.colSIPHARDOVTUR.Name = "colSIPHARDOVTUR"
        Me.colSIPHARDOVTUR.Tag = ""
        Me.colSIPHARDOVTUR.Visible = True
        Me.colSIPHARDOVTUR.VisibleIndex = 27
        '
        'colSIPHARDOVKUR
        '
        Me.colSIPHARDOVKUR.Caption = "Döviz Kuru"
        Me.colSIPHARDOVKUR.FieldName = "SIPHARDOVKUR"
        Me.colSIPHARDOVKUR.Name = "colSIPHARDOVKUR"
        Me.colSIPHARDOVKUR.Tag = ""
        Me.colSIPHARDOVKUR.Visible = True
        Me.colSIPHARDOVKUR.VisibleIndex = 28
        '
        'colSIPFISKESINFLAG
        '
        Me.colSIPFISKESINFLAG.Caption = "Kesin Sipariş Mi ?"
        Me.colSIPFISKESINFLAG.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.colSIPFISKESINFLAG.FieldName = "SIPFISKESINFLAG2"
        Me.colSIPFISKESINFLAG.Name = "colSIPFISKESINFLAG"
        Me.colSIPFISKESINFLAG.Visible = True
        Me.colSIPFISKESINFLAG.VisibleIndex = 46
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'colTALACIKLAMA
        '
        Me.colTALACIKLAMA.Caption = "Talep Açıklaması"
        Me.colTALACIKLAMA.ColumnEdit = Me.RepositoryItemMemoEdit2
        Me.colTALACIKLAMA.FieldName = "TALACIKLAMA"
        Me.colTALACIKLAMA.Name = "colTALACIKLAMA"
        Me.colTALACIKLAMA.OptionsColumn.ShowInCustomizationForm = False
        Me.colTALACIKLAMA.Width = 132
        '
        'RepositoryItemMemoEdit2
        '
        Me.RepositoryItemMemoEdit2.Name = "RepositoryItemMemoEdit2"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Teslim Edildi Mi ?"
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemCheckEdit3
        Me.GridColumn7.FieldName = "SIPHARTESFLAG2"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 65
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'secTeslimat
        '
        Me.secTeslimat.AutoHeight = False
        Me.secTeslimat.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secTeslimat.Name = "secTeslimat"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.btnDurumBildir, Me.btnSiparisKapama, Me.btnDepoTalep})
        Me.BarManager1.MaxItemId = 14
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSiparisKapama, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDepoTalep, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDurumBildir, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem3, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'btnSiparisKapama
        '
        Me.btnSiparisKapama.Caption = "Sipariş Kapama"
        Me.btnSiparisKapama.Id = 8
        Me.btnSiparisKapama.ImageOptions.Image = CType(resources.GetObject("btnSiparisKapama.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSiparisKapama.Name = "btnSiparisKapama"
        '
        'btnDepoTalep
        '
        Me.btnDepoTalep.Caption = "Depo Talebi Yayınla"
        Me.btnDepoTalep.Id = 13
        Me.btnDepoTalep.ImageOptions.Image = My.Resources.Resources.depotalep
        Me.btnDepoTalep.Name = "btnDepoTalep"
        '
        'btnDurumBildir
        '
        Me.btnDurumBildir.Caption = "Durum Bildir"
        Me.btnDurumBildir.Id = 7
        Me.btnDurumBildir.ImageOptions.Image = My.Resources.Resources.botask_16x16
        Me.btnDurumBildir.ImageOptions.LargeImage = My.Resources.Resources.botask_32x32
        Me.btnDurumBildir.Name = "btnDurumBildir"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Düzenle"
        Me.BarButtonItem4.Id = 3
        Me.BarButtonItem4.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem4.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Yenile"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x161
        Me.BarButtonItem1.ImageOptions.LargeImage = My.Resources.Resources.refreshallpivottable_32x32
        Me.BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Dışa Ver"
        Me.BarButtonItem3.Id = 2
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Kapat"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1831, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 694)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1831, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 661)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1831, 33)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 661)
        '
        'FrmSiparisKalemList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1831, 694)
        Me.Controls.Add(Me.GridControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmSiparisKalemList.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "FrmSiparisKalemList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmSiparisKalemList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSipKalList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secFisTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secTeslimat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
