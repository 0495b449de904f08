<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSiparisKalemDurum
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparisKalemDurum))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions5 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject17 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject18 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject19 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject20 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions6 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions8 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject33 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject34 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject35 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject36 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject37 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject38 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject39 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject40 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        btnKapat = New DevExpress.XtraBars.BarButtonItem()
        BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        txtOzkod3 = New DevExpress.XtraEditors.ButtonEdit()
        txtOzkod2 = New DevExpress.XtraEditors.ButtonEdit()
        lblOzkod3 = New DevExpress.XtraEditors.LabelControl()
        lblOzkod2 = New DevExpress.XtraEditors.LabelControl()
        txtOzkod1 = New DevExpress.XtraEditors.ButtonEdit()
        lblOzkod1 = New DevExpress.XtraEditors.LabelControl()
        LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        txtRefNo = New DevExpress.XtraEditors.TextEdit()
        LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        txtodemesekli = New DevExpress.XtraEditors.ComboBoxEdit()
        LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        txtvadetar = New DevExpress.XtraEditors.DateEdit()
        txtteslimatsekli = New DevExpress.XtraEditors.LookUpEdit()
        txttermintar = New DevExpress.XtraEditors.DateEdit()
        txttarih = New DevExpress.XtraEditors.DateEdit()
        txtcarunvan = New DevExpress.XtraEditors.TextEdit()
        txtevrakno1 = New DevExpress.XtraEditors.TextEdit()
        txtcarkod = New DevExpress.XtraEditors.TextEdit()
        XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        GridControl1 = New DevExpress.XtraGrid.GridControl()
        colSIPHARMARKA = New DevExpress.XtraGrid.Columns.GridColumn()
        GridViewListDurum = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        colSIPHARVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        GridControl2 = New DevExpress.XtraGrid.GridControl()
        GridViewListDurumBilgi = New DevExpress.XtraGrid.Views.Grid.GridView()
        BandedGridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        BandedGridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        BandedGridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        colTAKIPNO = New DevExpress.XtraGrid.Columns.GridColumn()
        colKULKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        secKulkod = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        txtMiktar = New DevExpress.XtraEditors.TextEdit()
        btnDigerDurum = New DevExpress.XtraEditors.ButtonEdit()
        btnBekliyor = New DevExpress.XtraEditors.SimpleButton()
        btnHazir = New DevExpress.XtraEditors.SimpleButton()
        BandedGridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        BandedGridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        XtraTabPage1.SuspendLayout()
        CType(GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupControl3.SuspendLayout()
        CType(txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtRefNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtodemesekli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtvadetar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtvadetar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtteslimatsekli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txttermintar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txttermintar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txttarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txttarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtcarunvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtevrakno1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtcarkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        XtraTabControl1.SuspendLayout()
        CType(GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupControl1.SuspendLayout()
        CType(SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel1.SuspendLayout()
        CType(SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        SplitContainerControl1.Panel2.SuspendLayout()
        SplitContainerControl1.SuspendLayout()
        CType(GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GridViewListDurum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupControl2.SuspendLayout()
        CType(GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GridViewListDurumBilgi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(secKulkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(txtMiktar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(btnDigerDurum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' SimpleButton7
        ' 
        SimpleButton7.Appearance.ForeColor = Color.Black
        SimpleButton7.Appearance.Options.UseForeColor = True
        SimpleButton7.Cursor = Cursors.Hand
        SimpleButton7.Location = New Point(2, 138)
        SimpleButton7.Name = "SimpleButton7"
        SimpleButton7.Size = New Size(336, 30)
        SimpleButton7.TabIndex = 0
        SimpleButton7.Text = "Ödeme Bekleniyor"
        ' 
        ' ButtonEdit1
        ' 
        ButtonEdit1.EnterMoveNextControl = True
        ButtonEdit1.Location = New Point(2, 206)
        ButtonEdit1.Name = "ButtonEdit1"
        ButtonEdit1.Properties.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), Image)
        ButtonEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", 35, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        ButtonEdit1.Properties.NullText = "Diğer Durum Bilgisini Giriniz ..."
        ButtonEdit1.Size = New Size(336, 42)
        ButtonEdit1.TabIndex = 1
        ' 
        ' SimpleButton4
        ' 
        SimpleButton4.Cursor = Cursors.Hand
        SimpleButton4.Location = New Point(2, 104)
        SimpleButton4.Name = "SimpleButton4"
        SimpleButton4.Size = New Size(336, 30)
        SimpleButton4.TabIndex = 0
        SimpleButton4.Text = "Dış Proses (Sevk)"
        ' 
        ' SimpleButton3
        ' 
        SimpleButton3.Appearance.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
        SimpleButton3.Appearance.ForeColor = Color.White
        SimpleButton3.Appearance.Options.UseFont = True
        SimpleButton3.Appearance.Options.UseForeColor = True
        SimpleButton3.Cursor = Cursors.Hand
        SimpleButton3.Location = New Point(2, 70)
        SimpleButton3.Name = "SimpleButton3"
        SimpleButton3.Size = New Size(336, 30)
        SimpleButton3.TabIndex = 0
        SimpleButton3.Text = "Saç Yok"
        ' 
        ' SimpleButton2
        ' 
        SimpleButton2.Cursor = Cursors.Hand
        SimpleButton2.Location = New Point(2, 36)
        SimpleButton2.Name = "SimpleButton2"
        SimpleButton2.Size = New Size(336, 30)
        SimpleButton2.TabIndex = 0
        SimpleButton2.Text = "Kesimleri Bitti"
        ' 
        ' SimpleButton1
        ' 
        SimpleButton1.Cursor = Cursors.Hand
        SimpleButton1.Location = New Point(2, 2)
        SimpleButton1.Name = "SimpleButton1"
        SimpleButton1.Size = New Size(336, 30)
        SimpleButton1.TabIndex = 0
        SimpleButton1.Text = "Hazır"
        ' 
        ' RibbonControl1
        ' 
        RibbonControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Green
        RibbonControl1.ExpandCollapseItem.Id = 0
        RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {RibbonControl1.ExpandCollapseItem, BarButtonItem1, btnKapat, BarButtonItem3, BarButtonItem4, BarButtonItem8})
        RibbonControl1.Location = New Point(0, 0)
        RibbonControl1.MaxItemId = 12
        RibbonControl1.Name = "RibbonControl1"
        RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {RibbonPage1})
        RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2019
        RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        RibbonControl1.ShowPageHeadersInFormCaption = DevExpress.Utils.DefaultBoolean.[False]
        RibbonControl1.ShowToolbarCustomizeItem = False
        RibbonControl1.Size = New Size(1359, 89)
        RibbonControl1.Toolbar.ShowCustomizeItem = False
        ' 
        ' BarButtonItem1
        ' 
        BarButtonItem1.Caption = "Sipariş Kalem Listesi"
        BarButtonItem1.Id = 1
        BarButtonItem1.ImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        BarButtonItem1.ImageOptions.LargeImage = My.Resources.Resources.chartsshowlegend_32x32
        BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.F7)
        BarButtonItem1.Name = "BarButtonItem1"
        ' 
        ' btnKapat
        ' 
        btnKapat.Caption = "Kapat"
        btnKapat.Id = 2
        btnKapat.ImageOptions.Image = CType(resources.GetObject("btnKapat.ImageOptions.Image"), Image)
        btnKapat.ImageOptions.LargeImage = CType(resources.GetObject("btnKapat.ImageOptions.LargeImage"), Image)
        btnKapat.ItemShortcut = New DevExpress.XtraBars.BarShortcut(Keys.Escape)
        btnKapat.Name = "btnKapat"
        ' 
        ' BarButtonItem3
        ' 
        BarButtonItem3.Caption = "Görüntüle"
        BarButtonItem3.Id = 5
        BarButtonItem3.Name = "BarButtonItem3"
        ' 
        ' BarButtonItem4
        ' 
        BarButtonItem4.Caption = "Yazdır"
        BarButtonItem4.Id = 6
        BarButtonItem4.Name = "BarButtonItem4"
        ' 
        ' BarButtonItem8
        ' 
        BarButtonItem8.Caption = "Düzenle"
        BarButtonItem8.Id = 10
        BarButtonItem8.ImageOptions.Image = CType(resources.GetObject("BarButtonItem8.ImageOptions.Image"), Image)
        BarButtonItem8.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem8.ImageOptions.LargeImage"), Image)
        BarButtonItem8.Name = "BarButtonItem8"
        ' 
        ' RibbonPage1
        ' 
        RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {RibbonPageGroup1})
        RibbonPage1.Name = "RibbonPage1"
        RibbonPage1.Text = "İşlemler"
        ' 
        ' RibbonPageGroup1
        ' 
        RibbonPageGroup1.AllowTextClipping = False
        RibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        RibbonPageGroup1.ItemLinks.Add(BarButtonItem8)
        RibbonPageGroup1.ItemLinks.Add(BarButtonItem1, True)
        RibbonPageGroup1.ItemLinks.Add(btnKapat, True)
        RibbonPageGroup1.Name = "RibbonPageGroup1"
        RibbonPageGroup1.Text = "İşlemler"
        ' 
        ' RibbonPage2
        ' 
        RibbonPage2.Name = "RibbonPage2"
        RibbonPage2.Text = "RibbonPage2"
        ' 
        ' SimpleButton5
        ' 
        SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), Image)
        SimpleButton5.Location = New Point(2, 172)
        SimpleButton5.Name = "SimpleButton5"
        SimpleButton5.Size = New Size(336, 30)
        SimpleButton5.TabIndex = 4
        SimpleButton5.Text = "Program Hazır"
        ' 
        ' XtraTabPage1
        ' 
        XtraTabPage1.AutoScroll = True
        XtraTabPage1.Controls.Add(GroupControl3)
        XtraTabPage1.Controls.Add(LabelControl4)
        XtraTabPage1.Controls.Add(txtRefNo)
        XtraTabPage1.Controls.Add(LabelControl6)
        XtraTabPage1.Controls.Add(LabelControl3)
        XtraTabPage1.Controls.Add(LabelControl1)
        XtraTabPage1.Controls.Add(LabelControl2)
        XtraTabPage1.Controls.Add(LabelControl10)
        XtraTabPage1.Controls.Add(LabelControl25)
        XtraTabPage1.Controls.Add(txtodemesekli)
        XtraTabPage1.Controls.Add(LabelControl26)
        XtraTabPage1.Controls.Add(LabelControl27)
        XtraTabPage1.Controls.Add(txtvadetar)
        XtraTabPage1.Controls.Add(txtteslimatsekli)
        XtraTabPage1.Controls.Add(txttermintar)
        XtraTabPage1.Controls.Add(txttarih)
        XtraTabPage1.Controls.Add(txtcarunvan)
        XtraTabPage1.Controls.Add(txtevrakno1)
        XtraTabPage1.Controls.Add(txtcarkod)
        XtraTabPage1.Name = "XtraTabPage1"
        XtraTabPage1.Size = New Size(1357, 167)
        XtraTabPage1.Text = "İş Emri Bilgileri"
        ' 
        ' GroupControl3
        ' 
        GroupControl3.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl3.CaptionImageOptions.Image"), Image)
        GroupControl3.Controls.Add(txtOzkod3)
        GroupControl3.Controls.Add(txtOzkod2)
        GroupControl3.Controls.Add(lblOzkod3)
        GroupControl3.Controls.Add(lblOzkod2)
        GroupControl3.Controls.Add(txtOzkod1)
        GroupControl3.Controls.Add(lblOzkod1)
        GroupControl3.Location = New Point(664, 5)
        GroupControl3.Name = "GroupControl3"
        GroupControl3.Size = New Size(289, 126)
        GroupControl3.TabIndex = 2000000070
        GroupControl3.Text = "Özel Kodlar"
        ' 
        ' txtOzkod3
        ' 
        txtOzkod3.EnterMoveNextControl = True
        txtOzkod3.Location = New Point(109, 88)
        txtOzkod3.Margin = New Padding(4)
        txtOzkod3.Name = "txtOzkod3"
        txtOzkod3.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtOzkod3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtOzkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", 23, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut((Keys.Alt Or Keys.Enter)), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtOzkod3.Properties.MaxLength = 40
        txtOzkod3.Properties.ReadOnly = True
        txtOzkod3.Size = New Size(175, 20)
        txtOzkod3.TabIndex = 2
        txtOzkod3.Tag = "3"
        ' 
        ' txtOzkod2
        ' 
        txtOzkod2.EnterMoveNextControl = True
        txtOzkod2.Location = New Point(109, 62)
        txtOzkod2.Margin = New Padding(4)
        txtOzkod2.Name = "txtOzkod2"
        txtOzkod2.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtOzkod2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtOzkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", 23, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut((Keys.Alt Or Keys.Enter)), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtOzkod2.Properties.MaxLength = 40
        txtOzkod2.Properties.ReadOnly = True
        txtOzkod2.Size = New Size(175, 20)
        txtOzkod2.TabIndex = 1
        txtOzkod2.Tag = "2"
        ' 
        ' lblOzkod3
        ' 
        lblOzkod3.Location = New Point(5, 91)
        lblOzkod3.Name = "lblOzkod3"
        lblOzkod3.Size = New Size(51, 13)
        lblOzkod3.TabIndex = 2000000018
        lblOzkod3.Text = "Özel Kod 3"
        ' 
        ' lblOzkod2
        ' 
        lblOzkod2.Location = New Point(5, 65)
        lblOzkod2.Name = "lblOzkod2"
        lblOzkod2.Size = New Size(51, 13)
        lblOzkod2.TabIndex = 2000000018
        lblOzkod2.Text = "Özel Kod 2"
        ' 
        ' txtOzkod1
        ' 
        txtOzkod1.EnterMoveNextControl = True
        txtOzkod1.Location = New Point(109, 36)
        txtOzkod1.Margin = New Padding(4)
        txtOzkod1.Name = "txtOzkod1"
        txtOzkod1.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtOzkod1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtOzkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear, "", 23, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut((Keys.Alt Or Keys.Enter)), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtOzkod1.Properties.MaxLength = 40
        txtOzkod1.Properties.ReadOnly = True
        txtOzkod1.Size = New Size(175, 20)
        txtOzkod1.TabIndex = 0
        txtOzkod1.Tag = "1"
        ' 
        ' lblOzkod1
        ' 
        lblOzkod1.Location = New Point(5, 39)
        lblOzkod1.Name = "lblOzkod1"
        lblOzkod1.Size = New Size(51, 13)
        lblOzkod1.TabIndex = 2000000018
        lblOzkod1.Text = "Özel Kod 1"
        ' 
        ' LabelControl4
        ' 
        LabelControl4.Location = New Point(262, 97)
        LabelControl4.Name = "LabelControl4"
        LabelControl4.Size = New Size(26, 13)
        LabelControl4.TabIndex = 2000000069
        LabelControl4.Text = "refno"
        LabelControl4.Visible = False
        ' 
        ' txtRefNo
        ' 
        txtRefNo.Location = New Point(304, 94)
        txtRefNo.Name = "txtRefNo"
        txtRefNo.Properties.Appearance.BackColor = SystemColors.Info
        txtRefNo.Properties.Appearance.Options.UseBackColor = True
        txtRefNo.Properties.ReadOnly = True
        txtRefNo.Size = New Size(122, 20)
        txtRefNo.TabIndex = 2000000068
        txtRefNo.Visible = False
        ' 
        ' LabelControl6
        ' 
        LabelControl6.Location = New Point(263, 36)
        LabelControl6.Name = "LabelControl6"
        LabelControl6.Size = New Size(69, 13)
        LabelControl6.TabIndex = 2000000067
        LabelControl6.Text = "Müşteri Ünvan"
        ' 
        ' LabelControl3
        ' 
        LabelControl3.Location = New Point(263, 10)
        LabelControl3.Name = "LabelControl3"
        LabelControl3.Size = New Size(62, 13)
        LabelControl3.TabIndex = 2000000066
        LabelControl3.Text = "Müşteri Kodu"
        ' 
        ' LabelControl1
        ' 
        LabelControl1.Location = New Point(9, 10)
        LabelControl1.Name = "LabelControl1"
        LabelControl1.Size = New Size(24, 13)
        LabelControl1.TabIndex = 2000000065
        LabelControl1.Text = "Tarih"
        ' 
        ' LabelControl2
        ' 
        LabelControl2.Location = New Point(9, 36)
        LabelControl2.Name = "LabelControl2"
        LabelControl2.Size = New Size(43, 13)
        LabelControl2.TabIndex = 2000000064
        LabelControl2.Text = "Evrak No"
        ' 
        ' LabelControl10
        ' 
        LabelControl10.Location = New Point(9, 114)
        LabelControl10.Name = "LabelControl10"
        LabelControl10.Size = New Size(62, 13)
        LabelControl10.TabIndex = 2000000063
        LabelControl10.Text = "Ödeme Günü"
        ' 
        ' LabelControl25
        ' 
        LabelControl25.Location = New Point(9, 140)
        LabelControl25.Name = "LabelControl25"
        LabelControl25.Size = New Size(63, 13)
        LabelControl25.TabIndex = 2000000060
        LabelControl25.Text = "Teslimat Şekli"
        ' 
        ' txtodemesekli
        ' 
        txtodemesekli.EnterMoveNextControl = True
        txtodemesekli.Location = New Point(108, 85)
        txtodemesekli.Name = "txtodemesekli"
        txtodemesekli.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtodemesekli.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtodemesekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtodemesekli.Properties.Items.AddRange(New Object() {"Vadeli", "Nakit", "Kredi Kartı", "Çek", "Senet", "EFT & Havale"})
        txtodemesekli.Properties.ReadOnly = True
        txtodemesekli.Size = New Size(135, 20)
        txtodemesekli.TabIndex = 2000000057
        ' 
        ' LabelControl26
        ' 
        LabelControl26.Location = New Point(9, 88)
        LabelControl26.Name = "LabelControl26"
        LabelControl26.Size = New Size(58, 13)
        LabelControl26.TabIndex = 2000000061
        LabelControl26.Text = "Ödeme Şekli"
        ' 
        ' LabelControl27
        ' 
        LabelControl27.Location = New Point(9, 62)
        LabelControl27.Name = "LabelControl27"
        LabelControl27.Size = New Size(61, 13)
        LabelControl27.TabIndex = 2000000062
        LabelControl27.Text = "Termin Tarihi"
        ' 
        ' txtvadetar
        ' 
        txtvadetar.EditValue = Nothing
        txtvadetar.EnterMoveNextControl = True
        txtvadetar.Location = New Point(108, 111)
        txtvadetar.Name = "txtvadetar"
        txtvadetar.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtvadetar.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtvadetar.Properties.AutoHeight = False
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions5.Image"), Image)
        txtvadetar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtvadetar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtvadetar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtvadetar.Properties.ReadOnly = True
        txtvadetar.Size = New Size(135, 20)
        txtvadetar.TabIndex = 2000000058
        ' 
        ' txtteslimatsekli
        ' 
        txtteslimatsekli.EditValue = ""
        txtteslimatsekli.EnterMoveNextControl = True
        txtteslimatsekli.Location = New Point(108, 137)
        txtteslimatsekli.Name = "txtteslimatsekli"
        txtteslimatsekli.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtteslimatsekli.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtteslimatsekli.Properties.AutoHeight = False
        txtteslimatsekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtteslimatsekli.Properties.MaxLength = 50
        txtteslimatsekli.Properties.NullText = ""
        txtteslimatsekli.Properties.ReadOnly = True
        txtteslimatsekli.Size = New Size(135, 20)
        txtteslimatsekli.TabIndex = 2000000059
        ' 
        ' txttermintar
        ' 
        txttermintar.EditValue = Nothing
        txttermintar.Location = New Point(108, 59)
        txttermintar.Name = "txttermintar"
        txttermintar.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txttermintar.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txttermintar.Properties.AutoHeight = False
        EditorButtonImageOptions6.Image = My.Resources.Resources.adateoccurring_16x16
        txttermintar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txttermintar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txttermintar.Properties.MaskSettings.Set("mask", "d")
        txttermintar.Properties.ReadOnly = True
        txttermintar.Size = New Size(135, 20)
        txttermintar.TabIndex = 2000000056
        ' 
        ' txttarih
        ' 
        txttarih.EditValue = Nothing
        txttarih.EnterMoveNextControl = True
        txttarih.Location = New Point(108, 7)
        txttarih.Name = "txttarih"
        txttarih.Properties.Appearance.BackColor = Color.White
        txttarih.Properties.Appearance.Options.UseBackColor = True
        txttarih.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txttarih.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txttarih.Properties.AutoHeight = False
        EditorButtonImageOptions7.Image = My.Resources.Resources.adateoccurring_16x16
        txttarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txttarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txttarih.Properties.Mask.UseMaskAsDisplayFormat = True
        txttarih.Properties.ReadOnly = True
        txttarih.Size = New Size(135, 20)
        txttarih.TabIndex = 2
        ' 
        ' txtcarunvan
        ' 
        txtcarunvan.Location = New Point(354, 33)
        txtcarunvan.Name = "txtcarunvan"
        txtcarunvan.Properties.Appearance.BackColor = Color.Transparent
        txtcarunvan.Properties.Appearance.Options.UseBackColor = True
        txtcarunvan.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtcarunvan.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtcarunvan.Properties.ReadOnly = True
        txtcarunvan.Size = New Size(298, 20)
        txtcarunvan.TabIndex = 1
        ' 
        ' txtevrakno1
        ' 
        txtevrakno1.Location = New Point(108, 33)
        txtevrakno1.Name = "txtevrakno1"
        txtevrakno1.Properties.Appearance.BackColor = Color.Transparent
        txtevrakno1.Properties.Appearance.Options.UseBackColor = True
        txtevrakno1.Properties.AppearanceReadOnly.BackColor = SystemColors.Info
        txtevrakno1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        txtevrakno1.Properties.ReadOnly = True
        txtevrakno1.Size = New Size(135, 20)
        txtevrakno1.TabIndex = 1
        ' 
        ' txtcarkod
        ' 
        txtcarkod.Location = New Point(354, 7)
        txtcarkod.Name = "txtcarkod"
        txtcarkod.Properties.Appearance.BackColor = SystemColors.Info
        txtcarkod.Properties.Appearance.Options.UseBackColor = True
        txtcarkod.Properties.ReadOnly = True
        txtcarkod.Size = New Size(158, 20)
        txtcarkod.TabIndex = 1
        ' 
        ' XtraTabControl1
        ' 
        XtraTabControl1.AppearancePage.Header.Font = New Font("Calibri", 10F, FontStyle.Bold)
        XtraTabControl1.AppearancePage.Header.ForeColor = Color.Maroon
        XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        XtraTabControl1.AppearancePage.Header.Options.UseForeColor = True
        XtraTabControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        XtraTabControl1.Dock = DockStyle.Top
        XtraTabControl1.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        XtraTabControl1.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        XtraTabControl1.Location = New Point(0, 89)
        XtraTabControl1.Name = "XtraTabControl1"
        XtraTabControl1.SelectedTabPage = XtraTabPage1
        XtraTabControl1.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
        XtraTabControl1.Size = New Size(1359, 169)
        XtraTabControl1.TabIndex = 0
        XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {XtraTabPage1})
        ' 
        ' GridView3
        ' 
        GridView3.Name = "GridView3"
        ' 
        ' GroupControl1
        ' 
        GroupControl1.CaptionImageOptions.Image = My.Resources.Resources.chartsshowlegend_16x16
        GroupControl1.Controls.Add(SplitContainerControl1)
        GroupControl1.Dock = DockStyle.Fill
        GroupControl1.Location = New Point(0, 258)
        GroupControl1.Name = "GroupControl1"
        GroupControl1.Size = New Size(1359, 470)
        GroupControl1.TabIndex = 8
        GroupControl1.Text = "Durum Listesi"
        ' 
        ' SplitContainerControl1
        ' 
        SplitContainerControl1.Dock = DockStyle.Fill
        SplitContainerControl1.Location = New Point(2, 23)
        SplitContainerControl1.Name = "SplitContainerControl1"
        ' 
        ' SplitContainerControl1.Panel1
        ' 
        SplitContainerControl1.Panel1.Controls.Add(GridControl1)
        SplitContainerControl1.Panel1.Text = "Panel1"
        ' 
        ' SplitContainerControl1.Panel2
        ' 
        SplitContainerControl1.Panel2.Controls.Add(GroupControl2)
        SplitContainerControl1.Panel2.Text = "Panel2"
        SplitContainerControl1.Size = New Size(1355, 445)
        SplitContainerControl1.SplitterPosition = 668
        SplitContainerControl1.TabIndex = 3
        ' 
        ' GridControl1
        ' 
        GridControl1.Dock = DockStyle.Fill
        GridControl1.Location = New Point(0, 0)
        GridControl1.LookAndFeel.UseDefaultLookAndFeel = False
        GridControl1.MainView = GridViewListDurum
        GridControl1.Name = "GridControl1"
        GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemButtonEdit1})
        GridControl1.Size = New Size(668, 445)
        GridControl1.TabIndex = 2
        GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {GridViewListDurum})
        ' 
        ' GridViewListDurum
        ' 
        GridViewListDurum.Appearance.HeaderPanel.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
        GridViewListDurum.Appearance.HeaderPanel.ForeColor = Color.Navy
        GridViewListDurum.Appearance.HeaderPanel.Options.UseFont = True
        GridViewListDurum.Appearance.HeaderPanel.Options.UseForeColor = True
        GridViewListDurum.Appearance.HeaderPanel.Options.UseTextOptions = True
        GridViewListDurum.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        GridViewListDurum.ColumnPanelRowHeight = 35
        GridViewListDurum.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {colSIPHARMARKA, GridColumn1, GridColumn3, GridColumn4, GridColumn7, GridColumn8, colSIPHARVADETAR, GridColumn10, GridColumn2, GridColumn5, GridColumn6, GridColumn9})
        GridViewListDurum.GridControl = GridControl1
        GridViewListDurum.IndicatorWidth = 40
        GridViewListDurum.Name = "GridViewListDurum"
        GridViewListDurum.OptionsSelection.MultiSelect = True
        GridViewListDurum.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        GridViewListDurum.OptionsView.ColumnAutoWidth = False
        GridViewListDurum.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        GridViewListDurum.OptionsView.RowAutoHeight = True
        GridViewListDurum.OptionsView.ShowAutoFilterRow = True
        GridViewListDurum.OptionsView.ShowFooter = True
        GridViewListDurum.OptionsView.ShowGroupPanel = False
        GridViewListDurum.RowHeight = 35
        ' 
        ' GridColumn1
        ' 
        GridColumn1.Caption = "Takip No"
        GridColumn1.FieldName = "SIPHARTAKIPNO"
        GridColumn1.Name = "GridColumn1"
        GridColumn1.OptionsColumn.AllowEdit = False
        GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SIPHARTAKIPNO", "{0}")})
        GridColumn1.Visible = True
        GridColumn1.VisibleIndex = 1
        GridColumn1.Width = 92
        ' 
        ' GridColumn3
        ' 
        GridColumn3.Caption = "Ürün Cinsi"
        GridColumn3.FieldName = "SIPHARSTKCINS"
        GridColumn3.Name = "GridColumn3"
        GridColumn3.OptionsColumn.AllowEdit = False
        GridColumn3.Visible = True
        GridColumn3.VisibleIndex = 3
        GridColumn3.Width = 111
        ' 
        ' GridColumn4
        ' 
        GridColumn4.Caption = "Miktar"
        GridColumn4.DisplayFormat.FormatString = "n2"
        GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn4.FieldName = "SIPHARMIKTAR"
        GridColumn4.Name = "GridColumn4"
        GridColumn4.OptionsColumn.AllowEdit = False
        GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR", "{0:n2}")})
        GridColumn4.Visible = True
        GridColumn4.VisibleIndex = 4
        GridColumn4.Width = 76
        ' 
        ' GridColumn7
        ' 
        GridColumn7.Caption = "Açıklama"
        GridColumn7.FieldName = "SIPHARACIKLAMA"
        GridColumn7.Name = "GridColumn7"
        GridColumn7.OptionsColumn.AllowEdit = False
        GridColumn7.Visible = True
        GridColumn7.VisibleIndex = 5
        ' 
        ' GridColumn8
        ' 
        GridColumn8.Caption = "Termin Tarihi"
        GridColumn8.FieldName = "SIPHARTERMINTAR"
        GridColumn8.Name = "GridColumn8"
        GridColumn8.OptionsColumn.AllowEdit = False
        GridColumn8.Visible = True
        GridColumn8.VisibleIndex = 6
        GridColumn8.Width = 129
        ' 
        ' colSIPHARVADETAR
        ' 
        colSIPHARVADETAR.Caption = "Vade Tarihi"
        colSIPHARVADETAR.FieldName = "SIPHARVADETAR"
        colSIPHARVADETAR.Name = "colSIPHARVADETAR"
        colSIPHARVADETAR.OptionsColumn.AllowEdit = False
        colSIPHARVADETAR.Visible = True
        colSIPHARVADETAR.VisibleIndex = 7
        colSIPHARVADETAR.Width = 129
        ' 
        ' GridColumn10
        ' 
        GridColumn10.Caption = "Ürün Kodu"
        GridColumn10.FieldName = "SIPHARSTKKOD"
        GridColumn10.Name = "GridColumn10"
        GridColumn10.OptionsColumn.AllowEdit = False
        GridColumn10.Visible = True
        GridColumn10.VisibleIndex = 2
        GridColumn10.Width = 107
        ' 
        ' GridColumn2
        ' 
        GridColumn2.Caption = "Açıklama 2"
        GridColumn2.FieldName = "SIPHARACIKLAMA2"
        GridColumn2.Name = "GridColumn2"
        GridColumn2.OptionsColumn.AllowEdit = False
        GridColumn2.Visible = True
        GridColumn2.VisibleIndex = 8
        ' 
        ' GridColumn5
        ' 
        GridColumn5.Caption = "Açıklama 3"
        GridColumn5.FieldName = "SIPHARACIKLAMA3"
        GridColumn5.Name = "GridColumn5"
        GridColumn5.OptionsColumn.AllowEdit = False
        GridColumn5.Visible = True
        GridColumn5.VisibleIndex = 9
        ' 
        ' GridColumn6
        ' 
        GridColumn6.Caption = "Özel Kod"
        GridColumn6.FieldName = "SIPHAROZKOD"
        GridColumn6.Name = "GridColumn6"
        GridColumn6.OptionsColumn.AllowEdit = False
        GridColumn6.Visible = True
        GridColumn6.VisibleIndex = 10
        ' 
        ' GridColumn9
        ' 
        GridColumn9.Caption = "Depo"
        GridColumn9.FieldName = "SIPHARDEPOKOD"
        GridColumn9.Name = "GridColumn9"
        GridColumn9.OptionsColumn.AllowEdit = False
        GridColumn9.Visible = True
        GridColumn9.VisibleIndex = 11
        ' 
        ' RepositoryItemButtonEdit1
        ' 
        RepositoryItemButtonEdit1.AutoHeight = False
        EditorButtonImageOptions8.Image = CType(resources.GetObject("EditorButtonImageOptions8.Image"), Image)
        RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        ' 
        ' GroupControl2
        ' 
        GroupControl2.CaptionImageOptions.Image = My.Resources.Resources.information_16x16
        GroupControl2.Controls.Add(GridControl2)
        GroupControl2.Controls.Add(txtMiktar)
        GroupControl2.Controls.Add(btnDigerDurum)
        GroupControl2.Controls.Add(btnBekliyor)
        GroupControl2.Controls.Add(btnHazir)
        GroupControl2.Dock = DockStyle.Fill
        GroupControl2.Location = New Point(0, 0)
        GroupControl2.Name = "GroupControl2"
        GroupControl2.Size = New Size(677, 445)
        GroupControl2.TabIndex = 3
        GroupControl2.Text = "Durum Bilgisi"
        ' 
        ' GridControl2
        ' 
        GridControl2.Dock = DockStyle.Fill
        GridControl2.Location = New Point(2, 198)
        GridControl2.LookAndFeel.UseDefaultLookAndFeel = False
        GridControl2.MainView = GridViewListDurumBilgi
        GridControl2.Name = "GridControl2"
        GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemButtonEdit2, secKulkod})
        GridControl2.Size = New Size(673, 245)
        GridControl2.TabIndex = 3
        GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {GridViewListDurumBilgi})
        ' 
        ' GridViewListDurumBilgi
        ' 
        GridViewListDurumBilgi.Appearance.HeaderPanel.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
        GridViewListDurumBilgi.Appearance.HeaderPanel.ForeColor = Color.Navy
        GridViewListDurumBilgi.Appearance.HeaderPanel.Options.UseFont = True
        GridViewListDurumBilgi.Appearance.HeaderPanel.Options.UseForeColor = True
        GridViewListDurumBilgi.Appearance.HeaderPanel.Options.UseTextOptions = True
        GridViewListDurumBilgi.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        GridViewListDurumBilgi.ColumnPanelRowHeight = 35
        GridViewListDurumBilgi.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {BandedGridColumn5, BandedGridColumn6, BandedGridColumn7, colTAKIPNO, colKULKOD})
        GridViewListDurumBilgi.GridControl = GridControl2
        GridViewListDurumBilgi.IndicatorWidth = 40
        GridViewListDurumBilgi.Name = "GridViewListDurumBilgi"
        GridViewListDurumBilgi.OptionsView.ColumnAutoWidth = False
        GridViewListDurumBilgi.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        GridViewListDurumBilgi.OptionsView.RowAutoHeight = True
        GridViewListDurumBilgi.OptionsView.ShowAutoFilterRow = True
        GridViewListDurumBilgi.OptionsView.ShowFooter = True
        GridViewListDurumBilgi.OptionsView.ShowGroupPanel = False
        GridViewListDurumBilgi.RowHeight = 35
        ' 
        ' BandedGridColumn5
        ' 
        BandedGridColumn5.Caption = "Durum"
        BandedGridColumn5.FieldName = "DURUM"
        BandedGridColumn5.Name = "BandedGridColumn5"
        BandedGridColumn5.OptionsColumn.AllowEdit = False
        BandedGridColumn5.Visible = True
        BandedGridColumn5.VisibleIndex = 0
        BandedGridColumn5.Width = 89
        ' 
        ' BandedGridColumn6
        ' 
        BandedGridColumn6.Caption = "Tarih"
        BandedGridColumn6.DisplayFormat.FormatString = "g"
        BandedGridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        BandedGridColumn6.FieldName = "TARIH"
        BandedGridColumn6.Name = "BandedGridColumn6"
        BandedGridColumn6.OptionsColumn.AllowEdit = False
        BandedGridColumn6.Visible = True
        BandedGridColumn6.VisibleIndex = 1
        BandedGridColumn6.Width = 102
        ' 
        ' BandedGridColumn7
        ' 
        BandedGridColumn7.Caption = "Miktar"
        BandedGridColumn7.DisplayFormat.FormatString = "n2"
        BandedGridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        BandedGridColumn7.FieldName = "MIKTAR"
        BandedGridColumn7.Name = "BandedGridColumn7"
        BandedGridColumn7.OptionsColumn.AllowEdit = False
        BandedGridColumn7.Visible = True
        BandedGridColumn7.VisibleIndex = 2
        BandedGridColumn7.Width = 204
        ' 
        ' colTAKIPNO
        ' 
        colTAKIPNO.Caption = "Takip No"
        colTAKIPNO.FieldName = "TAKIPNO"
        colTAKIPNO.Name = "colTAKIPNO"
        colTAKIPNO.Visible = True
        colTAKIPNO.VisibleIndex = 3
        ' 
        ' colKULKOD
        ' 
        colKULKOD.Caption = "Ekleyen"
        colKULKOD.ColumnEdit = secKulkod
        colKULKOD.FieldName = "KULKOD"
        colKULKOD.Name = "colKULKOD"
        colKULKOD.Visible = True
        colKULKOD.VisibleIndex = 4
        ' 
        ' secKulkod
        ' 
        secKulkod.AutoHeight = False
        secKulkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        secKulkod.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Kullanıcı Kodu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı")})
        secKulkod.Name = "secKulkod"
        secKulkod.NullText = ""
        ' 
        ' RepositoryItemButtonEdit2
        ' 
        RepositoryItemButtonEdit2.AutoHeight = False
        EditorButtonImageOptions9.Image = CType(resources.GetObject("EditorButtonImageOptions9.Image"), Image)
        RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        ' 
        ' txtMiktar
        ' 
        txtMiktar.Dock = DockStyle.Top
        txtMiktar.Location = New Point(2, 149)
        txtMiktar.MenuManager = RibbonControl1
        txtMiktar.Name = "txtMiktar"
        txtMiktar.Properties.Appearance.BackColor = Color.White
        txtMiktar.Properties.Appearance.Options.UseBackColor = True
        txtMiktar.Properties.AutoHeight = False
        txtMiktar.Properties.DisplayFormat.FormatString = "n2"
        txtMiktar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtMiktar.Properties.EditFormat.FormatString = "n2"
        txtMiktar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtMiktar.Properties.NullText = "Miktar Giriniz ..."
        txtMiktar.Size = New Size(673, 49)
        txtMiktar.TabIndex = 2
        ' 
        ' btnDigerDurum
        ' 
        btnDigerDurum.Dock = DockStyle.Top
        btnDigerDurum.Location = New Point(2, 104)
        btnDigerDurum.MenuManager = RibbonControl1
        btnDigerDurum.Name = "btnDigerDurum"
        btnDigerDurum.Properties.Appearance.BackColor = Color.Gainsboro
        btnDigerDurum.Properties.Appearance.Options.UseBackColor = True
        btnDigerDurum.Properties.AutoHeight = False
        EditorButtonImageOptions10.Image = My.Resources.Resources.apply_16x161
        btnDigerDurum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(Keys.None), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        btnDigerDurum.Properties.NullText = "Durum Bilgisi Giriniz ..."
        btnDigerDurum.Size = New Size(673, 45)
        btnDigerDurum.TabIndex = 1
        ' 
        ' btnBekliyor
        ' 
        btnBekliyor.Appearance.BackColor = Color.FromArgb(CByte(255), CByte(128), CByte(0))
        btnBekliyor.Appearance.Options.UseBackColor = True
        btnBekliyor.Dock = DockStyle.Top
        btnBekliyor.Location = New Point(2, 63)
        btnBekliyor.Name = "btnBekliyor"
        btnBekliyor.Size = New Size(673, 41)
        btnBekliyor.TabIndex = 0
        btnBekliyor.Text = "Bekliyor"
        ' 
        ' btnHazir
        ' 
        btnHazir.Appearance.BackColor = Color.LimeGreen
        btnHazir.Appearance.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(162))
        btnHazir.Appearance.ForeColor = Color.White
        btnHazir.Appearance.Options.UseBackColor = True
        btnHazir.Appearance.Options.UseFont = True
        btnHazir.Appearance.Options.UseForeColor = True
        btnHazir.AppearanceDisabled.ForeColor = Color.White
        btnHazir.AppearanceDisabled.Options.UseForeColor = True
        btnHazir.Dock = DockStyle.Top
        btnHazir.Location = New Point(2, 23)
        btnHazir.Name = "btnHazir"
        btnHazir.Size = New Size(673, 40)
        btnHazir.TabIndex = 0
        btnHazir.Text = "Hazır"
        ' 
        ' BandedGridColumn4
        ' 
        BandedGridColumn4.Caption = "Durum"
        BandedGridColumn4.FieldName = "DURUM"
        BandedGridColumn4.Name = "BandedGridColumn4"
        BandedGridColumn4.OptionsColumn.AllowEdit = False
        BandedGridColumn4.Visible = True
        BandedGridColumn4.VisibleIndex = 1
        BandedGridColumn4.Width = 157
        ' 
        ' BandedGridColumn16
        ' 
        BandedGridColumn16.Caption = "Depo"
        BandedGridColumn16.FieldName = "SIPHARDEPOKOD"
        BandedGridColumn16.Name = "BandedGridColumn16"
        BandedGridColumn16.OptionsColumn.AllowEdit = False
        BandedGridColumn16.Visible = True
        BandedGridColumn16.VisibleIndex = 1
        ' 
        ' colSIPHARMARKA
        ' 
        colSIPHARMARKA.Caption = "Marka"
        colSIPHARMARKA.FieldName = "SIPHARMARKA"
        colSIPHARMARKA.Name = "colSIPHARMARKA"
        colSIPHARMARKA.OptionsColumn.AllowEdit = False
        colSIPHARMARKA.OptionsColumn.ReadOnly = True
        colSIPHARMARKA.Visible = True
        colSIPHARMARKA.VisibleIndex = 4
        colSIPHARMARKA.Width = 110
        ' 
        ' FrmSiparisKalemDurum
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1359, 728)
        Controls.Add(GroupControl1)
        Controls.Add(XtraTabControl1)
        Controls.Add(RibbonControl1)
        IconOptions.Icon = CType(resources.GetObject("FrmSiparisKalemDurum.IconOptions.Icon"), Icon)
        Name = "FrmSiparisKalemDurum"
        Ribbon = RibbonControl1
        StartPosition = FormStartPosition.CenterScreen
        Text = "Sipariş Durum Bildirim Ekranı"
        WindowState = FormWindowState.Maximized
        CType(ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        XtraTabPage1.ResumeLayout(False)
        XtraTabPage1.PerformLayout()
        CType(GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        GroupControl3.ResumeLayout(False)
        GroupControl3.PerformLayout()
        CType(txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtRefNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtodemesekli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtvadetar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtvadetar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtteslimatsekli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txttermintar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txttermintar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txttarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txttarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtcarunvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtevrakno1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtcarkod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        XtraTabControl1.ResumeLayout(False)
        CType(GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        GroupControl1.ResumeLayout(False)
        CType(SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        SplitContainerControl1.ResumeLayout(False)
        CType(GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GridViewListDurum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        GroupControl2.ResumeLayout(False)
        CType(GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GridViewListDurumBilgi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(secKulkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(txtMiktar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(btnDigerDurum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtcarunvan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtevrakno1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtcarkod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents txttarih As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtodemesekli As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtvadetar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtteslimatsekli As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txttermintar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRefNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtMiktar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnDigerDurum As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnBekliyor As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnHazir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BandedGridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridViewListDurum As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARVADETAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewListDurumBilgi As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BandedGridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BandedGridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BandedGridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colTAKIPNO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKULKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secKulkod As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Public WithEvents txtOzkod3 As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtOzkod2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblOzkod3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOzkod2 As DevExpress.XtraEditors.LabelControl
    Public WithEvents txtOzkod1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblOzkod1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents colSIPHARMARKA As DevExpress.XtraGrid.Columns.GridColumn
End Class
