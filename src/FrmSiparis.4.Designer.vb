Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Class FrmSiparis
    Inherits XtraForm

    <DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Dim editorButtonImageOptions16 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject61 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject62 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject63 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject64 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject14 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject15 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject16 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions35 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject688 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject689 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject690 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject691 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions36 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject692 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject693 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject694 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject695 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions37 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject696 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject697 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject698 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject699 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions38 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject700 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject701 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject702 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject703 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions39 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject704 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject705 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject706 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject707 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim editorButtonImageOptions40 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject708 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject709 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject710 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject711 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim buttonImageOptions1 As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions = New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions()
        '
        'txtSevkAdresNo
        '
        editorButtonImageOptions1.Image = My.Resources.Resources.refreshallpivottable_16x16
        Me.txtSevkAdresNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Combo), New EditorButton(ButtonPredefines.Ellipsis, "", -1, True, True, False, editorButtonImageOptions16, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject61, serializableAppearanceObject62, serializableAppearanceObject63, serializableAppearanceObject64, "Önceki Adresleri ", Nothing, Nothing, ToolTipAnchor.[Default]), New EditorButton(ButtonPredefines.Glyph, "Sevk Adres Güncelle", -1, True, True, False, editorButtonImageOptions1, New KeyShortcut(Keys.None), serializableAppearanceObject1, serializableAppearanceObject2, serializableAppearanceObject3, serializableAppearanceObject4, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtSevkAdresNo.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASITEMNO", "Name2", 20, FormatType.None, "", False, HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BASKOD", "Name1")})
        Me.txtSevkAdresNo.Properties.NullText = "Adres Seçiniz ..."
        Me.txtSevkAdresNo.Properties.ShowFooter = False
        Me.txtSevkAdresNo.Properties.ShowHeader = False
        Me.txtSevkAdresNo.Size = New System.Drawing.Size(242, 20)
        Me.txtSevkAdresNo.TabIndex = 0
        '
        'txtSevkIl
        '
        Me.txtSevkIl.EnterMoveNextControl = True
        Me.txtSevkIl.Location = New System.Drawing.Point(98, 161)
        Me.txtSevkIl.Name = "txtSevkIl"
        Me.txtSevkIl.Properties.MaxLength = 80
        Me.txtSevkIl.Size = New System.Drawing.Size(242, 22)
        Me.txtSevkIl.TabIndex = 8
        '
        'txtSevkYetkili
        '
        Me.txtSevkYetkili.EnterMoveNextControl = True
        Me.txtSevkYetkili.Location = New System.Drawing.Point(98, 31)
        Me.txtSevkYetkili.Name = "txtSevkYetkili"
        Me.txtSevkYetkili.Properties.MaxLength = 80
        Me.txtSevkYetkili.Size = New System.Drawing.Size(511, 22)
        Me.txtSevkYetkili.TabIndex = 2
        '
        'txtSevkAdres
        '
        Me.txtSevkAdres.EnterMoveNextControl = True
        Me.txtSevkAdres.Location = New System.Drawing.Point(98, 57)
        Me.txtSevkAdres.Name = "txtSevkAdres"
        Me.txtSevkAdres.Properties.MaxLength = 80
        Me.txtSevkAdres.Size = New System.Drawing.Size(511, 22)
        Me.txtSevkAdres.TabIndex = 3
        '
        'LabelControl20
        '
        Me.LabelControl20.Location = New System.Drawing.Point(346, 8)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl20.TabIndex = 1
        Me.LabelControl20.Text = "Telefon"
        '
        'LabelControl18
        '
        Me.LabelControl18.Location = New System.Drawing.Point(346, 139)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl18.TabIndex = 2000000022
        Me.LabelControl18.Text = "Posta Kodu"
        '
        'LabelControl39
        '
        Me.LabelControl39.Location = New System.Drawing.Point(32, 138)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl39.TabIndex = 2000000022
        Me.LabelControl39.Text = "Ülke"
        '
        'txtSevkAdres2
        '
        Me.txtSevkAdres2.EnterMoveNextControl = True
        Me.txtSevkAdres2.Location = New System.Drawing.Point(98, 83)
        Me.txtSevkAdres2.Name = "txtSevkAdres2"
        Me.txtSevkAdres2.Properties.MaxLength = 80
        Me.txtSevkAdres2.Size = New System.Drawing.Size(511, 22)
        Me.txtSevkAdres2.TabIndex = 4
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(346, 165)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl14.TabIndex = 6
        Me.LabelControl14.Text = "İlçe"
        '
        'txtSevkAdres3
        '
        Me.txtSevkAdres3.EnterMoveNextControl = True
        Me.txtSevkAdres3.Location = New System.Drawing.Point(98, 109)
        Me.txtSevkAdres3.Name = "txtSevkAdres3"
        Me.txtSevkAdres3.Properties.MaxLength = 80
        Me.txtSevkAdres3.Size = New System.Drawing.Size(511, 22)
        Me.txtSevkAdres3.TabIndex = 5
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(32, 164)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl13.TabIndex = 2000000022
        Me.LabelControl13.Text = "İl"
        '
        'txtSevkIlce
        '
        Me.txtSevkIlce.EnterMoveNextControl = True
        Me.txtSevkIlce.Location = New System.Drawing.Point(406, 161)
        Me.txtSevkIlce.Name = "txtSevkIlce"
        Me.txtSevkIlce.Properties.MaxLength = 80
        Me.txtSevkIlce.Size = New System.Drawing.Size(203, 22)
        Me.txtSevkIlce.TabIndex = 9
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(32, 112)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl12.TabIndex = 2000000022
        Me.LabelControl12.Text = "Adres 3"
        '
        'txtSevkPostaKodu
        '
        Me.txtSevkPostaKodu.EnterMoveNextControl = True
        Me.txtSevkPostaKodu.Location = New System.Drawing.Point(406, 136)
        Me.txtSevkPostaKodu.Name = "txtSevkPostaKodu"
        Me.txtSevkPostaKodu.Properties.MaxLength = 80
        Me.txtSevkPostaKodu.Size = New System.Drawing.Size(203, 22)
        Me.txtSevkPostaKodu.TabIndex = 7
        '
        'txtSevkUlke
        '
        Me.txtSevkUlke.EnterMoveNextControl = True
        Me.txtSevkUlke.Location = New System.Drawing.Point(98, 135)
        Me.txtSevkUlke.Name = "txtSevkUlke"
        Me.txtSevkUlke.Properties.MaxLength = 80
        Me.txtSevkUlke.Size = New System.Drawing.Size(242, 22)
        Me.txtSevkUlke.TabIndex = 6
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(32, 86)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(37, 13)
        Me.LabelControl11.TabIndex = 2000000022
        Me.LabelControl11.Text = "Adres 2"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(32, 34)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl22.TabIndex = 2000000022
        Me.LabelControl22.Text = "Yetkili"
        '
        'LabelControl24
        '
        Me.LabelControl24.Location = New System.Drawing.Point(32, 60)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl24.TabIndex = 2000000022
        Me.LabelControl24.Text = "Adres"
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(32, 8)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl40.TabIndex = 2000000022
        Me.LabelControl40.Text = "Adres Seçimi"
        '
        'tabTasiyiciBilgileri
        '
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl8)
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl9)
        Me.tabTasiyiciBilgileri.Controls.Add(Me.GroupControl10)
        Me.tabTasiyiciBilgileri.ImageOptions.Image = My.Resources.Resources.transit_16x16
        Me.tabTasiyiciBilgileri.Name = "tabTasiyiciBilgileri"
        Me.tabTasiyiciBilgileri.Size = New System.Drawing.Size(1806, 210)
        Me.tabTasiyiciBilgileri.Text = "&Taşıyıcı Bilgileri"
        '
        'GroupControl8
        '
        Me.GroupControl8.CaptionImageOptions.Image = My.Resources.Resources.driving_16x16
        Me.GroupControl8.Controls.Add(Me.LabelControl78)
        Me.GroupControl8.Controls.Add(Me.txtAracPlaka)
        Me.GroupControl8.Location = New System.Drawing.Point(673, 12)
        Me.GroupControl8.Name = "GroupControl8"
        Me.GroupControl8.Size = New System.Drawing.Size(325, 75)
        Me.GroupControl8.TabIndex = 9
        Me.GroupControl8.Text = "Araç Bilgisi"
        '
        'LabelControl78
        '
        Me.LabelControl78.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl78.Name = "LabelControl78"
        Me.LabelControl78.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl78.TabIndex = 0
        Me.LabelControl78.Text = "Araç Plaka"
        '
        'txtAracPlaka
        '
        Me.txtAracPlaka.Location = New System.Drawing.Point(78, 32)
        Me.txtAracPlaka.Name = "txtAracPlaka"
        Me.txtAracPlaka.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", -1, True, True, False, editorButtonImageOptions2, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject5, serializableAppearanceObject6, serializableAppearanceObject7, serializableAppearanceObject8, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtAracPlaka.Properties.MaxLength = 80
        Me.txtAracPlaka.Size = New System.Drawing.Size(242, 22)
        Me.txtAracPlaka.TabIndex = 0
        '
        'GroupControl9
        '
        Me.GroupControl9.CaptionImageOptions.Image = My.Resources.Resources.user_16x16
        Me.GroupControl9.Controls.Add(Me.txtSurucuSoyadı)
        Me.GroupControl9.Controls.Add(Me.txtSurucuTcNo)
        Me.GroupControl9.Controls.Add(Me.txtSurucuAdi)
        Me.GroupControl9.Controls.Add(Me.txtSurucuKodu)
        Me.GroupControl9.Controls.Add(Me.LabelControl72)
        Me.GroupControl9.Controls.Add(Me.LabelControl73)
        Me.GroupControl9.Controls.Add(Me.LabelControl74)
        Me.GroupControl9.Controls.Add(Me.LabelControl75)
        Me.GroupControl9.Location = New System.Drawing.Point(342, 12)
        Me.GroupControl9.Name = "GroupControl9"
        Me.GroupControl9.Size = New System.Drawing.Size(325, 166)
        Me.GroupControl9.TabIndex = 1
        Me.GroupControl9.Text = "Sürücü Bilgileri"
        '
        'txtSurucuSoyadı
        '
        Me.txtSurucuSoyadı.EnterMoveNextControl = True
        Me.txtSurucuSoyadı.Location = New System.Drawing.Point(120, 85)
        Me.txtSurucuSoyadı.MenuManager = Me.RibbonControl1
        Me.txtSurucuSoyadı.Name = "txtSurucuSoyadı"
        Me.txtSurucuSoyadı.Properties.MaxLength = 80
        Me.txtSurucuSoyadı.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuSoyadı.TabIndex = 2
        '
        'txtSurucuTcNo
        '
        Me.txtSurucuTcNo.EnterMoveNextControl = True
        Me.txtSurucuTcNo.Location = New System.Drawing.Point(120, 111)
        Me.txtSurucuTcNo.Name = "txtSurucuTcNo"
        Me.txtSurucuTcNo.Properties.MaxLength = 80
        Me.txtSurucuTcNo.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuTcNo.TabIndex = 3
        '
        'txtSurucuAdi
        '
        Me.txtSurucuAdi.EnterMoveNextControl = True
        Me.txtSurucuAdi.Location = New System.Drawing.Point(120, 59)
        Me.txtSurucuAdi.MenuManager = Me.RibbonControl1
        Me.txtSurucuAdi.Name = "txtSurucuAdi"
        Me.txtSurucuAdi.Properties.MaxLength = 80
        Me.txtSurucuAdi.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuAdi.TabIndex = 1
        '
        'txtSurucuKodu
        '
        Me.txtSurucuKodu.EnterMoveNextControl = True
        Me.txtSurucuKodu.Location = New System.Drawing.Point(120, 32)
        Me.txtSurucuKodu.MenuManager = Me.RibbonControl1
        Me.txtSurucuKodu.Name = "txtSurucuKodu"
        Me.txtSurucuKodu.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", -1, True, True, False, editorButtonImageOptions3, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject9, serializableAppearanceObject10, serializableAppearanceObject11, serializableAppearanceObject12, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtSurucuKodu.Properties.MaxLength = 80
        Me.txtSurucuKodu.Size = New System.Drawing.Size(200, 22)
        Me.txtSurucuKodu.TabIndex = 0
        '
        'LabelControl72
        '
        Me.LabelControl72.Location = New System.Drawing.Point(5, 114)
        Me.LabelControl72.Name = "LabelControl72"
        Me.LabelControl72.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl72.TabIndex = 0
        Me.LabelControl72.Text = "Sürücü T.C. Kimlik No"
        '
        'LabelControl73
        '
        Me.LabelControl73.Location = New System.Drawing.Point(5, 88)
        Me.LabelControl73.Name = "LabelControl73"
        Me.LabelControl73.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl73.TabIndex = 0
        Me.LabelControl73.Text = "Sürücü Soyadı"
        '
        'LabelControl74
        '
        Me.LabelControl74.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl74.Name = "LabelControl74"
        Me.LabelControl74.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl74.TabIndex = 0
        Me.LabelControl74.Text = "Sürücü Adı"
        '
        'LabelControl75
        '
        Me.LabelControl75.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl75.Name = "LabelControl75"
        Me.LabelControl75.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl75.TabIndex = 0
        Me.LabelControl75.Text = "Sürücü Kodu"
        '
        'GroupControl10
        '
        Me.GroupControl10.CaptionImageOptions.Image = My.Resources.Resources.transit_16x16
        Me.GroupControl10.Controls.Add(Me.txtTeslimEden)
        Me.GroupControl10.Controls.Add(Me.LabelControl1)
        Me.GroupControl10.Controls.Add(Me.txtVergiKimlikNo)
        Me.GroupControl10.Controls.Add(Me.txtTasiyiciUnvan)
        Me.GroupControl10.Controls.Add(Me.txtTasiyiciKod)
        Me.GroupControl10.Controls.Add(Me.LabelControl2)
        Me.GroupControl10.Controls.Add(Me.LabelControl3)
        Me.GroupControl10.Controls.Add(Me.LabelControl76)
        Me.GroupControl10.Controls.Add(Me.LabelControl77)
        Me.GroupControl10.Controls.Add(Me.txtVergiKimlikTipi)
        Me.GroupControl10.Location = New System.Drawing.Point(11, 12)
        Me.GroupControl10.Name = "GroupControl10"
        Me.GroupControl10.Size = New System.Drawing.Size(325, 166)
        Me.GroupControl10.TabIndex = 0
        Me.GroupControl10.Text = "Taşıyıcı Bilgileri"
        '
        'txtTeslimEden
        '
        Me.txtTeslimEden.EnterMoveNextControl = True
        Me.txtTeslimEden.Location = New System.Drawing.Point(120, 137)
        Me.txtTeslimEden.Name = "txtTeslimEden"
        Me.txtTeslimEden.Properties.MaxLength = 80
        Me.txtTeslimEden.Size = New System.Drawing.Size(200, 22)
        Me.txtTeslimEden.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(5, 140)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(56, 13)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Teslim Eden"
        '
        'txtVergiKimlikNo
        '
        Me.txtVergiKimlikNo.EnterMoveNextControl = True
        Me.txtVergiKimlikNo.Location = New System.Drawing.Point(120, 111)
        Me.txtVergiKimlikNo.Name = "txtVergiKimlikNo"
        Me.txtVergiKimlikNo.Properties.MaxLength = 80
        Me.txtVergiKimlikNo.Size = New System.Drawing.Size(200, 22)
        Me.txtVergiKimlikNo.TabIndex = 3
        '
        'txtTasiyiciUnvan
        '
        Me.txtTasiyiciUnvan.EnterMoveNextControl = True
        Me.txtTasiyiciUnvan.Location = New System.Drawing.Point(120, 59)
        Me.txtTasiyiciUnvan.MenuManager = Me.RibbonControl1
        Me.txtTasiyiciUnvan.Name = "txtTasiyiciUnvan"
        Me.txtTasiyiciUnvan.Properties.MaxLength = 80
        Me.txtTasiyiciUnvan.Size = New System.Drawing.Size(200, 22)
        Me.txtTasiyiciUnvan.TabIndex = 1
        '
        'txtTasiyiciKod
        '
        Me.txtTasiyiciKod.EnterMoveNextControl = True
        Me.txtTasiyiciKod.Location = New System.Drawing.Point(120, 32)
        Me.txtTasiyiciKod.MenuManager = Me.RibbonControl1
        Me.txtTasiyiciKod.Name = "txtTasiyiciKod"
        Me.txtTasiyiciKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", -1, True, True, False, editorButtonImageOptions4, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject13, serializableAppearanceObject14, serializableAppearanceObject15, serializableAppearanceObject16, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtTasiyiciKod.Properties.MaxLength = 80
        Me.txtTasiyiciKod.Size = New System.Drawing.Size(200, 22)
        Me.txtTasiyiciKod.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 114)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Vergi / Kimlik No"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(5, 88)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "Vergi / Kimlik Tipi"
        '
        'LabelControl76
        '
        Me.LabelControl76.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl76.Name = "LabelControl76"
        Me.LabelControl76.Size = New System.Drawing.Size(70, 13)
        Me.LabelControl76.TabIndex = 0
        Me.LabelControl76.Text = "Taşıyıcı Ünvanı"
        '
        'LabelControl77
        '
        Me.LabelControl77.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl77.Name = "LabelControl77"
        Me.LabelControl77.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl77.TabIndex = 0
        Me.LabelControl77.Text = "Taşıyıcı Kodu"
        '
        'txtVergiKimlikTipi
        '
        Me.txtVergiKimlikTipi.EnterMoveNextControl = True
        Me.txtVergiKimlikTipi.Location = New System.Drawing.Point(120, 85)
        Me.txtVergiKimlikTipi.MenuManager = Me.RibbonControl1
        Me.txtVergiKimlikTipi.Name = "txtVergiKimlikTipi"
        Me.txtVergiKimlikTipi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Combo)})
        Me.txtVergiKimlikTipi.Properties.Items.AddRange(New Object() {"0 - Vergi Hesap No", "1 - T.C. Kimlik No"})
        Me.txtVergiKimlikTipi.Properties.MaxLength = 80
        Me.txtVergiKimlikTipi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtVergiKimlikTipi.Size = New System.Drawing.Size(200, 22)
        Me.txtVergiKimlikTipi.TabIndex = 2
        '
        'tabDuzenlemeBilgileri
        '
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl30)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl64)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl66)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtOnayAciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtKontrolAciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtHazAciklama)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtHazTar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtKontrolTar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtOnayTar)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtOnayKod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtKontrolKod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.txtHazKod)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl67)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl68)
        Me.tabDuzenlemeBilgileri.Controls.Add(Me.LabelControl69)
        Me.tabDuzenlemeBilgileri.ImageOptions.Image = My.Resources.Resources.edittask_16x16
        Me.tabDuzenlemeBilgileri.Name = "tabDuzenlemeBilgileri"
        Me.tabDuzenlemeBilgileri.Size = New System.Drawing.Size(1806, 210)
        Me.tabDuzenlemeBilgileri.Text = "&Düzenleme Bilgileri"
        '
        'LabelControl30
        '
        Me.LabelControl30.Location = New System.Drawing.Point(513, 23)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(41, 13)
        Me.LabelControl30.TabIndex = 59
        Me.LabelControl30.Text = "Açıklama"
        '
        'LabelControl64
        '
        Me.LabelControl64.Location = New System.Drawing.Point(292, 23)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl64.TabIndex = 58
        Me.LabelControl64.Text = "Tarih"
        '
        'LabelControl66
        '
        Me.LabelControl66.Location = New System.Drawing.Point(149, 23)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl66.TabIndex = 57
        Me.LabelControl66.Text = "Kod"
        '
        'txtOnayAciklama
        '
        Me.txtOnayAciklama.EnterMoveNextControl = True
        Me.txtOnayAciklama.Location = New System.Drawing.Point(390, 94)
        Me.txtOnayAciklama.Name = "txtOnayAciklama"
        Me.txtOnayAciklama.Properties.MaxLength = 80
        Me.txtOnayAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtOnayAciklama.TabIndex = 8
        '
        'txtKontrolAciklama
        '
        Me.txtKontrolAciklama.EnterMoveNextControl = True
        Me.txtKontrolAciklama.Location = New System.Drawing.Point(390, 68)
        Me.txtKontrolAciklama.Name = "txtKontrolAciklama"
        Me.txtKontrolAciklama.Properties.MaxLength = 80
        Me.txtKontrolAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtKontrolAciklama.TabIndex = 5
        '
        'txtHazAciklama
        '
        Me.txtHazAciklama.EnterMoveNextControl = True
        Me.txtHazAciklama.Location = New System.Drawing.Point(390, 42)
        Me.txtHazAciklama.Name = "txtHazAciklama"
        Me.txtHazAciklama.Properties.MaxLength = 80
        Me.txtHazAciklama.Size = New System.Drawing.Size(287, 22)
        Me.txtHazAciklama.TabIndex = 2
        '
        'txtHazTar
        '
        Me.txtHazTar.EditValue = Nothing
        Me.txtHazTar.Location = New System.Drawing.Point(224, 42)
        Me.txtHazTar.Name = "txtHazTar"
        Me.txtHazTar.Properties.AutoHeight = False
        editorButtonImageOptions35.Image = CType(resources.GetObject("EditorButtonImageOptions35.Image"), System.Drawing.Image)
        Me.txtHazTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Glyph, "", -1, True, True, False, editorButtonImageOptions35, New KeyShortcut(Keys.None), serializableAppearanceObject688, serializableAppearanceObject689, serializableAppearanceObject690, serializableAppearanceObject691, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtHazTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtHazTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Combo)})
        Me.txtHazTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtHazTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = FormatType.DateTime
        Me.txtHazTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtHazTar.Properties.CalendarTimeProperties.EditFormat.FormatType = FormatType.DateTime
        Me.txtHazTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtHazTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtHazTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtHazTar.Size = New System.Drawing.Size(160, 20)
        Me.txtHazTar.TabIndex = 1
        '
        'txtKontrolTar
        '
        Me.txtKontrolTar.EditValue = Nothing
        Me.txtKontrolTar.Location = New System.Drawing.Point(224, 68)
        Me.txtKontrolTar.Name = "txtKontrolTar"
        Me.txtKontrolTar.Properties.AutoHeight = False
        editorButtonImageOptions36.Image = CType(resources.GetObject("EditorButtonImageOptions36.Image"), System.Drawing.Image)
        Me.txtKontrolTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Glyph, "", -1, True, True, False, editorButtonImageOptions36, New KeyShortcut(Keys.None), serializableAppearanceObject692, serializableAppearanceObject693, serializableAppearanceObject694, serializableAppearanceObject695, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtKontrolTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtKontrolTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Combo)})
        Me.txtKontrolTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtKontrolTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = FormatType.DateTime
        Me.txtKontrolTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtKontrolTar.Properties.CalendarTimeProperties.EditFormat.FormatType = FormatType.DateTime
        Me.txtKontrolTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtKontrolTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtKontrolTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtKontrolTar.Size = New System.Drawing.Size(160, 20)
        Me.txtKontrolTar.TabIndex = 4
        '
        'txtOnayTar
        '
        Me.txtOnayTar.EditValue = Nothing
        Me.txtOnayTar.Location = New System.Drawing.Point(224, 94)
        Me.txtOnayTar.Name = "txtOnayTar"
        Me.txtOnayTar.Properties.AutoHeight = False
        editorButtonImageOptions37.Image = CType(resources.GetObject("EditorButtonImageOptions37.Image"), System.Drawing.Image)
        Me.txtOnayTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Glyph, "", -1, True, True, False, editorButtonImageOptions37, New KeyShortcut(Keys.None), serializableAppearanceObject696, serializableAppearanceObject697, serializableAppearanceObject698, serializableAppearanceObject699, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtOnayTar.Properties.CalendarTimeEditing = DevExpress.Utils.DefaultBoolean.[False]
        Me.txtOnayTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Combo)})
        Me.txtOnayTar.Properties.CalendarTimeProperties.DisplayFormat.FormatString = "d"
        Me.txtOnayTar.Properties.CalendarTimeProperties.DisplayFormat.FormatType = FormatType.DateTime
        Me.txtOnayTar.Properties.CalendarTimeProperties.EditFormat.FormatString = "d"
        Me.txtOnayTar.Properties.CalendarTimeProperties.EditFormat.FormatType = FormatType.DateTime
        Me.txtOnayTar.Properties.CalendarTimeProperties.UseMaskAsDisplayFormat = True
        Me.txtOnayTar.Properties.MaskSettings.Set("mask", "dd.MM.yyyy")
        Me.txtOnayTar.Properties.UseMaskAsDisplayFormat = True
        Me.txtOnayTar.Size = New System.Drawing.Size(160, 20)
        Me.txtOnayTar.TabIndex = 7
        '
        'txtOnayKod
        '
        Me.txtOnayKod.EnterMoveNextControl = True
        Me.txtOnayKod.Location = New System.Drawing.Point(98, 94)
        Me.txtOnayKod.Name = "txtOnayKod"
        Me.txtOnayKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", 25, True, True, False, editorButtonImageOptions38, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject700, serializableAppearanceObject701, serializableAppearanceObject702, serializableAppearanceObject703, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtOnayKod.Properties.MaxLength = 40
        Me.txtOnayKod.Size = New System.Drawing.Size(120, 22)
        Me.txtOnayKod.TabIndex = 6
        '
        'txtKontrolKod
        '
        Me.txtKontrolKod.EnterMoveNextControl = True
        Me.txtKontrolKod.Location = New System.Drawing.Point(98, 68)
        Me.txtKontrolKod.Name = "txtKontrolKod"
        Me.txtKontrolKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", 25, True, True, False, editorButtonImageOptions39, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject704, serializableAppearanceObject705, serializableAppearanceObject706, serializableAppearanceObject707, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtKontrolKod.Properties.MaxLength = 40
        Me.txtKontrolKod.Size = New System.Drawing.Size(120, 22)
        Me.txtKontrolKod.TabIndex = 3
        '
        'txtHazKod
        '
        Me.txtHazKod.EnterMoveNextControl = True
        Me.txtHazKod.Location = New System.Drawing.Point(98, 42)
        Me.txtHazKod.MenuManager = Me.BarManager1
        Me.txtHazKod.Name = "txtHazKod"
        Me.txtHazKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete, "", 25, True, True, False, editorButtonImageOptions40, New KeyShortcut((Keys.Alt Or Keys.Enter)), serializableAppearanceObject708, serializableAppearanceObject709, serializableAppearanceObject710, serializableAppearanceObject711, "", Nothing, Nothing, ToolTipAnchor.[Default])})
        Me.txtHazKod.Properties.MaxLength = 40
        Me.txtHazKod.Size = New System.Drawing.Size(120, 22)
        Me.txtHazKod.TabIndex = 0
        '
        'LabelControl67
        '
        Me.LabelControl67.Location = New System.Drawing.Point(19, 97)
        Me.LabelControl67.Name = "LabelControl67"
        Me.LabelControl67.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl67.TabIndex = 47
        Me.LabelControl67.Text = "Onaylayan"
        '
        'LabelControl68
        '
        Me.LabelControl68.Location = New System.Drawing.Point(19, 71)
        Me.LabelControl68.Name = "LabelControl68"
        Me.LabelControl68.Size = New System.Drawing.Size(61, 13)
        Me.LabelControl68.TabIndex = 46
        Me.LabelControl68.Text = "Kontrol Eden"
        '
        'LabelControl69
        '
        Me.LabelControl69.Location = New System.Drawing.Point(19, 45)
        Me.LabelControl69.Name = "LabelControl69"
        Me.LabelControl69.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl69.TabIndex = 45
        Me.LabelControl69.Text = "Hazırlayan"
        '
        'tabDovizBilgileri
        '
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl53)
        Me.tabDovizBilgileri.Controls.Add(Me.GroupControl4)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovKod)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl56)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovTar)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovTur)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl55)
        Me.tabDovizBilgileri.Controls.Add(Me.LabelControl54)
        Me.tabDovizBilgileri.Controls.Add(Me.txtDovKur)
        Me.tabDovizBilgileri.ImageOptions.Image = CType(resources.GetObject("tabDovizBilgileri.ImageOptions.Image"), System.Drawing.Image)
        Me.tabDovizBilgileri.Name = "tabDovizBilgileri"
        Me.tabDovizBilgileri.Size = New System.Drawing.Size(1806, 210)
        Me.tabDovizBilgileri.Text = "D&öviz Bilgileri"
        '
        'LabelControl53
        '
        Me.LabelControl53.Location = New System.Drawing.Point(11, 17)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl53.TabIndex = 2000000011
        Me.LabelControl53.Text = "Tarih"
        '
        'GroupControl4
        '
        Me.GroupControl4.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl4.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl4.Controls.Add(Me.GridControl2)
        buttonImageOptions1.Image = My.Resources.Resources.exportfile_16x161
        Me.GroupControl4.CustomHeaderButtons.AddRange(New DevExpress.XtraEditors.ButtonPanel.IBaseButton() {New DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton("Dışa Ver", True, buttonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.PushButton, "", -1, True, Nothing, True, False, True, Nothing, -1)})
        Me.GroupControl4.CustomHeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.GroupControl4.GroupStyle = DevExpress.Utils.GroupStyle.Light
        Me.GroupControl4.Location = New System.Drawing.Point(232, 8)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(325, 149)
        Me.GroupControl4.TabIndex = 2000000046
        Me.GroupControl4.Text = "Döviz Bilgileri"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 24)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit2, Me.RepositoryItemButtonEdit4, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemLookUpEdit2, Me.RepositoryItemLookUpEdit3, Me.RepositoryItemDateEdit3, Me.RepositoryItemButtonEdit7, Me.RepositoryItemComboBox2, Me.RepositoryItemButtonEdit8, Me.RepositoryItemLookUpEdit4, Me.RepositoryItemComboBox1, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemButtonEdit5, Me.RepositoryItemButtonEdit9, Me.RepositoryItemButtonEdit10, Me.RepositoryItemDateEdit2, Me.RepositoryItemButtonEdit6})
        Me.GridControl2.Size = New System.Drawing.Size(325, 125)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.MediumBlue
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

    End Sub

End Class
