Imports System.ComponentModel
Imports DevExpress.XtraRichEdit.Model
Imports ObredexCariForms
Imports ObredexCommon
Imports ObredexComponents
Imports ObredexForms
Imports ObredexLisans
Imports RalroZo.frmPanel
Imports ObredexResources
Imports ObredexResources.Resources
Imports ObredexStokForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMusteriSikayet
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every WithEvents field binds its Handles-clause event handlers to whatever object the field
    ''' currently holds. Assigning a different control to one of these fields moves those handlers
    ''' from the old control to the new one. Assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    ''' <summary>
    ''' Bar1 is a DevExpress Bar, a toolbar whose items are managed by BarManager1. The button items
    ''' declared below raise ItemClick through the bar system rather than acting as stand-alone
    ''' controls.
    ''' </summary>
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' These five BarButtonItem fields are bar items, not Controls, so none of them appears in a
    ''' Controls collection. A Handles clause on one of them names an item event such as ItemClick,
    ''' not a control Click.
    ''' </summary>
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKaydet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnListe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSiparisKalemiSec As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' The four BarDockControl fields are the top, bottom, left and right docking areas that a
    ''' BarManager uses to place bars along the edges of the form.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' SplitContainerControl1 divides its area into two panels, each holding its own child
    ''' controls, with a movable splitter between them.
    ''' </summary>
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' cmbDurumFiltre is a ComboBoxEdit. Its Items collection holds the choices offered, and unless
    ''' its TextEditStyle is restricted, the user can also type text that is not in that list.
    ''' </summary>
    Friend WithEvents cmbDurumFiltre As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblDurumFiltre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAra As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAra As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' GridControlList only hosts views. GridViewList is the view that owns the column objects
    ''' below, so sorting, filtering and the focused row are read through GridViewList rather than
    ''' through the grid control.
    ''' </summary>
    Friend WithEvents GridControlList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewList As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Declaration order of these GridColumn fields does not set display order. Each column's
    ''' VisibleIndex does that, and a column with a VisibleIndex of -1 stays hidden.
    ''' </summary>
    Friend WithEvents colSikRefNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTarih As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDurum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOncelik As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCariUnvan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStok As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMiktar As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' tabs is an XtraTabControl, and tabGenel and tabDokuman are its pages. Controls on a page
    ''' that is not selected still exist and keep their values.
    ''' </summary>
    Friend WithEvents tabs As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabGenel As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents pnlGenel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpSikayet As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tabDokuman As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents doc As ObredexComponents.userDocument
    Friend WithEvents txtSikRefNo As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' txtTarih is a DateEdit whose EditValue is Nothing when no date is entered, so code that
    ''' reads it as a date must handle the empty case before converting.
    ''' </summary>
    Friend WithEvents txtTarih As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtDurum As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtOncelik As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSipRefNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTakipNo As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' txtCariKod is a ButtonEdit, a text box with buttons at its side. Pressing a button raises
    ''' ButtonClick, while typing into the box raises only the usual editing events.
    ''' </summary>
    Friend WithEvents txtCariKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtCariUnvan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtStkKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtStkCins As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBirim As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPartiNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSeriNo1 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The quantity, weight, count, price, cost and duration inputs declared from here on are
    ''' SpinEdit controls, whose Value is a Decimal rather than a Double or Integer.
    ''' </summary>
    Friend WithEvents txtSipMiktar As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' A SpinEdit enforces its MinValue and MaxValue only when they differ. When both are zero, the
    ''' control imposes no limit at all. Converting its Decimal Value to Double can round it.
    ''' </summary>
    Friend WithEvents txtTesMiktar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtAcikMiktar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSikMiktar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSikTip As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtMusteriBeklenti As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' txtSikayetAciklama is a MemoEdit, so its text can span several lines and contain line breaks
    ''' that the single-line TextEdit fields cannot hold.
    ''' </summary>
    Friend WithEvents txtSikayetAciklama As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' LabelControl fields only display text and take no input, so values that are saved or checked
    ''' come from the editor fields, never from these labels.
    ''' </summary>
    Friend WithEvents lblSikRefNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTarih As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDurum As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblOncelik As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSipRefNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTakipNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCariKod As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCariUnvan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStkKod As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStkCins As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBirim As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPartiNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSeriNo1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSipMiktar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTesMiktar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAcikMiktar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSikMiktar As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSikTip As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMusteriBeklenti As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSikayetAciklama As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtMusteriSikayetNo As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' txtYurtIciDisi, txtHataProsesi, txtTespitYeri and txtTespitSekli are ComboBoxEdit controls.
    ''' Each one's Items list defines the choices it offers, and the current choice is read from
    ''' EditValue or Text.
    ''' </summary>
    Friend WithEvents txtYurtIciDisi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtHataProsesi As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTespitYeri As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtTespitSekli As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtMalzemeKalitesi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAgirlik As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtToplamAgirlik As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtReworkAdet As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSortingFiyat As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtRetouchingFiyat As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSikayetMaliyeti As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtUrunFiyati As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtIadeMaliyeti As DevExpress.XtraEditors.SpinEdit
    ''' <summary>
    ''' txtDovizKodu is a ButtonEdit like txtCariKod and txtStkKod, so choosing a value through its
    ''' button and typing a code into it directly are separate paths into the same text.
    ''' </summary>
    Friend WithEvents txtDovizKodu As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' txtKapanmaTarihi, like txtTarih, is a DateEdit, and either one can be empty on its own. Code
    ''' comparing the two dates must first check that both are set.
    ''' </summary>
    Friend WithEvents txtKapanmaTarihi As DevExpress.XtraEditors.DateEdit
    ''' <summary>
    ''' txtCozumSuresi is a SpinEdit, so its Value is a Decimal even when it counts whole units.
    ''' Converting it with CInt rounds to the nearest even number on a half, so 2.5 becomes 2.
    ''' </summary>
    Friend WithEvents txtCozumSuresi As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtRamsLcc As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblMusteriSikayetNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblYurtIciDisi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHataProsesi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTespitYeri As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTespitSekli As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMalzemeKalitesi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAgirlik As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToplamAgirlik As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblReworkAdet As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSortingFiyat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRetouchingFiyat As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSikayetMaliyeti As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUrunFiyati As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIadeMaliyeti As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDovizBilgi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblKapanmaTarihi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCozumSuresi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRamsLcc As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The behavior manager is declared along with the other designer-created fields. Replacing it
    ''' at run time leaves any behaviors registered with the old instance behind.
    ''' </summary>
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager

    ''' <summary>
    ''' Neither flag has an initializer, so each new instance of the form starts with both set to
    ''' False. Code that reads a flag before anything sets it sees False.
    ''' </summary>
    Private HesaplamaBekle As Boolean
    ''' <summary>
    ''' Being Private, this flag can be read or changed only by members of this class. Each form
    ''' instance holds its own copy, so setting it on one open form leaves any other open instance
    ''' unchanged.
    ''' </summary>
    Private SikayetKolonlariKontrolEdildi As Boolean

End Class
