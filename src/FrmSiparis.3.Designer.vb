Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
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
        '
        'LabelControl9
        '
        Me.LabelControl9.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl9.TabIndex = 2000000050
        Me.LabelControl9.Text = "Tarih"
        '
        'LabelControl25
        '
        Me.LabelControl25.Location = New System.Drawing.Point(12, 169)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl25.TabIndex = 2000000049
        Me.LabelControl25.Text = "Teslimat Şekli"
        '
        'txtodemesekli
        '
        Me.txtodemesekli.EnterMoveNextControl = True
        Me.txtodemesekli.Location = New System.Drawing.Point(93, 114)
        Me.txtodemesekli.Name = "txtodemesekli"
        Me.txtodemesekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtodemesekli.Properties.Items.AddRange(New Object() {""})
        Me.txtodemesekli.Size = New System.Drawing.Size(124, 22)
        Me.txtodemesekli.TabIndex = 4
        '
        'LabelControl26
        '
        Me.LabelControl26.Location = New System.Drawing.Point(12, 118)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(58, 13)
        Me.LabelControl26.TabIndex = 2000000051
        Me.LabelControl26.Text = "Ödeme Şekli"
        '
        'LabelControl27
        '
        Me.LabelControl27.Location = New System.Drawing.Point(12, 92)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl27.TabIndex = 2000000052
        Me.LabelControl27.Text = "Termin Tarihi"
        '
        'LabelControl58
        '
        Me.LabelControl58.Location = New System.Drawing.Point(12, 66)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl58.TabIndex = 2000000054
        Me.LabelControl58.Text = "Bilgi İşlem No"
        '
        'txtLblEvrakNo
        '
        Me.txtLblEvrakNo.Location = New System.Drawing.Point(12, 39)
        Me.txtLblEvrakNo.Name = "txtLblEvrakNo"
        Me.txtLblEvrakNo.Size = New System.Drawing.Size(47, 13)
        Me.txtLblEvrakNo.TabIndex = 2000000053
        Me.txtLblEvrakNo.Text = "Sipariş No"
        '
        'txtEvrakNo2
        '
        Me.txtEvrakNo2.EnterMoveNextControl = True
        Me.txtEvrakNo2.Location = New System.Drawing.Point(93, 62)
        Me.txtEvrakNo2.Name = "txtEvrakNo2"
        Me.txtEvrakNo2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtEvrakNo2.Properties.Appearance.Options.UseBackColor = True
        Me.txtEvrakNo2.Properties.MaxLength = 40
        Me.txtEvrakNo2.Size = New System.Drawing.Size(124, 22)
        Me.txtEvrakNo2.TabIndex = 2
        '
        'txtevrakno
        '
        Me.txtevrakno.EnterMoveNextControl = True
        Me.txtevrakno.Location = New System.Drawing.Point(93, 36)
        Me.txtevrakno.Name = "txtevrakno"
        Me.txtevrakno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.txtevrakno.Properties.Appearance.Options.UseBackColor = True
        Me.txtevrakno.Size = New System.Drawing.Size(124, 22)
        Me.txtevrakno.TabIndex = 1
        '
        'txtTcKimlikNo
        '
        Me.txtTcKimlikNo.EnterMoveNextControl = True
        Me.txtTcKimlikNo.Location = New System.Drawing.Point(531, 88)
        Me.txtTcKimlikNo.Name = "txtTcKimlikNo"
        Me.txtTcKimlikNo.Properties.MaxLength = 80
        Me.txtTcKimlikNo.Size = New System.Drawing.Size(150, 22)
        Me.txtTcKimlikNo.TabIndex = 12
        '
        'txtVerHesNo
        '
        Me.txtVerHesNo.EnterMoveNextControl = True
        Me.txtVerHesNo.Location = New System.Drawing.Point(321, 114)
        Me.txtVerHesNo.Name = "txtVerHesNo"
        Me.txtVerHesNo.Properties.MaxLength = 80
        Me.txtVerHesNo.Size = New System.Drawing.Size(143, 22)
        Me.txtVerHesNo.TabIndex = 13
        '
        'txtcarunvan
        '
        Me.txtcarunvan.EnterMoveNextControl = True
        Me.txtcarunvan.Location = New System.Drawing.Point(321, 36)
        Me.txtcarunvan.Name = "txtcarunvan"
        Me.txtcarunvan.Properties.MaxLength = 80
        Me.txtcarunvan.Size = New System.Drawing.Size(360, 22)
        Me.txtcarunvan.TabIndex = 9
        '
        'txtcaryetkili
        '
        Me.txtcaryetkili.EnterMoveNextControl = True
        Me.txtcaryetkili.Location = New System.Drawing.Point(321, 62)
        Me.txtcaryetkili.Name = "txtcaryetkili"
        Me.txtcaryetkili.Properties.MaxLength = 80
        Me.txtcaryetkili.Size = New System.Drawing.Size(360, 22)
        Me.txtcaryetkili.TabIndex = 10
        '
        'txttarih
        '
        Me.txttarih.EditValue = Nothing
        Me.txttarih.EnterMoveNextControl = True
        Me.txttarih.Location = New System.Drawing.Point(93, 10)
        Me.txttarih.Name = "txttarih"
        Me.txttarih.Properties.AutoHeight = False
        EditorButtonImageOptions1.Image = My.Resources.Resources.adateoccurring_16x16
        Me.txttarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txttarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txttarih.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txttarih.Size = New System.Drawing.Size(124, 20)
        Me.txttarih.TabIndex = 0
        '
        'txtvadetar
        '
        Me.txtvadetar.EditValue = Nothing
        Me.txtvadetar.EnterMoveNextControl = True
        Me.txtvadetar.Location = New System.Drawing.Point(93, 140)
        Me.txtvadetar.Name = "txtvadetar"
        Me.txtvadetar.Properties.AutoHeight = False
        EditorButtonImageOptions2.Image = CType(resources.GetObject("EditorButtonImageOptions17.Image"), System.Drawing.Image)
        Me.txtvadetar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtvadetar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtvadetar.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtvadetar.Size = New System.Drawing.Size(124, 20)
        Me.txtvadetar.TabIndex = 5
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.LabelControl61)
        Me.GroupControl7.Controls.Add(Me.LabelControl60)
        Me.GroupControl7.Controls.Add(Me.LabelControl59)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl7.Location = New System.Drawing.Point(1805, 0)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(1, 210)
        Me.GroupControl7.TabIndex = 2000000029
        Me.GroupControl7.Text = "Özel Kodlar"
        '
        'LabelControl61
        '
        Me.LabelControl61.Location = New System.Drawing.Point(13, 79)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl61.TabIndex = 2000000018
        Me.LabelControl61.Text = "Özel Kod 3"
        '
        'LabelControl60
        '
        Me.LabelControl60.Location = New System.Drawing.Point(13, 53)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl60.TabIndex = 2000000018
        Me.LabelControl60.Text = "Özel Kod 2"
        '
        'LabelControl59
        '
        Me.LabelControl59.Location = New System.Drawing.Point(13, 27)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl59.TabIndex = 2000000018
        Me.LabelControl59.Text = "Özel Kod 1"
        '
        'chkKesinSiparis
        '
        Me.chkKesinSiparis.EditValue = True
        Me.chkKesinSiparis.Location = New System.Drawing.Point(982, 12)
        Me.chkKesinSiparis.MenuManager = Me.RibbonControl1
        Me.chkKesinSiparis.Name = "chkKesinSiparis"
        Me.chkKesinSiparis.Properties.Caption = "Kesin Sipariş"
        Me.chkKesinSiparis.Size = New System.Drawing.Size(107, 20)
        Me.chkKesinSiparis.TabIndex = 19
        '
        'txtSaticiKodu
        '
        Me.txtSaticiKodu.EnterMoveNextControl = True
        Me.txtSaticiKodu.Location = New System.Drawing.Point(531, 114)
        Me.txtSaticiKodu.Name = "txtSaticiKodu"
        Me.txtSaticiKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", -1, True, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtSaticiKodu.Size = New System.Drawing.Size(150, 22)
        Me.txtSaticiKodu.TabIndex = 14
        '
        'txtDepo
        '
        Me.txtDepo.EnterMoveNextControl = True
        Me.txtDepo.Location = New System.Drawing.Point(321, 140)
        Me.txtDepo.MenuManager = Me.RibbonControl1
        Me.txtDepo.Name = "txtDepo"
        Me.txtDepo.Properties.AutoHeight = False
        EditorButtonImageOptions5.Image = My.Resources.Resources.apply_16x16
        Me.txtDepo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", -1, True, True, False, EditorButtonImageOptions4, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject13, SerializableAppearanceObject14, SerializableAppearanceObject15, SerializableAppearanceObject16, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions5, New DevExpress.Utils.KeyShortcut(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject17, SerializableAppearanceObject18, SerializableAppearanceObject19, SerializableAppearanceObject20, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtDepo.Size = New System.Drawing.Size(143, 20)
        Me.txtDepo.TabIndex = 15
        '
        'txtgecerliliksuresi
        '
        Me.txtgecerliliksuresi.EditValue = Nothing
        Me.txtgecerliliksuresi.EnterMoveNextControl = True
        Me.txtgecerliliksuresi.Location = New System.Drawing.Point(321, 166)
        Me.txtgecerliliksuresi.Name = "txtgecerliliksuresi"
        Me.txtgecerliliksuresi.Properties.AutoHeight = False
        EditorButtonImageOptions6.Image = My.Resources.Resources.adateoccurring_16x16
        Me.txtgecerliliksuresi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions6, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtgecerliliksuresi.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtgecerliliksuresi.Properties.MaxLength = 80
        Me.txtgecerliliksuresi.Size = New System.Drawing.Size(143, 20)
        Me.txtgecerliliksuresi.TabIndex = 16
        '
        'txtteslimatsekli
        '
        Me.txtteslimatsekli.EditValue = ""
        Me.txtteslimatsekli.EnterMoveNextControl = True
        Me.txtteslimatsekli.Location = New System.Drawing.Point(93, 166)
        Me.txtteslimatsekli.Name = "txtteslimatsekli"
        Me.txtteslimatsekli.Properties.AutoHeight = False
        EditorButtonImageOptions7.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.txtteslimatsekli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Yenile", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtteslimatsekli.Properties.MaxLength = 50
        Me.txtteslimatsekli.Properties.NullText = ""
        Me.txtteslimatsekli.Size = New System.Drawing.Size(124, 20)
        Me.txtteslimatsekli.TabIndex = 6
        '
        'txttermintar
        '
        Me.txttermintar.EditValue = Nothing
        Me.txttermintar.EnterMoveNextControl = True
        Me.txttermintar.Location = New System.Drawing.Point(93, 88)
        Me.txttermintar.Name = "txttermintar"
        Me.txttermintar.Properties.AutoHeight = False
        EditorButtonImageOptions8.Image = My.Resources.Resources.adateoccurring_16x16
        EditorButtonImageOptions9.Image = My.Resources.Resources.apply_16x16
        Me.txttermintar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions8, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions9, New DevExpress.Utils.KeyShortcut(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Alt) Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject33, SerializableAppearanceObject34, SerializableAppearanceObject35, SerializableAppearanceObject36, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txttermintar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txttermintar.Properties.MaskSettings.Set("mask", "d")
        Me.txttermintar.Size = New System.Drawing.Size(124, 20)
        Me.txttermintar.TabIndex = 3
        '
        'GroupControl2
        '
        Me.GroupControl2.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl2.Controls.Add(Me.txtOzkod3)
        Me.GroupControl2.Controls.Add(Me.txtOzkod2)
        Me.GroupControl2.Controls.Add(Me.lblOzkod3)
        Me.GroupControl2.Controls.Add(Me.lblOzkod2)
        Me.GroupControl2.Controls.Add(Me.txtOzkod1)
        Me.GroupControl2.Controls.Add(Me.lblOzkod1)
        Me.GroupControl2.Location = New System.Drawing.Point(687, 11)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(289, 107)
        Me.GroupControl2.TabIndex = 18
        Me.GroupControl2.Text = "Özel Kodlar"
        '
        'txtOzkod3
        '
        Me.txtOzkod3.EnterMoveNextControl = True
        Me.txtOzkod3.Location = New System.Drawing.Point(108, 77)
        Me.txtOzkod3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod3.Name = "txtOzkod3"
        Me.txtOzkod3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", 23, True, True, False, EditorButtonImageOptions10, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject37, SerializableAppearanceObject38, SerializableAppearanceObject39, SerializableAppearanceObject40, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod3.Properties.MaxLength = 40
        Me.txtOzkod3.Size = New System.Drawing.Size(175, 22)
        Me.txtOzkod3.TabIndex = 2
        Me.txtOzkod3.Tag = "3"
        '
        'txtOzkod2
        '
        Me.txtOzkod2.EnterMoveNextControl = True
        Me.txtOzkod2.Location = New System.Drawing.Point(108, 51)
        Me.txtOzkod2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod2.Name = "txtOzkod2"
        Me.txtOzkod2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", 23, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject41, SerializableAppearanceObject42, SerializableAppearanceObject43, SerializableAppearanceObject44, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod2.Properties.MaxLength = 40
        Me.txtOzkod2.Size = New System.Drawing.Size(175, 22)
        Me.txtOzkod2.TabIndex = 1
        Me.txtOzkod2.Tag = "2"
        '
        'lblOzkod3
        '
        Me.lblOzkod3.Location = New System.Drawing.Point(4, 80)
        Me.lblOzkod3.Name = "lblOzkod3"
        Me.lblOzkod3.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod3.TabIndex = 2000000018
        Me.lblOzkod3.Text = "Özel Kod 3"
        '
        'lblOzkod2
        '
        Me.lblOzkod2.Location = New System.Drawing.Point(4, 54)
        Me.lblOzkod2.Name = "lblOzkod2"
        Me.lblOzkod2.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod2.TabIndex = 2000000018
        Me.lblOzkod2.Text = "Özel Kod 2"
        '
        'txtOzkod1
        '
        Me.txtOzkod1.EnterMoveNextControl = True
        Me.txtOzkod1.Location = New System.Drawing.Point(108, 25)
        Me.txtOzkod1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOzkod1.Name = "txtOzkod1"
        Me.txtOzkod1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Plus, "", 23, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject45, SerializableAppearanceObject46, SerializableAppearanceObject47, SerializableAppearanceObject48, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtOzkod1.Properties.MaxLength = 40
        Me.txtOzkod1.Size = New System.Drawing.Size(175, 22)
        Me.txtOzkod1.TabIndex = 0
        Me.txtOzkod1.Tag = "1"
        '
        'lblOzkod1
        '
        Me.lblOzkod1.Location = New System.Drawing.Point(4, 28)
        Me.lblOzkod1.Name = "lblOzkod1"
        Me.lblOzkod1.Size = New System.Drawing.Size(51, 13)
        Me.lblOzkod1.TabIndex = 2000000018
        Me.lblOzkod1.Text = "Özel Kod 1"
        '
        'tabIletisim
        '
        Me.tabIletisim.AutoScroll = True
        Me.tabIletisim.Controls.Add(Me.grpFatAdr)
        Me.tabIletisim.Controls.Add(Me.grpSevkAdr)
        Me.tabIletisim.ImageOptions.Image = CType(resources.GetObject("tabIletisim.ImageOptions.Image"), System.Drawing.Image)
        Me.tabIletisim.Name = "tabIletisim"
        Me.tabIletisim.Size = New System.Drawing.Size(1806, 210)
        Me.tabIletisim.Text = "&İletişim Bilgileri"
        '
        'grpFatAdr
        '
        Me.grpFatAdr.CaptionImageOptions.Image = CType(resources.GetObject("grpFatAdr.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpFatAdr.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrTelNo)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdresNo)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrIl)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrYetkili)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr1)
        Me.grpFatAdr.Controls.Add(Me.LabelControl21)
        Me.grpFatAdr.Controls.Add(Me.LabelControl19)
        Me.grpFatAdr.Controls.Add(Me.LabelControl41)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr2)
        Me.grpFatAdr.Controls.Add(Me.LabelControl42)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdr3)
        Me.grpFatAdr.Controls.Add(Me.LabelControl43)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrIlce)
        Me.grpFatAdr.Controls.Add(Me.LabelControl44)
        Me.grpFatAdr.Controls.Add(Me.txtFatAdrUlke)
        Me.grpFatAdr.Controls.Add(Me.txtFatPostaKodu)
        Me.grpFatAdr.Controls.Add(Me.LabelControl23)
        Me.grpFatAdr.Controls.Add(Me.LabelControl45)
        Me.grpFatAdr.Controls.Add(Me.LabelControl46)
        Me.grpFatAdr.Controls.Add(Me.LabelControl47)
        Me.grpFatAdr.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.grpFatAdr.Location = New System.Drawing.Point(644, 9)
        Me.grpFatAdr.Name = "grpFatAdr"
        Me.grpFatAdr.Size = New System.Drawing.Size(636, 194)
        Me.grpFatAdr.TabIndex = 1
        Me.grpFatAdr.Text = "Fatura Adresi"
        '
        'txtFatAdrTelNo
        '
        Me.txtFatAdrTelNo.Location = New System.Drawing.Point(410, 5)
        Me.txtFatAdrTelNo.Name = "txtFatAdrTelNo"
        Me.txtFatAdrTelNo.Properties.MaxLength = 40
        Me.txtFatAdrTelNo.Size = New System.Drawing.Size(202, 22)
        Me.txtFatAdrTelNo.TabIndex = 1
        '
        'txtFatAdresNo
        '
        Me.txtFatAdresNo.EnterMoveNextControl = True
        Me.txtFatAdresNo.Location = New System.Drawing.Point(101, 5)
        Me.txtFatAdresNo.MenuManager = Me.RibbonControl1
        Me.txtFatAdresNo.Name = "txtFatAdresNo"
        Me.txtFatAdresNo.Properties.AutoHeight = False
        EditorButtonImageOptions14.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.txtFatAdresNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter)), SerializableAppearanceObject49, SerializableAppearanceObject50, SerializableAppearanceObject51, SerializableAppearanceObject52, "Önceki Adresleri", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Fatura Adres Getir", -1, True, True, False, EditorButtonImageOptions14, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject53, SerializableAppearanceObject54, SerializableAppearanceObject55, SerializableAppearanceObject56, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.txtFatAdresNo.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASITEMNO", "Name2", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASKOD", "Name1")})
        Me.txtFatAdresNo.Properties.NullText = "Adres Seçiniz ..."
        Me.txtFatAdresNo.Properties.ShowFooter = False
        Me.txtFatAdresNo.Properties.ShowHeader = False
        Me.txtFatAdresNo.Size = New System.Drawing.Size(242, 20)
        Me.txtFatAdresNo.TabIndex = 0
        '
        'txtFatAdrIl
        '
        Me.txtFatAdrIl.EnterMoveNextControl = True
        Me.txtFatAdrIl.Location = New System.Drawing.Point(101, 161)
        Me.txtFatAdrIl.Name = "txtFatAdrIl"
        Me.txtFatAdrIl.Properties.MaxLength = 80
        Me.txtFatAdrIl.Size = New System.Drawing.Size(242, 22)
        Me.txtFatAdrIl.TabIndex = 8
        '
        'txtFatAdrYetkili
        '
        Me.txtFatAdrYetkili.EnterMoveNextControl = True
        Me.txtFatAdrYetkili.Location = New System.Drawing.Point(101, 31)
        Me.txtFatAdrYetkili.Name = "txtFatAdrYetkili"
        Me.txtFatAdrYetkili.Properties.MaxLength = 80
        Me.txtFatAdrYetkili.Size = New System.Drawing.Size(511, 22)
        Me.txtFatAdrYetkili.TabIndex = 2
        '
        'txtFatAdr1
        '
        Me.txtFatAdr1.EnterMoveNextControl = True
        Me.txtFatAdr1.Location = New System.Drawing.Point(101, 57)
        Me.txtFatAdr1.Name = "txtFatAdr1"
        Me.txtFatAdr1.Properties.MaxLength = 80
        Me.txtFatAdr1.Size = New System.Drawing.Size(511, 22)
        Me.txtFatAdr1.TabIndex = 3
        '
        'LabelControl21
        '
        Me.LabelControl21.Location = New System.Drawing.Point(350, 8)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl21.TabIndex = 2000000022
        Me.LabelControl21.Text = "Telefon"
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(350, 139)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl19.TabIndex = 2000000022
        Me.LabelControl19.Text = "Posta Kodu"
        '
        'LabelControl41
        '
        Me.LabelControl41.Location = New System.Drawing.Point(34, 138)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl41.TabIndex = 2000000022
        Me.LabelControl41.Text = "Ülke"
        '
        'txtFatAdr2
        '
        Me.txtFatAdr2.EnterMoveNextControl = True
        Me.txtFatAdr2.Location = New System.Drawing.Point(101, 83)
        Me.txtFatAdr2.Name = "txtFatAdr2"
        Me.txtFatAdr2.Properties.MaxLength = 80
        Me.txtFatAdr2.Size = New System.Drawing.Size(511, 22)
        Me.txtFatAdr2.TabIndex = 4
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(350, 164)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl42.TabIndex = 6
        Me.LabelControl42.Text = "İlçe"
        '
        'txtFatAdr3
        '
        Me.txtFatAdr3.EnterMoveNextControl = True
        Me.txtFatAdr3.Location = New System.Drawing.Point(101, 109)
        Me.txtFatAdr3.Name = "txtFatAdr3"
        Me.txtFatAdr3.Properties.MaxLength = 80
        Me.txtFatAdr3.Size = New System.Drawing.Size(511, 22)
        Me.txtFatAdr3.TabIndex = 5
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(34, 164)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl43.TabIndex = 2000000022
        Me.LabelControl43.Text = "İl"
        '
        'txtFatAdrIlce
        '
        Me.txtFatAdrIlce.EnterMoveNextControl = True
        Me.txtFatAdrIlce.Location = New System.Drawing.Point(410, 161)
        Me.txtFatAdrIlce.Name = "txtFatAdrIlce"
        Me.txtFatAdrIlce.Properties.MaxLength = 80
        Me.txtFatAdrIlce.Size = New System.Drawing.Size(202, 22)
        Me.txtFatAdrIlce.TabIndex = 9
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(34, 112)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl44.TabIndex = 2000000022
        Me.LabelControl44.Text = "Adres 3"
        '
        'txtFatAdrUlke
        '
        Me.txtFatAdrUlke.EnterMoveNextControl = True
        Me.txtFatAdrUlke.Location = New System.Drawing.Point(101, 135)
        Me.txtFatAdrUlke.Name = "txtFatAdrUlke"
        Me.txtFatAdrUlke.Properties.MaxLength = 80
        Me.txtFatAdrUlke.Size = New System.Drawing.Size(242, 22)
        Me.txtFatAdrUlke.TabIndex = 6
        '
        'txtFatPostaKodu
        '
        Me.txtFatPostaKodu.EnterMoveNextControl = True
        Me.txtFatPostaKodu.Location = New System.Drawing.Point(410, 136)
        Me.txtFatPostaKodu.Name = "txtFatPostaKodu"
        Me.txtFatPostaKodu.Properties.MaxLength = 80
        Me.txtFatPostaKodu.Size = New System.Drawing.Size(203, 22)
        Me.txtFatPostaKodu.TabIndex = 7
        '
        'LabelControl23
        '
        Me.LabelControl23.Location = New System.Drawing.Point(34, 34)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl23.TabIndex = 2000000022
        Me.LabelControl23.Text = "Yetkili"
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(34, 86)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl45.TabIndex = 2000000022
        Me.LabelControl45.Text = "Adres 2"
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(34, 60)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl46.TabIndex = 2000000022
        Me.LabelControl46.Text = "Adres"
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(34, 8)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl47.TabIndex = 2000000022
        Me.LabelControl47.Text = "Adres Seçimi"
        '
        'grpSevkAdr
        '
        Me.grpSevkAdr.CaptionImageOptions.Image = CType(resources.GetObject("grpSevkAdr.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grpSevkAdr.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.grpSevkAdr.Controls.Add(Me.txtSevkAdrTelNo)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkAdresNo)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkIl)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkYetkili)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkAdres)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl20)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl18)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl39)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkAdres2)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl14)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkAdres3)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl13)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkIlce)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl12)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkPostaKodu)
        Me.grpSevkAdr.Controls.Add(Me.txtSevkUlke)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl11)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl22)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl24)
        Me.grpSevkAdr.Controls.Add(Me.LabelControl40)
        Me.grpSevkAdr.GroupStyle = DevExpress.Utils.GroupStyle.Title
        Me.grpSevkAdr.Location = New System.Drawing.Point(13, 9)
        Me.grpSevkAdr.Name = "grpSevkAdr"
        Me.grpSevkAdr.Size = New System.Drawing.Size(625, 194)
        Me.grpSevkAdr.TabIndex = 0
        Me.grpSevkAdr.Text = "Sevk Adresi"
        '
        'txtSevkAdrTelNo
        '
        Me.txtSevkAdrTelNo.Location = New System.Drawing.Point(406, 5)
        Me.txtSevkAdrTelNo.MenuManager = Me.RibbonControl1
        Me.txtSevkAdrTelNo.Name = "txtSevkAdrTelNo"
        Me.txtSevkAdrTelNo.Properties.MaxLength = 40
        Me.txtSevkAdrTelNo.Size = New System.Drawing.Size(203, 22)
        Me.txtSevkAdrTelNo.TabIndex = 1
        '
        'txtSevkAdresNo
        '
        Me.txtSevkAdresNo.EnterMoveNextControl = True
        Me.txtSevkAdresNo.Location = New System.Drawing.Point(98, 5)
        Me.txtSevkAdresNo.MenuManager = Me.RibbonControl1
        Me.txtSevkAdresNo.Name = "txtSevkAdresNo"
        Me.txtSevkAdresNo.Properties.AutoHeight = False
    End Sub

End Class
