<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnketLinkOlustur
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnketLinkOlustur))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnOlustur = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKopyala = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKapat = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.btnCariSec = New DevExpress.XtraEditors.SimpleButton()
        Me.txtLink = New DevExpress.XtraEditors.MemoEdit()
        Me.lblLink = New DevExpress.XtraEditors.LabelControl()
        Me.cmbBirim = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblBirim = New DevExpress.XtraEditors.LabelControl()
        Me.cmbDil = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblDil = New DevExpress.XtraEditors.LabelControl()
        Me.txtCariUnvan = New DevExpress.XtraEditors.TextEdit()
        Me.lblCariUnvan = New DevExpress.XtraEditors.LabelControl()
        Me.txtCariKod = New DevExpress.XtraEditors.TextEdit()
        Me.lblCariKod = New DevExpress.XtraEditors.LabelControl()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.txtLink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBirim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCariUnvan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCariKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnOlustur, Me.btnKopyala, Me.btnKapat})
        Me.BarManager1.MaxItemId = 3
        '
        'Bar1
        '
        Me.Bar1.BarName = "Anket Linki Oluştur"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnOlustur, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKopyala, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnKapat, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Anket Linki Oluştur"
        '
        'btnOlustur
        '
        Me.btnOlustur.Caption = "Oluştur"
        Me.btnOlustur.Id = 0
        Me.btnOlustur.ImageOptions.Image = My.Resources.Resources.apply_16x16
        Me.btnOlustur.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnOlustur.Name = "btnOlustur"
        '
        'btnKopyala
        '
        Me.btnKopyala.Caption = "Link Kopyala"
        Me.btnKopyala.Id = 1
        Me.btnKopyala.ImageOptions.Image = My.Resources.Resources.paste_16x16
        Me.btnKopyala.Name = "btnKopyala"
        '
        'btnKapat
        '
        Me.btnKapat.Caption = "Kapat (Esc)"
        Me.btnKapat.Id = 2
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
        Me.barDockControlTop.Size = New System.Drawing.Size(620, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 300)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(620, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 267)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(620, 33)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 267)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnCariSec)
        Me.pnlMain.Controls.Add(Me.txtLink)
        Me.pnlMain.Controls.Add(Me.lblLink)
        Me.pnlMain.Controls.Add(Me.cmbBirim)
        Me.pnlMain.Controls.Add(Me.lblBirim)
        Me.pnlMain.Controls.Add(Me.cmbDil)
        Me.pnlMain.Controls.Add(Me.lblDil)
        Me.pnlMain.Controls.Add(Me.txtCariUnvan)
        Me.pnlMain.Controls.Add(Me.lblCariUnvan)
        Me.pnlMain.Controls.Add(Me.txtCariKod)
        Me.pnlMain.Controls.Add(Me.lblCariKod)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 33)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(14)
        Me.pnlMain.Size = New System.Drawing.Size(620, 267)
        Me.pnlMain.TabIndex = 4
        '
        'btnCariSec
        '
        Me.btnCariSec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCariSec.ImageOptions.Image = My.Resources.Resources.findcustomers_16x16
        Me.btnCariSec.Location = New System.Drawing.Point(521, 26)
        Me.btnCariSec.Name = "btnCariSec"
        Me.btnCariSec.Size = New System.Drawing.Size(82, 24)
        Me.btnCariSec.TabIndex = 1
        Me.btnCariSec.Text = "Cari Seç"
        '
        'txtLink
        '
        Me.txtLink.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLink.Location = New System.Drawing.Point(102, 178)
        Me.txtLink.MenuManager = Me.BarManager1
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Properties.ReadOnly = True
        Me.txtLink.Size = New System.Drawing.Size(501, 68)
        Me.txtLink.TabIndex = 4
        '
        'lblLink
        '
        Me.lblLink.Location = New System.Drawing.Point(18, 182)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(18, 13)
        Me.lblLink.TabIndex = 10
        Me.lblLink.Text = "Link"
        '
        'cmbBirim
        '
        Me.cmbBirim.Location = New System.Drawing.Point(102, 110)
        Me.cmbBirim.MenuManager = Me.BarManager1
        Me.cmbBirim.Name = "cmbBirim"
        Me.cmbBirim.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbBirim.Properties.Items.AddRange(New Object() {"Satış", "Servis"})
        Me.cmbBirim.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbBirim.Size = New System.Drawing.Size(160, 22)
        Me.cmbBirim.TabIndex = 2
        '
        'lblBirim
        '
        Me.lblBirim.Location = New System.Drawing.Point(18, 114)
        Me.lblBirim.Name = "lblBirim"
        Me.lblBirim.Size = New System.Drawing.Size(24, 13)
        Me.lblBirim.TabIndex = 12
        Me.lblBirim.Text = "Birim"
        '
        'cmbDil
        '
        Me.cmbDil.Location = New System.Drawing.Point(102, 142)
        Me.cmbDil.MenuManager = Me.BarManager1
        Me.cmbDil.Name = "cmbDil"
        Me.cmbDil.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDil.Properties.Items.AddRange(New Object() {"Türkçe", "İngilizce"})
        Me.cmbDil.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDil.Size = New System.Drawing.Size(160, 22)
        Me.cmbDil.TabIndex = 3
        '
        'lblDil
        '
        Me.lblDil.Location = New System.Drawing.Point(18, 146)
        Me.lblDil.Name = "lblDil"
        Me.lblDil.Size = New System.Drawing.Size(11, 13)
        Me.lblDil.TabIndex = 8
        Me.lblDil.Text = "Dil"
        '
        'txtCariUnvan
        '
        Me.txtCariUnvan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCariUnvan.Location = New System.Drawing.Point(102, 68)
        Me.txtCariUnvan.MenuManager = Me.BarManager1
        Me.txtCariUnvan.Name = "txtCariUnvan"
        Me.txtCariUnvan.Properties.ReadOnly = True
        Me.txtCariUnvan.Size = New System.Drawing.Size(501, 22)
        Me.txtCariUnvan.TabIndex = 7
        '
        'lblCariUnvan
        '
        Me.lblCariUnvan.Location = New System.Drawing.Point(18, 72)
        Me.lblCariUnvan.Name = "lblCariUnvan"
        Me.lblCariUnvan.Size = New System.Drawing.Size(53, 13)
        Me.lblCariUnvan.TabIndex = 6
        Me.lblCariUnvan.Text = "Cari Ünvan"
        '
        'txtCariKod
        '
        Me.txtCariKod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCariKod.Location = New System.Drawing.Point(102, 27)
        Me.txtCariKod.MenuManager = Me.BarManager1
        Me.txtCariKod.Name = "txtCariKod"
        Me.txtCariKod.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCariKod.Size = New System.Drawing.Size(413, 22)
        Me.txtCariKod.TabIndex = 0
        '
        'lblCariKod
        '
        Me.lblCariKod.Location = New System.Drawing.Point(18, 31)
        Me.lblCariKod.Name = "lblCariKod"
        Me.lblCariKod.Size = New System.Drawing.Size(40, 13)
        Me.lblCariKod.TabIndex = 0
        Me.lblCariKod.Text = "Cari Kod"
        '
        'FrmAnketLinkOlustur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 300)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Image = CType(resources.GetObject("FrmAnketLinkOlustur.IconOptions.Image"), System.Drawing.Image)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAnketLinkOlustur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anket Linki Oluştur"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.txtLink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBirim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCariUnvan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCariKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnOlustur As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKopyala As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pnlMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblCariKod As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCariKod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnCariSec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCariUnvan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCariUnvan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDil As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbDil As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblLink As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLink As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lblBirim As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbBirim As DevExpress.XtraEditors.ComboBoxEdit
End Class
