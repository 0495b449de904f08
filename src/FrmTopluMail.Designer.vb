<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmTopluMail
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.FileSaveItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.FileSaveAsItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.HomeRibbonPage1 = New DevExpress.XtraRichEdit.UI.HomeRibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ınsertRibbonPage1 = New DevExpress.XtraRichEdit.UI.InsertRibbonPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtKonu = New DevExpress.XtraEditors.TextEdit()
        Me.txtBilgi = New DevExpress.XtraEditors.TextEdit()
        Me.txtDizaynName = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtMailSablonAdi = New DevExpress.XtraEditors.TextEdit()
        Me.btnMailSablonYeni = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMailSablonKaydet = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtMesaj = New DevExpress.Snap.SnapControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secPreview = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtKonu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBilgi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDizaynName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMailSablonAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl1
        '
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FileSaveItem1, Me.FileSaveAsItem1})
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 3
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HomeRibbonPage1, Me.ınsertRibbonPage1})
        Me.RibbonControl1.Size = New System.Drawing.Size(980, 60)
        '
        'FileSaveItem1
        '
        Me.FileSaveItem1.Caption = "Kaydet"
        Me.FileSaveItem1.Id = 1
        Me.FileSaveItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S))
        Me.FileSaveItem1.Name = "FileSaveItem1"
        '
        'FileSaveAsItem1
        '
        Me.FileSaveAsItem1.Caption = "Farklı Kaydet"
        Me.FileSaveAsItem1.Id = 2
        Me.FileSaveAsItem1.Name = "FileSaveAsItem1"
        '
        'HomeRibbonPage1
        '
        Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
        Me.HomeRibbonPage1.Text = "Giriş"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.FileSaveItem1)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.FileSaveAsItem1)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Şablon"
        '
        'ınsertRibbonPage1
        '
        Me.ınsertRibbonPage1.Name = "ınsertRibbonPage1"
        Me.ınsertRibbonPage1.Text = "Ekle"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtKonu)
        Me.LayoutControl1.Controls.Add(Me.txtBilgi)
        Me.LayoutControl1.Controls.Add(Me.txtDizaynName)
        Me.LayoutControl1.Controls.Add(Me.txtMailSablonAdi)
        Me.LayoutControl1.Controls.Add(Me.btnMailSablonYeni)
        Me.LayoutControl1.Controls.Add(Me.btnMailSablonKaydet)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(980, 110)
        '
        'txtKonu
        '
        Me.txtKonu.Name = "txtKonu"
        '
        'txtBilgi
        '
        Me.txtBilgi.Name = "txtBilgi"
        '
        'txtDizaynName
        '
        Me.txtDizaynName.Name = "txtDizaynName"
        Me.txtDizaynName.Properties.NullText = ""
        '
        'txtMailSablonAdi
        '
        Me.txtMailSablonAdi.Name = "txtMailSablonAdi"
        '
        'btnMailSablonYeni
        '
        Me.btnMailSablonYeni.Name = "btnMailSablonYeni"
        Me.btnMailSablonYeni.Text = "Yeni"
        '
        'btnMailSablonKaydet
        '
        Me.btnMailSablonKaydet.Name = "btnMailSablonKaydet"
        Me.btnMailSablonKaydet.Text = "Kaydet"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Text = "Gönder"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtKonu
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Text = "Konu"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtBilgi
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Text = "Bilgi (;)"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtDizaynName
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Text = "Dizayn"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtMailSablonAdi
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Text = "Şablon Adı"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnMailSablonYeni
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnMailSablonKaydet
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.SimpleButton1
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.TextVisible = False
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 170)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage2
        Me.XtraTabControl1.Size = New System.Drawing.Size(980, 450)
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage2, Me.XtraTabPage1})
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GridControl1)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Alıcılar"
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.txtMesaj)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Mesaj"
        '
        'txtMesaj
        '
        Me.txtMesaj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMesaj.Name = "txtMesaj"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secPreview})
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6, Me.GridColumn5})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Cari Kodu"
        Me.GridColumn1.FieldName = "CARKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Cari Ünvanı"
        Me.GridColumn2.FieldName = "CARUNVAN"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "E-Posta"
        Me.GridColumn3.FieldName = "CAREPOSTA"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Ref No"
        Me.GridColumn4.FieldName = "CARREFNO"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Mesaj"
        Me.GridColumn6.FieldName = "MESAJ"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Önizle"
        Me.GridColumn5.ColumnEdit = Me.secPreview
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'secPreview
        '
        Me.secPreview.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secPreview.Name = "secPreview"
        Me.secPreview.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'FrmTopluMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 620)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Name = "FrmTopluMail"
        Me.Ribbon = Me.RibbonControl1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Toplu Mail"
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKonu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBilgi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDizaynName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMailSablonAdi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents CommandBarItem8 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarItem9 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarSubItem4 As DevExpress.Snap.Extensions.UI.CommandBarSubItem
    Friend WithEvents CommandBarCheckItem14 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem15 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem16 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem17 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem18 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem19 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem20 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarSubItem5 As DevExpress.Snap.Extensions.UI.CommandBarSubItem
    Friend WithEvents CommandBarCheckItem21 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem22 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarSubItem6 As DevExpress.Snap.Extensions.UI.CommandBarSubItem
    Friend WithEvents CommandBarCheckItem23 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem24 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarSubItem7 As DevExpress.Snap.Extensions.UI.CommandBarSubItem
    Friend WithEvents CommandBarCheckItem25 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem26 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem27 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem28 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem29 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem30 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem31 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarItem10 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarItem11 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarItem12 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents BarButtonGroup8 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ChangeEditorRowLimitItem1 As DevExpress.Snap.Extensions.UI.ChangeEditorRowLimitItem
    Friend WithEvents RepositoryItemEditorRowLimitEdit1 As DevExpress.Snap.Design.RepositoryItemEditorRowLimitEdit
    Friend WithEvents CreateBarBaseItem1 As DevExpress.XtraCharts.UI.CreateBarBaseItem
    Friend WithEvents CommandBarGalleryDropDown8 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents CreateLineBaseItem1 As DevExpress.XtraCharts.UI.CreateLineBaseItem
    Friend WithEvents CommandBarGalleryDropDown9 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents CreatePieBaseItem1 As DevExpress.XtraCharts.UI.CreatePieBaseItem
    Friend WithEvents CommandBarGalleryDropDown10 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents CreateRotatedBarBaseItem1 As DevExpress.XtraCharts.UI.CreateRotatedBarBaseItem
    Friend WithEvents CommandBarGalleryDropDown11 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents CreateAreaBaseItem1 As DevExpress.XtraCharts.UI.CreateAreaBaseItem
    Friend WithEvents CommandBarGalleryDropDown12 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents CreateOtherSeriesTypesBaseItem1 As DevExpress.XtraCharts.UI.CreateOtherSeriesTypesBaseItem
    Friend WithEvents CommandBarGalleryDropDown13 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents ChangePaletteGalleryBaseItem1 As DevExpress.XtraCharts.UI.ChangePaletteGalleryBaseItem
    Friend WithEvents CommandBarGalleryDropDown14 As DevExpress.XtraBars.Commands.CommandBarGalleryDropDown
    Friend WithEvents ChangeAppearanceGalleryBaseItem1 As DevExpress.XtraCharts.UI.ChangeAppearanceGalleryBaseItem
    Friend WithEvents RunDesignerChartItem1 As DevExpress.XtraCharts.UI.RunDesignerChartItem
    Friend WithEvents MailMergeDataSourceItem1 As DevExpress.Snap.Extensions.UI.MailMergeDataSourceItem
    Friend WithEvents CommandBarCheckItem32 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents CommandBarCheckItem33 As DevExpress.Snap.Extensions.UI.CommandBarCheckItem
    Friend WithEvents MailMergeCurrentRecordItem1 As DevExpress.Snap.Extensions.UI.MailMergeCurrentRecordItem
    Friend WithEvents RepositoryItemMailMergeCurrentRecordEdit1 As DevExpress.Snap.Extensions.UI.RepositoryItemMailMergeCurrentRecordEdit
    Friend WithEvents CommandBarSubItem8 As DevExpress.Snap.Extensions.UI.CommandBarSubItem
    Friend WithEvents CommandBarItem13 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarItem14 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents CommandBarItem15 As DevExpress.Snap.Extensions.UI.CommandBarItem
    Friend WithEvents HeaderFooterToolsRibbonPageCategory1 As DevExpress.XtraRichEdit.UI.HeaderFooterToolsRibbonPageCategory
    Friend WithEvents HeaderFooterToolsDesignRibbonPage1 As DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignRibbonPage
    Friend WithEvents HeaderFooterToolsDesignNavigationRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignNavigationRibbonPageGroup
    Friend WithEvents HeaderFooterToolsDesignOptionsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignOptionsRibbonPageGroup
    Friend WithEvents HeaderFooterToolsDesignCloseRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignCloseRibbonPageGroup
    Friend WithEvents TableToolsRibbonPageCategory1 As DevExpress.XtraRichEdit.UI.TableToolsRibbonPageCategory
    Friend WithEvents TableDesignRibbonPage1 As DevExpress.XtraRichEdit.UI.TableDesignRibbonPage
    Friend WithEvents TableStyleOptionsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup
    Friend WithEvents TableStylesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup
    Friend WithEvents TableCellStylesRibbonPageGroup1 As DevExpress.Snap.Extensions.UI.TableCellStylesRibbonPageGroup
    Friend WithEvents FileSaveItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FileSaveAsItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents secPreview As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
End Class
