Partial Class FrmSiparisList
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparisList))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.FrmSipListGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSIPFISTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISTIPI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISGCFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISAKFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISIRSREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISIRSTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISIRSFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colSIPFISFATREFNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISFATTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISFATFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISKESINFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISTERMINTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISGECERTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISANADEPO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISSATKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPlasiyer = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colSIPFISCARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISCARUNVAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISEVRAKNO1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISOZKOD3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISACIKLAMA1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISMALTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISGENINDTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISKDVMATRAHI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISKDVTUTARI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISGENTOPLAM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISDOVTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISGENDOVTOP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISSEVNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISADRESNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secAdresTipi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colSIPFISADRES1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISADRES2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISADRES3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISULKE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISIL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISILCE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISVERDAIRE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISVERHESNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISTCKIMLIKNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSevk = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSevkTesFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISBASFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPFISKAPALIFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.FrmSipKalListGridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSIPHARMARKA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTOPLAMIND = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKDVYUZ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKDVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKODTIPI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSevkHar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARAMBALAJ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARAMBALAJMIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARNUMUNEONAY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTOPLAMTUT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarSubItem()
        Me.btnFisListDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIslemler = New DevExpress.XtraBars.BarSubItem()
        Me.btnFaturalastir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIrsaliyelestir = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmSipListGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secAdresTipi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmSipKalListGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(5, 38)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1631, 621)
        Me.SplitContainerControl1.SplitterPosition = 298
        Me.SplitContainerControl1.TabIndex = 0
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1631, 298)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Liste"
        '
        'GridControl1
        '
        Me.GridControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 22)
        Me.GridControl1.MainView = Me.FrmSipListGridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.secAdresTipi, Me.secKullanici, Me.secPlasiyer})
        Me.GridControl1.Size = New System.Drawing.Size(1627, 274)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FrmSipListGridView1})
        '
        'FrmSipListGridView1
        '
        Me.FrmSipListGridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.FrmSipListGridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FrmSipListGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSIPFISTAR, Me.colSIPFISREFNO, Me.colSIPFISTIPI, Me.colSIPFISGCFLAG, Me.colSIPFISAKFLAG, Me.colSIPFISIRSREFNO, Me.colSIPFISIRSTAR, Me.colSIPFISIRSFLAG, Me.colSIPFISFATREFNO, Me.colSIPFISFATTAR, Me.colSIPFISFATFLAG, Me.colSIPFISKESINFLAG, Me.colSIPFISTERMINTAR, Me.colSIPFISGECERTAR, Me.colSIPFISVADETAR, Me.colSIPFISANADEPO, Me.colSIPFISSATKOD, Me.colSIPFISCARKOD, Me.colSIPFISCARUNVAN, Me.colSIPFISEVRAKNO1, Me.colSIPFISOZKOD1, Me.colSIPFISOZKOD2, Me.colSIPFISOZKOD3, Me.colSIPFISACIKLAMA1, Me.colSIPFISACIKLAMA2, Me.colSIPFISMALTOP, Me.colSIPFISGENINDTOP, Me.colSIPFISKDVMATRAHI, Me.colSIPFISKDVTUTARI, Me.colSIPFISGENTOPLAM, Me.colSIPFISDOVTAR, Me.colSIPFISDOVKOD, Me.colSIPFISDOVTUR, Me.colSIPFISDOVKUR, Me.colSIPFISGENDOVTOP, Me.colSIPFISSEVNO, Me.colSIPFISADRESNO, Me.colSIPFISADRES1, Me.colSIPFISADRES2, Me.colSIPFISADRES3, Me.colSIPFISULKE, Me.colSIPFISIL, Me.colSIPFISILCE, Me.colSIPFISVERDAIRE, Me.colSIPFISVERHESNO, Me.colSIPFISTCKIMLIKNO, Me.GridColumn26, Me.GridColumn27, Me.colSevk, Me.GridColumn30, Me.colSevkTesFlag, Me.colSIPFISACIKLAMA3, Me.colSIPFISBASFLAG, Me.GridColumn5, Me.GridColumn6, Me.GridColumn11, Me.GridColumn12, Me.colSIPFISKAPALIFLAG})
        Me.FrmSipListGridView1.FixedLineWidth = 1
        Me.FrmSipListGridView1.GridControl = Me.GridControl1
        Me.FrmSipListGridView1.IndicatorWidth = 45
        Me.FrmSipListGridView1.Name = "FrmSipListGridView1"
        Me.FrmSipListGridView1.OptionsBehavior.Editable = False
        Me.FrmSipListGridView1.OptionsMenu.DialogFormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FrmSipListGridView1.OptionsView.ColumnAutoWidth = False
        Me.FrmSipListGridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.FrmSipListGridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.FrmSipListGridView1.OptionsView.ShowFooter = True
        Me.FrmSipListGridView1.OptionsView.ShowGroupPanel = False
        Me.FrmSipListGridView1.PreviewFieldName = "SIPFISACIKLAMA3"
        '
        'colSIPFISTAR
        '
        Me.colSIPFISTAR.Caption = "Tarih"
        Me.colSIPFISTAR.FieldName = "SIPFISTAR"
        Me.colSIPFISTAR.Name = "colSIPFISTAR"
        Me.colSIPFISTAR.Visible = True
        Me.colSIPFISTAR.VisibleIndex = 0
        '
        'colSIPFISREFNO
        '
        Me.colSIPFISREFNO.Caption = "Ref. No"
        Me.colSIPFISREFNO.FieldName = "SIPFISREFNO"
        Me.colSIPFISREFNO.Name = "colSIPFISREFNO"
        Me.colSIPFISREFNO.Visible = True
        Me.colSIPFISREFNO.VisibleIndex = 1
        '
        'colSIPFISTIPI
        '
        Me.colSIPFISTIPI.Caption = "Fiş Tipi"
        Me.colSIPFISTIPI.FieldName = "SIPFISTIPI"
        Me.colSIPFISTIPI.Name = "colSIPFISTIPI"
        Me.colSIPFISTIPI.Visible = True
        Me.colSIPFISTIPI.VisibleIndex = 4
        '
        'colSIPFISGCFLAG
        '
        Me.colSIPFISGCFLAG.FieldName = "SIPFISGCFLAG"
        Me.colSIPFISGCFLAG.Name = "colSIPFISGCFLAG"
        '
        'colSIPFISAKFLAG
        '
        Me.colSIPFISAKFLAG.FieldName = "SIPFISAKFLAG"
        Me.colSIPFISAKFLAG.Name = "colSIPFISAKFLAG"
        '
        'colSIPFISIRSREFNO
        '
        Me.colSIPFISIRSREFNO.Caption = "İrsaliye Ref. No"
        Me.colSIPFISIRSREFNO.FieldName = "SIPFISIRSREFNO"
        Me.colSIPFISIRSREFNO.Name = "colSIPFISIRSREFNO"
        Me.colSIPFISIRSREFNO.Visible = True
        Me.colSIPFISIRSREFNO.VisibleIndex = 11
        '
        'colSIPFISIRSTAR
        '
        Me.colSIPFISIRSTAR.FieldName = "SIPFISIRSTAR"
        Me.colSIPFISIRSTAR.Name = "colSIPFISIRSTAR"
        '
        'colSIPFISIRSFLAG
        '
        Me.colSIPFISIRSFLAG.Caption = "İrsaliyeleşti Mi?"
        Me.colSIPFISIRSFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISIRSFLAG.FieldName = "SIPFISIRSFLAG2"
        Me.colSIPFISIRSFLAG.Name = "colSIPFISIRSFLAG"
        Me.colSIPFISIRSFLAG.Visible = True
        Me.colSIPFISIRSFLAG.VisibleIndex = 12
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'colSIPFISFATREFNO
        '
        Me.colSIPFISFATREFNO.Caption = "Fatura Ref. No"
        Me.colSIPFISFATREFNO.FieldName = "SIPFISFATREFNO"
        Me.colSIPFISFATREFNO.Name = "colSIPFISFATREFNO"
        Me.colSIPFISFATREFNO.Visible = True
        Me.colSIPFISFATREFNO.VisibleIndex = 13
        '
        'colSIPFISFATTAR
        '
        Me.colSIPFISFATTAR.FieldName = "SIPFISFATTAR"
        Me.colSIPFISFATTAR.Name = "colSIPFISFATTAR"
        '
        'colSIPFISFATFLAG
        '
        Me.colSIPFISFATFLAG.Caption = "Faturalaştı Mı?"
        Me.colSIPFISFATFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISFATFLAG.FieldName = "SIPFISFATFLAG2"
        Me.colSIPFISFATFLAG.Name = "colSIPFISFATFLAG"
        Me.colSIPFISFATFLAG.Visible = True
        Me.colSIPFISFATFLAG.VisibleIndex = 14
        Me.colSIPFISFATFLAG.Width = 60
        '
        'colSIPFISKESINFLAG
        '
        Me.colSIPFISKESINFLAG.Caption = "Kesin Sipariş Mi?"
        Me.colSIPFISKESINFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISKESINFLAG.FieldName = "SIPFISKESINFLAG2"
        Me.colSIPFISKESINFLAG.Name = "colSIPFISKESINFLAG"
        Me.colSIPFISKESINFLAG.Visible = True
        Me.colSIPFISKESINFLAG.VisibleIndex = 15
        Me.colSIPFISKESINFLAG.Width = 44
        '
        'colSIPFISTERMINTAR
        '
        Me.colSIPFISTERMINTAR.Caption = "Termin Tarihi"
        Me.colSIPFISTERMINTAR.FieldName = "SIPFISTERMINTAR"
        Me.colSIPFISTERMINTAR.Name = "colSIPFISTERMINTAR"
        Me.colSIPFISTERMINTAR.Visible = True
        Me.colSIPFISTERMINTAR.VisibleIndex = 17
        '
        'colSIPFISGECERTAR
        '
        Me.colSIPFISGECERTAR.Caption = "Geçerlilik Tarihi"
        Me.colSIPFISGECERTAR.FieldName = "SIPFISGECERTAR"
        Me.colSIPFISGECERTAR.Name = "colSIPFISGECERTAR"
        Me.colSIPFISGECERTAR.Visible = True
        Me.colSIPFISGECERTAR.VisibleIndex = 18
        '
        'colSIPFISVADETAR
        '
        Me.colSIPFISVADETAR.Caption = "Vade Tarihi"
        Me.colSIPFISVADETAR.FieldName = "SIPFISVADETAR"
        Me.colSIPFISVADETAR.Name = "colSIPFISVADETAR"
        Me.colSIPFISVADETAR.Visible = True
        Me.colSIPFISVADETAR.VisibleIndex = 19
        '
        'colSIPFISANADEPO
        '
        Me.colSIPFISANADEPO.Caption = "Ana Depo"
        Me.colSIPFISANADEPO.FieldName = "SIPFISANADEPO"
        Me.colSIPFISANADEPO.Name = "colSIPFISANADEPO"
        Me.colSIPFISANADEPO.Visible = True
        Me.colSIPFISANADEPO.VisibleIndex = 20
        '
        'colSIPFISSATKOD
        '
        Me.colSIPFISSATKOD.Caption = "Plasiyer"
        Me.colSIPFISSATKOD.ColumnEdit = Me.secPlasiyer
        Me.colSIPFISSATKOD.FieldName = "SIPFISSATKOD"
        Me.colSIPFISSATKOD.Name = "colSIPFISSATKOD"
        Me.colSIPFISSATKOD.Visible = True
        Me.colSIPFISSATKOD.VisibleIndex = 21
        '
        'secPlasiyer
        '
        Me.secPlasiyer.AutoHeight = False
        Me.secPlasiyer.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secPlasiyer.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Plasiyer Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Plasiyer Unvan")})
        Me.secPlasiyer.Name = "secPlasiyer"
        '
        'colSIPFISCARKOD
        '
        Me.colSIPFISCARKOD.Caption = "Cari Kod"
        Me.colSIPFISCARKOD.FieldName = "SIPFISCARKOD"
        Me.colSIPFISCARKOD.Name = "colSIPFISCARKOD"
        Me.colSIPFISCARKOD.Visible = True
        Me.colSIPFISCARKOD.VisibleIndex = 6
        '
        'colSIPFISCARUNVAN
        '
        Me.colSIPFISCARUNVAN.Caption = "Cari Ünvan"
        Me.colSIPFISCARUNVAN.FieldName = "SIPFISCARUNVAN"
        Me.colSIPFISCARUNVAN.Name = "colSIPFISCARUNVAN"
        Me.colSIPFISCARUNVAN.Visible = True
        Me.colSIPFISCARUNVAN.VisibleIndex = 7
        Me.colSIPFISCARUNVAN.Width = 199
        '
        'colSIPFISEVRAKNO1
        '
        Me.colSIPFISEVRAKNO1.Caption = "Sipariş No"
        Me.colSIPFISEVRAKNO1.FieldName = "SIPFISEVRAKNO1"
        Me.colSIPFISEVRAKNO1.Name = "colSIPFISEVRAKNO1"
        Me.colSIPFISEVRAKNO1.Visible = True
        Me.colSIPFISEVRAKNO1.VisibleIndex = 2
        Me.colSIPFISEVRAKNO1.Width = 108
        '
        'colSIPFISOZKOD1
        '
        Me.colSIPFISOZKOD1.Caption = "Özel Kod 1"
        Me.colSIPFISOZKOD1.FieldName = "SIPFISOZKOD1"
        Me.colSIPFISOZKOD1.Name = "colSIPFISOZKOD1"
        Me.colSIPFISOZKOD1.Visible = True
        Me.colSIPFISOZKOD1.VisibleIndex = 22
        '
        'colSIPFISOZKOD2
        '
        Me.colSIPFISOZKOD2.Caption = "Özel Kod 2"
        Me.colSIPFISOZKOD2.FieldName = "SIPFISOZKOD2"
        Me.colSIPFISOZKOD2.Name = "colSIPFISOZKOD2"
        Me.colSIPFISOZKOD2.Visible = True
        Me.colSIPFISOZKOD2.VisibleIndex = 23
        '
        'colSIPFISOZKOD3
        '
        Me.colSIPFISOZKOD3.Caption = "Özel Kod 3"
        Me.colSIPFISOZKOD3.FieldName = "SIPFISOZKOD3"
        Me.colSIPFISOZKOD3.Name = "colSIPFISOZKOD3"
        Me.colSIPFISOZKOD3.Visible = True
        Me.colSIPFISOZKOD3.VisibleIndex = 24
        '
        'colSIPFISACIKLAMA1
        '
        Me.colSIPFISACIKLAMA1.Caption = "Ödeme Şekli"
        Me.colSIPFISACIKLAMA1.FieldName = "SIPFISACIKLAMA1"
        Me.colSIPFISACIKLAMA1.Name = "colSIPFISACIKLAMA1"
        Me.colSIPFISACIKLAMA1.Visible = True
        Me.colSIPFISACIKLAMA1.VisibleIndex = 25
        '
        'colSIPFISACIKLAMA2
        '
        Me.colSIPFISACIKLAMA2.Caption = "Teslimat Şekli"
        Me.colSIPFISACIKLAMA2.FieldName = "SIPFISACIKLAMA2"
        Me.colSIPFISACIKLAMA2.Name = "colSIPFISACIKLAMA2"
        Me.colSIPFISACIKLAMA2.Visible = True
        Me.colSIPFISACIKLAMA2.VisibleIndex = 26
        '
        'colSIPFISMALTOP
        '
        Me.colSIPFISMALTOP.Caption = "Toplam Tutar"
        Me.colSIPFISMALTOP.DisplayFormat.FormatString = "N2"
        Me.colSIPFISMALTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISMALTOP.FieldName = "SIPFISMALTOP"
        Me.colSIPFISMALTOP.Name = "colSIPFISMALTOP"
        Me.colSIPFISMALTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPFISMALTOP", "{0:N2}")})
        Me.colSIPFISMALTOP.Tag = "FIYAT"
        Me.colSIPFISMALTOP.Visible = True
        Me.colSIPFISMALTOP.VisibleIndex = 27
        '
        'colSIPFISGENINDTOP
        '
        Me.colSIPFISGENINDTOP.Caption = "İndirim Toplamı"
        Me.colSIPFISGENINDTOP.DisplayFormat.FormatString = "N2"
        Me.colSIPFISGENINDTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISGENINDTOP.FieldName = "SIPFISSATINDTOP"
        Me.colSIPFISGENINDTOP.Name = "colSIPFISGENINDTOP"
        Me.colSIPFISGENINDTOP.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPFISSATINDTOP", "{0:N2}")})
        Me.colSIPFISGENINDTOP.Tag = "FIYAT"
        Me.colSIPFISGENINDTOP.Visible = True
        Me.colSIPFISGENINDTOP.VisibleIndex = 28
        '
        'colSIPFISKDVMATRAHI
        '
        Me.colSIPFISKDVMATRAHI.Caption = "Kdv Matrahı"
        Me.colSIPFISKDVMATRAHI.DisplayFormat.FormatString = "N2"
        Me.colSIPFISKDVMATRAHI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISKDVMATRAHI.FieldName = "SIPFISKDVMATRAHI"
        Me.colSIPFISKDVMATRAHI.Name = "colSIPFISKDVMATRAHI"
        Me.colSIPFISKDVMATRAHI.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPFISKDVMATRAHI", "{0:N2}")})
        Me.colSIPFISKDVMATRAHI.Tag = "FIYAT"
        Me.colSIPFISKDVMATRAHI.Visible = True
        Me.colSIPFISKDVMATRAHI.VisibleIndex = 29
        '
        'colSIPFISKDVTUTARI
        '
        Me.colSIPFISKDVTUTARI.Caption = "Kdv Tutarı"
        Me.colSIPFISKDVTUTARI.DisplayFormat.FormatString = "N2"
        Me.colSIPFISKDVTUTARI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISKDVTUTARI.FieldName = "SIPFISKDVTUTARI"
        Me.colSIPFISKDVTUTARI.Name = "colSIPFISKDVTUTARI"
        Me.colSIPFISKDVTUTARI.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPFISKDVTUTARI", "{0:N2}")})
        Me.colSIPFISKDVTUTARI.Tag = "FIYAT"
        Me.colSIPFISKDVTUTARI.Visible = True
        Me.colSIPFISKDVTUTARI.VisibleIndex = 30
        '
        'colSIPFISGENTOPLAM
        '
        Me.colSIPFISGENTOPLAM.Caption = "Genel Toplam"
        Me.colSIPFISGENTOPLAM.DisplayFormat.FormatString = "N2"
        Me.colSIPFISGENTOPLAM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISGENTOPLAM.FieldName = "SIPFISGENTOPLAM"
        Me.colSIPFISGENTOPLAM.Name = "colSIPFISGENTOPLAM"
        Me.colSIPFISGENTOPLAM.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPFISGENTOPLAM", "{0:N2}")})
        Me.colSIPFISGENTOPLAM.Tag = "FIYAT"
        Me.colSIPFISGENTOPLAM.Visible = True
        Me.colSIPFISGENTOPLAM.VisibleIndex = 31
        '
        'colSIPFISDOVTAR
        '
        Me.colSIPFISDOVTAR.Caption = "Döviz Tarihi"
        Me.colSIPFISDOVTAR.FieldName = "SIPFISDOVTAR"
        Me.colSIPFISDOVTAR.Name = "colSIPFISDOVTAR"
        Me.colSIPFISDOVTAR.Tag = ""
        Me.colSIPFISDOVTAR.Visible = True
        Me.colSIPFISDOVTAR.VisibleIndex = 32
        '
        'colSIPFISDOVKOD
        '
        Me.colSIPFISDOVKOD.Caption = "Döviz Kodu"
        Me.colSIPFISDOVKOD.FieldName = "SIPFISDOVKOD"
        Me.colSIPFISDOVKOD.Name = "colSIPFISDOVKOD"
        Me.colSIPFISDOVKOD.Tag = ""
        Me.colSIPFISDOVKOD.Visible = True
        Me.colSIPFISDOVKOD.VisibleIndex = 33
        '
        'colSIPFISDOVTUR
        '
        Me.colSIPFISDOVTUR.Caption = "Döviz Türü"
        Me.colSIPFISDOVTUR.FieldName = "SIPFISDOVTUR"
        Me.colSIPFISDOVTUR.Name = "colSIPFISDOVTUR"
        Me.colSIPFISDOVTUR.Tag = ""
        Me.colSIPFISDOVTUR.Visible = True
        Me.colSIPFISDOVTUR.VisibleIndex = 34
        '
        'colSIPFISDOVKUR
        '
        Me.colSIPFISDOVKUR.Caption = "Döviz Kuru"
        Me.colSIPFISDOVKUR.DisplayFormat.FormatString = "n5"
        Me.colSIPFISDOVKUR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISDOVKUR.FieldName = "SIPFISDOVKUR"
        Me.colSIPFISDOVKUR.Name = "colSIPFISDOVKUR"
        Me.colSIPFISDOVKUR.Tag = ""
        Me.colSIPFISDOVKUR.Visible = True
        Me.colSIPFISDOVKUR.VisibleIndex = 35
        '
        'colSIPFISGENDOVTOP
        '
        Me.colSIPFISGENDOVTOP.Caption = "Genel Döviz Toplamı"
        Me.colSIPFISGENDOVTOP.DisplayFormat.FormatString = "n5"
        Me.colSIPFISGENDOVTOP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPFISGENDOVTOP.FieldName = "SIPFISGENDOVTOP"
        Me.colSIPFISGENDOVTOP.Name = "colSIPFISGENDOVTOP"
        Me.colSIPFISGENDOVTOP.Tag = "FIYAT"
        Me.colSIPFISGENDOVTOP.Visible = True
        Me.colSIPFISGENDOVTOP.VisibleIndex = 36
        '
        'colSIPFISSEVNO
        '
        Me.colSIPFISSEVNO.Caption = "Seviye No"
        Me.colSIPFISSEVNO.FieldName = "SIPFISSEVNO"
        Me.colSIPFISSEVNO.Name = "colSIPFISSEVNO"
        Me.colSIPFISSEVNO.Visible = True
        Me.colSIPFISSEVNO.VisibleIndex = 37
        '
        'colSIPFISADRESNO
        '
        Me.colSIPFISADRESNO.Caption = "Adres Tipi"
        Me.colSIPFISADRESNO.ColumnEdit = Me.secAdresTipi
        Me.colSIPFISADRESNO.FieldName = "SIPFISADRESNO"
        Me.colSIPFISADRESNO.Name = "colSIPFISADRESNO"
        Me.colSIPFISADRESNO.Visible = True
        Me.colSIPFISADRESNO.VisibleIndex = 38
        '
        'secAdresTipi
        '
        Me.secAdresTipi.AutoHeight = False
        Me.secAdresTipi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secAdresTipi.Name = "secAdresTipi"
        '
        'colSIPFISADRES1
        '
        Me.colSIPFISADRES1.Caption = "Adres 1"
        Me.colSIPFISADRES1.FieldName = "SIPFISADRES1"
        Me.colSIPFISADRES1.Name = "colSIPFISADRES1"
        Me.colSIPFISADRES1.Visible = True
        Me.colSIPFISADRES1.VisibleIndex = 39
        '
        'colSIPFISADRES2
        '
        Me.colSIPFISADRES2.Caption = "Adres 2"
        Me.colSIPFISADRES2.FieldName = "SIPFISADRES2"
        Me.colSIPFISADRES2.Name = "colSIPFISADRES2"
        Me.colSIPFISADRES2.Visible = True
        Me.colSIPFISADRES2.VisibleIndex = 40
        '
        'colSIPFISADRES3
        '
        Me.colSIPFISADRES3.Caption = "Adres 3"
        Me.colSIPFISADRES3.FieldName = "SIPFISADRES3"
        Me.colSIPFISADRES3.Name = "colSIPFISADRES3"
        Me.colSIPFISADRES3.Visible = True
        Me.colSIPFISADRES3.VisibleIndex = 41
        '
        'colSIPFISULKE
        '
        Me.colSIPFISULKE.Caption = "Ülke"
        Me.colSIPFISULKE.FieldName = "SIPFISULKE"
        Me.colSIPFISULKE.Name = "colSIPFISULKE"
        Me.colSIPFISULKE.Visible = True
        Me.colSIPFISULKE.VisibleIndex = 42
        '
        'colSIPFISIL
        '
        Me.colSIPFISIL.Caption = "İl"
        Me.colSIPFISIL.FieldName = "SIPFISIL"
        Me.colSIPFISIL.Name = "colSIPFISIL"
        Me.colSIPFISIL.Visible = True
        Me.colSIPFISIL.VisibleIndex = 43
        '
        'colSIPFISILCE
        '
        Me.colSIPFISILCE.Caption = "İlçe"
        Me.colSIPFISILCE.FieldName = "SIPFISILCE"
        Me.colSIPFISILCE.Name = "colSIPFISILCE"
        Me.colSIPFISILCE.Visible = True
        Me.colSIPFISILCE.VisibleIndex = 44
        '
        'colSIPFISVERDAIRE
        '
        Me.colSIPFISVERDAIRE.Caption = "Vergi Dairesi"
        Me.colSIPFISVERDAIRE.FieldName = "SIPFISVERDAIRE"
        Me.colSIPFISVERDAIRE.Name = "colSIPFISVERDAIRE"
        Me.colSIPFISVERDAIRE.Visible = True
        Me.colSIPFISVERDAIRE.VisibleIndex = 45
        '
        'colSIPFISVERHESNO
        '
        Me.colSIPFISVERHESNO.Caption = "Vergi No"
        Me.colSIPFISVERHESNO.FieldName = "SIPFISVERHESNO"
        Me.colSIPFISVERHESNO.Name = "colSIPFISVERHESNO"
        Me.colSIPFISVERHESNO.Visible = True
        Me.colSIPFISVERHESNO.VisibleIndex = 46
        '
        'colSIPFISTCKIMLIKNO
        '
        Me.colSIPFISTCKIMLIKNO.Caption = "T.C. Kimlik No"
        Me.colSIPFISTCKIMLIKNO.FieldName = "SIPFISTCKIMLIKNO"
        Me.colSIPFISTCKIMLIKNO.Name = "colSIPFISTCKIMLIKNO"
        Me.colSIPFISTCKIMLIKNO.Visible = True
        Me.colSIPFISTCKIMLIKNO.VisibleIndex = 47
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Fiş Tip Açıklama"
        Me.GridColumn26.FieldName = "SIPFTACIKLAMA"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 5
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Bilgi İşlem No"
        Me.GridColumn27.FieldName = "SIPFISEVRAKNO2"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 3
        Me.GridColumn27.Width = 88
        '
        'colSevk
        '
        Me.colSevk.Caption = "Toplam Sevk Edilen"
        Me.colSevk.DisplayFormat.FormatString = "n2"
        Me.colSevk.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSevk.FieldName = "TOPSEVKMIKTAR"
        Me.colSevk.Name = "colSevk"
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Toplam Kalan Miktar"
        Me.GridColumn30.DisplayFormat.FormatString = "n2"
        Me.GridColumn30.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn30.FieldName = "TOPKALMIKTAR"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 16
        '
        'colSevkTesFlag
        '
        Me.colSevkTesFlag.Caption = "Teslim Edildi Mi ?"
        Me.colSevkTesFlag.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSevkTesFlag.FieldName = "SEVKTESLIMFLAG"
        Me.colSevkTesFlag.Name = "colSevkTesFlag"
        Me.colSevkTesFlag.Visible = True
        Me.colSevkTesFlag.VisibleIndex = 9
        '
        'colSIPFISACIKLAMA3
        '
        Me.colSIPFISACIKLAMA3.Caption = "Not"
        Me.colSIPFISACIKLAMA3.FieldName = "SIPFISACIKLAMA3"
        Me.colSIPFISACIKLAMA3.Name = "colSIPFISACIKLAMA3"
        Me.colSIPFISACIKLAMA3.Visible = True
        Me.colSIPFISACIKLAMA3.VisibleIndex = 8
        '
        'colSIPFISBASFLAG
        '
        Me.colSIPFISBASFLAG.Caption = "Yazdırıldı Mı?"
        Me.colSIPFISBASFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISBASFLAG.FieldName = "SIPFISBASFLAG2"
        Me.colSIPFISBASFLAG.Name = "colSIPFISBASFLAG"
        Me.colSIPFISBASFLAG.Visible = True
        Me.colSIPFISBASFLAG.VisibleIndex = 48
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Oluşturan"
        Me.GridColumn5.ColumnEdit = Me.secKullanici
        Me.GridColumn5.FieldName = "EKLEYEN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 49
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSKOD", "Satıcı Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SATPLSUNVAN", "Satıcı Unvan")})
        Me.secKullanici.Name = "secKullanici"
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Güncelleyen"
        Me.GridColumn6.ColumnEdit = Me.secKullanici
        Me.GridColumn6.FieldName = "GUNCELLEYEN"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 50
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Oluşturma Tarihi"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn11.FieldName = "EKLEMETARIHI"
        Me.GridColumn11.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 51
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Güncelleme Tarihi"
        Me.GridColumn12.FieldName = "GUNCELLEMETARIHI"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 52
        '
        'colSIPFISKAPALIFLAG
        '
        Me.colSIPFISKAPALIFLAG.Caption = "Kapalı Sipariş Mi ?"
        Me.colSIPFISKAPALIFLAG.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPFISKAPALIFLAG.FieldName = "SIPFISKAPALIFLAG2"
        Me.colSIPFISKAPALIFLAG.Name = "colSIPFISKAPALIFLAG"
        Me.colSIPFISKAPALIFLAG.Visible = True
        Me.colSIPFISKAPALIFLAG.VisibleIndex = 10
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.GridControl2)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Images = resources.GetObject("GroupControl2.Images")
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1631, 311)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Kalem Bilgileri"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 22)
        Me.GridControl2.MainView = Me.FrmSipKalListGridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemMemoEdit1})
        Me.GridControl2.Size = New System.Drawing.Size(1627, 287)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FrmSipKalListGridView2})
        '
        'FrmSipKalListGridView2
        '
        Me.FrmSipKalListGridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.FrmSipKalListGridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FrmSipKalListGridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.colSIPHARFIYAT, Me.colSIPHARTUTAR, Me.colSIPHARDOVFIYAT, Me.colSIPHARDOVTUTAR, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.colSIPHARMARKA, Me.colSIPHARISKYUZ1, Me.colSIPHARISKYUZ2, Me.colSIPHARISKYUZ3, Me.colSIPHARISKYUZ4, Me.colSIPHARISKYUZ5, Me.colSIPHARTOPLAMIND, Me.colSIPHARKDVYUZ, Me.colSIPHARKDVTUTAR, Me.colSIPHARFIYTIP, Me.colSIPHARKODTIPI, Me.GridColumn18, Me.colSevkHar, Me.GridColumn20, Me.GridColumn21, Me.colSIPHARVADETAR, Me.GridColumn22, Me.GridColumn19, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn28, Me.colSIPHARAMBALAJ, Me.colSIPHARAMBALAJMIK, Me.colSIPHARNUMUNEONAY, Me.colSIPHARTOPLAMTUT})
        Me.FrmSipKalListGridView2.GridControl = Me.GridControl2
        Me.FrmSipKalListGridView2.IndicatorWidth = 45
        Me.FrmSipKalListGridView2.Name = "FrmSipKalListGridView2"
        Me.FrmSipKalListGridView2.OptionsBehavior.Editable = False
        Me.FrmSipKalListGridView2.OptionsView.ColumnAutoWidth = False
        Me.FrmSipKalListGridView2.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.FrmSipKalListGridView2.OptionsView.RowAutoHeight = True
        Me.FrmSipKalListGridView2.OptionsView.ShowAutoFilterRow = True
        Me.FrmSipKalListGridView2.OptionsView.ShowFooter = True
        Me.FrmSipKalListGridView2.OptionsView.ShowGroupPanel = False
        '
        'colSIPHARMARKA
        '
        Me.colSIPHARMARKA.Caption = "Marka"
        Me.colSIPHARMARKA.FieldName = "SIPHARMARKA"
        Me.colSIPHARMARKA.Name = "colSIPHARMARKA"
        Me.colSIPHARMARKA.OptionsColumn.AllowEdit = False
        Me.colSIPHARMARKA.OptionsColumn.ReadOnly = True
        Me.colSIPHARMARKA.Visible = True
        Me.colSIPHARMARKA.VisibleIndex = 3
        Me.colSIPHARMARKA.Width = 110
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Ürün Kodu"
        Me.GridColumn1.FieldName = "SIPHARSTKKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SIPHARSTKKOD", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ürün Cinsi"
        Me.GridColumn2.ColumnEdit = Me.RepositoryItemMemoEdit1
        Me.GridColumn2.FieldName = "SIPHARSTKCINS"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Birim"
        Me.GridColumn3.FieldName = "SIPHARSTKBRM"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Miktar"
        Me.GridColumn4.DisplayFormat.FormatString = "n2"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "SIPHARMIKTAR"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR", "{0:n2}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 6
        '
        'colSIPHARFIYAT
        '
        Me.colSIPHARFIYAT.Caption = "Fiyat"
        Me.colSIPHARFIYAT.DisplayFormat.FormatString = "n2"
        Me.colSIPHARFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARFIYAT.FieldName = "SIPHARFIYAT"
        Me.colSIPHARFIYAT.GroupFormat.FormatString = "n2"
        Me.colSIPHARFIYAT.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARFIYAT.Name = "colSIPHARFIYAT"
        Me.colSIPHARFIYAT.Tag = "FIYAT"
        Me.colSIPHARFIYAT.Visible = True
        Me.colSIPHARFIYAT.VisibleIndex = 7
        '
        'colSIPHARTUTAR
        '
        Me.colSIPHARTUTAR.Caption = "Tutar"
        Me.colSIPHARTUTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPHARTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTUTAR.FieldName = "SIPHARTUTAR"
        Me.colSIPHARTUTAR.GroupFormat.FormatString = "n2"
        Me.colSIPHARTUTAR.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTUTAR.Name = "colSIPHARTUTAR"
        Me.colSIPHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARTUTAR", "{0:n2}")})
        Me.colSIPHARTUTAR.Tag = "FIYAT"
        Me.colSIPHARTUTAR.Visible = True
        Me.colSIPHARTUTAR.VisibleIndex = 9
        '
        'colSIPHARDOVFIYAT
        '
        Me.colSIPHARDOVFIYAT.Caption = "Döviz Fiyatı"
        Me.colSIPHARDOVFIYAT.DisplayFormat.FormatString = "n5"
        Me.colSIPHARDOVFIYAT.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVFIYAT.FieldName = "SIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.GroupFormat.FormatString = "n5"
        Me.colSIPHARDOVFIYAT.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVFIYAT.Name = "colSIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.Tag = "FIYAT"
        Me.colSIPHARDOVFIYAT.Visible = True
        Me.colSIPHARDOVFIYAT.VisibleIndex = 11
        '
        'colSIPHARDOVTUTAR
        '
        Me.colSIPHARDOVTUTAR.Caption = "Döviz Tutarı"
        Me.colSIPHARDOVTUTAR.DisplayFormat.FormatString = "n5"
        Me.colSIPHARDOVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVTUTAR.FieldName = "SIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.GroupFormat.FormatString = "n5"
        Me.colSIPHARDOVTUTAR.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARDOVTUTAR.Name = "colSIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.Tag = "FIYAT"
        Me.colSIPHARDOVTUTAR.Visible = True
        Me.colSIPHARDOVTUTAR.VisibleIndex = 12
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Özel Kod"
        Me.GridColumn7.FieldName = "SIPHAROZKOD"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 13
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Barkod"
        Me.GridColumn8.FieldName = "SIPHARBARKOD"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 31
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Özdeş Kod"
        Me.GridColumn9.FieldName = "SIPHAROZDESKOD"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 32
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Benzer Kod"
        Me.GridColumn10.FieldName = "SIPHARBENZERKOD"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 33
        '
        'colSIPHARISKYUZ1
        '
        Me.colSIPHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colSIPHARISKYUZ1.DisplayFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ1.FieldName = "SIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ1.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ1.Name = "colSIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.Tag = "FIYAT"
        Me.colSIPHARISKYUZ1.Visible = True
        Me.colSIPHARISKYUZ1.VisibleIndex = 16
        '
        'colSIPHARISKYUZ2
        '
        Me.colSIPHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colSIPHARISKYUZ2.DisplayFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ2.FieldName = "SIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ2.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ2.Name = "colSIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.Tag = "FIYAT"
        Me.colSIPHARISKYUZ2.Visible = True
        Me.colSIPHARISKYUZ2.VisibleIndex = 18
        '
        'colSIPHARISKYUZ3
        '
        Me.colSIPHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colSIPHARISKYUZ3.DisplayFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ3.FieldName = "SIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ3.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ3.Name = "colSIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.Tag = "FIYAT"
        Me.colSIPHARISKYUZ3.Visible = True
        Me.colSIPHARISKYUZ3.VisibleIndex = 19
        '
        'colSIPHARISKYUZ4
        '
        Me.colSIPHARISKYUZ4.Caption = "İsk.4 (%)"
        Me.colSIPHARISKYUZ4.DisplayFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ4.FieldName = "SIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ4.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ4.Name = "colSIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.Tag = "FIYAT"
        Me.colSIPHARISKYUZ4.Visible = True
        Me.colSIPHARISKYUZ4.VisibleIndex = 20
        '
        'colSIPHARISKYUZ5
        '
        Me.colSIPHARISKYUZ5.Caption = "İsk.5 (%)"
        Me.colSIPHARISKYUZ5.DisplayFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ5.FieldName = "SIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.GroupFormat.FormatString = "n2"
        Me.colSIPHARISKYUZ5.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARISKYUZ5.Name = "colSIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.Tag = "FIYAT"
        Me.colSIPHARISKYUZ5.Visible = True
        Me.colSIPHARISKYUZ5.VisibleIndex = 21
        '
        'colSIPHARTOPLAMIND
        '
        Me.colSIPHARTOPLAMIND.Caption = "Toplam İndirim"
        Me.colSIPHARTOPLAMIND.DisplayFormat.FormatString = "n2"
        Me.colSIPHARTOPLAMIND.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTOPLAMIND.FieldName = "SIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.GroupFormat.FormatString = "n2"
        Me.colSIPHARTOPLAMIND.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTOPLAMIND.Name = "colSIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.Tag = "FIYAT"
        Me.colSIPHARTOPLAMIND.Visible = True
        Me.colSIPHARTOPLAMIND.VisibleIndex = 22
        '
        'colSIPHARKDVYUZ
        '
        Me.colSIPHARKDVYUZ.Caption = "Kdv (%)"
        Me.colSIPHARKDVYUZ.DisplayFormat.FormatString = "n2"
        Me.colSIPHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARKDVYUZ.FieldName = "SIPHARKDVYUZ"
        Me.colSIPHARKDVYUZ.GroupFormat.FormatString = "n2"
        Me.colSIPHARKDVYUZ.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARKDVYUZ.Name = "colSIPHARKDVYUZ"
        Me.colSIPHARKDVYUZ.Tag = "FIYAT"
        Me.colSIPHARKDVYUZ.Visible = True
        Me.colSIPHARKDVYUZ.VisibleIndex = 8
        '
        'colSIPHARKDVTUTAR
        '
        Me.colSIPHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colSIPHARKDVTUTAR.DisplayFormat.FormatString = "n2"
        Me.colSIPHARKDVTUTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARKDVTUTAR.FieldName = "SIPHARKDVTUTAR"
        Me.colSIPHARKDVTUTAR.GroupFormat.FormatString = "n2"
        Me.colSIPHARKDVTUTAR.GroupFormat.FormatType = DevExpress.Utils.FormatType.Numeric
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
        Me.colSIPHARFIYTIP.VisibleIndex = 5
        '
        'colSIPHARKODTIPI
        '
        Me.colSIPHARKODTIPI.Caption = "Kod Tipi"
        Me.colSIPHARKODTIPI.FieldName = "SIPHARKODTIP"
        Me.colSIPHARKODTIPI.Name = "colSIPHARKODTIPI"
        Me.colSIPHARKODTIPI.Visible = True
        Me.colSIPHARKODTIPI.VisibleIndex = 0
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Kalan Miktar"
        Me.GridColumn18.DisplayFormat.FormatString = "n2"
        Me.GridColumn18.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn18.FieldName = "SIPHARKALMIKTAR"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 24
        '
        'colSevkHar
        '
        Me.colSevkHar.Caption = "Teslim Edilen Miktar"
        Me.colSevkHar.DisplayFormat.FormatString = "n2"
        Me.colSevkHar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSevkHar.FieldName = "SIPHARTESMIKTAR"
        Me.colSevkHar.Name = "colSevkHar"
        Me.colSevkHar.Visible = True
        Me.colSevkHar.VisibleIndex = 25
        Me.colSevkHar.Width = 90
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Son Teslim Tarihi"
        Me.GridColumn20.FieldName = "SIPHARTESSONTAR"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 27
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Termin Tarihi"
        Me.GridColumn21.FieldName = "SIPHARTERMINTAR"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 28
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
        Me.colSIPHARVADETAR.VisibleIndex = 29
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Takip No"
        Me.GridColumn22.FieldName = "SIPHARTAKIPNO"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 30
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Açıklama"
        Me.GridColumn19.FieldName = "SIPHARACIKLAMA"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 34
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Açıklama 1"
        Me.GridColumn23.FieldName = "SIPHARACIKLAMA1"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 35
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Açıklama 2"
        Me.GridColumn24.FieldName = "SIPHARACIKLAMA2"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 36
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Açıklama 3"
        Me.GridColumn25.FieldName = "SIPHARACIKLAMA3"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 37
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Toplam Sevk Edilen Miktar"
        Me.GridColumn28.DisplayFormat.FormatString = "n2"
        Me.GridColumn28.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn28.FieldName = "TOPLAMSEVK"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 26
        Me.GridColumn28.Width = 121
        '
        'colSIPHARAMBALAJ
        '
        Me.colSIPHARAMBALAJ.Caption = "Ambalaj Türü"
        Me.colSIPHARAMBALAJ.FieldName = "SIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Name = "colSIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Visible = True
        Me.colSIPHARAMBALAJ.VisibleIndex = 14
        '
        'colSIPHARAMBALAJMIK
        '
        Me.colSIPHARAMBALAJMIK.Caption = "Ambalaj Miktarı"
        Me.colSIPHARAMBALAJMIK.DisplayFormat.FormatString = "n2"
        Me.colSIPHARAMBALAJMIK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARAMBALAJMIK.FieldName = "SIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Name = "colSIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Visible = True
        Me.colSIPHARAMBALAJMIK.VisibleIndex = 15
        '
        'colSIPHARNUMUNEONAY
        '
        Me.colSIPHARNUMUNEONAY.Caption = "Numune Onay"
        Me.colSIPHARNUMUNEONAY.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPHARNUMUNEONAY.FieldName = "SIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Name = "colSIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Visible = True
        Me.colSIPHARNUMUNEONAY.VisibleIndex = 17
        '
        'colSIPHARTOPLAMTUT
        '
        Me.colSIPHARTOPLAMTUT.Caption = "Toplam Tutar"
        Me.colSIPHARTOPLAMTUT.FieldName = "SIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.Name = "colSIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.Tag = "FIYAT"
        Me.colSIPHARTOPLAMTUT.Visible = True
        Me.colSIPHARTOPLAMTUT.VisibleIndex = 10
        Me.colSIPHARTOPLAMTUT.Width = 156
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.btnFisListDisaVer, Me.BarButtonItem4, Me.btnIslemler, Me.btnFaturalastir, Me.btnIrsaliyelestir, Me.btnYazdir, Me.btnDisaVer, Me.BarButtonItem3})
        Me.BarManager1.MaxItemId = 16
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYazdir, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnIslemler, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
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
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x162
        Me.BarButtonItem1.ImageOptions.LargeImage = My.Resources.Resources.refreshallpivottable_32x321
        Me.BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 13
        Me.btnDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnDisaVer.ImageOptions.LargeImage = My.Resources.Resources.exportfile_32x32
        Me.btnDisaVer.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnFisListDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3)})
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnFisListDisaVer
        '
        Me.btnFisListDisaVer.Caption = "Fiş Listesini Dışa Ver"
        Me.btnFisListDisaVer.Id = 2
        Me.btnFisListDisaVer.ImageOptions.Image = CType(resources.GetObject("btnFisListDisaVer.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFisListDisaVer.ImageOptions.LargeImage = CType(resources.GetObject("btnFisListDisaVer.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnFisListDisaVer.Name = "btnFisListDisaVer"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Kalem Listesini Dışa Ver"
        Me.BarButtonItem3.Id = 14
        Me.BarButtonItem3.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnYazdir
        '
        Me.btnYazdir.Caption = "Yazdır"
        Me.btnYazdir.Id = 11
        Me.btnYazdir.ImageOptions.Image = My.Resources.Resources.print_16x16
        Me.btnYazdir.ImageOptions.LargeImage = My.Resources.Resources.print_32x32
        Me.btnYazdir.Name = "btnYazdir"
        '
        'btnIslemler
        '
        Me.btnIslemler.Caption = "İşlemler"
        Me.btnIslemler.Id = 8
        Me.btnIslemler.ImageOptions.Image = CType(resources.GetObject("btnIslemler.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIslemler.ImageOptions.LargeImage = CType(resources.GetObject("btnIslemler.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnIslemler.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnFaturalastir), New DevExpress.XtraBars.LinkPersistInfo(Me.btnIrsaliyelestir)})
        Me.btnIslemler.Name = "btnIslemler"
        '
        'btnFaturalastir
        '
        Me.btnFaturalastir.Caption = "Faturalaştır"
        Me.btnFaturalastir.Id = 9
        Me.btnFaturalastir.ImageOptions.Image = CType(resources.GetObject("btnFaturalastir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnFaturalastir.Name = "btnFaturalastir"
        Me.btnFaturalastir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.btnFaturalastir.VisibleInSearchMenu = False
        '
        'btnIrsaliyelestir
        '
        Me.btnIrsaliyelestir.Caption = "İrsaliyeleştir"
        Me.btnIrsaliyelestir.Id = 10
        Me.btnIrsaliyelestir.ImageOptions.Image = CType(resources.GetObject("btnIrsaliyelestir.ImageOptions.Image"), System.Drawing.Image)
        Me.btnIrsaliyelestir.Name = "btnIrsaliyelestir"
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
        Me.barDockControlTop.Location = New System.Drawing.Point(5, 5)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1631, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(5, 659)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1631, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(5, 38)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 621)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1636, 38)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 621)
        '
        'FrmSiparisList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1641, 664)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmSiparisList.IconOptions.Image"), System.Drawing.Image)
        Me.Name = "FrmSiparisList"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "FrmSiparisList"
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmSipListGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPlasiyer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secAdresTipi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmSipKalListGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
