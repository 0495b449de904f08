Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Dim EditorButtonImageOptions11 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject21 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject22 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject23 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject24 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions12 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject25 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject26 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject27 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject28 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions13 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject29 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject30 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject31 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject32 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.colSIPHARNUMUNEONAY.VisibleIndex = 13
        Me.colSIPHARNUMUNEONAY.Width = 108
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'colSIPHARPARTINO
        '
        Me.colSIPHARPARTINO.Caption = "Parti No"
        Me.colSIPHARPARTINO.ColumnEdit = Me.secParti
        Me.colSIPHARPARTINO.FieldName = "SIPHARPARTINO"
        Me.colSIPHARPARTINO.Name = "colSIPHARPARTINO"
        Me.colSIPHARPARTINO.Visible = True
        Me.colSIPHARPARTINO.VisibleIndex = 47
        '
        'secParti
        '
        Me.secParti.AutoHeight = False
        Me.secParti.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(9, DevExpress.XtraEditors.Controls.ButtonPredefines), "", -1, True, True, False, EditorButtonImageOptions11, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject21, SerializableAppearanceObject22, SerializableAppearanceObject23, SerializableAppearanceObject24, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secParti.Name = "secParti"
        '
        'colSIPHARKDVMATRAH
        '
        Me.colSIPHARKDVMATRAH.Caption = "Kdv Matrahı"
        Me.colSIPHARKDVMATRAH.FieldName = "SIPHARKDVMATRAH"
        Me.colSIPHARKDVMATRAH.Name = "colSIPHARKDVMATRAH"
        Me.colSIPHARKDVMATRAH.OptionsColumn.AllowEdit = False
        Me.colSIPHARKDVMATRAH.Tag = "FIYAT"
        Me.colSIPHARKDVMATRAH.Visible = True
        Me.colSIPHARKDVMATRAH.VisibleIndex = 17
        '
        'colSIPHAREBTEN
        '
        Me.colSIPHAREBTEN.Caption = "En"
        Me.colSIPHAREBTEN.DisplayFormat.FormatString = "n2"
        Me.colSIPHAREBTEN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHAREBTEN.FieldName = "SIPHAREBTEN"
        Me.colSIPHAREBTEN.Name = "colSIPHAREBTEN"
        Me.colSIPHAREBTEN.Visible = True
        Me.colSIPHAREBTEN.VisibleIndex = 48
        '
        'colSIPHAREBTBOY
        '
        Me.colSIPHAREBTBOY.Caption = "Boy"
        Me.colSIPHAREBTBOY.DisplayFormat.FormatString = "n2"
        Me.colSIPHAREBTBOY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHAREBTBOY.FieldName = "SIPHAREBTBOY"
        Me.colSIPHAREBTBOY.Name = "colSIPHAREBTBOY"
        Me.colSIPHAREBTBOY.Visible = True
        Me.colSIPHAREBTBOY.VisibleIndex = 49
        '
        'colSIPHAREBTYUK
        '
        Me.colSIPHAREBTYUK.Caption = "Yükseklik"
        Me.colSIPHAREBTYUK.DisplayFormat.FormatString = "n2"
        Me.colSIPHAREBTYUK.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHAREBTYUK.FieldName = "SIPHAREBTYUK"
        Me.colSIPHAREBTYUK.Name = "colSIPHAREBTYUK"
        Me.colSIPHAREBTYUK.Visible = True
        Me.colSIPHAREBTYUK.VisibleIndex = 50
        '
        'colSIPHAREBTHCM
        '
        Me.colSIPHAREBTHCM.Caption = "Hacim"
        Me.colSIPHAREBTHCM.DisplayFormat.FormatString = "n2"
        Me.colSIPHAREBTHCM.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHAREBTHCM.FieldName = "SIPHAREBTHCM"
        Me.colSIPHAREBTHCM.Name = "colSIPHAREBTHCM"
        Me.colSIPHAREBTHCM.Visible = True
        Me.colSIPHAREBTHCM.VisibleIndex = 51
        '
        'colSIPHAREBTAGR
        '
        Me.colSIPHAREBTAGR.Caption = "Ağırlık"
        Me.colSIPHAREBTAGR.DisplayFormat.FormatString = "n2"
        Me.colSIPHAREBTAGR.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colSIPHAREBTAGR.FieldName = "SIPHAREBTAGR"
        Me.colSIPHAREBTAGR.Name = "colSIPHAREBTAGR"
        Me.colSIPHAREBTAGR.Visible = True
        Me.colSIPHAREBTAGR.VisibleIndex = 52
        '
        'colSIPHARSTKOZELLIK
        '
        Me.colSIPHARSTKOZELLIK.Caption = "Ürün Özellikleri"
        Me.colSIPHARSTKOZELLIK.ColumnEdit = Me.secOzellik
        Me.colSIPHARSTKOZELLIK.FieldName = "SIPHARSTKOZELLIK"
        Me.colSIPHARSTKOZELLIK.Name = "colSIPHARSTKOZELLIK"
        Me.colSIPHARSTKOZELLIK.Visible = True
        Me.colSIPHARSTKOZELLIK.VisibleIndex = 9
        Me.colSIPHARSTKOZELLIK.Width = 100
        '
        'secOzellik
        '
        Me.secOzellik.AutoHeight = False
        EditorButtonImageOptions12.Image = CType(resources.GetObject("EditorButtonImageOptions11.Image"), System.Drawing.Image)
        Me.secOzellik.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions12, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject25, SerializableAppearanceObject26, SerializableAppearanceObject27, SerializableAppearanceObject28, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.secOzellik.Name = "secOzellik"
        Me.secOzellik.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colSIPHARTOPLAMTUT
        '
        Me.colSIPHARTOPLAMTUT.Caption = "Toplam Tutar"
        Me.colSIPHARTOPLAMTUT.FieldName = "SIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.Name = "colSIPHARTOPLAMTUT"
        Me.colSIPHARTOPLAMTUT.OptionsColumn.AllowEdit = False
        Me.colSIPHARTOPLAMTUT.Tag = "FIYAT"
        '
        'colSIPHAREKINT1
        '
        Me.colSIPHAREKINT1.Caption = "Talep Kayıt No"
        Me.colSIPHAREKINT1.FieldName = "SIPHAREKINT1"
        Me.colSIPHAREKINT1.Name = "colSIPHAREKINT1"
        Me.colSIPHAREKINT1.OptionsColumn.AllowEdit = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Teslim Edildi Mi ?"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "SIPHARTESFLAG2"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 8
        Me.GridColumn1.Width = 116
        '
        'seckalite
        '
        Me.seckalite.AutoHeight = False
        Me.seckalite.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seckalite.Name = "seckalite"
        Me.seckalite.NullText = ""
        Me.seckalite.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'secbirim1
        '
        Me.secbirim1.AutoHeight = False
        Me.secbirim1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secbirim1.Name = "secbirim1"
        Me.secbirim1.NullText = ""
        '
        'secbirim2
        '
        Me.secbirim2.AutoHeight = False
        Me.secbirim2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secbirim2.Name = "secbirim2"
        '
        'sectarih
        '
        Me.sectarih.AutoHeight = False
        Me.sectarih.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(2, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.sectarih.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.sectarih.Name = "sectarih"
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'seccarpan
        '
        Me.seccarpan.AutoHeight = False
        Me.seccarpan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.seccarpan.Items.AddRange(New Object() {"", "X1", "X2", "X3", "X4"})
        Me.seccarpan.Name = "seccarpan"
        Me.seccarpan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit3.DisplayFormat.FormatString = "d"
        Me.RepositoryItemButtonEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemButtonEdit3.EditFormat.FormatString = "d"
        Me.RepositoryItemButtonEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        '
        'securetici
        '
        Me.securetici.AutoHeight = False
        Me.securetici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.securetici.Name = "securetici"
        Me.securetici.NullText = ""
        Me.securetici.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemTextEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Mask.EditMask = "n2"
        Me.RepositoryItemTextEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryItemTextEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        EditorButtonImageOptions13.Image = My.Resources.Resources.calculatenow_16x16
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions13, New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)), SerializableAppearanceObject29, SerializableAppearanceObject30, SerializableAppearanceObject31, SerializableAppearanceObject32, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.MaskSettings.Set("mask", "n2")
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        Me.RepositoryItemCalcEdit1.NullText = "0,00"
        Me.RepositoryItemCalcEdit1.UseMaskAsDisplayFormat = True
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.XtraTabControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl6)
        Me.PanelControl1.Controls.Add(Me.GroupControl5)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 679)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1808, 136)
        Me.PanelControl1.TabIndex = 2
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.XtraTabControl2.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl2.Name = "XtraTabControl2"
        Me.XtraTabControl2.SelectedTabPage = Me.tabUrun
        Me.XtraTabControl2.Size = New System.Drawing.Size(560, 136)
        Me.XtraTabControl2.TabIndex = 1
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabNot, Me.tabUrun})
        '
        'tabUrun
        '
        Me.tabUrun.Controls.Add(Me.UserStokBakiye1)
        Me.tabUrun.ImageOptions.Image = CType(resources.GetObject("tabUrun.ImageOptions.Image"), System.Drawing.Image)
        Me.tabUrun.Name = "tabUrun"
        Me.tabUrun.Size = New System.Drawing.Size(534, 134)
        '
        'UserStokBakiye1
        '
        Me.UserStokBakiye1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserStokBakiye1.Location = New System.Drawing.Point(0, 0)
        Me.UserStokBakiye1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UserStokBakiye1.Name = "UserStokBakiye1"
        Me.UserStokBakiye1.Size = New System.Drawing.Size(534, 134)
        Me.UserStokBakiye1.TabIndex = 2000000032
        '
        'tabNot
        '
        Me.tabNot.Controls.Add(Me.txtNot)
        Me.tabNot.ImageOptions.Image = CType(resources.GetObject("tabNot.ImageOptions.Image"), System.Drawing.Image)
        Me.tabNot.Name = "tabNot"
        Me.tabNot.Size = New System.Drawing.Size(534, 134)
        '
        'txtNot
        '
        Me.txtNot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNot.Location = New System.Drawing.Point(0, 0)
        Me.txtNot.MenuManager = Me.RibbonControl1
        Me.txtNot.Name = "txtNot"
        Me.txtNot.Properties.MaxLength = 80
        Me.txtNot.Size = New System.Drawing.Size(534, 134)
        Me.txtNot.TabIndex = 0
        '
        'GroupControl6
        '
        Me.GroupControl6.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl6.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl6.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupControl6.Controls.Add(Me.txtDovUrunToplami)
        Me.GroupControl6.Controls.Add(Me.LabelControl48)
        Me.GroupControl6.Controls.Add(Me.txtDovIndirimToplami)
        Me.GroupControl6.Controls.Add(Me.LabelControl49)
        Me.GroupControl6.Controls.Add(Me.txtDovAraToplam)
        Me.GroupControl6.Controls.Add(Me.LabelControl50)
        Me.GroupControl6.Controls.Add(Me.txtDovKdvTutari)
        Me.GroupControl6.Controls.Add(Me.LabelControl51)
        Me.GroupControl6.Controls.Add(Me.txtDovGenelToplam)
        Me.GroupControl6.Controls.Add(Me.LabelControl52)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl6.Location = New System.Drawing.Point(1227, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(292, 136)
        Me.GroupControl6.TabIndex = 7
        Me.GroupControl6.Text = "Döviz Toplamları"
        '
        'txtDovUrunToplami
        '
        Me.txtDovUrunToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovUrunToplami.Location = New System.Drawing.Point(128, 7)
        Me.txtDovUrunToplami.MenuManager = Me.RibbonControl1
        Me.txtDovUrunToplami.Name = "txtDovUrunToplami"
        Me.txtDovUrunToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovUrunToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovUrunToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovUrunToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovUrunToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovUrunToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtDovUrunToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovUrunToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovUrunToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtDovUrunToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtDovUrunToplami.Properties.NullText = "0,00"
        Me.txtDovUrunToplami.Properties.ReadOnly = True
        Me.txtDovUrunToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtDovUrunToplami.TabIndex = 1
        '
        'LabelControl48
        '
        Me.LabelControl48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl48.Location = New System.Drawing.Point(32, 114)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl48.TabIndex = 1
        Me.LabelControl48.Text = "Genel Toplam"
        '
        'txtDovIndirimToplami
        '
        Me.txtDovIndirimToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovIndirimToplami.Location = New System.Drawing.Point(128, 33)
        Me.txtDovIndirimToplami.Name = "txtDovIndirimToplami"
        Me.txtDovIndirimToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovIndirimToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovIndirimToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovIndirimToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovIndirimToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovIndirimToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtDovIndirimToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovIndirimToplami.Properties.Mask.EditMask = "n2"
        Me.txtDovIndirimToplami.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDovIndirimToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovIndirimToplami.Properties.NullText = "0,00"
        Me.txtDovIndirimToplami.Properties.ReadOnly = True
        Me.txtDovIndirimToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtDovIndirimToplami.TabIndex = 2
        '
        'LabelControl49
        '
        Me.LabelControl49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl49.Location = New System.Drawing.Point(32, 89)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl49.TabIndex = 1
        Me.LabelControl49.Text = "Kdv Tutarı"
        '
        'txtDovAraToplam
        '
        Me.txtDovAraToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovAraToplam.Location = New System.Drawing.Point(128, 59)
        Me.txtDovAraToplam.Name = "txtDovAraToplam"
        Me.txtDovAraToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovAraToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovAraToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovAraToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovAraToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovAraToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtDovAraToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovAraToplam.Properties.Mask.EditMask = "n2"
        Me.txtDovAraToplam.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDovAraToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovAraToplam.Properties.NullText = "0,00"
        Me.txtDovAraToplam.Properties.ReadOnly = True
        Me.txtDovAraToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtDovAraToplam.TabIndex = 3
        '
        'LabelControl50
        '
        Me.LabelControl50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl50.Location = New System.Drawing.Point(32, 63)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl50.TabIndex = 1
        Me.LabelControl50.Text = "Ara Toplam"
        '
        'txtDovKdvTutari
        '
        Me.txtDovKdvTutari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovKdvTutari.Location = New System.Drawing.Point(128, 85)
        Me.txtDovKdvTutari.Name = "txtDovKdvTutari"
        Me.txtDovKdvTutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovKdvTutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovKdvTutari.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovKdvTutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovKdvTutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovKdvTutari.Properties.EditFormat.FormatString = "n2"
        Me.txtDovKdvTutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovKdvTutari.Properties.Mask.EditMask = "n2"
        Me.txtDovKdvTutari.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDovKdvTutari.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovKdvTutari.Properties.NullText = "0,00"
        Me.txtDovKdvTutari.Properties.ReadOnly = True
        Me.txtDovKdvTutari.Size = New System.Drawing.Size(158, 24)
        Me.txtDovKdvTutari.TabIndex = 4
        '
        'LabelControl51
        '
        Me.LabelControl51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl51.Location = New System.Drawing.Point(32, 37)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl51.TabIndex = 1
        Me.LabelControl51.Text = "İndirim Toplamı"
        '
        'txtDovGenelToplam
        '
        Me.txtDovGenelToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDovGenelToplam.Location = New System.Drawing.Point(128, 111)
        Me.txtDovGenelToplam.Name = "txtDovGenelToplam"
        Me.txtDovGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDovGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtDovGenelToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtDovGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtDovGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtDovGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDovGenelToplam.Properties.Mask.EditMask = "n2"
        Me.txtDovGenelToplam.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtDovGenelToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtDovGenelToplam.Properties.NullText = "0,00"
        Me.txtDovGenelToplam.Properties.ReadOnly = True
        Me.txtDovGenelToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtDovGenelToplam.TabIndex = 5
        '
        'LabelControl52
        '
        Me.LabelControl52.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl52.Location = New System.Drawing.Point(32, 11)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl52.TabIndex = 1
        Me.LabelControl52.Text = "Ürün / Hizmet Top."
        '
        'GroupControl5
        '
        Me.GroupControl5.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl5.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.GroupControl5.CaptionLocation = DevExpress.Utils.Locations.Left
        Me.GroupControl5.Controls.Add(Me.txtUrunToplami)
        Me.GroupControl5.Controls.Add(Me.LabelControl36)
        Me.GroupControl5.Controls.Add(Me.txtIndirimToplami)
        Me.GroupControl5.Controls.Add(Me.LabelControl35)
        Me.GroupControl5.Controls.Add(Me.txtAraToplam)
        Me.GroupControl5.Controls.Add(Me.LabelControl34)
        Me.GroupControl5.Controls.Add(Me.txtKdvTutari)
        Me.GroupControl5.Controls.Add(Me.LabelControl33)
        Me.GroupControl5.Controls.Add(Me.txtGenelToplam)
        Me.GroupControl5.Controls.Add(Me.LabelControl15)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl5.Location = New System.Drawing.Point(1519, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(289, 136)
        Me.GroupControl5.TabIndex = 6
        Me.GroupControl5.Text = "Toplamlar"
        '
        'txtUrunToplami
        '
        Me.txtUrunToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUrunToplami.Location = New System.Drawing.Point(128, 7)
        Me.txtUrunToplami.MenuManager = Me.RibbonControl1
        Me.txtUrunToplami.Name = "txtUrunToplami"
        Me.txtUrunToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtUrunToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtUrunToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtUrunToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtUrunToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtUrunToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtUrunToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtUrunToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtUrunToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtUrunToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtUrunToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtUrunToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtUrunToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtUrunToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtUrunToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtUrunToplami.Properties.NullText = "0,00"
        Me.txtUrunToplami.Properties.ReadOnly = True
        Me.txtUrunToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtUrunToplami.TabIndex = 1
        '
        'LabelControl36
        '
        Me.LabelControl36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl36.Location = New System.Drawing.Point(32, 114)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl36.TabIndex = 1
        Me.LabelControl36.Text = "Genel Toplam"
        '
        'txtIndirimToplami
        '
        Me.txtIndirimToplami.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIndirimToplami.Location = New System.Drawing.Point(128, 33)
        Me.txtIndirimToplami.Name = "txtIndirimToplami"
        Me.txtIndirimToplami.Properties.Appearance.Options.UseTextOptions = True
        Me.txtIndirimToplami.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtIndirimToplami.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtIndirimToplami.Properties.DisplayFormat.FormatString = "n2"
        Me.txtIndirimToplami.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtIndirimToplami.Properties.EditFormat.FormatString = "n2"
        Me.txtIndirimToplami.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtIndirimToplami.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtIndirimToplami.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtIndirimToplami.Properties.MaskSettings.Set("mask", "n2")
        Me.txtIndirimToplami.Properties.NullText = "0,00"
        Me.txtIndirimToplami.Properties.ReadOnly = True
        Me.txtIndirimToplami.Size = New System.Drawing.Size(158, 24)
        Me.txtIndirimToplami.TabIndex = 2
        '
        'LabelControl35
        '
        Me.LabelControl35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl35.Location = New System.Drawing.Point(32, 89)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl35.TabIndex = 1
        Me.LabelControl35.Text = "Kdv Tutarı"
        '
        'txtAraToplam
        '
        Me.txtAraToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAraToplam.Location = New System.Drawing.Point(128, 59)
        Me.txtAraToplam.Name = "txtAraToplam"
        Me.txtAraToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtAraToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtAraToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtAraToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtAraToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtAraToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtAraToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtAraToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAraToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtAraToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAraToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtAraToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtAraToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtAraToplam.Properties.NullText = "0,00"
        Me.txtAraToplam.Properties.ReadOnly = True
        Me.txtAraToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtAraToplam.TabIndex = 3
        '
        'LabelControl34
        '
        Me.LabelControl34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl34.Location = New System.Drawing.Point(32, 63)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl34.TabIndex = 1
        Me.LabelControl34.Text = "Ara Toplam"
        '
        'txtKdvTutari
        '
        Me.txtKdvTutari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKdvTutari.Location = New System.Drawing.Point(128, 85)
        Me.txtKdvTutari.Name = "txtKdvTutari"
        Me.txtKdvTutari.Properties.Appearance.Options.UseTextOptions = True
        Me.txtKdvTutari.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtKdvTutari.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtKdvTutari.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtKdvTutari.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtKdvTutari.Properties.DisplayFormat.FormatString = "n2"
        Me.txtKdvTutari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKdvTutari.Properties.EditFormat.FormatString = "n2"
        Me.txtKdvTutari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKdvTutari.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtKdvTutari.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtKdvTutari.Properties.MaskSettings.Set("mask", "n2")
        Me.txtKdvTutari.Properties.NullText = "0,00"
        Me.txtKdvTutari.Properties.ReadOnly = True
        Me.txtKdvTutari.Size = New System.Drawing.Size(158, 24)
        Me.txtKdvTutari.TabIndex = 4
        '
        'LabelControl33
        '
        Me.LabelControl33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl33.Location = New System.Drawing.Point(32, 37)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl33.TabIndex = 1
        Me.LabelControl33.Text = "İndirim Toplamı"
        '
        'txtGenelToplam
        '
        Me.txtGenelToplam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGenelToplam.Location = New System.Drawing.Point(128, 111)
        Me.txtGenelToplam.Name = "txtGenelToplam"
        Me.txtGenelToplam.Properties.Appearance.Options.UseTextOptions = True
        Me.txtGenelToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtGenelToplam.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtGenelToplam.Properties.AppearanceReadOnly.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.txtGenelToplam.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.txtGenelToplam.Properties.DisplayFormat.FormatString = "n2"
        Me.txtGenelToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtGenelToplam.Properties.EditFormat.FormatString = "n2"
        Me.txtGenelToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtGenelToplam.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtGenelToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtGenelToplam.Properties.MaskSettings.Set("mask", "n2")
        Me.txtGenelToplam.Properties.NullText = "0,00"
        Me.txtGenelToplam.Properties.ReadOnly = True
        Me.txtGenelToplam.Size = New System.Drawing.Size(158, 24)
        Me.txtGenelToplam.TabIndex = 5
        '
        'LabelControl15
        '
        Me.LabelControl15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelControl15.Location = New System.Drawing.Point(32, 11)
        Me.LabelControl15.Name = "LabelControl15"
    End Sub

End Class
