<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnketListesi
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnSiparistenLink As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnLinkKopyala As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnYenile As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDisaVer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pnlFiltre As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmbDurum As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblDurum As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAra As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAra As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridControlList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colRefNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSipNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCariKod As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCariUnvan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUrl As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGonTar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCvpTar As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTamam As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colYetkili As DevExpress.XtraGrid.Columns.GridColumn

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnketListesi))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnSiparistenLink = New DevExpress.XtraBars.BarButtonItem()
        Me.btnLinkKopyala = New DevExpress.XtraBars.BarButtonItem()
        Me.btnYenile = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDisaVer = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.pnlFiltre = New DevExpress.XtraEditors.PanelControl()
        Me.cmbDurum = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDurum = New DevExpress.XtraEditors.LabelControl()
        Me.txtAra = New DevExpress.XtraEditors.TextEdit()
        Me.lblAra = New DevExpress.XtraEditors.LabelControl()
        Me.GridControlList = New DevExpress.XtraGrid.GridControl()
        Me.GridViewList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colRefNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSipNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCariKod = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCariUnvan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUrl = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGonTar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCvpTar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTamam = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colYetkili = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFiltre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltre.SuspendLayout()
        CType(Me.cmbDurum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSiparistenLink, Me.btnLinkKopyala, Me.btnYenile, Me.btnDisaVer, Me.btnKapat})
        Me.BarManager1.MaxItemId = 5
        '
        'Bar1
        '
        Me.Bar1.BarName = "Müşteri Memnuniyet Anketleri"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnSiparistenLink, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnLinkKopyala, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnYenile, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnDisaVer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Müşteri Memnuniyet Anketleri"
        '
        'btnSiparistenLink
        '
        Me.btnSiparistenLink.Caption = "Cariden Link Oluştur"
        Me.btnSiparistenLink.Id = 0
        Me.btnSiparistenLink.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnSiparistenLink.Name = "btnSiparistenLink"
        '
        'btnLinkKopyala
        '
        Me.btnLinkKopyala.Caption = "Link Kopyala"
        Me.btnLinkKopyala.Id = 1
        Me.btnLinkKopyala.ImageOptions.Image = My.Resources.Resources.paste_16x16
        Me.btnLinkKopyala.Name = "btnLinkKopyala"
        '
        'btnYenile
        '
        Me.btnYenile.Caption = "Yenile (F5)"
        Me.btnYenile.Id = 2
        Me.btnYenile.ImageOptions.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.btnYenile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.btnYenile.Name = "btnYenile"
        '
        'btnDisaVer
        '
        Me.btnDisaVer.Caption = "Dışa Ver"
        Me.btnDisaVer.Id = 3
        Me.btnDisaVer.ImageOptions.Image = My.Resources.Resources.exportfile_16x16
        Me.btnDisaVer.Name = "btnDisaVer"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat (Esc)"
        Me.btnKapat.Id = 4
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
        Me.pnlFiltre.Controls.Add(Me.cmbDurum)
        Me.pnlFiltre.Controls.Add(Me.lblDurum)
        Me.pnlFiltre.Controls.Add(Me.txtAra)
        Me.pnlFiltre.Controls.Add(Me.lblAra)
        Me.pnlFiltre.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltre.Location = New System.Drawing.Point(0, 33)
        Me.pnlFiltre.Name = "pnlFiltre"
        Me.pnlFiltre.Size = New System.Drawing.Size(1180, 62)
        Me.pnlFiltre.TabIndex = 4
        '
        'cmbDurum
        '
        Me.cmbDurum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDurum.Location = New System.Drawing.Point(1008, 28)
        Me.cmbDurum.MenuManager = Me.BarManager1
        Me.cmbDurum.Name = "cmbDurum"
        Me.cmbDurum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDurum.Properties.Items.AddRange(New Object() {"Tümü", "Cevap Bekliyor", "Cevaplandı"})
        Me.cmbDurum.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDurum.Size = New System.Drawing.Size(160, 22)
        Me.cmbDurum.TabIndex = 1
        '
        'lblDurum
        '
        Me.lblDurum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDurum.Location = New System.Drawing.Point(1008, 10)
        Me.lblDurum.Name = "lblDurum"
        Me.lblDurum.Size = New System.Drawing.Size(31, 13)
        Me.lblDurum.TabIndex = 3
        Me.lblDurum.Text = "Durum"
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
        Me.GridViewList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRefNo, Me.colSipNo, Me.colCariKod, Me.colCariUnvan, Me.colUrl, Me.colGonTar, Me.colCvpTar, Me.colTamam, Me.colYetkili})
        Me.GridViewList.GridControl = Me.GridControlList
        Me.GridViewList.Name = "GridViewList"
        Me.GridViewList.OptionsBehavior.Editable = False
        Me.GridViewList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewList.OptionsView.ColumnAutoWidth = False
        Me.GridViewList.OptionsView.ShowAutoFilterRow = True
        Me.GridViewList.OptionsView.ShowGroupPanel = False
        Me.GridViewList.OptionsView.ShowIndicator = False
        '
        'colRefNo
        '
        Me.colRefNo.Caption = "Ref"
        Me.colRefNo.FieldName = "SIPMEMANKETREFNO"
        Me.colRefNo.Name = "colRefNo"
        Me.colRefNo.Visible = True
        Me.colRefNo.VisibleIndex = 0
        Me.colRefNo.Width = 60
        '
        'colSipNo
        '
        Me.colSipNo.Caption = "Sipariş No"
        Me.colSipNo.FieldName = "SIPMEMANKETSIPNO"
        Me.colSipNo.Name = "colSipNo"
        Me.colSipNo.Width = 110
        '
        'colCariKod
        '
        Me.colCariKod.Caption = "Cari Kod"
        Me.colCariKod.FieldName = "SIPMEMANKETCARKOD"
        Me.colCariKod.Name = "colCariKod"
        Me.colCariKod.Visible = True
        Me.colCariKod.VisibleIndex = 1
        Me.colCariKod.Width = 100
        '
        'colCariUnvan
        '
        Me.colCariUnvan.Caption = "Cari Ünvan"
        Me.colCariUnvan.FieldName = "SIPMEMANKETCARUNVAN"
        Me.colCariUnvan.Name = "colCariUnvan"
        Me.colCariUnvan.Visible = True
        Me.colCariUnvan.VisibleIndex = 2
        Me.colCariUnvan.Width = 260
        '
        'colUrl
        '
        Me.colUrl.Caption = "Link"
        Me.colUrl.FieldName = "SIPMEMANKETURL"
        Me.colUrl.Name = "colUrl"
        Me.colUrl.Visible = True
        Me.colUrl.VisibleIndex = 3
        Me.colUrl.Width = 320
        '
        'colGonTar
        '
        Me.colGonTar.Caption = "Gönderim"
        Me.colGonTar.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.colGonTar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colGonTar.FieldName = "SIPMEMANKETGONTRH"
        Me.colGonTar.Name = "colGonTar"
        Me.colGonTar.Visible = True
        Me.colGonTar.VisibleIndex = 4
        Me.colGonTar.Width = 120
        '
        'colCvpTar
        '
        Me.colCvpTar.Caption = "Cevap"
        Me.colCvpTar.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm"
        Me.colCvpTar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colCvpTar.FieldName = "SIPMEMANKETCVPTRH"
        Me.colCvpTar.Name = "colCvpTar"
        Me.colCvpTar.Visible = True
        Me.colCvpTar.VisibleIndex = 5
        Me.colCvpTar.Width = 120
        '
        'colTamam
        '
        Me.colTamam.Caption = "Tamam"
        Me.colTamam.FieldName = "SIPMEMANKETTAMAM"
        Me.colTamam.Name = "colTamam"
        Me.colTamam.Visible = True
        Me.colTamam.VisibleIndex = 6
        Me.colTamam.Width = 70
        '
        'colYetkili
        '
        Me.colYetkili.Caption = "Yetkili"
        Me.colYetkili.FieldName = "SIPMEMANKETYETADI"
        Me.colYetkili.Name = "colYetkili"
        Me.colYetkili.Visible = True
        Me.colYetkili.VisibleIndex = 7
        Me.colYetkili.Width = 140
        '
        'FrmAnketListesi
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
        Me.IconOptions.Image = CType(resources.GetObject("FrmAnketListesi.IconOptions.Image"), System.Drawing.Image)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(980, 600)
        Me.Name = "FrmAnketListesi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Müşteri Memnuniyet Anketleri"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFiltre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltre.ResumeLayout(False)
        Me.pnlFiltre.PerformLayout()
        CType(Me.cmbDurum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAra.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
