Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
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
        Dim LevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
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
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject41 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject42 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject43 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject44 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject45 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject46 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject47 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject48 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject49 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject50 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject51 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject52 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions14 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject53 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject54 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject55 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject56 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        EditorButtonImageOptions1.Image = My.Resources.Resources.adateoccurring_16x16
        Me.txtIrsTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtIrsTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtIrsTar.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtIrsTar.Properties.ReadOnly = True
        Me.txtIrsTar.Size = New System.Drawing.Size(117, 20)
        Me.txtIrsTar.TabIndex = 2000000025
        '
        'chkIrsaliye
        '
        Me.chkIrsaliye.Enabled = False
        Me.chkIrsaliye.Location = New System.Drawing.Point(320, 79)
        Me.chkIrsaliye.MenuManager = Me.RibbonControl1
        Me.chkIrsaliye.Name = "chkIrsaliye"
        Me.chkIrsaliye.Properties.Caption = "İrsaliyeleşti"
        Me.chkIrsaliye.Size = New System.Drawing.Size(83, 20)
        Me.chkIrsaliye.TabIndex = 2000000024
        '
        'txtFatNo
        '
        Me.txtFatNo.EnterMoveNextControl = True
        Me.txtFatNo.Location = New System.Drawing.Point(533, 22)
        Me.txtFatNo.Name = "txtFatNo"
        Me.txtFatNo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFatNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFatNo.Properties.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions54.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions55.Image"), System.Drawing.Image)
        Me.txtFatNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFatNo.Properties.ReadOnly = True
        Me.txtFatNo.Size = New System.Drawing.Size(117, 20)
        Me.txtFatNo.TabIndex = 2
        '
        'txtIrsNo
        '
        Me.txtIrsNo.EnterMoveNextControl = True
        Me.txtIrsNo.Location = New System.Drawing.Point(320, 22)
        Me.txtIrsNo.Name = "txtIrsNo"
        Me.txtIrsNo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtIrsNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtIrsNo.Properties.AutoHeight = False
        EditorButtonImageOptions4.Image = CType(resources.GetObject("EditorButtonImageOptions56.Image"), System.Drawing.Image)
        EditorButtonImageOptions5.Image = CType(resources.GetObject("EditorButtonImageOptions57.Image"), System.Drawing.Image)
        Me.txtIrsNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtIrsNo.Properties.ReadOnly = True
        Me.txtIrsNo.Size = New System.Drawing.Size(117, 20)
        Me.txtIrsNo.TabIndex = 1
        '
        'LabelControl71
        '
        Me.LabelControl71.Location = New System.Drawing.Point(459, 25)
        Me.LabelControl71.Name = "LabelControl71"
        Me.LabelControl71.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl71.TabIndex = 2000000023
        Me.LabelControl71.Text = "Fatura No"
        '
        'LabelControl70
        '
        Me.LabelControl70.Location = New System.Drawing.Point(245, 25)
        Me.LabelControl70.Name = "LabelControl70"
        Me.LabelControl70.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl70.TabIndex = 2000000021
        Me.LabelControl70.Text = "İrsaliye No"
        '
        'txtCarIsk
        '
        Me.txtCarIsk.Location = New System.Drawing.Point(930, 78)
        Me.txtCarIsk.MenuManager = Me.RibbonControl1
        Me.txtCarIsk.Name = "txtCarIsk"
        Me.txtCarIsk.Size = New System.Drawing.Size(32, 22)
        Me.txtCarIsk.TabIndex = 8
        Me.txtCarIsk.Visible = False
        '
        'txtKaynak
        '
        Me.txtKaynak.Location = New System.Drawing.Point(95, 79)
        Me.txtKaynak.MenuManager = Me.RibbonControl1
        Me.txtKaynak.Name = "txtKaynak"
        Me.txtKaynak.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtKaynak.Properties.NullText = ""
        Me.txtKaynak.Properties.ReadOnly = True
        Me.txtKaynak.Size = New System.Drawing.Size(117, 22)
        Me.txtKaynak.TabIndex = 4
        '
        'txtIsyeri
        '
        Me.txtIsyeri.EditValue = "Merkez"
        Me.txtIsyeri.Location = New System.Drawing.Point(95, 106)
        Me.txtIsyeri.MenuManager = Me.RibbonControl1
        Me.txtIsyeri.Name = "txtIsyeri"
        Me.txtIsyeri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtIsyeri.Size = New System.Drawing.Size(117, 22)
        Me.txtIsyeri.TabIndex = 5
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(930, 104)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Caption = "İptal"
        Me.CheckEdit2.Size = New System.Drawing.Size(62, 20)
        Me.CheckEdit2.TabIndex = 9
        Me.CheckEdit2.Visible = False
        '
        'txtAkFlag
        '
        Me.txtAkFlag.EditValue = "2"
        Me.txtAkFlag.EnterMoveNextControl = True
        Me.txtAkFlag.Location = New System.Drawing.Point(930, 48)
        Me.txtAkFlag.Name = "txtAkFlag"
        Me.txtAkFlag.Size = New System.Drawing.Size(32, 22)
        Me.txtAkFlag.TabIndex = 7
        Me.txtAkFlag.Visible = False
        '
        'txtgcflag
        '
        Me.txtgcflag.EditValue = "2"
        Me.txtgcflag.EnterMoveNextControl = True
        Me.txtgcflag.Location = New System.Drawing.Point(930, 22)
        Me.txtgcflag.Name = "txtgcflag"
        Me.txtgcflag.Size = New System.Drawing.Size(32, 22)
        Me.txtgcflag.TabIndex = 6
        Me.txtgcflag.Visible = False
        '
        'LabelControl63
        '
        Me.LabelControl63.Location = New System.Drawing.Point(11, 53)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl63.TabIndex = 2000000007
        Me.LabelControl63.Text = "Seviye No"
        '
        'LabelControl62
        '
        Me.LabelControl62.Location = New System.Drawing.Point(11, 82)
        Me.LabelControl62.Name = "LabelControl62"
        Me.LabelControl62.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl62.TabIndex = 2000000008
        Me.LabelControl62.Text = "Kaynak"
        '
        'LabelControl57
        '
        Me.LabelControl57.Location = New System.Drawing.Point(11, 109)
        Me.LabelControl57.Name = "LabelControl57"
        Me.LabelControl57.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl57.TabIndex = 2000000009
        Me.LabelControl57.Text = "İşyeri Kodu"
        '
        'LabelControl31
        '
        Me.LabelControl31.Location = New System.Drawing.Point(11, 25)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl31.TabIndex = 2000000010
        Me.LabelControl31.Text = "Sipariş No"
        '
        'LabelControl32
        '
        Me.LabelControl32.Location = New System.Drawing.Point(1081, 53)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl32.TabIndex = 2000000011
        Me.LabelControl32.Text = "Kayıt No"
        Me.LabelControl32.Visible = False
        '
        'txtSeviyeNo
        '
        Me.txtSeviyeNo.EnterMoveNextControl = True
        Me.txtSeviyeNo.Location = New System.Drawing.Point(95, 49)
        Me.txtSeviyeNo.Name = "txtSeviyeNo"
        Me.txtSeviyeNo.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtSeviyeNo.Properties.Appearance.Options.UseForeColor = True
        Me.txtSeviyeNo.Properties.ReadOnly = True
        Me.txtSeviyeNo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSeviyeNo.Size = New System.Drawing.Size(117, 22)
        Me.txtSeviyeNo.TabIndex = 3
        '
        'txtsipfisrefno
        '
        Me.txtsipfisrefno.AllowDrop = True
        Me.txtsipfisrefno.EnterMoveNextControl = True
        Me.txtsipfisrefno.Location = New System.Drawing.Point(95, 22)
        Me.txtsipfisrefno.Name = "txtsipfisrefno"
        Me.txtsipfisrefno.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtsipfisrefno.Properties.Appearance.Options.UseForeColor = True
        Me.txtsipfisrefno.Properties.ReadOnly = True
        Me.txtsipfisrefno.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtsipfisrefno.Size = New System.Drawing.Size(117, 22)
        Me.txtsipfisrefno.TabIndex = 0
        '
        'txtrefno
        '
        Me.txtrefno.EditValue = "0"
        Me.txtrefno.EnterMoveNextControl = True
        Me.txtrefno.Location = New System.Drawing.Point(1165, 50)
        Me.txtrefno.Name = "txtrefno"
        Me.txtrefno.Properties.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.txtrefno.Properties.Appearance.Options.UseForeColor = True
        Me.txtrefno.Properties.ReadOnly = True
        Me.txtrefno.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtrefno.Size = New System.Drawing.Size(117, 22)
        Me.txtrefno.TabIndex = 10
        Me.txtrefno.Visible = False
        '
        'chkiptal
        '
        Me.chkiptal.Location = New System.Drawing.Point(25, 233)
        Me.chkiptal.Name = "chkiptal"
        Me.chkiptal.Properties.Caption = "İptal"
        Me.chkiptal.Size = New System.Drawing.Size(93, 20)
        Me.chkiptal.TabIndex = 2000000003
        Me.chkiptal.Visible = False
        '
        'GroupControl1
        '
        Me.GroupControl1.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl1.Controls.Add(Me.GridControl1)
        Me.GroupControl1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.GroupStyle = DevExpress.Utils.GroupStyle.Standard
        Me.GroupControl1.Location = New System.Drawing.Point(0, 294)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1808, 385)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Kalem Bilgileri"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        LevelNode3.RelationName = "Level1"
        Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {LevelNode3})
        Me.GridControl1.Location = New System.Drawing.Point(2, 49)
        Me.GridControl1.MainView = Me.FrmSipFisGridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secstkkod, Me.secstkcins, Me.seckalite, Me.secbirim1, Me.secbirim2, Me.sectarih, Me.RepositoryItemButtonEdit1, Me.seccarpan, Me.RepositoryItemButtonEdit3, Me.securetici, Me.secBrm, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.secFiyTip, Me.secHarOzkod, Me.secDovKod, Me.secOzdes, Me.secKodTipi, Me.secTakipNo, Me.RepositoryItemCalcEdit1, Me.SecDovTur, Me.secDepo, Me.secParti, Me.secAmbalaj, Me.secOzellik, Me.RepositoryItemCheckEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(1804, 334)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FrmSipFisGridView1})
        '
        'FrmSipFisGridView1
        '
        Me.FrmSipFisGridView1.ColumnPanelRowHeight = 30
        Me.FrmSipFisGridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSIPHARKODTIP, Me.colSIPHARSTKKOD, Me.colSIPHARSTKCINS, Me.colSIPHARSTKBRM, Me.colSIPHARMIKTAR, Me.colSIPHARMIKTAR2, Me.colSIPHARMIKTAR3, Me.colSIPHARFIYAT, Me.colSIPHARTERMINTAR, Me.colSIPHARVADETAR, Me.colSIPHARTUTAR, Me.colSIPHARKDVYUZ, Me.colSIPHARISKYUZ1, Me.colSIPHARISKYUZ2, Me.colSIPHARISKYUZ3, Me.colSIPHARISKYUZ4, Me.colSIPHARISKYUZ5, Me.colSIPHARKDVTUTAR, Me.colSIPHARTOPLAMIND, Me.colSIPHARTAKIPNO, Me.colSIPHARACIKLAMA, Me.colSIPHARFIYTIP, Me.colSIPHAROZKOD, Me.colSIPHARMARKA, Me.colSIPHARDOVKOD, Me.colSIPHARDOVKUR, Me.colSIPHARDOVFIYAT, Me.colSIPHARDOVTUTAR, Me.colSIPHARBARKOD, Me.colSIPHAROZDESKOD, Me.colSIPHARBENZERKOD, Me.colSIPHARACIKLAMA3, Me.colSIPHARACIKLAMA2, Me.colSIPHARACIKLAMA1, Me.colSIPHARDOVTUR, Me.colSIPHARISKYTUT1, Me.colSIPHARISKYTUT2, Me.colSIPHARISKYTUT3, Me.colSIPHARISKYTUT4, Me.colSIPHARISKYTUT5, Me.colSIPHARDIGERIND, Me.colSIPHARDEPOKOD, Me.colSIPHARAMBALAJ, Me.colSIPHARAMBALAJMIK, Me.colSIPHARNUMUNEONAY, Me.colSIPHARPARTINO, Me.colSIPHARKDVMATRAH, Me.colSIPHAREBTEN, Me.colSIPHAREBTBOY, Me.colSIPHAREBTYUK, Me.colSIPHAREBTHCM, Me.colSIPHAREBTAGR, Me.colSIPHARSTKOZELLIK, Me.colSIPHARTOPLAMTUT, Me.colSIPHAREKINT1, Me.GridColumn1})
        Me.FrmSipFisGridView1.GridControl = Me.GridControl1
        Me.FrmSipFisGridView1.Name = "FrmSipFisGridView1"
        Me.FrmSipFisGridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.FrmSipFisGridView1.OptionsView.ColumnAutoWidth = False
        Me.FrmSipFisGridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.FrmSipFisGridView1.OptionsView.ShowGroupPanel = False
        '
        'colSIPHARMARKA
        '
        Me.colSIPHARMARKA.Caption = "Marka"
        Me.colSIPHARMARKA.FieldName = "SIPHARMARKA"
        Me.colSIPHARMARKA.Name = "colSIPHARMARKA"
        Me.colSIPHARMARKA.Visible = True
        Me.colSIPHARMARKA.VisibleIndex = 3
        Me.colSIPHARMARKA.Width = 110
        '
        'colSIPHARKODTIP
        '
        Me.colSIPHARKODTIP.Caption = "Kod Tipi"
        Me.colSIPHARKODTIP.ColumnEdit = Me.secKodTipi
        Me.colSIPHARKODTIP.FieldName = "SIPHARKODTIP"
        Me.colSIPHARKODTIP.Name = "colSIPHARKODTIP"
        Me.colSIPHARKODTIP.Visible = True
        Me.colSIPHARKODTIP.VisibleIndex = 0
        Me.colSIPHARKODTIP.Width = 98
        '
        'secKodTipi
        '
        Me.secKodTipi.AutoHeight = False
        Me.secKodTipi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKodTipi.Name = "secKodTipi"
        Me.secKodTipi.NullText = ""
        '
        'colSIPHARSTKKOD
        '
        Me.colSIPHARSTKKOD.Caption = "Ürün Kodu"
        Me.colSIPHARSTKKOD.ColumnEdit = Me.secstkkod
        Me.colSIPHARSTKKOD.FieldName = "SIPHARSTKKOD"
        Me.colSIPHARSTKKOD.Name = "colSIPHARSTKKOD"
        Me.colSIPHARSTKKOD.Visible = True
        Me.colSIPHARSTKKOD.VisibleIndex = 1
        Me.colSIPHARSTKKOD.Width = 107
        '
        'secstkkod
        '
        Me.secstkkod.AutoHeight = False
        Me.secstkkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secstkkod.Name = "secstkkod"
        '
        'colSIPHARSTKCINS
        '
        Me.colSIPHARSTKCINS.Caption = "Ürün Cinsi"
        Me.colSIPHARSTKCINS.ColumnEdit = Me.secstkcins
        Me.colSIPHARSTKCINS.FieldName = "SIPHARSTKCINS"
        Me.colSIPHARSTKCINS.Name = "colSIPHARSTKCINS"
        Me.colSIPHARSTKCINS.Visible = True
        Me.colSIPHARSTKCINS.VisibleIndex = 2
        Me.colSIPHARSTKCINS.Width = 121
        '
        'secstkcins
        '
        Me.secstkcins.AutoHeight = False
        Me.secstkcins.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.secstkcins.Name = "secstkcins"
        '
        'colSIPHARSTKBRM
        '
        Me.colSIPHARSTKBRM.Caption = "Birim"
        Me.colSIPHARSTKBRM.ColumnEdit = Me.secBrm
        Me.colSIPHARSTKBRM.FieldName = "SIPHARSTKBRM"
        Me.colSIPHARSTKBRM.Name = "colSIPHARSTKBRM"
        Me.colSIPHARSTKBRM.Visible = True
        Me.colSIPHARSTKBRM.VisibleIndex = 4
        Me.colSIPHARSTKBRM.Width = 61
        '
        'secBrm
        '
        Me.secBrm.AutoHeight = False
        Me.secBrm.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secBrm.Name = "secBrm"
        '
        'colSIPHARMIKTAR
        '
        Me.colSIPHARMIKTAR.Caption = "Miktar"
        Me.colSIPHARMIKTAR.FieldName = "SIPHARMIKTAR"
        Me.colSIPHARMIKTAR.Name = "colSIPHARMIKTAR"
        Me.colSIPHARMIKTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR", "{0:n2}")})
        Me.colSIPHARMIKTAR.Visible = True
        Me.colSIPHARMIKTAR.VisibleIndex = 5
        Me.colSIPHARMIKTAR.Width = 98
        '
        'colSIPHARMIKTAR2
        '
        Me.colSIPHARMIKTAR2.Caption = "Miktar 2"
        Me.colSIPHARMIKTAR2.FieldName = "SIPHARMIKTAR2"
        Me.colSIPHARMIKTAR2.Name = "colSIPHARMIKTAR2"
        Me.colSIPHARMIKTAR2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR2", "{0:n2}")})
        Me.colSIPHARMIKTAR2.Visible = True
        Me.colSIPHARMIKTAR2.VisibleIndex = 6
        Me.colSIPHARMIKTAR2.Width = 128
        '
        'colSIPHARMIKTAR3
        '
        Me.colSIPHARMIKTAR3.Caption = "Miktar 3"
        Me.colSIPHARMIKTAR3.FieldName = "SIPHARMIKTAR3"
        Me.colSIPHARMIKTAR3.Name = "colSIPHARMIKTAR3"
        Me.colSIPHARMIKTAR3.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARMIKTAR3", "{0:n2}")})
        Me.colSIPHARMIKTAR3.Visible = True
        Me.colSIPHARMIKTAR3.VisibleIndex = 7
        Me.colSIPHARMIKTAR3.Width = 88
        '
        'colSIPHARFIYAT
        '
        Me.colSIPHARFIYAT.Caption = "Birim Fiyat"
        Me.colSIPHARFIYAT.FieldName = "SIPHARFIYAT"
        Me.colSIPHARFIYAT.Name = "colSIPHARFIYAT"
        Me.colSIPHARFIYAT.Tag = "FIYAT"
        Me.colSIPHARFIYAT.Visible = True
        Me.colSIPHARFIYAT.VisibleIndex = 12
        Me.colSIPHARFIYAT.Width = 121
        '
        'colSIPHARTERMINTAR
        '
        Me.colSIPHARTERMINTAR.Caption = "Termin Tarihi"
        Me.colSIPHARTERMINTAR.DisplayFormat.FormatString = "D"
        Me.colSIPHARTERMINTAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPHARTERMINTAR.FieldName = "SIPHARTERMINTAR"
        Me.colSIPHARTERMINTAR.Name = "colSIPHARTERMINTAR"
        Me.colSIPHARTERMINTAR.Visible = True
        Me.colSIPHARTERMINTAR.VisibleIndex = 31
        Me.colSIPHARTERMINTAR.Width = 106
        '
        'colSIPHARVADETAR
        '
        Me.colSIPHARVADETAR.Caption = "Vade Tarihi"
        Me.colSIPHARVADETAR.DisplayFormat.FormatString = "D"
        Me.colSIPHARVADETAR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colSIPHARVADETAR.FieldName = "SIPHARVADETAR"
        Me.colSIPHARVADETAR.Name = "colSIPHARVADETAR"
        Me.colSIPHARVADETAR.Visible = True
        Me.colSIPHARVADETAR.VisibleIndex = 32
        Me.colSIPHARVADETAR.Width = 106
        '
        'colSIPHARTUTAR
        '
        Me.colSIPHARTUTAR.Caption = "Tutar"
        Me.colSIPHARTUTAR.FieldName = "SIPHARTUTAR"
        Me.colSIPHARTUTAR.Name = "colSIPHARTUTAR"
        Me.colSIPHARTUTAR.OptionsColumn.AllowEdit = False
        Me.colSIPHARTUTAR.OptionsColumn.AllowFocus = False
        Me.colSIPHARTUTAR.OptionsFilter.AllowFilter = False
        Me.colSIPHARTUTAR.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "SIPHARTUTAR", "{0:n2}")})
        Me.colSIPHARTUTAR.Tag = "FIYAT"
        Me.colSIPHARTUTAR.Visible = True
        Me.colSIPHARTUTAR.VisibleIndex = 18
        Me.colSIPHARTUTAR.Width = 73
        '
        'colSIPHARKDVYUZ
        '
        Me.colSIPHARKDVYUZ.Caption = "Kdv (%)"
        Me.colSIPHARKDVYUZ.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.colSIPHARKDVYUZ.DisplayFormat.FormatString = "n0"
        Me.colSIPHARKDVYUZ.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARKDVYUZ.FieldName = "SIPHARKDVYUZ"
        Me.colSIPHARKDVYUZ.Name = "colSIPHARKDVYUZ"
        Me.colSIPHARKDVYUZ.Tag = "FIYAT"
        Me.colSIPHARKDVYUZ.Visible = True
        Me.colSIPHARKDVYUZ.VisibleIndex = 15
        Me.colSIPHARKDVYUZ.Width = 90
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.EditFormat.FormatString = "n0"
        Me.RepositoryItemTextEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.Mask.EditMask = "n0"
        Me.RepositoryItemTextEdit2.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryItemTextEdit2.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'colSIPHARISKYUZ1
        '
        Me.colSIPHARISKYUZ1.Caption = "İsk.1 (%)"
        Me.colSIPHARISKYUZ1.FieldName = "SIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.Name = "colSIPHARISKYUZ1"
        Me.colSIPHARISKYUZ1.Tag = "FIYAT"
        Me.colSIPHARISKYUZ1.Visible = True
        Me.colSIPHARISKYUZ1.VisibleIndex = 19
        Me.colSIPHARISKYUZ1.Width = 67
        '
        'colSIPHARISKYUZ2
        '
        Me.colSIPHARISKYUZ2.Caption = "İsk.2 (%)"
        Me.colSIPHARISKYUZ2.FieldName = "SIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.Name = "colSIPHARISKYUZ2"
        Me.colSIPHARISKYUZ2.Tag = "FIYAT"
        Me.colSIPHARISKYUZ2.Visible = True
        Me.colSIPHARISKYUZ2.VisibleIndex = 21
        Me.colSIPHARISKYUZ2.Width = 60
        '
        'colSIPHARISKYUZ3
        '
        Me.colSIPHARISKYUZ3.Caption = "İsk.3 (%)"
        Me.colSIPHARISKYUZ3.FieldName = "SIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.Name = "colSIPHARISKYUZ3"
        Me.colSIPHARISKYUZ3.Tag = "FIYAT"
        Me.colSIPHARISKYUZ3.Visible = True
        Me.colSIPHARISKYUZ3.VisibleIndex = 23
        Me.colSIPHARISKYUZ3.Width = 60
        '
        'colSIPHARISKYUZ4
        '
        Me.colSIPHARISKYUZ4.Caption = "İsk.4 (%)"
        Me.colSIPHARISKYUZ4.FieldName = "SIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.Name = "colSIPHARISKYUZ4"
        Me.colSIPHARISKYUZ4.Tag = "FIYAT"
        Me.colSIPHARISKYUZ4.Visible = True
        Me.colSIPHARISKYUZ4.VisibleIndex = 25
        Me.colSIPHARISKYUZ4.Width = 66
        '
        'colSIPHARISKYUZ5
        '
        Me.colSIPHARISKYUZ5.Caption = "İsk.5 (%)"
        Me.colSIPHARISKYUZ5.FieldName = "SIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.Name = "colSIPHARISKYUZ5"
        Me.colSIPHARISKYUZ5.Tag = "FIYAT"
        Me.colSIPHARISKYUZ5.Visible = True
        Me.colSIPHARISKYUZ5.VisibleIndex = 27
        Me.colSIPHARISKYUZ5.Width = 74
        '
        'colSIPHARKDVTUTAR
        '
        Me.colSIPHARKDVTUTAR.Caption = "Kdv Tutarı"
        Me.colSIPHARKDVTUTAR.FieldName = "SIPHARKDVTUTAR"
        Me.colSIPHARKDVTUTAR.Name = "colSIPHARKDVTUTAR"
        Me.colSIPHARKDVTUTAR.OptionsColumn.AllowEdit = False
        Me.colSIPHARKDVTUTAR.OptionsColumn.AllowFocus = False
        Me.colSIPHARKDVTUTAR.OptionsColumn.ShowInCustomizationForm = False
        Me.colSIPHARKDVTUTAR.Tag = "FIYAT"
        Me.colSIPHARKDVTUTAR.Visible = True
        Me.colSIPHARKDVTUTAR.VisibleIndex = 16
        Me.colSIPHARKDVTUTAR.Width = 69
        '
        'colSIPHARTOPLAMIND
        '
        Me.colSIPHARTOPLAMIND.Caption = "İndirim Toplamı"
        Me.colSIPHARTOPLAMIND.DisplayFormat.FormatString = "n2"
        Me.colSIPHARTOPLAMIND.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHARTOPLAMIND.FieldName = "SIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.Name = "colSIPHARTOPLAMIND"
        Me.colSIPHARTOPLAMIND.OptionsColumn.AllowEdit = False
        Me.colSIPHARTOPLAMIND.OptionsColumn.AllowFocus = False
        Me.colSIPHARTOPLAMIND.Tag = "FIYAT"
        Me.colSIPHARTOPLAMIND.Visible = True
        Me.colSIPHARTOPLAMIND.VisibleIndex = 29
        Me.colSIPHARTOPLAMIND.Width = 122
        '
        'colSIPHARTAKIPNO
        '
        Me.colSIPHARTAKIPNO.Caption = "Takip No"
        Me.colSIPHARTAKIPNO.ColumnEdit = Me.secTakipNo
        Me.colSIPHARTAKIPNO.FieldName = "SIPHARTAKIPNO"
        Me.colSIPHARTAKIPNO.Name = "colSIPHARTAKIPNO"
        Me.colSIPHARTAKIPNO.OptionsColumn.AllowEdit = False
        Me.colSIPHARTAKIPNO.OptionsColumn.AllowFocus = False
        Me.colSIPHARTAKIPNO.Visible = True
        Me.colSIPHARTAKIPNO.VisibleIndex = 38
        Me.colSIPHARTAKIPNO.Width = 87
        '
        'secTakipNo
        '
        Me.secTakipNo.AutoHeight = False
        ToolTipItem1.Text = "Sipariş Seçmek İçin Lütfen Tıklayınız ..."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.secTakipNo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, SuperToolTip1, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secTakipNo.Name = "secTakipNo"
        '
        'colSIPHARACIKLAMA
        '
        Me.colSIPHARACIKLAMA.Caption = "Açıklama"
        Me.colSIPHARACIKLAMA.FieldName = "SIPHARACIKLAMA"
        Me.colSIPHARACIKLAMA.Name = "colSIPHARACIKLAMA"
        Me.colSIPHARACIKLAMA.Visible = True
        Me.colSIPHARACIKLAMA.VisibleIndex = 39
        Me.colSIPHARACIKLAMA.Width = 117
        '
        'colSIPHARFIYTIP
        '
        Me.colSIPHARFIYTIP.Caption = "Fiyat Tipi"
        Me.colSIPHARFIYTIP.ColumnEdit = Me.secFiyTip
        Me.colSIPHARFIYTIP.FieldName = "SIPHARFIYTIP"
        Me.colSIPHARFIYTIP.Name = "colSIPHARFIYTIP"
        Me.colSIPHARFIYTIP.Tag = "FIYAT"
        Me.colSIPHARFIYTIP.Visible = True
        Me.colSIPHARFIYTIP.VisibleIndex = 14
        Me.colSIPHARFIYTIP.Width = 130
        '
        'secFiyTip
        '
        Me.secFiyTip.AutoHeight = False
        EditorButtonImageOptions8.Image = My.Resources.Resources.bosale_16x16
        Me.secFiyTip.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secFiyTip.Name = "secFiyTip"
        '
        'colSIPHAROZKOD
        '
        Me.colSIPHAROZKOD.Caption = "Özel Kod"
        Me.colSIPHAROZKOD.ColumnEdit = Me.secHarOzkod
        Me.colSIPHAROZKOD.FieldName = "SIPHAROZKOD"
        Me.colSIPHAROZKOD.Name = "colSIPHAROZKOD"
        Me.colSIPHAROZKOD.Visible = True
        Me.colSIPHAROZKOD.VisibleIndex = 43
        Me.colSIPHAROZKOD.Width = 86
        '
        'secHarOzkod
        '
        Me.secHarOzkod.AutoHeight = False
        Me.secHarOzkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "Özel Kod Listesi", 25, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secHarOzkod.MaxLength = 40
        Me.secHarOzkod.Name = "secHarOzkod"
        '
        'colSIPHARDOVKOD
        '
        Me.colSIPHARDOVKOD.Caption = "Döviz Kodu"
        Me.colSIPHARDOVKOD.ColumnEdit = Me.secDovKod
        Me.colSIPHARDOVKOD.FieldName = "SIPHARDOVKOD"
        Me.colSIPHARDOVKOD.Name = "colSIPHARDOVKOD"
        Me.colSIPHARDOVKOD.Tag = "FIYAT"
        Me.colSIPHARDOVKOD.Visible = True
        Me.colSIPHARDOVKOD.VisibleIndex = 33
        Me.colSIPHARDOVKOD.Width = 110
        '
        'secDovKod
        '
        Me.secDovKod.AutoHeight = False
        EditorButtonImageOptions10.Image = My.Resources.Resources.formatnumbercurrency_16x16
        Me.secDovKod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secDovKod.Name = "secDovKod"
        '
        'colSIPHARDOVKUR
        '
        Me.colSIPHARDOVKUR.Caption = "Döviz Kuru"
        Me.colSIPHARDOVKUR.FieldName = "SIPHARDOVKUR"
        Me.colSIPHARDOVKUR.Name = "colSIPHARDOVKUR"
        Me.colSIPHARDOVKUR.Tag = "FIYAT"
        Me.colSIPHARDOVKUR.Visible = True
        Me.colSIPHARDOVKUR.VisibleIndex = 35
        Me.colSIPHARDOVKUR.Width = 113
        '
        'colSIPHARDOVFIYAT
        '
        Me.colSIPHARDOVFIYAT.Caption = "Döviz Fiyatı"
        Me.colSIPHARDOVFIYAT.FieldName = "SIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.Name = "colSIPHARDOVFIYAT"
        Me.colSIPHARDOVFIYAT.Tag = "FIYAT"
        Me.colSIPHARDOVFIYAT.Visible = True
        Me.colSIPHARDOVFIYAT.VisibleIndex = 36
        Me.colSIPHARDOVFIYAT.Width = 108
        '
        'colSIPHARDOVTUTAR
        '
        Me.colSIPHARDOVTUTAR.Caption = "Döviz Tutarı"
        Me.colSIPHARDOVTUTAR.FieldName = "SIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.Name = "colSIPHARDOVTUTAR"
        Me.colSIPHARDOVTUTAR.OptionsColumn.AllowEdit = False
        Me.colSIPHARDOVTUTAR.Tag = "FIYAT"
        Me.colSIPHARDOVTUTAR.Visible = True
        Me.colSIPHARDOVTUTAR.VisibleIndex = 37
        Me.colSIPHARDOVTUTAR.Width = 111
        '
        'colSIPHARBARKOD
        '
        Me.colSIPHARBARKOD.Caption = "Barkod"
        Me.colSIPHARBARKOD.ColumnEdit = Me.secOzdes
        Me.colSIPHARBARKOD.FieldName = "SIPHARBARKOD"
        Me.colSIPHARBARKOD.Name = "colSIPHARBARKOD"
        Me.colSIPHARBARKOD.Visible = True
        Me.colSIPHARBARKOD.VisibleIndex = 46
        Me.colSIPHARBARKOD.Width = 59
        '
        'secOzdes
        '
        Me.secOzdes.AutoHeight = False
        Me.secOzdes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzdes.Name = "secOzdes"
        '
        'colSIPHAROZDESKOD
        '
        Me.colSIPHAROZDESKOD.Caption = "Özdeş Kod"
        Me.colSIPHAROZDESKOD.ColumnEdit = Me.secOzdes
        Me.colSIPHAROZDESKOD.FieldName = "SIPHAROZDESKOD"
        Me.colSIPHAROZDESKOD.Name = "colSIPHAROZDESKOD"
        Me.colSIPHAROZDESKOD.Visible = True
        Me.colSIPHAROZDESKOD.VisibleIndex = 44
        Me.colSIPHAROZDESKOD.Width = 98
        '
        'colSIPHARBENZERKOD
        '
        Me.colSIPHARBENZERKOD.Caption = "Benzer Kod"
        Me.colSIPHARBENZERKOD.ColumnEdit = Me.secOzdes
        Me.colSIPHARBENZERKOD.FieldName = "SIPHARBENZERKOD"
        Me.colSIPHARBENZERKOD.Name = "colSIPHARBENZERKOD"
        Me.colSIPHARBENZERKOD.Visible = True
        Me.colSIPHARBENZERKOD.VisibleIndex = 45
        Me.colSIPHARBENZERKOD.Width = 94
        '
        'colSIPHARACIKLAMA3
        '
        Me.colSIPHARACIKLAMA3.Caption = "Açıklama 3"
        Me.colSIPHARACIKLAMA3.FieldName = "SIPHARACIKLAMA3"
        Me.colSIPHARACIKLAMA3.Name = "colSIPHARACIKLAMA3"
        Me.colSIPHARACIKLAMA3.Visible = True
        Me.colSIPHARACIKLAMA3.VisibleIndex = 42
        Me.colSIPHARACIKLAMA3.Width = 110
        '
        'colSIPHARACIKLAMA2
        '
        Me.colSIPHARACIKLAMA2.Caption = "Açıklama 2"
        Me.colSIPHARACIKLAMA2.FieldName = "SIPHARACIKLAMA2"
        Me.colSIPHARACIKLAMA2.Name = "colSIPHARACIKLAMA2"
        Me.colSIPHARACIKLAMA2.Visible = True
        Me.colSIPHARACIKLAMA2.VisibleIndex = 41
        Me.colSIPHARACIKLAMA2.Width = 129
        '
        'colSIPHARACIKLAMA1
        '
        Me.colSIPHARACIKLAMA1.Caption = "Açıklama 1"
        Me.colSIPHARACIKLAMA1.FieldName = "SIPHARACIKLAMA1"
        Me.colSIPHARACIKLAMA1.Name = "colSIPHARACIKLAMA1"
        Me.colSIPHARACIKLAMA1.Visible = True
        Me.colSIPHARACIKLAMA1.VisibleIndex = 40
        Me.colSIPHARACIKLAMA1.Width = 115
        '
        'colSIPHARDOVTUR
        '
        Me.colSIPHARDOVTUR.Caption = "Döviz Türü"
        Me.colSIPHARDOVTUR.ColumnEdit = Me.SecDovTur
        Me.colSIPHARDOVTUR.FieldName = "SIPHARDOVTUR"
        Me.colSIPHARDOVTUR.Name = "colSIPHARDOVTUR"
        Me.colSIPHARDOVTUR.Tag = "FIYAT"
        Me.colSIPHARDOVTUR.Visible = True
        Me.colSIPHARDOVTUR.VisibleIndex = 34
        Me.colSIPHARDOVTUR.Width = 117
        '
        'SecDovTur
        '
        Me.SecDovTur.AutoHeight = False
        Me.SecDovTur.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.SecDovTur.Name = "SecDovTur"
        '
        'colSIPHARISKYTUT1
        '
        Me.colSIPHARISKYTUT1.Caption = "İsk.1 (Tutar)"
        Me.colSIPHARISKYTUT1.FieldName = "SIPHARISKYTUT1"
        Me.colSIPHARISKYTUT1.Name = "colSIPHARISKYTUT1"
        Me.colSIPHARISKYTUT1.Tag = "FIYAT"
        Me.colSIPHARISKYTUT1.Visible = True
        Me.colSIPHARISKYTUT1.VisibleIndex = 20
        Me.colSIPHARISKYTUT1.Width = 115
        '
        'colSIPHARISKYTUT2
        '
        Me.colSIPHARISKYTUT2.Caption = "İsk.2 (Tutar)"
        Me.colSIPHARISKYTUT2.FieldName = "SIPHARISKYTUT2"
        Me.colSIPHARISKYTUT2.Name = "colSIPHARISKYTUT2"
        Me.colSIPHARISKYTUT2.Tag = "FIYAT"
        Me.colSIPHARISKYTUT2.Visible = True
        Me.colSIPHARISKYTUT2.VisibleIndex = 22
        Me.colSIPHARISKYTUT2.Width = 132
        '
        'colSIPHARISKYTUT3
        '
        Me.colSIPHARISKYTUT3.Caption = "İsk.3 (Tutar)"
        Me.colSIPHARISKYTUT3.FieldName = "SIPHARISKYTUT3"
        Me.colSIPHARISKYTUT3.Name = "colSIPHARISKYTUT3"
        Me.colSIPHARISKYTUT3.Tag = "FIYAT"
        Me.colSIPHARISKYTUT3.Visible = True
        Me.colSIPHARISKYTUT3.VisibleIndex = 24
        Me.colSIPHARISKYTUT3.Width = 114
        '
        'colSIPHARISKYTUT4
        '
        Me.colSIPHARISKYTUT4.Caption = "İsk.4 (Tutar)"
        Me.colSIPHARISKYTUT4.FieldName = "SIPHARISKYTUT4"
        Me.colSIPHARISKYTUT4.Name = "colSIPHARISKYTUT4"
        Me.colSIPHARISKYTUT4.Tag = "FIYAT"
        Me.colSIPHARISKYTUT4.Visible = True
        Me.colSIPHARISKYTUT4.VisibleIndex = 26
        Me.colSIPHARISKYTUT4.Width = 155
        '
        'colSIPHARISKYTUT5
        '
        Me.colSIPHARISKYTUT5.Caption = "İsk.5 (Tutar)"
        Me.colSIPHARISKYTUT5.FieldName = "SIPHARISKYTUT5"
        Me.colSIPHARISKYTUT5.Name = "colSIPHARISKYTUT5"
        Me.colSIPHARISKYTUT5.Tag = "FIYAT"
        Me.colSIPHARISKYTUT5.Visible = True
        Me.colSIPHARISKYTUT5.VisibleIndex = 28
        Me.colSIPHARISKYTUT5.Width = 105
        '
        'colSIPHARDIGERIND
        '
        Me.colSIPHARDIGERIND.Caption = "Diğer İndirim"
        Me.colSIPHARDIGERIND.FieldName = "SIPHARDIGERIND"
        Me.colSIPHARDIGERIND.Name = "colSIPHARDIGERIND"
        '
        'colSIPHARDEPOKOD
        '
        Me.colSIPHARDEPOKOD.Caption = "Depo"
        Me.colSIPHARDEPOKOD.ColumnEdit = Me.secDepo
        Me.colSIPHARDEPOKOD.FieldName = "SIPHARDEPOKOD"
        Me.colSIPHARDEPOKOD.Name = "colSIPHARDEPOKOD"
        Me.colSIPHARDEPOKOD.Visible = True
        Me.colSIPHARDEPOKOD.VisibleIndex = 30
        Me.colSIPHARDEPOKOD.Width = 111
        '
        'secDepo
        '
        Me.secDepo.AutoHeight = False
        Me.secDepo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secDepo.Name = "secDepo"
        '
        'colSIPHARAMBALAJ
        '
        Me.colSIPHARAMBALAJ.Caption = "Ambalaj Türü"
        Me.colSIPHARAMBALAJ.ColumnEdit = Me.secAmbalaj
        Me.colSIPHARAMBALAJ.FieldName = "SIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Name = "colSIPHARAMBALAJ"
        Me.colSIPHARAMBALAJ.Visible = True
        Me.colSIPHARAMBALAJ.VisibleIndex = 10
        Me.colSIPHARAMBALAJ.Width = 131
        '
        'secAmbalaj
        '
        Me.secAmbalaj.AutoHeight = False
        Me.secAmbalaj.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.LButton Or System.Windows.Forms.Keys.MButton Or System.Windows.Forms.Keys.Back Or System.Windows.Forms.Keys.Alt), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secAmbalaj.Name = "secAmbalaj"
        '
        'colSIPHARAMBALAJMIK
        '
        Me.colSIPHARAMBALAJMIK.Caption = "Ambalaj Miktarı"
        Me.colSIPHARAMBALAJMIK.FieldName = "SIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Name = "colSIPHARAMBALAJMIK"
        Me.colSIPHARAMBALAJMIK.Visible = True
        Me.colSIPHARAMBALAJMIK.VisibleIndex = 11
        Me.colSIPHARAMBALAJMIK.Width = 153
        '
        'colSIPHARNUMUNEONAY
        '
        Me.colSIPHARNUMUNEONAY.Caption = "Numune Onay"
        Me.colSIPHARNUMUNEONAY.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colSIPHARNUMUNEONAY.FieldName = "SIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Name = "colSIPHARNUMUNEONAY"
        Me.colSIPHARNUMUNEONAY.Visible = True
    End Sub

End Class
