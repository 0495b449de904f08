Partial Class FrmSiparisAcmaAylikOzet
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparisAcmaAylikOzet))
        Me.fieldSIPHARTESMIKTAR2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldTESDOVTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSTKOZKOD1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSTKOZKOD2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSTKOZKOD3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSTKOZKOD4 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSTKOZKOD5 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTERMINTAR1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTERMINTAR2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTERMINTAR3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldEBATMIK6 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldKALANEBATMIK6 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARVADETAR21 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARVADETAR22 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARVADETAR23 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARVADETAR2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARFIYAT = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.bar1 = New DevExpress.XtraBars.Bar()
        Me.barStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.barEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.repositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.barCheckItem1 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.fieldSIPHARTESSONTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldTESTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldKALTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARMIKTAR3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARKALMIKTAR3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTESMIKTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARCARKOD = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARACIKLAMA3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARACIKLAMA2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARACIKLAMA1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARACIKLAMA = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPFISEVRAKNO2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARDOVFIYAT = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPFISCARUNVAN = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.dışaAktarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.yenileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.fieldKALDOVTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.pivotGridControl1 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.fieldSIPHARDOVKOD = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARDOVKUR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARDOVTUR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARDOVTUTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARDEPOKOD = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHAREVRAKNO = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARKALMIKTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARKALMIKTAR2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARMASMER = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARMIKTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARMIKTAR2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARREFNO = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARSTKBRM = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARSTKCINS = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARSTKKOD = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTAKIPNO = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.fieldSIPHARTERMINTAR = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.PivotGridControl2 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField3 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField4 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField5 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField6 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField7 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField8 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField9 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField10 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField12 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField13 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField14 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField15 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField16 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField17 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField18 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField19 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField20 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField21 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField22 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField23 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField24 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField25 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField26 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField27 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField28 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField29 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField30 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField31 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField32 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField33 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField34 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField35 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField36 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField37 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField38 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField39 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField40 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField41 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField42 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField43 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField44 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField45 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField46 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField47 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField48 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField49 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField50 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField51 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField52 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField53 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.PivotGridControl3 = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.PivotGridField1 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField2 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField54 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField55 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField56 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField57 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField58 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField59 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField60 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField61 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField62 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField63 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField64 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField65 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField66 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField67 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField68 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField69 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField70 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField71 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField72 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField73 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField74 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField75 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField76 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField77 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField78 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField79 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField80 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField81 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField82 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField83 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField84 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField85 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField86 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField87 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField88 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField89 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField90 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField91 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField92 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField93 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField94 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField95 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField96 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField97 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField98 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField99 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField100 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField101 = New DevExpress.XtraPivotGrid.PivotGridField()
        Me.PivotGridField102 = New DevExpress.XtraPivotGrid.PivotGridField()
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.pivotGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.PivotGridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.PivotGridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fieldSIPHARTESMIKTAR2
        '
        Me.fieldSIPHARTESMIKTAR2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTESMIKTAR2.AreaIndex = 0
        Me.fieldSIPHARTESMIKTAR2.Caption = "Teslim Miktar2"
        Me.fieldSIPHARTESMIKTAR2.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARTESMIKTAR2.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARTESMIKTAR2.FieldName = "SIPHARTESMIKTAR2"
        Me.fieldSIPHARTESMIKTAR2.Name = "fieldSIPHARTESMIKTAR2"
        Me.fieldSIPHARTESMIKTAR2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTESMIKTAR2.Visible = False
        '
        'fieldTESDOVTUTAR
        '
        Me.fieldTESDOVTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldTESDOVTUTAR.AreaIndex = 0
        Me.fieldTESDOVTUTAR.Caption = "Döviz Tutar"
        Me.fieldTESDOVTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldTESDOVTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldTESDOVTUTAR.FieldName = "TESDOVTUTAR"
        Me.fieldTESDOVTUTAR.Name = "fieldTESDOVTUTAR"
        Me.fieldTESDOVTUTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldTESDOVTUTAR.Visible = False
        '
        'fieldSTKOZKOD1
        '
        Me.fieldSTKOZKOD1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSTKOZKOD1.AreaIndex = 0
        Me.fieldSTKOZKOD1.Caption = "Stok Özkod1"
        Me.fieldSTKOZKOD1.FieldName = "STKOZKOD1"
        Me.fieldSTKOZKOD1.Name = "fieldSTKOZKOD1"
        Me.fieldSTKOZKOD1.Options.AllowRunTimeSummaryChange = True
        Me.fieldSTKOZKOD1.Visible = False
        '
        'fieldSTKOZKOD2
        '
        Me.fieldSTKOZKOD2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSTKOZKOD2.AreaIndex = 0
        Me.fieldSTKOZKOD2.Caption = "Stok Özkod2"
        Me.fieldSTKOZKOD2.FieldName = "STKOZKOD2"
        Me.fieldSTKOZKOD2.Name = "fieldSTKOZKOD2"
        Me.fieldSTKOZKOD2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSTKOZKOD2.Visible = False
        '
        'fieldSTKOZKOD3
        '
        Me.fieldSTKOZKOD3.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSTKOZKOD3.AreaIndex = 0
        Me.fieldSTKOZKOD3.Caption = "Stok Özkod3"
        Me.fieldSTKOZKOD3.FieldName = "STKOZKOD3"
        Me.fieldSTKOZKOD3.Name = "fieldSTKOZKOD3"
        Me.fieldSTKOZKOD3.Options.AllowRunTimeSummaryChange = True
        Me.fieldSTKOZKOD3.Visible = False
        '
        'fieldSTKOZKOD4
        '
        Me.fieldSTKOZKOD4.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSTKOZKOD4.AreaIndex = 0
        Me.fieldSTKOZKOD4.Caption = "Stok Özkod4"
        Me.fieldSTKOZKOD4.FieldName = "STKOZKOD4"
        Me.fieldSTKOZKOD4.Name = "fieldSTKOZKOD4"
        Me.fieldSTKOZKOD4.Options.AllowRunTimeSummaryChange = True
        Me.fieldSTKOZKOD4.Visible = False
        '
        'fieldSTKOZKOD5
        '
        Me.fieldSTKOZKOD5.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSTKOZKOD5.AreaIndex = 0
        Me.fieldSTKOZKOD5.Caption = "Stok Özkod5"
        Me.fieldSTKOZKOD5.FieldName = "STKOZKOD5"
        Me.fieldSTKOZKOD5.Name = "fieldSTKOZKOD5"
        Me.fieldSTKOZKOD5.Options.AllowRunTimeSummaryChange = True
        Me.fieldSTKOZKOD5.Visible = False
        '
        'fieldSIPHARTERMINTAR1
        '
        Me.fieldSIPHARTERMINTAR1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTERMINTAR1.AreaIndex = 0
        Me.fieldSIPHARTERMINTAR1.Caption = "Termin Yıl"
        Me.fieldSIPHARTERMINTAR1.CellFormat.FormatString = "dd.mm.yyyy"
        Me.fieldSIPHARTERMINTAR1.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARTERMINTAR1.FieldName = "SIPHARTERMINTAR"
        Me.fieldSIPHARTERMINTAR1.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.fieldSIPHARTERMINTAR1.Name = "fieldSIPHARTERMINTAR1"
        Me.fieldSIPHARTERMINTAR1.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTERMINTAR1.UnboundFieldName = "fieldSIPHARTERMINTAR1"
        Me.fieldSIPHARTERMINTAR1.Visible = False
        '
        'fieldSIPHARTERMINTAR2
        '
        Me.fieldSIPHARTERMINTAR2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTERMINTAR2.AreaIndex = 0
        Me.fieldSIPHARTERMINTAR2.Caption = "Termin Ay"
        Me.fieldSIPHARTERMINTAR2.CellFormat.FormatString = "dd.mm.yyyy"
        Me.fieldSIPHARTERMINTAR2.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARTERMINTAR2.FieldName = "SIPHARTERMINTAR"
        Me.fieldSIPHARTERMINTAR2.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.fieldSIPHARTERMINTAR2.Name = "fieldSIPHARTERMINTAR2"
        Me.fieldSIPHARTERMINTAR2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTERMINTAR2.UnboundFieldName = "fieldSIPHARTERMINTAR2"
        Me.fieldSIPHARTERMINTAR2.Visible = False
        Me.fieldSIPHARTERMINTAR2.Width = 75
        '
        'fieldSIPHARTERMINTAR3
        '
        Me.fieldSIPHARTERMINTAR3.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTERMINTAR3.AreaIndex = 0
        Me.fieldSIPHARTERMINTAR3.Caption = "Termin Gün"
        Me.fieldSIPHARTERMINTAR3.CellFormat.FormatString = "dd.mm.yyyy"
        Me.fieldSIPHARTERMINTAR3.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARTERMINTAR3.FieldName = "SIPHARTERMINTAR"
        Me.fieldSIPHARTERMINTAR3.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateDay
        Me.fieldSIPHARTERMINTAR3.Name = "fieldSIPHARTERMINTAR3"
        Me.fieldSIPHARTERMINTAR3.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTERMINTAR3.UnboundFieldName = "fieldSIPHARTERMINTAR3"
        Me.fieldSIPHARTERMINTAR3.Visible = False
        '
        'fieldEBATMIK6
        '
        Me.fieldEBATMIK6.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldEBATMIK6.AreaIndex = 2
        Me.fieldEBATMIK6.Caption = "Birim Kg"
        Me.fieldEBATMIK6.CellFormat.FormatString = "#,##0.###"
        Me.fieldEBATMIK6.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldEBATMIK6.FieldName = "EBATMIK6"
        Me.fieldEBATMIK6.Name = "fieldEBATMIK6"
        Me.fieldEBATMIK6.Options.AllowRunTimeSummaryChange = True
        Me.fieldEBATMIK6.Visible = False
        '
        'fieldKALANEBATMIK6
        '
        Me.fieldKALANEBATMIK6.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldKALANEBATMIK6.AreaIndex = 3
        Me.fieldKALANEBATMIK6.Caption = "Kalan Kg"
        Me.fieldKALANEBATMIK6.CellFormat.FormatString = "#,##0.###"
        Me.fieldKALANEBATMIK6.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldKALANEBATMIK6.FieldName = "KALAN_EBATMIK6"
        Me.fieldKALANEBATMIK6.Name = "fieldKALANEBATMIK6"
        Me.fieldKALANEBATMIK6.Options.AllowRunTimeSummaryChange = True
        Me.fieldKALANEBATMIK6.Visible = False
        '
        'fieldSIPHARVADETAR21
        '
        Me.fieldSIPHARVADETAR21.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARVADETAR21.AreaIndex = 2
        Me.fieldSIPHARVADETAR21.Caption = "Plan Tarih"
        Me.fieldSIPHARVADETAR21.FieldName = "SIPHARVADETAR2"
        Me.fieldSIPHARVADETAR21.Name = "fieldSIPHARVADETAR21"
        Me.fieldSIPHARVADETAR21.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARVADETAR21.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.fieldSIPHARVADETAR21.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARVADETAR21.Visible = False
        '
        'fieldSIPHARVADETAR22
        '
        Me.fieldSIPHARVADETAR22.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARVADETAR22.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARVADETAR22.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARVADETAR22.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARVADETAR22.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARVADETAR22.AreaIndex = 0
        Me.fieldSIPHARVADETAR22.Caption = "Plan Yıl"
        Me.fieldSIPHARVADETAR22.FieldName = "SIPHARVADETAR2"
        Me.fieldSIPHARVADETAR22.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.fieldSIPHARVADETAR22.Name = "fieldSIPHARVADETAR22"
        Me.fieldSIPHARVADETAR22.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARVADETAR22.UnboundFieldName = "fieldSIPHARVADETAR1"
        '
        'fieldSIPHARVADETAR23
        '
        Me.fieldSIPHARVADETAR23.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARVADETAR23.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARVADETAR23.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARVADETAR23.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARVADETAR23.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARVADETAR23.AreaIndex = 1
        Me.fieldSIPHARVADETAR23.Caption = "Plan Ay"
        Me.fieldSIPHARVADETAR23.FieldName = "SIPHARVADETAR2"
        Me.fieldSIPHARVADETAR23.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.fieldSIPHARVADETAR23.Name = "fieldSIPHARVADETAR23"
        Me.fieldSIPHARVADETAR23.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARVADETAR23.UnboundFieldName = "fieldSIPHARVADETAR2"
        Me.fieldSIPHARVADETAR23.Width = 81
        '
        'fieldSIPHARVADETAR2
        '
        Me.fieldSIPHARVADETAR2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARVADETAR2.AreaIndex = 5
        Me.fieldSIPHARVADETAR2.Caption = "Plan Hafta"
        Me.fieldSIPHARVADETAR2.FieldName = "SIPHARVADETAR2"
        Me.fieldSIPHARVADETAR2.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateWeekOfYear
        Me.fieldSIPHARVADETAR2.Name = "fieldSIPHARVADETAR2"
        Me.fieldSIPHARVADETAR2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARVADETAR2.UnboundFieldName = "fieldSIPHARVADETAR3"
        Me.fieldSIPHARVADETAR2.Visible = False
        '
        'fieldSIPHARFIYAT
        '
        Me.fieldSIPHARFIYAT.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARFIYAT.AreaIndex = 2
        Me.fieldSIPHARFIYAT.Caption = "Fiyat"
        Me.fieldSIPHARFIYAT.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARFIYAT.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARFIYAT.FieldName = "SIPHARFIYAT"
        Me.fieldSIPHARFIYAT.Name = "fieldSIPHARFIYAT"
        Me.fieldSIPHARFIYAT.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARFIYAT.Visible = False
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1155, 33)
        Me.barDockControlRight.Manager = Me.barManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 619)
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.bar1})
        Me.barManager1.DockControls.Add(Me.barDockControlTop)
        Me.barManager1.DockControls.Add(Me.barDockControlBottom)
        Me.barManager1.DockControls.Add(Me.barDockControlLeft)
        Me.barManager1.DockControls.Add(Me.barDockControlRight)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barCheckItem1, Me.barStaticItem1, Me.barEditItem1, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4})
        Me.barManager1.MaxItemId = 8
        Me.barManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repositoryItemComboBox1})
        '
        'bar1
        '
        Me.bar1.BarName = "Tools"
        Me.bar1.DockCol = 0
        Me.bar1.DockRow = 0
        Me.bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.barStaticItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.barEditItem1, "", False, True, True, 85), New DevExpress.XtraBars.LinkPersistInfo(Me.barCheckItem1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem3, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.bar1.OptionsBar.AllowQuickCustomization = False
        Me.bar1.OptionsBar.MultiLine = True
        Me.bar1.OptionsBar.UseWholeRow = True
        Me.bar1.Text = "Tools"
        '
        'barStaticItem1
        '
        Me.barStaticItem1.Caption = "Rapor Tip :"
        Me.barStaticItem1.Id = 2
        Me.barStaticItem1.ImageOptions.Image = CType(resources.GetObject("barStaticItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.barStaticItem1.ImageOptions.LargeImage = CType(resources.GetObject("barStaticItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.barStaticItem1.Name = "barStaticItem1"
        Me.barStaticItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barEditItem1
        '
        Me.barEditItem1.Caption = "Rapor Tip Seçiniz"
        Me.barEditItem1.Edit = Me.repositoryItemComboBox1
        Me.barEditItem1.Id = 3
        Me.barEditItem1.Name = "barEditItem1"
        '
        'repositoryItemComboBox1
        '
        Me.repositoryItemComboBox1.AutoHeight = False
        Me.repositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemComboBox1.Items.AddRange(New Object() {"Plan Tarihi", "Termin Tarihi"})
        Me.repositoryItemComboBox1.Name = "repositoryItemComboBox1"
        Me.repositoryItemComboBox1.NullText = "Plan Tarihi"
        Me.repositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'barCheckItem1
        '
        Me.barCheckItem1.Caption = "Ondalıklı Göster"
        Me.barCheckItem1.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.barCheckItem1.Id = 0
        Me.barCheckItem1.Name = "barCheckItem1"
        Me.barCheckItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Yenile"
        Me.BarButtonItem4.Id = 7
        Me.BarButtonItem4.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem4.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem4.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Dışa Ver"
        Me.BarButtonItem1.Id = 4
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Dışa Ver 2"
        Me.BarButtonItem3.Id = 6
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Kapat"
        Me.BarButtonItem2.Id = 5
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1155, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 652)
        Me.barDockControlBottom.Manager = Me.barManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1155, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.barManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 619)
        '
        'fieldSIPHARTESSONTAR
        '
        Me.fieldSIPHARTESSONTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTESSONTAR.AreaIndex = 0
        Me.fieldSIPHARTESSONTAR.Caption = "Son Teslim Tarihi"
        Me.fieldSIPHARTESSONTAR.FieldName = "SIPHARTESSONTAR"
        Me.fieldSIPHARTESSONTAR.Name = "fieldSIPHARTESSONTAR"
        Me.fieldSIPHARTESSONTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTESSONTAR.Visible = False
        '
        'fieldTESTUTAR
        '
        Me.fieldTESTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldTESTUTAR.AreaIndex = 3
        Me.fieldTESTUTAR.Caption = "Teslim Tutar"
        Me.fieldTESTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldTESTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldTESTUTAR.FieldName = "TESTUTAR"
        Me.fieldTESTUTAR.Name = "fieldTESTUTAR"
        Me.fieldTESTUTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldTESTUTAR.Visible = False
        '
        'fieldKALTUTAR
        '
        Me.fieldKALTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldKALTUTAR.AreaIndex = 1
        Me.fieldKALTUTAR.Caption = "Kalan Tutar"
        Me.fieldKALTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldKALTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldKALTUTAR.FieldName = "KALTUTAR"
        Me.fieldKALTUTAR.Name = "fieldKALTUTAR"
        Me.fieldKALTUTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldKALTUTAR.Visible = False
        '
        'fieldSIPHARTUTAR
        '
        Me.fieldSIPHARTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldSIPHARTUTAR.AreaIndex = 1
        Me.fieldSIPHARTUTAR.Caption = "Tutar"
        Me.fieldSIPHARTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARTUTAR.FieldName = "SIPHARTUTAR"
        Me.fieldSIPHARTUTAR.Name = "fieldSIPHARTUTAR"
        Me.fieldSIPHARTUTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTUTAR.Visible = False
        '
        'fieldSIPHARMIKTAR3
        '
        Me.fieldSIPHARMIKTAR3.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARMIKTAR3.AreaIndex = 4
        Me.fieldSIPHARMIKTAR3.Caption = "Sipariş Miktar3"
        Me.fieldSIPHARMIKTAR3.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARMIKTAR3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARMIKTAR3.FieldName = "SIPHARMIKTAR3"
        Me.fieldSIPHARMIKTAR3.Name = "fieldSIPHARMIKTAR3"
        Me.fieldSIPHARMIKTAR3.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARMIKTAR3.Visible = False
        '
        'fieldSIPHARKALMIKTAR3
        '
        Me.fieldSIPHARKALMIKTAR3.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARKALMIKTAR3.AreaIndex = 3
        Me.fieldSIPHARKALMIKTAR3.Caption = "Kalan Miktar3"
        Me.fieldSIPHARKALMIKTAR3.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARKALMIKTAR3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARKALMIKTAR3.FieldName = "SIPHARKALMIKTAR3"
        Me.fieldSIPHARKALMIKTAR3.Name = "fieldSIPHARKALMIKTAR3"
        Me.fieldSIPHARKALMIKTAR3.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARKALMIKTAR3.Visible = False
        '
        'fieldSIPHARTESMIKTAR
        '
        Me.fieldSIPHARTESMIKTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTESMIKTAR.AreaIndex = 0
        Me.fieldSIPHARTESMIKTAR.Caption = "Teslim Miktar"
        Me.fieldSIPHARTESMIKTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARTESMIKTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARTESMIKTAR.FieldName = "SIPHARTESMIKTAR"
        Me.fieldSIPHARTESMIKTAR.Name = "fieldSIPHARTESMIKTAR"
        Me.fieldSIPHARTESMIKTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTESMIKTAR.Visible = False
        '
        'fieldSIPHARCARKOD
        '
        Me.fieldSIPHARCARKOD.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARCARKOD.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARCARKOD.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARCARKOD.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARCARKOD.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldSIPHARCARKOD.AreaIndex = 1
        Me.fieldSIPHARCARKOD.Caption = "Cari Kodu"
        Me.fieldSIPHARCARKOD.FieldName = "SIPHARCARKOD"
        Me.fieldSIPHARCARKOD.Name = "fieldSIPHARCARKOD"
        Me.fieldSIPHARCARKOD.Options.AllowRunTimeSummaryChange = True
        '
        'fieldSIPHARACIKLAMA3
        '
        Me.fieldSIPHARACIKLAMA3.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARACIKLAMA3.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARACIKLAMA3.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARACIKLAMA3.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARACIKLAMA3.AreaIndex = 3
        Me.fieldSIPHARACIKLAMA3.Caption = "Açıklama3"
        Me.fieldSIPHARACIKLAMA3.FieldName = "SIPHARACIKLAMA3"
        Me.fieldSIPHARACIKLAMA3.Name = "fieldSIPHARACIKLAMA3"
        Me.fieldSIPHARACIKLAMA3.Options.AllowRunTimeSummaryChange = True
        '
        'fieldSIPHARACIKLAMA2
        '
        Me.fieldSIPHARACIKLAMA2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARACIKLAMA2.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARACIKLAMA2.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARACIKLAMA2.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARACIKLAMA2.AreaIndex = 2
        Me.fieldSIPHARACIKLAMA2.Caption = "Açıklama2"
        Me.fieldSIPHARACIKLAMA2.FieldName = "SIPHARACIKLAMA2"
        Me.fieldSIPHARACIKLAMA2.Name = "fieldSIPHARACIKLAMA2"
        Me.fieldSIPHARACIKLAMA2.Options.AllowRunTimeSummaryChange = True
        '
        'fieldSIPHARACIKLAMA1
        '
        Me.fieldSIPHARACIKLAMA1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARACIKLAMA1.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARACIKLAMA1.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARACIKLAMA1.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARACIKLAMA1.AreaIndex = 1
        Me.fieldSIPHARACIKLAMA1.Caption = "Açıklama1"
        Me.fieldSIPHARACIKLAMA1.FieldName = "SIPHARACIKLAMA1"
        Me.fieldSIPHARACIKLAMA1.Name = "fieldSIPHARACIKLAMA1"
        Me.fieldSIPHARACIKLAMA1.Options.AllowRunTimeSummaryChange = True
        '
        'fieldSIPHARACIKLAMA
        '
        Me.fieldSIPHARACIKLAMA.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARACIKLAMA.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARACIKLAMA.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARACIKLAMA.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARACIKLAMA.AreaIndex = 0
        Me.fieldSIPHARACIKLAMA.Caption = "Açıklama"
        Me.fieldSIPHARACIKLAMA.FieldName = "SIPHARACIKLAMA"
        Me.fieldSIPHARACIKLAMA.Name = "fieldSIPHARACIKLAMA"
        Me.fieldSIPHARACIKLAMA.Options.AllowRunTimeSummaryChange = True
        '
        'fieldSIPFISEVRAKNO2
        '
        Me.fieldSIPFISEVRAKNO2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPFISEVRAKNO2.AreaIndex = 0
        Me.fieldSIPFISEVRAKNO2.Caption = "Evrak No2"
        Me.fieldSIPFISEVRAKNO2.FieldName = "SIPFISEVRAKNO2"
        Me.fieldSIPFISEVRAKNO2.Name = "fieldSIPFISEVRAKNO2"
        Me.fieldSIPFISEVRAKNO2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPFISEVRAKNO2.Visible = False
        '
        'fieldSIPHARDOVFIYAT
        '
        Me.fieldSIPHARDOVFIYAT.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARDOVFIYAT.AreaIndex = 0
        Me.fieldSIPHARDOVFIYAT.Caption = "Döviz Fiyat"
        Me.fieldSIPHARDOVFIYAT.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARDOVFIYAT.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARDOVFIYAT.FieldName = "SIPHARDOVFIYAT"
        Me.fieldSIPHARDOVFIYAT.Name = "fieldSIPHARDOVFIYAT"
        Me.fieldSIPHARDOVFIYAT.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDOVFIYAT.Visible = False
        '
        'fieldSIPFISCARUNVAN
        '
        Me.fieldSIPFISCARUNVAN.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPFISCARUNVAN.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPFISCARUNVAN.Appearance.Header.Options.UseFont = True
        Me.fieldSIPFISCARUNVAN.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPFISCARUNVAN.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldSIPFISCARUNVAN.AreaIndex = 0
        Me.fieldSIPFISCARUNVAN.Caption = "Cari Ünvan"
        Me.fieldSIPFISCARUNVAN.FieldName = "SIPFISCARUNVAN"
        Me.fieldSIPFISCARUNVAN.Name = "fieldSIPFISCARUNVAN"
        Me.fieldSIPFISCARUNVAN.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPFISCARUNVAN.Width = 300
        '
        'dışaAktarToolStripMenuItem
        '
        Me.dışaAktarToolStripMenuItem.Name = "dışaAktarToolStripMenuItem"
        Me.dışaAktarToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.dışaAktarToolStripMenuItem.Text = "Dışa Aktar"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(124, 6)
        '
        'yenileToolStripMenuItem
        '
        Me.yenileToolStripMenuItem.Name = "yenileToolStripMenuItem"
        Me.yenileToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.yenileToolStripMenuItem.Text = "Yenile"
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.yenileToolStripMenuItem, Me.toolStripSeparator1, Me.dışaAktarToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(128, 54)
        '
        'fieldKALDOVTUTAR
        '
        Me.fieldKALDOVTUTAR.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldKALDOVTUTAR.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldKALDOVTUTAR.Appearance.Header.Options.UseFont = True
        Me.fieldKALDOVTUTAR.Appearance.Header.Options.UseForeColor = True
        Me.fieldKALDOVTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldKALDOVTUTAR.AreaIndex = 0
        Me.fieldKALDOVTUTAR.Caption = "Kalan Döviz Tutar"
        Me.fieldKALDOVTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldKALDOVTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldKALDOVTUTAR.FieldName = "KALDOVTUTAR"
        Me.fieldKALDOVTUTAR.Name = "fieldKALDOVTUTAR"
        Me.fieldKALDOVTUTAR.Options.AllowRunTimeSummaryChange = True
        '
        'pivotGridControl1
        '
        Me.pivotGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pivotGridControl1.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.fieldKALDOVTUTAR, Me.fieldSIPFISCARUNVAN, Me.fieldSIPFISEVRAKNO2, Me.fieldSIPHARACIKLAMA, Me.fieldSIPHARACIKLAMA1, Me.fieldSIPHARACIKLAMA2, Me.fieldSIPHARACIKLAMA3, Me.fieldSIPHARCARKOD, Me.fieldSIPHARDOVFIYAT, Me.fieldSIPHARDOVKOD, Me.fieldSIPHARDOVKUR, Me.fieldSIPHARDOVTUR, Me.fieldSIPHARDOVTUTAR, Me.fieldSIPHARDEPOKOD, Me.fieldSIPHAREVRAKNO, Me.fieldSIPHARKALMIKTAR, Me.fieldSIPHARKALMIKTAR2, Me.fieldSIPHARMASMER, Me.fieldSIPHARMIKTAR, Me.fieldSIPHARMIKTAR2, Me.fieldSIPHARREFNO, Me.fieldSIPHARSTKBRM, Me.fieldSIPHARSTKCINS, Me.fieldSIPHARSTKKOD, Me.fieldSIPHARTAKIPNO, Me.fieldSIPHARTAR, Me.fieldSIPHARTERMINTAR, Me.fieldSIPHARTESMIKTAR, Me.fieldSIPHARTESMIKTAR2, Me.fieldSIPHARTESSONTAR, Me.fieldTESDOVTUTAR, Me.fieldSTKOZKOD1, Me.fieldSTKOZKOD2, Me.fieldSTKOZKOD3, Me.fieldSTKOZKOD4, Me.fieldSTKOZKOD5, Me.fieldSIPHARTERMINTAR1, Me.fieldSIPHARTERMINTAR2, Me.fieldSIPHARTERMINTAR3, Me.fieldEBATMIK6, Me.fieldKALANEBATMIK6, Me.fieldSIPHARVADETAR21, Me.fieldSIPHARVADETAR22, Me.fieldSIPHARVADETAR23, Me.fieldSIPHARVADETAR2, Me.fieldSIPHARFIYAT, Me.fieldSIPHARKALMIKTAR3, Me.fieldSIPHARMIKTAR3, Me.fieldSIPHARTUTAR, Me.fieldKALTUTAR, Me.fieldTESTUTAR})
        Me.pivotGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.pivotGridControl1.Name = "pivotGridControl1"
        Me.pivotGridControl1.Size = New System.Drawing.Size(1153, 595)
        Me.pivotGridControl1.TabIndex = 5
        '
        'fieldSIPHARDOVKOD
        '
        Me.fieldSIPHARDOVKOD.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.fieldSIPHARDOVKOD.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.fieldSIPHARDOVKOD.Appearance.Header.Options.UseFont = True
        Me.fieldSIPHARDOVKOD.Appearance.Header.Options.UseForeColor = True
        Me.fieldSIPHARDOVKOD.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldSIPHARDOVKOD.AreaIndex = 2
        Me.fieldSIPHARDOVKOD.Caption = "Döviz Kodu"
        Me.fieldSIPHARDOVKOD.FieldName = "SIPHARDOVKOD"
        Me.fieldSIPHARDOVKOD.Name = "fieldSIPHARDOVKOD"
        Me.fieldSIPHARDOVKOD.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDOVKOD.Width = 95
        '
        'fieldSIPHARDOVKUR
        '
        Me.fieldSIPHARDOVKUR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARDOVKUR.AreaIndex = 0
        Me.fieldSIPHARDOVKUR.Caption = "Döviz Kuru"
        Me.fieldSIPHARDOVKUR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARDOVKUR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARDOVKUR.FieldName = "SIPHARDOVKUR"
        Me.fieldSIPHARDOVKUR.Name = "fieldSIPHARDOVKUR"
        Me.fieldSIPHARDOVKUR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDOVKUR.Visible = False
        '
        'fieldSIPHARDOVTUR
        '
        Me.fieldSIPHARDOVTUR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARDOVTUR.AreaIndex = 0
        Me.fieldSIPHARDOVTUR.Caption = "Döviz Türü"
        Me.fieldSIPHARDOVTUR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARDOVTUR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARDOVTUR.FieldName = "SIPHARDOVTUR"
        Me.fieldSIPHARDOVTUR.Name = "fieldSIPHARDOVTUR"
        Me.fieldSIPHARDOVTUR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDOVTUR.Visible = False
        '
        'fieldSIPHARDOVTUTAR
        '
        Me.fieldSIPHARDOVTUTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARDOVTUTAR.AreaIndex = 0
        Me.fieldSIPHARDOVTUTAR.Caption = "Döviz Tutar"
        Me.fieldSIPHARDOVTUTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARDOVTUTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARDOVTUTAR.FieldName = "SIPHARDOVTUTAR"
        Me.fieldSIPHARDOVTUTAR.Name = "fieldSIPHARDOVTUTAR"
        Me.fieldSIPHARDOVTUTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDOVTUTAR.Visible = False
        '
        'fieldSIPHARDEPOKOD
        '
        Me.fieldSIPHARDEPOKOD.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARDEPOKOD.AreaIndex = 0
        Me.fieldSIPHARDEPOKOD.Caption = "Depo Kodu"
        Me.fieldSIPHARDEPOKOD.FieldName = "SIPHARDEPOKOD"
        Me.fieldSIPHARDEPOKOD.Name = "fieldSIPHARDEPOKOD"
        Me.fieldSIPHARDEPOKOD.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARDEPOKOD.Visible = False
        '
        'fieldSIPHAREVRAKNO
        '
        Me.fieldSIPHAREVRAKNO.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHAREVRAKNO.AreaIndex = 0
        Me.fieldSIPHAREVRAKNO.Caption = "Evrak No1"
        Me.fieldSIPHAREVRAKNO.FieldName = "SIPHAREVRAKNO"
        Me.fieldSIPHAREVRAKNO.Name = "fieldSIPHAREVRAKNO"
        Me.fieldSIPHAREVRAKNO.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHAREVRAKNO.Visible = False
        '
        'fieldSIPHARKALMIKTAR
        '
        Me.fieldSIPHARKALMIKTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARKALMIKTAR.AreaIndex = 0
        Me.fieldSIPHARKALMIKTAR.Caption = "Kalan Miktar"
        Me.fieldSIPHARKALMIKTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARKALMIKTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARKALMIKTAR.FieldName = "SIPHARKALMIKTAR"
        Me.fieldSIPHARKALMIKTAR.Name = "fieldSIPHARKALMIKTAR"
        Me.fieldSIPHARKALMIKTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARKALMIKTAR.Visible = False
        '
        'fieldSIPHARKALMIKTAR2
        '
        Me.fieldSIPHARKALMIKTAR2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARKALMIKTAR2.AreaIndex = 0
        Me.fieldSIPHARKALMIKTAR2.Caption = "Kalan Miktar2"
        Me.fieldSIPHARKALMIKTAR2.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARKALMIKTAR2.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARKALMIKTAR2.FieldName = "SIPHARKALMIKTAR2"
        Me.fieldSIPHARKALMIKTAR2.Name = "fieldSIPHARKALMIKTAR2"
        Me.fieldSIPHARKALMIKTAR2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARKALMIKTAR2.Visible = False
        '
        'fieldSIPHARMASMER
        '
        Me.fieldSIPHARMASMER.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARMASMER.AreaIndex = 0
        Me.fieldSIPHARMASMER.Caption = "Masraf Merkezi"
        Me.fieldSIPHARMASMER.FieldName = "SIPHARMASMER"
        Me.fieldSIPHARMASMER.Name = "fieldSIPHARMASMER"
        Me.fieldSIPHARMASMER.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARMASMER.Visible = False
        '
        'fieldSIPHARMIKTAR
        '
        Me.fieldSIPHARMIKTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARMIKTAR.AreaIndex = 0
        Me.fieldSIPHARMIKTAR.Caption = "Sipariş Miktar"
        Me.fieldSIPHARMIKTAR.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARMIKTAR.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARMIKTAR.FieldName = "SIPHARMIKTAR"
        Me.fieldSIPHARMIKTAR.Name = "fieldSIPHARMIKTAR"
        Me.fieldSIPHARMIKTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARMIKTAR.Visible = False
        '
        'fieldSIPHARMIKTAR2
        '
        Me.fieldSIPHARMIKTAR2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARMIKTAR2.AreaIndex = 0
        Me.fieldSIPHARMIKTAR2.Caption = "Sipariş Miktar2"
        Me.fieldSIPHARMIKTAR2.CellFormat.FormatString = "#,##0.###"
        Me.fieldSIPHARMIKTAR2.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldSIPHARMIKTAR2.FieldName = "SIPHARMIKTAR2"
        Me.fieldSIPHARMIKTAR2.Name = "fieldSIPHARMIKTAR2"
        Me.fieldSIPHARMIKTAR2.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARMIKTAR2.Visible = False
        '
        'fieldSIPHARREFNO
        '
        Me.fieldSIPHARREFNO.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARREFNO.AreaIndex = 0
        Me.fieldSIPHARREFNO.Caption = "Ref No"
        Me.fieldSIPHARREFNO.FieldName = "SIPHARREFNO"
        Me.fieldSIPHARREFNO.Name = "fieldSIPHARREFNO"
        Me.fieldSIPHARREFNO.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARREFNO.Visible = False
        '
        'fieldSIPHARSTKBRM
        '
        Me.fieldSIPHARSTKBRM.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARSTKBRM.AreaIndex = 0
        Me.fieldSIPHARSTKBRM.Caption = "Birim"
        Me.fieldSIPHARSTKBRM.FieldName = "SIPHARSTKBRM"
        Me.fieldSIPHARSTKBRM.Name = "fieldSIPHARSTKBRM"
        Me.fieldSIPHARSTKBRM.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARSTKBRM.Visible = False
        '
        'fieldSIPHARSTKCINS
        '
        Me.fieldSIPHARSTKCINS.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARSTKCINS.AreaIndex = 0
        Me.fieldSIPHARSTKCINS.Caption = "Stok Cinsi"
        Me.fieldSIPHARSTKCINS.FieldName = "SIPHARSTKCINS"
        Me.fieldSIPHARSTKCINS.Name = "fieldSIPHARSTKCINS"
        Me.fieldSIPHARSTKCINS.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARSTKCINS.Visible = False
        '
        'fieldSIPHARSTKKOD
        '
        Me.fieldSIPHARSTKKOD.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARSTKKOD.AreaIndex = 0
        Me.fieldSIPHARSTKKOD.Caption = "Stok Kodu"
        Me.fieldSIPHARSTKKOD.FieldName = "SIPHARSTKKOD"
        Me.fieldSIPHARSTKKOD.Name = "fieldSIPHARSTKKOD"
        Me.fieldSIPHARSTKKOD.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARSTKKOD.Visible = False
        '
        'fieldSIPHARTAKIPNO
        '
        Me.fieldSIPHARTAKIPNO.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTAKIPNO.AreaIndex = 0
        Me.fieldSIPHARTAKIPNO.Caption = "Sipariş Takip No"
        Me.fieldSIPHARTAKIPNO.FieldName = "SIPHARTAKIPNO"
        Me.fieldSIPHARTAKIPNO.Name = "fieldSIPHARTAKIPNO"
        Me.fieldSIPHARTAKIPNO.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTAKIPNO.Visible = False
        '
        'fieldSIPHARTAR
        '
        Me.fieldSIPHARTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTAR.AreaIndex = 0
        Me.fieldSIPHARTAR.Caption = "Tarih"
        Me.fieldSIPHARTAR.FieldName = "SIPHARTAR"
        Me.fieldSIPHARTAR.Name = "fieldSIPHARTAR"
        Me.fieldSIPHARTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTAR.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.fieldSIPHARTAR.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARTAR.Visible = False
        '
        'fieldSIPHARTERMINTAR
        '
        Me.fieldSIPHARTERMINTAR.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldSIPHARTERMINTAR.AreaIndex = 0
        Me.fieldSIPHARTERMINTAR.Caption = "Termin Tarihi"
        Me.fieldSIPHARTERMINTAR.FieldName = "SIPHARTERMINTAR"
        Me.fieldSIPHARTERMINTAR.Name = "fieldSIPHARTERMINTAR"
        Me.fieldSIPHARTERMINTAR.Options.AllowRunTimeSummaryChange = True
        Me.fieldSIPHARTERMINTAR.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.fieldSIPHARTERMINTAR.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.fieldSIPHARTERMINTAR.Visible = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 33)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1155, 619)
        Me.XtraTabControl1.TabIndex = 10
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.pivotGridControl1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1153, 595)
        Me.XtraTabPage1.Text = "Euro"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.PivotGridControl2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1153, 595)
        Me.XtraTabPage2.Text = "TL"
        '
        'PivotGridControl2
        '
        Me.PivotGridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl2.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField3, Me.PivotGridField4, Me.PivotGridField5, Me.PivotGridField6, Me.PivotGridField7, Me.PivotGridField8, Me.PivotGridField9, Me.PivotGridField10, Me.PivotGridField12, Me.PivotGridField13, Me.PivotGridField14, Me.PivotGridField15, Me.PivotGridField16, Me.PivotGridField17, Me.PivotGridField18, Me.PivotGridField19, Me.PivotGridField20, Me.PivotGridField21, Me.PivotGridField22, Me.PivotGridField23, Me.PivotGridField24, Me.PivotGridField25, Me.PivotGridField26, Me.PivotGridField27, Me.PivotGridField28, Me.PivotGridField29, Me.PivotGridField30, Me.PivotGridField31, Me.PivotGridField32, Me.PivotGridField33, Me.PivotGridField34, Me.PivotGridField35, Me.PivotGridField36, Me.PivotGridField37, Me.PivotGridField38, Me.PivotGridField39, Me.PivotGridField40, Me.PivotGridField41, Me.PivotGridField42, Me.PivotGridField43, Me.PivotGridField44, Me.PivotGridField45, Me.PivotGridField46, Me.PivotGridField47, Me.PivotGridField48, Me.PivotGridField49, Me.PivotGridField50, Me.PivotGridField51, Me.PivotGridField52, Me.PivotGridField53})
        Me.PivotGridControl2.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl2.Name = "PivotGridControl2"
        Me.PivotGridControl2.Size = New System.Drawing.Size(1153, 595)
        Me.PivotGridControl2.TabIndex = 6
        '
        'PivotGridField3
        '
        Me.PivotGridField3.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField3.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField3.Appearance.Header.Options.UseFont = True
        Me.PivotGridField3.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField3.AreaIndex = 0
        Me.PivotGridField3.Caption = "Cari Ünvan"
        Me.PivotGridField3.FieldName = "SIPFISCARUNVAN"
        Me.PivotGridField3.Name = "PivotGridField3"
        Me.PivotGridField3.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField3.Width = 300
        '
        'PivotGridField4
        '
        Me.PivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField4.AreaIndex = 0
        Me.PivotGridField4.Caption = "Evrak No2"
        Me.PivotGridField4.FieldName = "SIPFISEVRAKNO2"
        Me.PivotGridField4.Name = "PivotGridField4"
        Me.PivotGridField4.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField4.Visible = False
        '
        'PivotGridField5
        '
        Me.PivotGridField5.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField5.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField5.Appearance.Header.Options.UseFont = True
        Me.PivotGridField5.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField5.AreaIndex = 0
        Me.PivotGridField5.Caption = "Açıklama"
        Me.PivotGridField5.FieldName = "SIPHARACIKLAMA"
        Me.PivotGridField5.Name = "PivotGridField5"
        Me.PivotGridField5.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField6
        '
        Me.PivotGridField6.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField6.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField6.Appearance.Header.Options.UseFont = True
        Me.PivotGridField6.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField6.AreaIndex = 1
        Me.PivotGridField6.Caption = "Açıklama1"
        Me.PivotGridField6.FieldName = "SIPHARACIKLAMA1"
        Me.PivotGridField6.Name = "PivotGridField6"
        Me.PivotGridField6.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField7
        '
        Me.PivotGridField7.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField7.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField7.Appearance.Header.Options.UseFont = True
        Me.PivotGridField7.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField7.AreaIndex = 2
        Me.PivotGridField7.Caption = "Açıklama2"
        Me.PivotGridField7.FieldName = "SIPHARACIKLAMA2"
        Me.PivotGridField7.Name = "PivotGridField7"
        Me.PivotGridField7.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField8
        '
        Me.PivotGridField8.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField8.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField8.Appearance.Header.Options.UseFont = True
        Me.PivotGridField8.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField8.AreaIndex = 3
        Me.PivotGridField8.Caption = "Açıklama3"
        Me.PivotGridField8.FieldName = "SIPHARACIKLAMA3"
        Me.PivotGridField8.Name = "PivotGridField8"
        Me.PivotGridField8.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField9
        '
        Me.PivotGridField9.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField9.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField9.Appearance.Header.Options.UseFont = True
        Me.PivotGridField9.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField9.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField9.AreaIndex = 1
        Me.PivotGridField9.Caption = "Cari Kodu"
        Me.PivotGridField9.FieldName = "SIPHARCARKOD"
        Me.PivotGridField9.Name = "PivotGridField9"
        Me.PivotGridField9.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField10
        '
        Me.PivotGridField10.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField10.AreaIndex = 0
        Me.PivotGridField10.Caption = "Döviz Fiyat"
        Me.PivotGridField10.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField10.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField10.FieldName = "SIPHARDOVFIYAT"
        Me.PivotGridField10.Name = "PivotGridField10"
        Me.PivotGridField10.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField10.Visible = False
        '
        'PivotGridField12
        '
        Me.PivotGridField12.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField12.AreaIndex = 0
        Me.PivotGridField12.Caption = "Döviz Kuru"
        Me.PivotGridField12.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField12.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField12.FieldName = "SIPHARDOVKUR"
        Me.PivotGridField12.Name = "PivotGridField12"
        Me.PivotGridField12.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField12.Visible = False
        '
        'PivotGridField13
        '
        Me.PivotGridField13.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField13.AreaIndex = 0
        Me.PivotGridField13.Caption = "Döviz Türü"
        Me.PivotGridField13.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField13.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField13.FieldName = "SIPHARDOVTUR"
        Me.PivotGridField13.Name = "PivotGridField13"
        Me.PivotGridField13.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField13.Visible = False
        '
        'PivotGridField14
        '
        Me.PivotGridField14.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField14.AreaIndex = 0
        Me.PivotGridField14.Caption = "Döviz Tutar"
        Me.PivotGridField14.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField14.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField14.FieldName = "SIPHARDOVTUTAR"
        Me.PivotGridField14.Name = "PivotGridField14"
        Me.PivotGridField14.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField14.Visible = False
        '
        'PivotGridField15
        '
        Me.PivotGridField15.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField15.AreaIndex = 0
        Me.PivotGridField15.Caption = "Depo Kodu"
        Me.PivotGridField15.FieldName = "SIPHARDEPOKOD"
        Me.PivotGridField15.Name = "PivotGridField15"
        Me.PivotGridField15.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField15.Visible = False
        '
        'PivotGridField16
        '
        Me.PivotGridField16.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField16.AreaIndex = 0
        Me.PivotGridField16.Caption = "Evrak No1"
        Me.PivotGridField16.FieldName = "SIPHAREVRAKNO"
        Me.PivotGridField16.Name = "PivotGridField16"
        Me.PivotGridField16.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField16.Visible = False
        '
        'PivotGridField17
        '
        Me.PivotGridField17.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField17.AreaIndex = 0
        Me.PivotGridField17.Caption = "Kalan Miktar"
        Me.PivotGridField17.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField17.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField17.FieldName = "SIPHARKALMIKTAR"
        Me.PivotGridField17.Name = "PivotGridField17"
        Me.PivotGridField17.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField17.Visible = False
        '
        'PivotGridField18
        '
        Me.PivotGridField18.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField18.AreaIndex = 0
        Me.PivotGridField18.Caption = "Kalan Miktar2"
        Me.PivotGridField18.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField18.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField18.FieldName = "SIPHARKALMIKTAR2"
        Me.PivotGridField18.Name = "PivotGridField18"
        Me.PivotGridField18.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField18.Visible = False
        '
        'PivotGridField19
        '
        Me.PivotGridField19.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField19.AreaIndex = 0
        Me.PivotGridField19.Caption = "Masraf Merkezi"
        Me.PivotGridField19.FieldName = "SIPHARMASMER"
        Me.PivotGridField19.Name = "PivotGridField19"
        Me.PivotGridField19.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField19.Visible = False
        '
        'PivotGridField20
        '
        Me.PivotGridField20.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField20.AreaIndex = 0
        Me.PivotGridField20.Caption = "Sipariş Miktar"
        Me.PivotGridField20.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField20.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField20.FieldName = "SIPHARMIKTAR"
        Me.PivotGridField20.Name = "PivotGridField20"
        Me.PivotGridField20.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField20.Visible = False
        '
        'PivotGridField21
        '
        Me.PivotGridField21.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField21.AreaIndex = 0
        Me.PivotGridField21.Caption = "Sipariş Miktar2"
        Me.PivotGridField21.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField21.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField21.FieldName = "SIPHARMIKTAR2"
        Me.PivotGridField21.Name = "PivotGridField21"
        Me.PivotGridField21.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField21.Visible = False
        '
        'PivotGridField22
        '
        Me.PivotGridField22.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField22.AreaIndex = 0
        Me.PivotGridField22.Caption = "Ref No"
        Me.PivotGridField22.FieldName = "SIPHARREFNO"
        Me.PivotGridField22.Name = "PivotGridField22"
        Me.PivotGridField22.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField22.Visible = False
        '
        'PivotGridField23
        '
        Me.PivotGridField23.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField23.AreaIndex = 0
        Me.PivotGridField23.Caption = "Birim"
        Me.PivotGridField23.FieldName = "SIPHARSTKBRM"
        Me.PivotGridField23.Name = "PivotGridField23"
        Me.PivotGridField23.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField23.Visible = False
        '
        'PivotGridField24
        '
        Me.PivotGridField24.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField24.AreaIndex = 0
        Me.PivotGridField24.Caption = "Stok Cinsi"
        Me.PivotGridField24.FieldName = "SIPHARSTKCINS"
        Me.PivotGridField24.Name = "PivotGridField24"
        Me.PivotGridField24.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField24.Visible = False
        '
        'PivotGridField25
        '
        Me.PivotGridField25.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField25.AreaIndex = 0
        Me.PivotGridField25.Caption = "Stok Kodu"
        Me.PivotGridField25.FieldName = "SIPHARSTKKOD"
        Me.PivotGridField25.Name = "PivotGridField25"
        Me.PivotGridField25.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField25.Visible = False
        '
        'PivotGridField26
        '
        Me.PivotGridField26.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField26.AreaIndex = 0
        Me.PivotGridField26.Caption = "Sipariş Takip No"
        Me.PivotGridField26.FieldName = "SIPHARTAKIPNO"
        Me.PivotGridField26.Name = "PivotGridField26"
        Me.PivotGridField26.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField26.Visible = False
        '
        'PivotGridField27
        '
        Me.PivotGridField27.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField27.AreaIndex = 0
        Me.PivotGridField27.Caption = "Tarih"
        Me.PivotGridField27.FieldName = "SIPHARTAR"
        Me.PivotGridField27.Name = "PivotGridField27"
        Me.PivotGridField27.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField27.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField27.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField27.Visible = False
        '
        'PivotGridField28
        '
        Me.PivotGridField28.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField28.AreaIndex = 0
        Me.PivotGridField28.Caption = "Termin Tarihi"
        Me.PivotGridField28.FieldName = "SIPHARTERMINTAR2"
        Me.PivotGridField28.Name = "PivotGridField28"
        Me.PivotGridField28.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField28.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField28.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField28.Visible = False
        '
        'PivotGridField29
        '
        Me.PivotGridField29.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField29.AreaIndex = 0
        Me.PivotGridField29.Caption = "Teslim Miktar"
        Me.PivotGridField29.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField29.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField29.FieldName = "SIPHARTESMIKTAR"
        Me.PivotGridField29.Name = "PivotGridField29"
        Me.PivotGridField29.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField29.Visible = False
        '
        'PivotGridField30
        '
        Me.PivotGridField30.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField30.AreaIndex = 0
        Me.PivotGridField30.Caption = "Teslim Miktar2"
        Me.PivotGridField30.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField30.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField30.FieldName = "SIPHARTESMIKTAR2"
        Me.PivotGridField30.Name = "PivotGridField30"
        Me.PivotGridField30.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField30.Visible = False
        '
        'PivotGridField31
        '
        Me.PivotGridField31.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField31.AreaIndex = 0
        Me.PivotGridField31.Caption = "Son Teslim Tarihi"
        Me.PivotGridField31.FieldName = "SIPHARTESSONTAR"
        Me.PivotGridField31.Name = "PivotGridField31"
        Me.PivotGridField31.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField31.Visible = False
        '
        'PivotGridField32
        '
        Me.PivotGridField32.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField32.AreaIndex = 0
        Me.PivotGridField32.Caption = "Döviz Tutar"
        Me.PivotGridField32.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField32.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField32.FieldName = "TESDOVTUTAR"
        Me.PivotGridField32.Name = "PivotGridField32"
        Me.PivotGridField32.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField32.Visible = False
        '
        'PivotGridField33
        '
        Me.PivotGridField33.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField33.AreaIndex = 0
        Me.PivotGridField33.Caption = "Stok Özkod1"
        Me.PivotGridField33.FieldName = "STKOZKOD1"
        Me.PivotGridField33.Name = "PivotGridField33"
        Me.PivotGridField33.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField33.Visible = False
        '
        'PivotGridField34
        '
        Me.PivotGridField34.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField34.AreaIndex = 0
        Me.PivotGridField34.Caption = "Stok Özkod2"
        Me.PivotGridField34.FieldName = "STKOZKOD2"
        Me.PivotGridField34.Name = "PivotGridField34"
        Me.PivotGridField34.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField34.Visible = False
        '
        'PivotGridField35
        '
        Me.PivotGridField35.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField35.AreaIndex = 0
        Me.PivotGridField35.Caption = "Stok Özkod3"
        Me.PivotGridField35.FieldName = "STKOZKOD3"
        Me.PivotGridField35.Name = "PivotGridField35"
        Me.PivotGridField35.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField35.Visible = False
        '
        'PivotGridField36
        '
        Me.PivotGridField36.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField36.AreaIndex = 0
        Me.PivotGridField36.Caption = "Stok Özkod4"
        Me.PivotGridField36.FieldName = "STKOZKOD4"
        Me.PivotGridField36.Name = "PivotGridField36"
        Me.PivotGridField36.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField36.Visible = False
        '
        'PivotGridField37
        '
        Me.PivotGridField37.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField37.AreaIndex = 0
        Me.PivotGridField37.Caption = "Stok Özkod5"
        Me.PivotGridField37.FieldName = "STKOZKOD5"
        Me.PivotGridField37.Name = "PivotGridField37"
        Me.PivotGridField37.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField37.Visible = False
        '
        'PivotGridField38
        '
        Me.PivotGridField38.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField38.AreaIndex = 0
        Me.PivotGridField38.Caption = "Termin Yıl"
        Me.PivotGridField38.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField38.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField38.FieldName = "SIPHARTERMINTAR2"
        Me.PivotGridField38.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.PivotGridField38.Name = "PivotGridField38"
        Me.PivotGridField38.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField38.UnboundFieldName = "fieldSIPHARTERMINTAR1"
        Me.PivotGridField38.Visible = False
        '
        'PivotGridField39
        '
        Me.PivotGridField39.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField39.AreaIndex = 0
        Me.PivotGridField39.Caption = "Termin Ay"
        Me.PivotGridField39.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField39.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField39.FieldName = "SIPHARTERMINTAR2"
        Me.PivotGridField39.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.PivotGridField39.Name = "PivotGridField39"
        Me.PivotGridField39.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField39.UnboundFieldName = "fieldSIPHARTERMINTAR2"
        Me.PivotGridField39.Visible = False
        Me.PivotGridField39.Width = 75
        '
        'PivotGridField40
        '
        Me.PivotGridField40.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField40.AreaIndex = 0
        Me.PivotGridField40.Caption = "Termin Gün"
        Me.PivotGridField40.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField40.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField40.FieldName = "SIPHARTERMINTAR2"
        Me.PivotGridField40.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateDay
        Me.PivotGridField40.Name = "PivotGridField40"
        Me.PivotGridField40.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField40.UnboundFieldName = "fieldSIPHARTERMINTAR3"
        Me.PivotGridField40.Visible = False
        '
        'PivotGridField41
        '
        Me.PivotGridField41.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField41.AreaIndex = 2
        Me.PivotGridField41.Caption = "Birim Kg"
        Me.PivotGridField41.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField41.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField41.FieldName = "EBATMIK6"
        Me.PivotGridField41.Name = "PivotGridField41"
        Me.PivotGridField41.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField41.Visible = False
        '
        'PivotGridField42
        '
        Me.PivotGridField42.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField42.AreaIndex = 3
        Me.PivotGridField42.Caption = "Kalan Kg"
        Me.PivotGridField42.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField42.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField42.FieldName = "KALAN_EBATMIK6"
        Me.PivotGridField42.Name = "PivotGridField42"
        Me.PivotGridField42.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField42.Visible = False
        '
        'PivotGridField43
        '
        Me.PivotGridField43.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField43.AreaIndex = 2
        Me.PivotGridField43.Caption = "Plan Tarih"
        Me.PivotGridField43.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField43.Name = "PivotGridField43"
        Me.PivotGridField43.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField43.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField43.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField43.Visible = False
        '
        'PivotGridField44
        '
        Me.PivotGridField44.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField44.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField44.Appearance.Header.Options.UseFont = True
        Me.PivotGridField44.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField44.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField44.AreaIndex = 0
        Me.PivotGridField44.Caption = "Plan Yıl"
        Me.PivotGridField44.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField44.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.PivotGridField44.Name = "PivotGridField44"
        Me.PivotGridField44.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField44.UnboundFieldName = "fieldSIPHARVADETAR1"
        '
        'PivotGridField45
        '
        Me.PivotGridField45.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField45.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField45.Appearance.Header.Options.UseFont = True
        Me.PivotGridField45.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField45.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField45.AreaIndex = 1
        Me.PivotGridField45.Caption = "Plan Ay"
        Me.PivotGridField45.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField45.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.PivotGridField45.Name = "PivotGridField45"
        Me.PivotGridField45.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField45.UnboundFieldName = "fieldSIPHARVADETAR2"
        Me.PivotGridField45.Width = 81
        '
        'PivotGridField46
        '
        Me.PivotGridField46.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField46.AreaIndex = 5
        Me.PivotGridField46.Caption = "Plan Hafta"
        Me.PivotGridField46.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField46.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateWeekOfYear
        Me.PivotGridField46.Name = "PivotGridField46"
        Me.PivotGridField46.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField46.UnboundFieldName = "fieldSIPHARVADETAR3"
        Me.PivotGridField46.Visible = False
        '
        'PivotGridField47
        '
        Me.PivotGridField47.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField47.AreaIndex = 2
        Me.PivotGridField47.Caption = "Fiyat"
        Me.PivotGridField47.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField47.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField47.FieldName = "SIPHARFIYAT"
        Me.PivotGridField47.Name = "PivotGridField47"
        Me.PivotGridField47.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField47.Visible = False
        '
        'PivotGridField48
        '
        Me.PivotGridField48.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField48.AreaIndex = 3
        Me.PivotGridField48.Caption = "Kalan Miktar3"
        Me.PivotGridField48.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField48.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField48.FieldName = "SIPHARKALMIKTAR3"
        Me.PivotGridField48.Name = "PivotGridField48"
        Me.PivotGridField48.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField48.Visible = False
        '
        'PivotGridField49
        '
        Me.PivotGridField49.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField49.AreaIndex = 4
        Me.PivotGridField49.Caption = "Sipariş Miktar3"
        Me.PivotGridField49.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField49.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField49.FieldName = "SIPHARMIKTAR3"
        Me.PivotGridField49.Name = "PivotGridField49"
        Me.PivotGridField49.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField49.Visible = False
        '
        'PivotGridField50
        '
        Me.PivotGridField50.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField50.AreaIndex = 1
        Me.PivotGridField50.Caption = "Tutar"
        Me.PivotGridField50.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField50.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField50.FieldName = "SIPHARTUTAR"
        Me.PivotGridField50.Name = "PivotGridField50"
        Me.PivotGridField50.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField50.Visible = False
        '
        'PivotGridField51
        '
        Me.PivotGridField51.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField51.AreaIndex = 1
        Me.PivotGridField51.Caption = "Kalan Tutar"
        Me.PivotGridField51.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField51.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField51.FieldName = "KALTUTAR"
        Me.PivotGridField51.Name = "PivotGridField51"
        Me.PivotGridField51.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField51.Visible = False
        '
        'PivotGridField52
        '
        Me.PivotGridField52.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField52.AreaIndex = 3
        Me.PivotGridField52.Caption = "Teslim Tutar"
        Me.PivotGridField52.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField52.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField52.FieldName = "TESTUTAR"
        Me.PivotGridField52.Name = "PivotGridField52"
        Me.PivotGridField52.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField52.Visible = False
        '
        'PivotGridField53
        '
        Me.PivotGridField53.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField53.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField53.Appearance.Header.Options.UseFont = True
        Me.PivotGridField53.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField53.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField53.AreaIndex = 0
        Me.PivotGridField53.Caption = "Kalan Tutar (₺)"
        Me.PivotGridField53.FieldName = "KALTUTAR"
        Me.PivotGridField53.Name = "PivotGridField53"
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.PivotGridControl3)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(1153, 595)
        Me.XtraTabPage3.Text = "USD"
        '
        'PivotGridControl3
        '
        Me.PivotGridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PivotGridControl3.Fields.AddRange(New DevExpress.XtraPivotGrid.PivotGridField() {Me.PivotGridField1, Me.PivotGridField2, Me.PivotGridField54, Me.PivotGridField55, Me.PivotGridField56, Me.PivotGridField57, Me.PivotGridField58, Me.PivotGridField59, Me.PivotGridField60, Me.PivotGridField61, Me.PivotGridField62, Me.PivotGridField63, Me.PivotGridField64, Me.PivotGridField65, Me.PivotGridField66, Me.PivotGridField67, Me.PivotGridField68, Me.PivotGridField69, Me.PivotGridField70, Me.PivotGridField71, Me.PivotGridField72, Me.PivotGridField73, Me.PivotGridField74, Me.PivotGridField75, Me.PivotGridField76, Me.PivotGridField77, Me.PivotGridField78, Me.PivotGridField79, Me.PivotGridField80, Me.PivotGridField81, Me.PivotGridField82, Me.PivotGridField83, Me.PivotGridField84, Me.PivotGridField85, Me.PivotGridField86, Me.PivotGridField87, Me.PivotGridField88, Me.PivotGridField89, Me.PivotGridField90, Me.PivotGridField91, Me.PivotGridField92, Me.PivotGridField93, Me.PivotGridField94, Me.PivotGridField95, Me.PivotGridField96, Me.PivotGridField97, Me.PivotGridField98, Me.PivotGridField99, Me.PivotGridField100, Me.PivotGridField101, Me.PivotGridField102})
        Me.PivotGridControl3.Location = New System.Drawing.Point(0, 0)
        Me.PivotGridControl3.Name = "PivotGridControl3"
        Me.PivotGridControl3.Size = New System.Drawing.Size(1153, 595)
        Me.PivotGridControl3.TabIndex = 6
        '
        'PivotGridField1
        '
        Me.PivotGridField1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField1.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField1.Appearance.Header.Options.UseFont = True
        Me.PivotGridField1.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField1.AreaIndex = 0
        Me.PivotGridField1.Caption = "Kalan Döviz Tutar"
        Me.PivotGridField1.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField1.FieldName = "KALDOVTUTAR"
        Me.PivotGridField1.Name = "PivotGridField1"
        Me.PivotGridField1.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField2
        '
        Me.PivotGridField2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField2.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField2.Appearance.Header.Options.UseFont = True
        Me.PivotGridField2.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField2.AreaIndex = 0
        Me.PivotGridField2.Caption = "Cari Ünvan"
        Me.PivotGridField2.FieldName = "SIPFISCARUNVAN"
        Me.PivotGridField2.Name = "PivotGridField2"
        Me.PivotGridField2.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField2.Width = 300
        '
        'PivotGridField54
        '
        Me.PivotGridField54.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField54.AreaIndex = 0
        Me.PivotGridField54.Caption = "Evrak No2"
        Me.PivotGridField54.FieldName = "SIPFISEVRAKNO2"
        Me.PivotGridField54.Name = "PivotGridField54"
        Me.PivotGridField54.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField54.Visible = False
        '
        'PivotGridField55
        '
        Me.PivotGridField55.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField55.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField55.Appearance.Header.Options.UseFont = True
        Me.PivotGridField55.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField55.AreaIndex = 0
        Me.PivotGridField55.Caption = "Açıklama"
        Me.PivotGridField55.FieldName = "SIPHARACIKLAMA"
        Me.PivotGridField55.Name = "PivotGridField55"
        Me.PivotGridField55.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField56
        '
        Me.PivotGridField56.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField56.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField56.Appearance.Header.Options.UseFont = True
        Me.PivotGridField56.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField56.AreaIndex = 1
        Me.PivotGridField56.Caption = "Açıklama1"
        Me.PivotGridField56.FieldName = "SIPHARACIKLAMA1"
        Me.PivotGridField56.Name = "PivotGridField56"
        Me.PivotGridField56.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField57
        '
        Me.PivotGridField57.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField57.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField57.Appearance.Header.Options.UseFont = True
        Me.PivotGridField57.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField57.AreaIndex = 2
        Me.PivotGridField57.Caption = "Açıklama2"
        Me.PivotGridField57.FieldName = "SIPHARACIKLAMA2"
        Me.PivotGridField57.Name = "PivotGridField57"
        Me.PivotGridField57.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField58
        '
        Me.PivotGridField58.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField58.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField58.Appearance.Header.Options.UseFont = True
        Me.PivotGridField58.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField58.AreaIndex = 3
        Me.PivotGridField58.Caption = "Açıklama3"
        Me.PivotGridField58.FieldName = "SIPHARACIKLAMA3"
        Me.PivotGridField58.Name = "PivotGridField58"
        Me.PivotGridField58.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField59
        '
        Me.PivotGridField59.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField59.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField59.Appearance.Header.Options.UseFont = True
        Me.PivotGridField59.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField59.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField59.AreaIndex = 1
        Me.PivotGridField59.Caption = "Cari Kodu"
        Me.PivotGridField59.FieldName = "SIPHARCARKOD"
        Me.PivotGridField59.Name = "PivotGridField59"
        Me.PivotGridField59.Options.AllowRunTimeSummaryChange = True
        '
        'PivotGridField60
        '
        Me.PivotGridField60.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField60.AreaIndex = 0
        Me.PivotGridField60.Caption = "Döviz Fiyat"
        Me.PivotGridField60.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField60.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField60.FieldName = "SIPHARDOVFIYAT"
        Me.PivotGridField60.Name = "PivotGridField60"
        Me.PivotGridField60.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField60.Visible = False
        '
        'PivotGridField61
        '
        Me.PivotGridField61.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField61.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField61.Appearance.Header.Options.UseFont = True
        Me.PivotGridField61.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField61.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.PivotGridField61.AreaIndex = 2
        Me.PivotGridField61.Caption = "Döviz Kodu"
        Me.PivotGridField61.FieldName = "SIPHARDOVKOD"
        Me.PivotGridField61.Name = "PivotGridField61"
        Me.PivotGridField61.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField61.Width = 95
        '
        'PivotGridField62
        '
        Me.PivotGridField62.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField62.AreaIndex = 0
        Me.PivotGridField62.Caption = "Döviz Kuru"
        Me.PivotGridField62.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField62.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField62.FieldName = "SIPHARDOVKUR"
        Me.PivotGridField62.Name = "PivotGridField62"
        Me.PivotGridField62.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField62.Visible = False
        '
        'PivotGridField63
        '
        Me.PivotGridField63.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField63.AreaIndex = 0
        Me.PivotGridField63.Caption = "Döviz Türü"
        Me.PivotGridField63.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField63.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField63.FieldName = "SIPHARDOVTUR"
        Me.PivotGridField63.Name = "PivotGridField63"
        Me.PivotGridField63.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField63.Visible = False
        '
        'PivotGridField64
        '
        Me.PivotGridField64.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField64.AreaIndex = 0
        Me.PivotGridField64.Caption = "Döviz Tutar"
        Me.PivotGridField64.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField64.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField64.FieldName = "SIPHARDOVTUTAR"
        Me.PivotGridField64.Name = "PivotGridField64"
        Me.PivotGridField64.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField64.Visible = False
        '
        'PivotGridField65
        '
        Me.PivotGridField65.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField65.AreaIndex = 0
        Me.PivotGridField65.Caption = "Depo Kodu"
        Me.PivotGridField65.FieldName = "SIPHARDEPOKOD"
        Me.PivotGridField65.Name = "PivotGridField65"
        Me.PivotGridField65.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField65.Visible = False
        '
        'PivotGridField66
        '
        Me.PivotGridField66.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField66.AreaIndex = 0
        Me.PivotGridField66.Caption = "Evrak No1"
        Me.PivotGridField66.FieldName = "SIPHAREVRAKNO"
        Me.PivotGridField66.Name = "PivotGridField66"
        Me.PivotGridField66.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField66.Visible = False
        '
        'PivotGridField67
        '
        Me.PivotGridField67.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField67.AreaIndex = 0
        Me.PivotGridField67.Caption = "Kalan Miktar"
        Me.PivotGridField67.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField67.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField67.FieldName = "SIPHARKALMIKTAR"
        Me.PivotGridField67.Name = "PivotGridField67"
        Me.PivotGridField67.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField67.Visible = False
        '
        'PivotGridField68
        '
        Me.PivotGridField68.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField68.AreaIndex = 0
        Me.PivotGridField68.Caption = "Kalan Miktar2"
        Me.PivotGridField68.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField68.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField68.FieldName = "SIPHARKALMIKTAR2"
        Me.PivotGridField68.Name = "PivotGridField68"
        Me.PivotGridField68.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField68.Visible = False
        '
        'PivotGridField69
        '
        Me.PivotGridField69.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField69.AreaIndex = 0
        Me.PivotGridField69.Caption = "Masraf Merkezi"
        Me.PivotGridField69.FieldName = "SIPHARMASMER"
        Me.PivotGridField69.Name = "PivotGridField69"
        Me.PivotGridField69.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField69.Visible = False
        '
        'PivotGridField70
        '
        Me.PivotGridField70.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField70.AreaIndex = 0
        Me.PivotGridField70.Caption = "Sipariş Miktar"
        Me.PivotGridField70.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField70.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField70.FieldName = "SIPHARMIKTAR"
        Me.PivotGridField70.Name = "PivotGridField70"
        Me.PivotGridField70.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField70.Visible = False
        '
        'PivotGridField71
        '
        Me.PivotGridField71.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField71.AreaIndex = 0
        Me.PivotGridField71.Caption = "Sipariş Miktar2"
        Me.PivotGridField71.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField71.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField71.FieldName = "SIPHARMIKTAR2"
        Me.PivotGridField71.Name = "PivotGridField71"
        Me.PivotGridField71.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField71.Visible = False
        '
        'PivotGridField72
        '
        Me.PivotGridField72.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField72.AreaIndex = 0
        Me.PivotGridField72.Caption = "Ref No"
        Me.PivotGridField72.FieldName = "SIPHARREFNO"
        Me.PivotGridField72.Name = "PivotGridField72"
        Me.PivotGridField72.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField72.Visible = False
        '
        'PivotGridField73
        '
        Me.PivotGridField73.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField73.AreaIndex = 0
        Me.PivotGridField73.Caption = "Birim"
        Me.PivotGridField73.FieldName = "SIPHARSTKBRM"
        Me.PivotGridField73.Name = "PivotGridField73"
        Me.PivotGridField73.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField73.Visible = False
        '
        'PivotGridField74
        '
        Me.PivotGridField74.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField74.AreaIndex = 0
        Me.PivotGridField74.Caption = "Stok Cinsi"
        Me.PivotGridField74.FieldName = "SIPHARSTKCINS"
        Me.PivotGridField74.Name = "PivotGridField74"
        Me.PivotGridField74.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField74.Visible = False
        '
        'PivotGridField75
        '
        Me.PivotGridField75.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField75.AreaIndex = 0
        Me.PivotGridField75.Caption = "Stok Kodu"
        Me.PivotGridField75.FieldName = "SIPHARSTKKOD"
        Me.PivotGridField75.Name = "PivotGridField75"
        Me.PivotGridField75.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField75.Visible = False
        '
        'PivotGridField76
        '
        Me.PivotGridField76.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField76.AreaIndex = 0
        Me.PivotGridField76.Caption = "Sipariş Takip No"
        Me.PivotGridField76.FieldName = "SIPHARTAKIPNO"
        Me.PivotGridField76.Name = "PivotGridField76"
        Me.PivotGridField76.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField76.Visible = False
        '
        'PivotGridField77
        '
        Me.PivotGridField77.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField77.AreaIndex = 0
        Me.PivotGridField77.Caption = "Tarih"
        Me.PivotGridField77.FieldName = "SIPHARTAR"
        Me.PivotGridField77.Name = "PivotGridField77"
        Me.PivotGridField77.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField77.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField77.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField77.Visible = False
        '
        'PivotGridField78
        '
        Me.PivotGridField78.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField78.AreaIndex = 0
        Me.PivotGridField78.Caption = "Termin Tarihi"
        Me.PivotGridField78.FieldName = "SIPHARTERMINTAR2"
        Me.PivotGridField78.Name = "PivotGridField78"
        Me.PivotGridField78.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField78.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField78.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField78.Visible = False
        '
        'PivotGridField79
        '
        Me.PivotGridField79.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField79.AreaIndex = 0
        Me.PivotGridField79.Caption = "Teslim Miktar"
        Me.PivotGridField79.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField79.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField79.FieldName = "SIPHARTESMIKTAR"
        Me.PivotGridField79.Name = "PivotGridField79"
        Me.PivotGridField79.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField79.Visible = False
        '
        'PivotGridField80
        '
        Me.PivotGridField80.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField80.AreaIndex = 0
        Me.PivotGridField80.Caption = "Teslim Miktar2"
        Me.PivotGridField80.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField80.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField80.FieldName = "SIPHARTESMIKTAR2"
        Me.PivotGridField80.Name = "PivotGridField80"
        Me.PivotGridField80.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField80.Visible = False
        '
        'PivotGridField81
        '
        Me.PivotGridField81.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField81.AreaIndex = 0
        Me.PivotGridField81.Caption = "Son Teslim Tarihi"
        Me.PivotGridField81.FieldName = "SIPHARTESSONTAR"
        Me.PivotGridField81.Name = "PivotGridField81"
        Me.PivotGridField81.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField81.Visible = False
        '
        'PivotGridField82
        '
        Me.PivotGridField82.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField82.AreaIndex = 0
        Me.PivotGridField82.Caption = "Döviz Tutar"
        Me.PivotGridField82.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField82.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField82.FieldName = "TESDOVTUTAR"
        Me.PivotGridField82.Name = "PivotGridField82"
        Me.PivotGridField82.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField82.Visible = False
        '
        'PivotGridField83
        '
        Me.PivotGridField83.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField83.AreaIndex = 0
        Me.PivotGridField83.Caption = "Stok Özkod1"
        Me.PivotGridField83.FieldName = "STKOZKOD1"
        Me.PivotGridField83.Name = "PivotGridField83"
        Me.PivotGridField83.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField83.Visible = False
        '
        'PivotGridField84
        '
        Me.PivotGridField84.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField84.AreaIndex = 0
        Me.PivotGridField84.Caption = "Stok Özkod2"
        Me.PivotGridField84.FieldName = "STKOZKOD2"
        Me.PivotGridField84.Name = "PivotGridField84"
        Me.PivotGridField84.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField84.Visible = False
        '
        'PivotGridField85
        '
        Me.PivotGridField85.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField85.AreaIndex = 0
        Me.PivotGridField85.Caption = "Stok Özkod3"
        Me.PivotGridField85.FieldName = "STKOZKOD3"
        Me.PivotGridField85.Name = "PivotGridField85"
        Me.PivotGridField85.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField85.Visible = False
        '
        'PivotGridField86
        '
        Me.PivotGridField86.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField86.AreaIndex = 0
        Me.PivotGridField86.Caption = "Stok Özkod4"
        Me.PivotGridField86.FieldName = "STKOZKOD4"
        Me.PivotGridField86.Name = "PivotGridField86"
        Me.PivotGridField86.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField86.Visible = False
        '
        'PivotGridField87
        '
        Me.PivotGridField87.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField87.AreaIndex = 0
        Me.PivotGridField87.Caption = "Stok Özkod5"
        Me.PivotGridField87.FieldName = "STKOZKOD5"
        Me.PivotGridField87.Name = "PivotGridField87"
        Me.PivotGridField87.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField87.Visible = False
        '
        'PivotGridField88
        '
        Me.PivotGridField88.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField88.AreaIndex = 0
        Me.PivotGridField88.Caption = "Termin Yıl"
        Me.PivotGridField88.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField88.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField88.FieldName = "SIPHARTERMINTAR"
        Me.PivotGridField88.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.PivotGridField88.Name = "PivotGridField88"
        Me.PivotGridField88.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField88.UnboundFieldName = "fieldSIPHARTERMINTAR1"
        Me.PivotGridField88.Visible = False
        '
        'PivotGridField89
        '
        Me.PivotGridField89.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField89.AreaIndex = 0
        Me.PivotGridField89.Caption = "Termin Ay"
        Me.PivotGridField89.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField89.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField89.FieldName = "SIPHARTERMINTAR"
        Me.PivotGridField89.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.PivotGridField89.Name = "PivotGridField89"
        Me.PivotGridField89.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField89.UnboundFieldName = "fieldSIPHARTERMINTAR2"
        Me.PivotGridField89.Visible = False
        Me.PivotGridField89.Width = 75
        '
        'PivotGridField90
        '
        Me.PivotGridField90.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField90.AreaIndex = 0
        Me.PivotGridField90.Caption = "Termin Gün"
        Me.PivotGridField90.CellFormat.FormatString = "dd.mm.yyyy"
        Me.PivotGridField90.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField90.FieldName = "SIPHARTERMINTAR"
        Me.PivotGridField90.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateDay
        Me.PivotGridField90.Name = "PivotGridField90"
        Me.PivotGridField90.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField90.UnboundFieldName = "fieldSIPHARTERMINTAR3"
        Me.PivotGridField90.Visible = False
        '
        'PivotGridField91
        '
        Me.PivotGridField91.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField91.AreaIndex = 2
        Me.PivotGridField91.Caption = "Birim Kg"
        Me.PivotGridField91.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField91.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField91.FieldName = "EBATMIK6"
        Me.PivotGridField91.Name = "PivotGridField91"
        Me.PivotGridField91.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField91.Visible = False
        '
        'PivotGridField92
        '
        Me.PivotGridField92.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField92.AreaIndex = 3
        Me.PivotGridField92.Caption = "Kalan Kg"
        Me.PivotGridField92.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField92.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField92.FieldName = "KALAN_EBATMIK6"
        Me.PivotGridField92.Name = "PivotGridField92"
        Me.PivotGridField92.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField92.Visible = False
        '
        'PivotGridField93
        '
        Me.PivotGridField93.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField93.AreaIndex = 2
        Me.PivotGridField93.Caption = "Plan Tarih"
        Me.PivotGridField93.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField93.Name = "PivotGridField93"
        Me.PivotGridField93.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField93.ValueFormat.FormatString = "dd.MM.yyyy"
        Me.PivotGridField93.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PivotGridField93.Visible = False
        '
        'PivotGridField94
        '
        Me.PivotGridField94.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField94.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField94.Appearance.Header.Options.UseFont = True
        Me.PivotGridField94.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField94.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField94.AreaIndex = 0
        Me.PivotGridField94.Caption = "Plan Yıl"
        Me.PivotGridField94.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField94.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateYear
        Me.PivotGridField94.Name = "PivotGridField94"
        Me.PivotGridField94.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField94.UnboundFieldName = "fieldSIPHARVADETAR1"
        '
        'PivotGridField95
        '
        Me.PivotGridField95.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PivotGridField95.Appearance.Header.ForeColor = System.Drawing.Color.Navy
        Me.PivotGridField95.Appearance.Header.Options.UseFont = True
        Me.PivotGridField95.Appearance.Header.Options.UseForeColor = True
        Me.PivotGridField95.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField95.AreaIndex = 1
        Me.PivotGridField95.Caption = "Plan Ay"
        Me.PivotGridField95.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField95.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateMonth
        Me.PivotGridField95.Name = "PivotGridField95"
        Me.PivotGridField95.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField95.UnboundFieldName = "fieldSIPHARVADETAR2"
        Me.PivotGridField95.Width = 81
        '
        'PivotGridField96
        '
        Me.PivotGridField96.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField96.AreaIndex = 5
        Me.PivotGridField96.Caption = "Plan Hafta"
        Me.PivotGridField96.FieldName = "SIPHARVADETAR2"
        Me.PivotGridField96.GroupInterval = DevExpress.XtraPivotGrid.PivotGroupInterval.DateWeekOfYear
        Me.PivotGridField96.Name = "PivotGridField96"
        Me.PivotGridField96.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField96.UnboundFieldName = "fieldSIPHARVADETAR3"
        Me.PivotGridField96.Visible = False
        '
        'PivotGridField97
        '
        Me.PivotGridField97.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField97.AreaIndex = 2
        Me.PivotGridField97.Caption = "Fiyat"
        Me.PivotGridField97.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField97.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField97.FieldName = "SIPHARFIYAT"
        Me.PivotGridField97.Name = "PivotGridField97"
        Me.PivotGridField97.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField97.Visible = False
        '
        'PivotGridField98
        '
        Me.PivotGridField98.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField98.AreaIndex = 3
        Me.PivotGridField98.Caption = "Kalan Miktar3"
        Me.PivotGridField98.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField98.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField98.FieldName = "SIPHARKALMIKTAR3"
        Me.PivotGridField98.Name = "PivotGridField98"
        Me.PivotGridField98.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField98.Visible = False
        '
        'PivotGridField99
        '
        Me.PivotGridField99.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField99.AreaIndex = 4
        Me.PivotGridField99.Caption = "Sipariş Miktar3"
        Me.PivotGridField99.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField99.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField99.FieldName = "SIPHARMIKTAR3"
        Me.PivotGridField99.Name = "PivotGridField99"
        Me.PivotGridField99.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField99.Visible = False
        '
        'PivotGridField100
        '
        Me.PivotGridField100.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField100.AreaIndex = 1
        Me.PivotGridField100.Caption = "Tutar"
        Me.PivotGridField100.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField100.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField100.FieldName = "SIPHARTUTAR"
        Me.PivotGridField100.Name = "PivotGridField100"
        Me.PivotGridField100.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField100.Visible = False
        '
        'PivotGridField101
        '
        Me.PivotGridField101.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.PivotGridField101.AreaIndex = 1
        Me.PivotGridField101.Caption = "Kalan Tutar"
        Me.PivotGridField101.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField101.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField101.FieldName = "KALTUTAR"
        Me.PivotGridField101.Name = "PivotGridField101"
        Me.PivotGridField101.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField101.Visible = False
        '
        'PivotGridField102
        '
        Me.PivotGridField102.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.PivotGridField102.AreaIndex = 3
        Me.PivotGridField102.Caption = "Teslim Tutar"
        Me.PivotGridField102.CellFormat.FormatString = "#,##0.###"
        Me.PivotGridField102.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PivotGridField102.FieldName = "TESTUTAR"
        Me.PivotGridField102.Name = "PivotGridField102"
        Me.PivotGridField102.Options.AllowRunTimeSummaryChange = True
        Me.PivotGridField102.Visible = False
        '
        'FrmSiparisAcmaAylikOzet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1155, 652)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("FrmSiparisAcmaAylikOzet.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSiparisAcmaAylikOzet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Satış Açma Açık Aylık Özet"
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.pivotGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.PivotGridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.PivotGridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
