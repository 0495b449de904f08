Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    'NOT: Aşağıdaki yordam Windows Forms Tasarımcısı için gereklidir.
    'Windows Forms Tasarımcısı'nı kullanarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSiparis))
        Dim EditorButtonImageOptions25 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject85 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject86 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject87 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject88 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions26 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject89 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject90 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject91 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject92 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions27 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject93 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject94 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject95 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject96 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions28 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject97 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject98 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject99 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject100 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions29 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject101 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject102 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject103 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject104 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions30 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject105 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject106 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject107 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject108 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions31 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject109 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject110 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject111 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject112 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions32 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject113 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject114 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject115 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject116 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions33 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject117 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject118 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject119 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject120 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions34 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject121 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject122 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject123 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject124 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions35 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject125 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject126 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject127 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject128 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim EditorButtonImageOptions36 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject129 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject130 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject131 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject132 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        GridView2.Appearance.OddRow.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        GridView2.Appearance.OddRow.Options.UseBackColor = True
        GridView2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        GridView2.ColumnPanelRowHeight = 25
        GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {GridColumn29, GridColumn28, colDovKod, colDovkur, colDovTutar})
        GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        GridView2.GridControl = GridControl2
        GridView2.IndicatorWidth = 40
        GridView2.Name = "GridView2"
        GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        GridView2.OptionsBehavior.Editable = False
        GridView2.OptionsCustomization.AllowFilter = False
        GridView2.OptionsCustomization.AllowGroup = False
        GridView2.OptionsCustomization.AllowSort = False
        GridView2.OptionsFind.AllowFindPanel = False
        GridView2.OptionsMenu.EnableColumnMenu = False
        GridView2.OptionsMenu.EnableGroupPanelMenu = False
        GridView2.OptionsNavigation.EnterMoveNextColumn = True
        GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        GridView2.OptionsView.ColumnAutoWidth = False
        GridView2.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        GridView2.OptionsView.EnableAppearanceOddRow = True
        GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        GridView2.OptionsView.ShowGroupPanel = False
        GridView2.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        GridView2.OptionsView.ShowIndicator = False
        GridView2.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        GridView2.RowSeparatorHeight = 1

        GridColumn29.Caption = "Kdv Tutarı"
        GridColumn29.ColumnEdit = RepositoryItemTextEdit3
        GridColumn29.DisplayFormat.FormatString = "n2"
        GridColumn29.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridColumn29.FieldName = "SIPHARKDVTUTAR"
        GridColumn29.Name = "GridColumn29"
        GridColumn29.OptionsColumn.AllowEdit = False
        GridColumn29.OptionsColumn.AllowFocus = False
        GridColumn29.OptionsColumn.ShowInCustomizationForm = False
        '
        'RepositoryItemTextEdit3
        '
        RepositoryItemTextEdit3.AutoHeight = False
        RepositoryItemTextEdit3.DisplayFormat.FormatString = "n0"
        RepositoryItemTextEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit3.EditFormat.FormatString = "n0"
        RepositoryItemTextEdit3.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit3.Mask.UseMaskAsDisplayFormat = True
        RepositoryItemTextEdit3.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        RepositoryItemTextEdit3.MaskSettings.Set("mask", "n2")
        RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'GridColumn28
        '
        GridColumn28.FieldName = "SIPHARTOPLAMIND"
        GridColumn28.Name = "GridColumn28"
        GridColumn28.OptionsColumn.ShowInCustomizationForm = False
        '
        'colDovKod
        '
        colDovKod.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        colDovKod.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        colDovKod.AppearanceCell.Options.UseBackColor = True
        colDovKod.AppearanceHeader.ForeColor = System.Drawing.Color.MediumBlue
        colDovKod.AppearanceHeader.Options.UseForeColor = True
        colDovKod.Caption = "Döviz Kodu"
        colDovKod.ColumnEdit = RepositoryItemButtonEdit6
        colDovKod.FieldName = "SIPHARDOVKOD"
        colDovKod.Name = "colDovKod"
        colDovKod.Visible = True
        colDovKod.VisibleIndex = 0
        colDovKod.Width = 108
        '
        'RepositoryItemButtonEdit6
        '
        RepositoryItemButtonEdit6.AutoHeight = False
        RepositoryItemButtonEdit6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions25, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject85, SerializableAppearanceObject86, SerializableAppearanceObject87, SerializableAppearanceObject88, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit6.Name = "RepositoryItemButtonEdit6"
        '
        'colDovkur
        '
        colDovkur.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        colDovkur.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        colDovkur.AppearanceCell.Options.UseBackColor = True
        colDovkur.AppearanceHeader.ForeColor = System.Drawing.Color.MediumBlue
        colDovkur.AppearanceHeader.Options.UseForeColor = True
        colDovkur.Caption = "Döviz Kuru"
        colDovkur.DisplayFormat.FormatString = "n2"
        colDovkur.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colDovkur.FieldName = "SIPHARDOVKUR"
        colDovkur.Name = "colDovkur"
        colDovkur.Visible = True
        colDovkur.VisibleIndex = 1
        colDovkur.Width = 92
        '
        'colDovTutar
        '
        colDovTutar.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        colDovTutar.AppearanceCell.BackColor2 = System.Drawing.Color.Transparent
        colDovTutar.AppearanceCell.Options.UseBackColor = True
        colDovTutar.AppearanceHeader.ForeColor = System.Drawing.Color.MediumBlue
        colDovTutar.AppearanceHeader.Options.UseForeColor = True
        colDovTutar.Caption = "Döviz Tutarı"
        colDovTutar.DisplayFormat.FormatString = "n2"
        colDovTutar.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        colDovTutar.FieldName = "SIPHARDOVTUTAR"
        colDovTutar.Name = "colDovTutar"
        colDovTutar.Visible = True
        colDovTutar.VisibleIndex = 2
        colDovTutar.Width = 123
        '
        'RepositoryItemButtonEdit2
        '
        RepositoryItemButtonEdit2.AutoHeight = False
        RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions26, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject89, SerializableAppearanceObject90, SerializableAppearanceObject91, SerializableAppearanceObject92, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        '
        'RepositoryItemButtonEdit4
        '
        RepositoryItemButtonEdit4.AutoHeight = False
        RepositoryItemButtonEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit4.Name = "RepositoryItemButtonEdit4"
        '
        'RepositoryItemLookUpEdit1
        '
        RepositoryItemLookUpEdit1.AutoHeight = False
        RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        RepositoryItemLookUpEdit1.NullText = ""
        RepositoryItemLookUpEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'RepositoryItemLookUpEdit2
        '
        RepositoryItemLookUpEdit2.AutoHeight = False
        RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        RepositoryItemLookUpEdit2.NullText = ""
        '
        'RepositoryItemLookUpEdit3
        '
        RepositoryItemLookUpEdit3.AutoHeight = False
        RepositoryItemLookUpEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        '
        'RepositoryItemDateEdit3
        '
        RepositoryItemDateEdit3.AutoHeight = False
        RepositoryItemDateEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        RepositoryItemDateEdit3.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        '
        'RepositoryItemButtonEdit7
        '
        RepositoryItemButtonEdit7.AutoHeight = False
        RepositoryItemButtonEdit7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit7.Name = "RepositoryItemButtonEdit7"
        '
        'RepositoryItemComboBox2
        '
        RepositoryItemComboBox2.AutoHeight = False
        RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemComboBox2.Items.AddRange(New Object() {"", "X1", "X2", "X3", "X4"})
        RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemButtonEdit8
        '
        RepositoryItemButtonEdit8.AutoHeight = False
        RepositoryItemButtonEdit8.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit8.DisplayFormat.FormatString = "d"
        RepositoryItemButtonEdit8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        RepositoryItemButtonEdit8.EditFormat.FormatString = "d"
        RepositoryItemButtonEdit8.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        RepositoryItemButtonEdit8.Name = "RepositoryItemButtonEdit8"
        '
        'RepositoryItemLookUpEdit4
        '
        RepositoryItemLookUpEdit4.AutoHeight = False
        RepositoryItemLookUpEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit4.Name = "RepositoryItemLookUpEdit4"
        RepositoryItemLookUpEdit4.NullText = ""
        RepositoryItemLookUpEdit4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        '
        'RepositoryItemComboBox1
        '
        RepositoryItemComboBox1.AutoHeight = False
        RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'RepositoryItemTextEdit4
        '
        RepositoryItemTextEdit4.AutoHeight = False
        RepositoryItemTextEdit4.DisplayFormat.FormatString = "n0"
        RepositoryItemTextEdit4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit4.EditFormat.FormatString = "n0"
        RepositoryItemTextEdit4.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        RepositoryItemTextEdit4.Mask.UseMaskAsDisplayFormat = True
        RepositoryItemTextEdit4.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        RepositoryItemTextEdit4.MaskSettings.Set("mask", "n0")
        RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'RepositoryItemButtonEdit5
        '
        RepositoryItemButtonEdit5.AutoHeight = False
        RepositoryItemButtonEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions27, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject93, SerializableAppearanceObject94, SerializableAppearanceObject95, SerializableAppearanceObject96, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit5.Name = "RepositoryItemButtonEdit5"
        '
        'RepositoryItemButtonEdit9
        '
        RepositoryItemButtonEdit9.AutoHeight = False
        RepositoryItemButtonEdit9.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", 25, True, True, False, EditorButtonImageOptions28, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject97, SerializableAppearanceObject98, SerializableAppearanceObject99, SerializableAppearanceObject100, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        RepositoryItemButtonEdit9.MaxLength = 10
        RepositoryItemButtonEdit9.Name = "RepositoryItemButtonEdit9"
        '
        'RepositoryItemButtonEdit10
        '
        RepositoryItemButtonEdit10.AutoHeight = False
        RepositoryItemButtonEdit10.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        RepositoryItemButtonEdit10.Name = "RepositoryItemButtonEdit10"
        '
        'RepositoryItemDateEdit2
        '
        RepositoryItemDateEdit2.AutoHeight = False
        RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'txtDovKod
        '
        txtDovKod.EnterMoveNextControl = True
        txtDovKod.Location = New System.Drawing.Point(83, 40)
        txtDovKod.MenuManager = RibbonControl1
        txtDovKod.Name = "txtDovKod"
        txtDovKod.Properties.AutoHeight = False
        EditorButtonImageOptions30.Image = My.Resources.Resources.apply_16x16
        txtDovKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions29, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject101, SerializableAppearanceObject102, SerializableAppearanceObject103, SerializableAppearanceObject104, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions30, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject105, SerializableAppearanceObject106, SerializableAppearanceObject107, SerializableAppearanceObject108, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovKod.Size = New System.Drawing.Size(143, 20)
        txtDovKod.TabIndex = 1
        '
        'LabelControl56
        '
        LabelControl56.Location = New System.Drawing.Point(11, 95)
        LabelControl56.Name = "LabelControl56"
        LabelControl56.Size = New System.Drawing.Size(51, 13)
        LabelControl56.TabIndex = 2000000011
        LabelControl56.Text = "Döviz Kuru"
        '
        'txtDovTar
        '
        txtDovTar.EditValue = Nothing
        txtDovTar.EnterMoveNextControl = True
        txtDovTar.Location = New System.Drawing.Point(83, 14)
        txtDovTar.Name = "txtDovTar"
        txtDovTar.Properties.AutoHeight = False
        EditorButtonImageOptions31.Image = My.Resources.Resources.adateoccurring_16x16
        txtDovTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions31, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject109, SerializableAppearanceObject110, SerializableAppearanceObject111, SerializableAppearanceObject112, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtDovTar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDovTar.Size = New System.Drawing.Size(143, 20)
        txtDovTar.TabIndex = 0
        '
        'txtDovTur
        '
        txtDovTur.EnterMoveNextControl = True
        txtDovTur.Location = New System.Drawing.Point(83, 66)
        txtDovTur.Name = "txtDovTur"
        txtDovTur.Properties.AutoHeight = False
        EditorButtonImageOptions33.Image = My.Resources.Resources.apply_16x16
        txtDovTur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions32, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject113, SerializableAppearanceObject114, SerializableAppearanceObject115, SerializableAppearanceObject116, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions33, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject117, SerializableAppearanceObject118, SerializableAppearanceObject119, SerializableAppearanceObject120, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovTur.Size = New System.Drawing.Size(143, 20)
        txtDovTur.TabIndex = 2
        '
        'LabelControl55
        '
        LabelControl55.Location = New System.Drawing.Point(11, 69)
        LabelControl55.Name = "LabelControl55"
        LabelControl55.Size = New System.Drawing.Size(51, 13)
        LabelControl55.TabIndex = 2000000011
        LabelControl55.Text = "Döviz Türü"
        '
        'LabelControl54
        '
        LabelControl54.Location = New System.Drawing.Point(11, 43)
        LabelControl54.Name = "LabelControl54"
        LabelControl54.Size = New System.Drawing.Size(53, 13)
        LabelControl54.TabIndex = 2000000011
        LabelControl54.Text = "Döviz Kodu"
        '
        'txtDovKur
        '
        txtDovKur.Location = New System.Drawing.Point(83, 92)
        txtDovKur.Name = "txtDovKur"
        txtDovKur.Properties.Appearance.Options.UseTextOptions = True
        txtDovKur.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtDovKur.Properties.AutoHeight = False
        EditorButtonImageOptions35.Image = My.Resources.Resources.apply_16x16
        txtDovKur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Search, "", -1, True, True, False, EditorButtonImageOptions34, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject121, SerializableAppearanceObject122, SerializableAppearanceObject123, SerializableAppearanceObject124, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions35, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Enter), SerializableAppearanceObject125, SerializableAppearanceObject126, SerializableAppearanceObject127, SerializableAppearanceObject128, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtDovKur.Properties.DisplayFormat.FormatString = "N5"
        txtDovKur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtDovKur.Properties.EditFormat.FormatString = "N5"
        txtDovKur.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtDovKur.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDovKur.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtDovKur.Properties.MaskSettings.Set("mask", "N5")
        txtDovKur.Properties.NullText = "0,00000"
        txtDovKur.Size = New System.Drawing.Size(143, 20)
        txtDovKur.TabIndex = 3
        '
        'tabDetayBilgi
        '
        tabDetayBilgi.Controls.Add(UserDetayTan1)
        tabDetayBilgi.ImageOptions.Image = My.Resources.Resources.info_16x16
        tabDetayBilgi.Name = "tabDetayBilgi"
        tabDetayBilgi.Size = New System.Drawing.Size(1806, 210)
        tabDetayBilgi.Text = "Detay Bilgi"
        '
        'UserDetayTan1
        '
        UserDetayTan1.Dock = System.Windows.Forms.DockStyle.Fill
        UserDetayTan1.Location = New System.Drawing.Point(0, 0)
        UserDetayTan1.Margin = New System.Windows.Forms.Padding(4)
        UserDetayTan1.Name = "UserDetayTan1"
        UserDetayTan1.Size = New System.Drawing.Size(1806, 210)
        UserDetayTan1.TabIndex = 0
        '
        'tabOdemePlan
        '
        tabOdemePlan.Controls.Add(UserFinansTopluPlan1)
        tabOdemePlan.Controls.Add(XtraUserControl11)
        tabOdemePlan.ImageOptions.Image = My.Resources.Resources.odemeplan16
        tabOdemePlan.Name = "tabOdemePlan"
        tabOdemePlan.Size = New System.Drawing.Size(1806, 210)
        tabOdemePlan.Text = "Ödeme Planı"
        '
        'UserFinansTopluPlan1
        '
        UserFinansTopluPlan1.Dock = System.Windows.Forms.DockStyle.Fill
        UserFinansTopluPlan1.Location = New System.Drawing.Point(0, 34)
        UserFinansTopluPlan1.Name = "UserFinansTopluPlan1"
        UserFinansTopluPlan1.Size = New System.Drawing.Size(1806, 176)
        UserFinansTopluPlan1.TabIndex = 1
        '
        'XtraUserControl11
        '
        XtraUserControl11.Dock = System.Windows.Forms.DockStyle.Top
        XtraUserControl11.Location = New System.Drawing.Point(0, 0)
        XtraUserControl11.Name = "XtraUserControl11"
        XtraUserControl11.Size = New System.Drawing.Size(1806, 34)
        XtraUserControl11.TabIndex = 2
        '
        'tabToplamlar
        '
        tabToplamlar.Controls.Add(GroupControl11)
        tabToplamlar.ImageOptions.Image = CType(resources.GetObject("tabToplamlar.ImageOptions.Image"), System.Drawing.Image)
        tabToplamlar.Name = "tabToplamlar"
        tabToplamlar.Size = New System.Drawing.Size(1806, 210)
        tabToplamlar.Text = "T&oplamlar"
        '
        'GroupControl11
        '
        GroupControl11.CaptionImageOptions.Image = CType(resources.GetObject("GroupControl11.CaptionImageOptions.Image"), System.Drawing.Image)
        GroupControl11.Controls.Add(txtKalamIndirimiDahilToplam)
        GroupControl11.Controls.Add(LabelControl65)
        GroupControl11.Controls.Add(txtIskontoTutar)
        GroupControl11.Controls.Add(LabelControl29)
        GroupControl11.Controls.Add(LabelControl28)
        GroupControl11.Controls.Add(txtIskontoYuzde)
        GroupControl11.Location = New System.Drawing.Point(12, 8)
        GroupControl11.Name = "GroupControl11"
        GroupControl11.Size = New System.Drawing.Size(310, 126)
        GroupControl11.TabIndex = 0
        GroupControl11.Text = "Genel İndirimler"
        '
        'txtKalamIndirimiDahilToplam
        '
        txtKalamIndirimiDahilToplam.EditValue = ""
        txtKalamIndirimiDahilToplam.EnterMoveNextControl = True
        txtKalamIndirimiDahilToplam.Location = New System.Drawing.Point(125, 89)
        txtKalamIndirimiDahilToplam.Name = "txtKalamIndirimiDahilToplam"
        txtKalamIndirimiDahilToplam.Properties.Appearance.Options.UseTextOptions = True
        txtKalamIndirimiDahilToplam.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtKalamIndirimiDahilToplam.Properties.AutoHeight = False
        txtKalamIndirimiDahilToplam.Properties.DisplayFormat.FormatString = "n2"
        txtKalamIndirimiDahilToplam.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtKalamIndirimiDahilToplam.Properties.EditFormat.FormatString = "n2"
        txtKalamIndirimiDahilToplam.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtKalamIndirimiDahilToplam.Properties.MaskSettings.Set("mask", "n2")
        txtKalamIndirimiDahilToplam.Properties.NullText = "0,00000"
        txtKalamIndirimiDahilToplam.Properties.ReadOnly = True
        txtKalamIndirimiDahilToplam.Size = New System.Drawing.Size(167, 20)
        txtKalamIndirimiDahilToplam.TabIndex = 2
        '
        'LabelControl65
        '
        LabelControl65.Location = New System.Drawing.Point(16, 92)
        LabelControl65.Name = "LabelControl65"
        LabelControl65.Size = New System.Drawing.Size(102, 13)
        LabelControl65.TabIndex = 2000000041
        LabelControl65.Text = "Toplam Kalem İndirimi"
        '
        'txtIskontoTutar
        '
        txtIskontoTutar.EditValue = ""
        txtIskontoTutar.EnterMoveNextControl = True
        txtIskontoTutar.Location = New System.Drawing.Point(125, 63)
        txtIskontoTutar.MenuManager = BarManager1
        txtIskontoTutar.Name = "txtIskontoTutar"
        txtIskontoTutar.Properties.Appearance.Options.UseTextOptions = True
        txtIskontoTutar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtIskontoTutar.Properties.AutoHeight = False
        txtIskontoTutar.Properties.DisplayFormat.FormatString = "n2"
        txtIskontoTutar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoTutar.Properties.EditFormat.FormatString = "n2"
        txtIskontoTutar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoTutar.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtIskontoTutar.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtIskontoTutar.Properties.MaskSettings.Set("mask", "n2")
        txtIskontoTutar.Properties.NullText = "0,00000"
        txtIskontoTutar.Properties.UseMaskAsDisplayFormat = True
        txtIskontoTutar.Size = New System.Drawing.Size(167, 20)
        txtIskontoTutar.TabIndex = 1
        '
        'LabelControl29
        '
        LabelControl29.Location = New System.Drawing.Point(16, 40)
        LabelControl29.Name = "LabelControl29"
        LabelControl29.Size = New System.Drawing.Size(88, 13)
        LabelControl29.TabIndex = 2000000043
        LabelControl29.Text = "Genel İskonto (%)"
        '
        'LabelControl28
        '
        LabelControl28.Location = New System.Drawing.Point(16, 66)
        LabelControl28.Name = "LabelControl28"
        LabelControl28.Size = New System.Drawing.Size(97, 13)
        LabelControl28.TabIndex = 2000000041
        LabelControl28.Text = "Genel İskonto Tutarı"
        '
        'txtIskontoYuzde
        '
        txtIskontoYuzde.EditValue = ""
        txtIskontoYuzde.EnterMoveNextControl = True
        txtIskontoYuzde.Location = New System.Drawing.Point(125, 37)
        txtIskontoYuzde.MenuManager = BarManager1
        txtIskontoYuzde.Name = "txtIskontoYuzde"
        txtIskontoYuzde.Properties.Appearance.Options.UseTextOptions = True
        txtIskontoYuzde.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtIskontoYuzde.Properties.AutoHeight = False
        txtIskontoYuzde.Properties.DisplayFormat.FormatString = "n2"
        txtIskontoYuzde.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoYuzde.Properties.EditFormat.FormatString = "n2"
        txtIskontoYuzde.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        txtIskontoYuzde.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        txtIskontoYuzde.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        txtIskontoYuzde.Properties.MaskSettings.Set("mask", "P")
        txtIskontoYuzde.Properties.NullText = ""
        txtIskontoYuzde.Properties.UseMaskAsDisplayFormat = True
        txtIskontoYuzde.Size = New System.Drawing.Size(167, 20)
        txtIskontoYuzde.TabIndex = 0
        '
        'tabDocument
        '
        tabDocument.Controls.Add(UserDocument1)
        tabDocument.ImageOptions.Image = CType(resources.GetObject("tabDocument.ImageOptions.Image"), System.Drawing.Image)
        tabDocument.Name = "tabDocument"
        tabDocument.Size = New System.Drawing.Size(1806, 210)
        tabDocument.Text = "Doküman"
        '
        'UserDocument1
        '
        UserDocument1.Dock = System.Windows.Forms.DockStyle.Fill
        UserDocument1.Location = New System.Drawing.Point(0, 0)
        UserDocument1.Name = "UserDocument1"
        UserDocument1.Size = New System.Drawing.Size(1806, 210)
        UserDocument1.TabIndex = 0
        '
        'tabBaglantiBilgileri
        '
        tabBaglantiBilgileri.Controls.Add(LabelControl80)
        tabBaglantiBilgileri.Controls.Add(txtFatTar)
        tabBaglantiBilgileri.Controls.Add(chkFatura)
        tabBaglantiBilgileri.Controls.Add(LabelControl79)
        tabBaglantiBilgileri.Controls.Add(txtIrsTar)
        tabBaglantiBilgileri.Controls.Add(chkIrsaliye)
        tabBaglantiBilgileri.Controls.Add(txtFatNo)
        tabBaglantiBilgileri.Controls.Add(txtIrsNo)
        tabBaglantiBilgileri.Controls.Add(LabelControl71)
        tabBaglantiBilgileri.Controls.Add(LabelControl70)
        tabBaglantiBilgileri.Controls.Add(txtCarIsk)
        tabBaglantiBilgileri.Controls.Add(txtKaynak)
        tabBaglantiBilgileri.Controls.Add(txtIsyeri)
        tabBaglantiBilgileri.Controls.Add(CheckEdit2)
        tabBaglantiBilgileri.Controls.Add(txtAkFlag)
        tabBaglantiBilgileri.Controls.Add(txtgcflag)
        tabBaglantiBilgileri.Controls.Add(LabelControl63)
        tabBaglantiBilgileri.Controls.Add(LabelControl62)
        tabBaglantiBilgileri.Controls.Add(LabelControl57)
        tabBaglantiBilgileri.Controls.Add(LabelControl31)
        tabBaglantiBilgileri.Controls.Add(LabelControl32)
        tabBaglantiBilgileri.Controls.Add(txtSeviyeNo)
        tabBaglantiBilgileri.Controls.Add(txtsipfisrefno)
        tabBaglantiBilgileri.Controls.Add(txtrefno)
        tabBaglantiBilgileri.Controls.Add(chkiptal)
        tabBaglantiBilgileri.ImageOptions.Image = CType(resources.GetObject("tabBaglantiBilgileri.ImageOptions.Image"), System.Drawing.Image)
        tabBaglantiBilgileri.Name = "tabBaglantiBilgileri"
        tabBaglantiBilgileri.Size = New System.Drawing.Size(1806, 210)
        tabBaglantiBilgileri.Text = "&Bağlantı Bilgileri"
        '
        'LabelControl80
        '
        LabelControl80.Location = New System.Drawing.Point(459, 51)
        LabelControl80.Name = "LabelControl80"
        LabelControl80.Size = New System.Drawing.Size(61, 13)
        LabelControl80.TabIndex = 2000000029
        LabelControl80.Text = "Fatura Tarihi"
        '
        'txtFatTar
        '
        txtFatTar.EditValue = Nothing
        txtFatTar.EnterMoveNextControl = True
        txtFatTar.Location = New System.Drawing.Point(533, 50)
        txtFatTar.Name = "txtFatTar"
        txtFatTar.Properties.AutoHeight = False
        EditorButtonImageOptions36.Image = My.Resources.Resources.adateoccurring_16x16
        txtFatTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions36, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject129, SerializableAppearanceObject130, SerializableAppearanceObject131, SerializableAppearanceObject132, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        txtFatTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        txtFatTar.Properties.Mask.UseMaskAsDisplayFormat = True
        txtFatTar.Properties.ReadOnly = True
        txtFatTar.Size = New System.Drawing.Size(117, 20)
        txtFatTar.TabIndex = 2000000028
        '
        'chkFatura
        '
        chkFatura.Enabled = False
        chkFatura.Location = New System.Drawing.Point(533, 79)
        chkFatura.MenuManager = RibbonControl1
        chkFatura.Name = "chkFatura"
        chkFatura.Properties.Caption = "Faturalaştı"
        chkFatura.Size = New System.Drawing.Size(83, 20)
        chkFatura.TabIndex = 2000000027
        '
        'LabelControl79
        '
        LabelControl79.Location = New System.Drawing.Point(245, 53)
        LabelControl79.Name = "LabelControl79"
        LabelControl79.Size = New System.Drawing.Size(64, 13)
        LabelControl79.TabIndex = 2000000026
        LabelControl79.Text = "İrsaliye Tarihi"
        '
        'txtIrsTar
        '
        txtIrsTar.EditValue = Nothing
        txtIrsTar.EnterMoveNextControl = True
        txtIrsTar.Location = New System.Drawing.Point(320, 50)
        txtIrsTar.Name = "txtIrsTar"
        txtIrsTar.Properties.AutoHeight = False
    End Sub

End Class
