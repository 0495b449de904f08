Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexComponents
Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabFisBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.grupKapora = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl81 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKaporaDovizKodu = New DevExpress.XtraEditors.ButtonEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnGridFocus = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSatirYukari = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSatirAsagi = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCopy = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExport = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LabelControl82 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl83 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKaporaTutar = New DevExpress.XtraEditors.TextEdit()
        Me.chkKapaliSiparis = New DevExpress.XtraEditors.CheckEdit()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydetYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSiparisListe = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.BarHeaderItem1 = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnYeniMusteri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYeniPotMusteri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnMusteri = New DevExpress.XtraBars.BarButtonItem()
        Me.BarUrunYonetimi = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnYeniUrunKarti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBarUrunBilgi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHizmetYonetimi = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnYeniHizmetKart = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBarHizmetBilgi = New DevExpress.XtraBars.BarButtonItem()
        Me.txtHeaderIrsaliye = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnIrsaliye = New DevExpress.XtraBars.BarButtonItem()
        Me.txtHeaderFatura = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnFatura = New DevExpress.XtraBars.BarButtonItem()
        Me.MdlCrmHeader = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnAktivite = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFinansHeader = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnOdemePlanHesapla = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHeaderItem3 = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnKayitBilgi = New DevExpress.XtraBars.BarButtonItem()
        Me.BarHeaderItem4 = New DevExpress.XtraBars.BarHeaderItem()
        Me.btnReceteOlustur = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYazdir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSil = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOnay = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIlk = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOnceki = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSonraki = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSon = New DevExpress.XtraBars.BarButtonItem()
        Me.btnIptal = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFarkliKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GroupControl12 = New DevExpress.XtraEditors.GroupControl()
        Me.rbgIhracKayitli = New DevExpress.XtraEditors.RadioGroup()
        Me.checkIhrac = New DevExpress.XtraEditors.CheckEdit()
        Me.checkKdvDahil = New DevExpress.XtraEditors.CheckEdit()
        Me.checkYazdirildiMi = New DevExpress.XtraEditors.CheckEdit()
        Me.btnSiparisInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.txtCarFiyList = New DevExpress.XtraEditors.TextEdit()
        Me.txtCarOtoCikFiyNo = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.txtTip = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtkarttipi = New DevExpress.XtraEditors.TextEdit()
        Me.txtVerdaire = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtcarkod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.txtodemesekli = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl58 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLblEvrakNo = New DevExpress.XtraEditors.LabelControl()
        Me.txtEvrakNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtevrakno = New DevExpress.XtraEditors.TextEdit()
        Me.txtTcKimlikNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtVerHesNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtcarunvan = New DevExpress.XtraEditors.TextEdit()
        Me.txtcaryetkili = New DevExpress.XtraEditors.TextEdit()
        Me.txttarih = New DevExpress.XtraEditors.DateEdit()
        Me.txtvadetar = New DevExpress.XtraEditors.DateEdit()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl61 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl60 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl59 = New DevExpress.XtraEditors.LabelControl()
        Me.chkKesinSiparis = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSaticiKodu = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtDepo = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtgecerliliksuresi = New DevExpress.XtraEditors.DateEdit()
        Me.txtteslimatsekli = New DevExpress.XtraEditors.LookUpEdit()
        Me.txttermintar = New DevExpress.XtraEditors.DateEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtOzkod3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtOzkod2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblOzkod3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblOzkod2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOzkod1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblOzkod1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabIletisim = New DevExpress.XtraTab.XtraTabPage()
        Me.grpFatAdr = New DevExpress.XtraEditors.GroupControl()
        Me.txtFatAdrTelNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtFatAdresNo = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtFatAdrIl = New DevExpress.XtraEditors.TextEdit()
        Me.txtFatAdrYetkili = New DevExpress.XtraEditors.TextEdit()
        Me.txtFatAdr1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFatAdr2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFatAdr3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFatAdrIlce = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFatAdrUlke = New DevExpress.XtraEditors.TextEdit()
        Me.txtFatPostaKodu = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.grpSevkAdr = New DevExpress.XtraEditors.GroupControl()
        Me.txtSevkAdrTelNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSevkAdresNo = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtSevkIl = New DevExpress.XtraEditors.TextEdit()
        Me.txtSevkYetkili = New DevExpress.XtraEditors.TextEdit()
        Me.txtSevkAdres = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSevkAdres2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSevkAdres3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSevkIlce = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSevkPostaKodu = New DevExpress.XtraEditors.TextEdit()
        Me.txtSevkUlke = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.tabTasiyiciBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl8 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl78 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAracPlaka = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupControl9 = New DevExpress.XtraEditors.GroupControl()
        Me.txtSurucuSoyadı = New DevExpress.XtraEditors.TextEdit()
        Me.txtSurucuTcNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtSurucuAdi = New DevExpress.XtraEditors.TextEdit()
        Me.txtSurucuKodu = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl72 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl73 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl74 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl75 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl10 = New DevExpress.XtraEditors.GroupControl()
        Me.txtTeslimEden = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVergiKimlikNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtTasiyiciUnvan = New DevExpress.XtraEditors.TextEdit()
        Me.txtTasiyiciKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl76 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl77 = New DevExpress.XtraEditors.LabelControl()
        Me.txtVergiKimlikTipi = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.tabDuzenlemeBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl64 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl66 = New DevExpress.XtraEditors.LabelControl()
        Me.txtOnayAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtKontrolAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtHazAciklama = New DevExpress.XtraEditors.TextEdit()
        Me.txtHazTar = New DevExpress.XtraEditors.DateEdit()
        Me.txtKontrolTar = New DevExpress.XtraEditors.DateEdit()
        Me.txtOnayTar = New DevExpress.XtraEditors.DateEdit()
        Me.txtOnayKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKontrolKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtHazKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl67 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl68 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl69 = New DevExpress.XtraEditors.LabelControl()
        Me.tabDovizBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl53 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDovKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colDovkur = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDovTutar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemButtonEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemLookUpEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemButtonEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit10 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.txtDovKod = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl56 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovTar = New DevExpress.XtraEditors.DateEdit()
        Me.txtDovTur = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovKur = New DevExpress.XtraEditors.ButtonEdit()
        Me.tabDetayBilgi = New DevExpress.XtraTab.XtraTabPage()
        Me.UserDetayTan1 = New ObredexComponents.userDetayTan()
        Me.tabOdemePlan = New DevExpress.XtraTab.XtraTabPage()
        Me.UserFinansTopluPlan1 = New ObredexComponents.userFinansTopluPlan()
        Me.XtraUserControl11 = New ObredexComponents.XtraUserControl1()
        Me.tabToplamlar = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl11 = New DevExpress.XtraEditors.GroupControl()
        Me.txtKalamIndirimiDahilToplam = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl65 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIskontoTutar = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIskontoYuzde = New DevExpress.XtraEditors.TextEdit()
        Me.tabDocument = New DevExpress.XtraTab.XtraTabPage()
        Me.UserDocument1 = New ObredexComponents.userDocument()
        Me.tabBaglantiBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl80 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFatTar = New DevExpress.XtraEditors.DateEdit()
        Me.chkFatura = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl79 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIrsTar = New DevExpress.XtraEditors.DateEdit()
        Me.chkIrsaliye = New DevExpress.XtraEditors.CheckEdit()
        Me.txtFatNo = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtIrsNo = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl71 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl70 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCarIsk = New DevExpress.XtraEditors.TextEdit()
        Me.txtKaynak = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtIsyeri = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtAkFlag = New DevExpress.XtraEditors.TextEdit()
        Me.txtgcflag = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl63 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl62 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl57 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSeviyeNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtsipfisrefno = New DevExpress.XtraEditors.TextEdit()
        Me.txtrefno = New DevExpress.XtraEditors.TextEdit()
        Me.chkiptal = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.FrmSipFisGridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSIPHARMARKA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKODTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKodTipi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colSIPHARSTKKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secstkkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARSTKCINS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secstkcins = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARSTKBRM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secBrm = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colSIPHARMIKTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARMIKTAR2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARMIKTAR3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTERMINTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARVADETAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKDVYUZ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colSIPHARISKYUZ1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYUZ5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARKDVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTOPLAMIND = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARTAKIPNO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secTakipNo = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARACIKLAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARFIYTIP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secFiyTip = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHAROZKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secHarOzkod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARDOVKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secDovKod = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARDOVKUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVFIYAT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVTUTAR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARBARKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secOzdes = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHAROZDESKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARBENZERKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARACIKLAMA3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARACIKLAMA2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARACIKLAMA1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDOVTUR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SecDovTur = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARISKYTUT1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYTUT2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYTUT3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYTUT4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARISKYTUT5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDIGERIND = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARDEPOKOD = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secDepo = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARAMBALAJ = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secAmbalaj = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARAMBALAJMIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARNUMUNEONAY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colSIPHARPARTINO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secParti = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARKDVMATRAH = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREBTEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREBTBOY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREBTYUK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREBTHCM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREBTAGR = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHARSTKOZELLIK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secOzellik = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.colSIPHARTOPLAMTUT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSIPHAREKINT1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.seckalite = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.secbirim1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.secbirim2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.sectarih = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.seccarpan = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.securetici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabUrun = New DevExpress.XtraTab.XtraTabPage()
        Me.UserStokBakiye1 = New ObredexComponents.userStokBakiye()
        Me.tabNot = New DevExpress.XtraTab.XtraTabPage()
        Me.txtNot = New DevExpress.XtraEditors.MemoEdit()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.txtDovUrunToplami = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovIndirimToplami = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovAraToplam = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovKdvTutari = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDovGenelToplam = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.txtUrunToplami = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.txtIndirimToplami = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAraToplam = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKdvTutari = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGenelToplam = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BarHeaderItem2 = New DevExpress.XtraBars.BarHeaderItem()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabFisBilgileri.SuspendLayout()
        CType(Me.grupKapora, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupKapora.SuspendLayout()
        CType(Me.txtKaporaDovizKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKaporaTutar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKapaliSiparis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl12.SuspendLayout()
        CType(Me.rbgIhracKayitli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkIhrac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkKdvDahil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkYazdirildiMi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCarFiyList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCarOtoCikFiyNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.txtTip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtkarttipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVerdaire.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcarkod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtodemesekli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEvrakNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtevrakno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTcKimlikNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVerHesNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcarunvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcaryetkili.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtvadetar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtvadetar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.chkKesinSiparis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaticiKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtgecerliliksuresi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtgecerliliksuresi.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtteslimatsekli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttermintar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttermintar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtOzkod3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzkod2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOzkod1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIletisim.SuspendLayout()
        CType(Me.grpFatAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFatAdr.SuspendLayout()
        CType(Me.txtFatAdrTelNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdresNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdrIl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdrYetkili.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdr1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdr2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdr3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdrIlce.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatAdrUlke.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatPostaKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSevkAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSevkAdr.SuspendLayout()
        CType(Me.txtSevkAdrTelNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkAdresNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkIl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkYetkili.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkAdres.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkAdres2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkAdres3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkIlce.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkPostaKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSevkUlke.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTasiyiciBilgileri.SuspendLayout()
        CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl8.SuspendLayout()
        CType(Me.txtAracPlaka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl9.SuspendLayout()
        CType(Me.txtSurucuSoyadı.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSurucuTcNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSurucuAdi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSurucuKodu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl10.SuspendLayout()
        CType(Me.txtTeslimEden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVergiKimlikNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTasiyiciUnvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTasiyiciKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVergiKimlikTipi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDuzenlemeBilgileri.SuspendLayout()
        CType(Me.txtOnayAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKontrolAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHazAciklama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHazTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHazTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKontrolTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKontrolTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOnayTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOnayTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOnayKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKontrolKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHazKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDovizBilgileri.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovTur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovKur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetayBilgi.SuspendLayout()
        Me.tabOdemePlan.SuspendLayout()
        Me.tabToplamlar.SuspendLayout()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl11.SuspendLayout()
        CType(Me.txtKalamIndirimiDahilToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIskontoTutar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIskontoYuzde.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDocument.SuspendLayout()
        Me.tabBaglantiBilgileri.SuspendLayout()
        CType(Me.txtFatTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFatura.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIrsaliye.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFatNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIrsNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCarIsk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKaynak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIsyeri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAkFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtgcflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeviyeNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtsipfisrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrefno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkiptal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmSipFisGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKodTipi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secstkkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secstkcins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secBrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secTakipNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secFiyTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secHarOzkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secDovKod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secOzdes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecDovTur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secDepo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secAmbalaj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secParti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secOzellik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seckalite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secbirim1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secbirim2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sectarih, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sectarih.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seccarpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.securetici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl2.SuspendLayout()
        Me.tabUrun.SuspendLayout()
        Me.tabNot.SuspendLayout()
        CType(Me.txtNot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.txtDovUrunToplami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovIndirimToplami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovAraToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovKdvTutari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDovGenelToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.txtUrunToplami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndirimToplami.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAraToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKdvTutari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGenelToplam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 58)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabFisBilgileri
        Me.XtraTabControl1.Size = New System.Drawing.Size(1808, 236)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabFisBilgileri, Me.tabIletisim, Me.tabTasiyiciBilgileri, Me.tabDuzenlemeBilgileri, Me.tabDovizBilgileri, Me.tabDetayBilgi, Me.tabOdemePlan, Me.tabToplamlar, Me.tabDocument, Me.tabBaglantiBilgileri})
        '
        'tabFisBilgileri
        '
        Me.tabFisBilgileri.Controls.Add(Me.grupKapora)
        Me.tabFisBilgileri.Controls.Add(Me.chkKapaliSiparis)
        Me.tabFisBilgileri.Controls.Add(Me.GroupControl12)
        Me.tabFisBilgileri.Controls.Add(Me.checkIhrac)
        Me.tabFisBilgileri.Controls.Add(Me.checkKdvDahil)
        Me.tabFisBilgileri.Controls.Add(Me.checkYazdirildiMi)
        Me.tabFisBilgileri.Controls.Add(Me.btnSiparisInfo)
        Me.tabFisBilgileri.Controls.Add(Me.txtCarFiyList)
        Me.tabFisBilgileri.Controls.Add(Me.txtCarOtoCikFiyNo)
        Me.tabFisBilgileri.Controls.Add(Me.GroupControl3)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl37)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl7)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl6)
        Me.tabFisBilgileri.Controls.Add(Me.PictureEdit1)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl4)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl38)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl17)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl5)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl16)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl8)
        Me.tabFisBilgileri.Controls.Add(Me.txtkarttipi)
        Me.tabFisBilgileri.Controls.Add(Me.txtVerdaire)
        Me.tabFisBilgileri.Controls.Add(Me.txtcarkod)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl10)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl9)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl25)
        Me.tabFisBilgileri.Controls.Add(Me.txtodemesekli)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl26)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl27)
        Me.tabFisBilgileri.Controls.Add(Me.LabelControl58)
        Me.tabFisBilgileri.Controls.Add(Me.txtLblEvrakNo)
        Me.tabFisBilgileri.Controls.Add(Me.txtEvrakNo2)
        Me.tabFisBilgileri.Controls.Add(Me.txtevrakno)
        Me.tabFisBilgileri.Controls.Add(Me.txtTcKimlikNo)
        Me.tabFisBilgileri.Controls.Add(Me.txtVerHesNo)
        Me.tabFisBilgileri.Controls.Add(Me.txtcarunvan)
        Me.tabFisBilgileri.Controls.Add(Me.txtcaryetkili)
        Me.tabFisBilgileri.Controls.Add(Me.txttarih)
        Me.tabFisBilgileri.Controls.Add(Me.txtvadetar)
        Me.tabFisBilgileri.Controls.Add(Me.GroupControl7)
        Me.tabFisBilgileri.Controls.Add(Me.chkKesinSiparis)
        Me.tabFisBilgileri.Controls.Add(Me.txtSaticiKodu)
        Me.tabFisBilgileri.Controls.Add(Me.txtDepo)
        Me.tabFisBilgileri.Controls.Add(Me.txtgecerliliksuresi)
        Me.tabFisBilgileri.Controls.Add(Me.txtteslimatsekli)
        Me.tabFisBilgileri.Controls.Add(Me.txttermintar)
        Me.tabFisBilgileri.Controls.Add(Me.GroupControl2)
        Me.tabFisBilgileri.ImageOptions.Image = CType(resources.GetObject("tabFisBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabFisBilgileri.Name = "tabFisBilgileri"
        Me.tabFisBilgileri.Size = New System.Drawing.Size(1806, 210)
        Me.tabFisBilgileri.Text = "&Fiş Bilgileri"
        '
        'grupKapora
        '
        Me.grupKapora.CaptionImageOptions.Image = CType(resources.GetObject("grupKapora.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grupKapora.Controls.Add(Me.LabelControl81)
        Me.grupKapora.Controls.Add(Me.txtKaporaDovizKodu)
        Me.grupKapora.Controls.Add(Me.LabelControl82)
        Me.grupKapora.Controls.Add(Me.LabelControl83)
        Me.grupKapora.Controls.Add(Me.txtKaporaTutar)
        Me.grupKapora.Location = New System.Drawing.Point(687, 121)
        Me.grupKapora.Name = "grupKapora"
        Me.grupKapora.Size = New System.Drawing.Size(289, 84)
        Me.grupKapora.TabIndex = 2000000083
        Me.grupKapora.Text = "Kapora"
        '
        'LabelControl81
        '
        Me.LabelControl81.Location = New System.Drawing.Point(8, 31)
        Me.LabelControl81.Name = "LabelControl81"
        Me.LabelControl81.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl81.TabIndex = 2000000097
        Me.LabelControl81.Text = "Döviz Kodu"
        '
        'txtKaporaDovizKodu
        '
        Me.txtKaporaDovizKodu.EnterMoveNextControl = True
        Me.txtKaporaDovizKodu.Location = New System.Drawing.Point(108, 28)
        Me.txtKaporaDovizKodu.MenuManager = Me.BarManager1
        Me.txtKaporaDovizKodu.Name = "txtKaporaDovizKodu"
        Me.txtKaporaDovizKodu.Properties.AutoHeight = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub

    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabFisBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabIletisim As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tabDovizBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabUrun As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabNot As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDovUrunToplami As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDovIndirimToplami As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDovAraToplam As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDovKdvTutari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDovGenelToplam As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl52 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtUrunToplami As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIndirimToplami As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAraToplam As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKdvTutari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGenelToplam As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnGridFocus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSatirYukari As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSatirAsagi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StandaloneBarDockControl1 As DevExpress.XtraBars.StandaloneBarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LabelControl82 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl83 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents btnKaydet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKaydetYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSiparisListe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarHeaderItem1 As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnYeniMusteri As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYeniPotMusteri As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMusteri As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarUrunYonetimi As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnYeniUrunKarti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBarUrunBilgi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarHizmetYonetimi As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnYeniHizmetKart As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBarHizmetBilgi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtHeaderIrsaliye As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnIrsaliye As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtHeaderFatura As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnFatura As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MdlCrmHeader As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnAktivite As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFinansHeader As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnOdemePlanHesapla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarHeaderItem3 As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnKayitBilgi As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarHeaderItem4 As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents btnReceteOlustur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSil As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnOnay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnIlk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnOnceki As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSonraki As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnIptal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFarkliKaydet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GroupControl12 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rbgIhracKayitli As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents checkIhrac As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents checkKdvDahil As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnSiparisInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtCarFiyList As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCarOtoCikFiyNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtTip As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtkarttipi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl58 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLblEvrakNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl61 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl60 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl59 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblOzkod3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOzkod2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOzkod1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpFatAdr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtFatAdrTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFatAdresNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtFatAdrIl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFatAdrYetkili As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFatAdr1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFatAdr2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFatAdr3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFatAdrIlce As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFatAdrUlke As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFatPostaKodu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpSevkAdr As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtSevkAdrTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSevkAdresNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSevkIl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSevkYetkili As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSevkAdres As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSevkAdres2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSevkAdres3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSevkIlce As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSevkPostaKodu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSevkUlke As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabTasiyiciBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl78 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAracPlaka As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupControl9 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl72 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl73 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl74 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl75 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl10 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabDuzenlemeBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl64 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOnayAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKontrolAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHazAciklama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHazTar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtKontrolTar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtOnayTar As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtOnayKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtKontrolKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtHazKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl67 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl68 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl69 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl53 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDovKod As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colDovkur As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDovTutar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemButtonEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemButtonEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemButtonEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LabelControl56 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabDetayBilgi As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UserDetayTan1 As ObredexComponents.userDetayTan
    Friend WithEvents tabOdemePlan As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UserFinansTopluPlan1 As ObredexComponents.userFinansTopluPlan
    Friend WithEvents XtraUserControl11 As XtraUserControl1
    Friend WithEvents tabToplamlar As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl11 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKalamIndirimiDahilToplam As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIskontoTutar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtIskontoYuzde As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tabDocument As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UserDocument1 As ObredexComponents.userDocument
    Friend WithEvents tabBaglantiBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LabelControl80 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkFatura As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl79 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkIrsaliye As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtFatNo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtIrsNo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl71 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl70 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCarIsk As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKaynak As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtIsyeri As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtAkFlag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtgcflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl63 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl62 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl57 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSeviyeNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtsipfisrefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtrefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkiptal As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents colSIPHARMARKA As GridColumn
    Friend WithEvents colSIPHARKODTIP As GridColumn
    Friend WithEvents secKodTipi As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colSIPHARSTKKOD As GridColumn
    Friend WithEvents secstkkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARSTKCINS As GridColumn
    Friend WithEvents secstkcins As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARSTKBRM As GridColumn
    Friend WithEvents secBrm As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents colSIPHARMIKTAR As GridColumn
    Friend WithEvents colSIPHARMIKTAR2 As GridColumn
    Friend WithEvents colSIPHARMIKTAR3 As GridColumn
    Friend WithEvents colSIPHARFIYAT As GridColumn
    Friend WithEvents colSIPHARTERMINTAR As GridColumn
    Friend WithEvents colSIPHARVADETAR As GridColumn
    Friend WithEvents colSIPHARTUTAR As GridColumn
    Friend WithEvents colSIPHARKDVYUZ As GridColumn
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colSIPHARISKYUZ1 As GridColumn
    Friend WithEvents colSIPHARISKYUZ2 As GridColumn
    Friend WithEvents colSIPHARISKYUZ3 As GridColumn
    Friend WithEvents colSIPHARISKYUZ4 As GridColumn
    Friend WithEvents colSIPHARISKYUZ5 As GridColumn
    Friend WithEvents colSIPHARKDVTUTAR As GridColumn
    Friend WithEvents colSIPHARTOPLAMIND As GridColumn
    Friend WithEvents colSIPHARTAKIPNO As GridColumn
    Friend WithEvents secTakipNo As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARACIKLAMA As GridColumn
    Friend WithEvents colSIPHARFIYTIP As GridColumn
    Friend WithEvents secFiyTip As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHAROZKOD As GridColumn
    Friend WithEvents secHarOzkod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARDOVKOD As GridColumn
    Friend WithEvents secDovKod As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARDOVKUR As GridColumn
    Friend WithEvents colSIPHARDOVFIYAT As GridColumn
    Friend WithEvents colSIPHARDOVTUTAR As GridColumn
    Friend WithEvents colSIPHARBARKOD As GridColumn
    Friend WithEvents secOzdes As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHAROZDESKOD As GridColumn
    Friend WithEvents colSIPHARBENZERKOD As GridColumn
    Friend WithEvents colSIPHARACIKLAMA3 As GridColumn
    Friend WithEvents colSIPHARACIKLAMA2 As GridColumn
    Friend WithEvents colSIPHARACIKLAMA1 As GridColumn
    Friend WithEvents colSIPHARDOVTUR As GridColumn
    Friend WithEvents SecDovTur As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARISKYTUT1 As GridColumn
    Friend WithEvents colSIPHARISKYTUT2 As GridColumn
    Friend WithEvents colSIPHARISKYTUT3 As GridColumn
    Friend WithEvents colSIPHARISKYTUT4 As GridColumn
    Friend WithEvents colSIPHARISKYTUT5 As GridColumn
    Friend WithEvents colSIPHARDIGERIND As GridColumn
    Friend WithEvents colSIPHARDEPOKOD As GridColumn
    Friend WithEvents secDepo As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARAMBALAJ As GridColumn
    Friend WithEvents secAmbalaj As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARAMBALAJMIK As GridColumn
    Friend WithEvents colSIPHARNUMUNEONAY As GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colSIPHARPARTINO As GridColumn
    Friend WithEvents secParti As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARKDVMATRAH As GridColumn
    Friend WithEvents colSIPHAREBTEN As GridColumn
    Friend WithEvents colSIPHAREBTBOY As GridColumn
    Friend WithEvents colSIPHAREBTYUK As GridColumn
    Friend WithEvents colSIPHAREBTHCM As GridColumn
    Friend WithEvents colSIPHAREBTAGR As GridColumn
    Friend WithEvents colSIPHARSTKOZELLIK As GridColumn
    Friend WithEvents secOzellik As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colSIPHARTOPLAMTUT As GridColumn
    Friend WithEvents colSIPHAREKINT1 As GridColumn
    Friend WithEvents GridColumn1 As GridColumn
    Friend WithEvents seckalite As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secbirim1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents secbirim2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents sectarih As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents seccarpan As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents securetici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents UserStokBakiye1 As ObredexComponents.userStokBakiye
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BarHeaderItem2 As DevExpress.XtraBars.BarHeaderItem
    Friend WithEvents grupKapora As GroupControl
    Friend WithEvents LabelControl81 As LabelControl
End Class
