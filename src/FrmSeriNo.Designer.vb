<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSeriNo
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
        Dim QRCodeGenerator3 As DevExpress.XtraPrinting.BarCode.QRCodeGenerator = New DevExpress.XtraPrinting.BarCode.QRCodeGenerator()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSeriNo = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.BarCodeControl1 = New DevExpress.XtraEditors.BarCodeControl()
        Me.txtMakTip = New DevExpress.XtraEditors.TextEdit()
        Me.txtMakNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtTarih = New DevExpress.XtraEditors.DateEdit()
        Me.txtStkKod = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMakTip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMakNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStkKod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl1.Location = New System.Drawing.Point(25, 88)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Ürün Seçiniz ..."
        '
        'LabelControl2
        '
        Me.LabelControl2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl2.Location = New System.Drawing.Point(25, 140)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Üretim Tarihi"
        '
        'LabelControl3
        '
        Me.LabelControl3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl3.Location = New System.Drawing.Point(25, 166)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(49, 13)
        Me.LabelControl3.TabIndex = 1
        Me.LabelControl3.Text = "Makine No"
        '
        'txtSeriNo
        '
        Me.txtSeriNo.Appearance.Font = New System.Drawing.Font("Segoe UI", 50.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeriNo.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Question
        Me.txtSeriNo.Appearance.Options.UseFont = True
        Me.txtSeriNo.Appearance.Options.UseForeColor = True
        Me.txtSeriNo.Appearance.Options.UseTextOptions = True
        Me.txtSeriNo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtSeriNo.AutoEllipsis = True
        Me.txtSeriNo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.txtSeriNo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtSeriNo.Location = New System.Drawing.Point(0, 258)
        Me.txtSeriNo.Name = "txtSeriNo"
        Me.txtSeriNo.Size = New System.Drawing.Size(828, 123)
        Me.txtSeriNo.TabIndex = 5
        Me.txtSeriNo.Text = "S E R I  N O "
        '
        'LabelControl4
        '
        Me.LabelControl4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LabelControl4.Location = New System.Drawing.Point(25, 114)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl4.TabIndex = 1
        Me.LabelControl4.Text = "Makine Tipi"
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SeparatorControl1.Location = New System.Drawing.Point(0, 248)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Padding = New System.Windows.Forms.Padding(0)
        Me.SeparatorControl1.Size = New System.Drawing.Size(828, 10)
        Me.SeparatorControl1.TabIndex = 6
        '
        'BarCodeControl1
        '
        Me.BarCodeControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BarCodeControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.BarCodeControl1.Appearance.Options.UseBackColor = True
        Me.BarCodeControl1.AutoModule = True
        Me.BarCodeControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BarCodeControl1.HorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BarCodeControl1.HorizontalTextAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BarCodeControl1.Location = New System.Drawing.Point(526, 2)
        Me.BarCodeControl1.Name = "BarCodeControl1"
        Me.BarCodeControl1.ShowText = False
        Me.BarCodeControl1.Size = New System.Drawing.Size(300, 250)
        QRCodeGenerator3.Version = DevExpress.XtraPrinting.BarCode.QRCodeVersion.Version1
        Me.BarCodeControl1.Symbology = QRCodeGenerator3
        Me.BarCodeControl1.TabIndex = 7
        Me.BarCodeControl1.Text = "ABI DERSIN OLUR BITER RS"
        Me.BarCodeControl1.VerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.BarCodeControl1.VerticalTextAlignment = DevExpress.Utils.VertAlignment.Center
        '
        'txtMakTip
        '
        Me.txtMakTip.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtMakTip.EnterMoveNextControl = True
        Me.txtMakTip.Location = New System.Drawing.Point(125, 111)
        Me.txtMakTip.Name = "txtMakTip"
        Me.txtMakTip.Size = New System.Drawing.Size(148, 22)
        Me.txtMakTip.TabIndex = 2
        '
        'txtMakNo
        '
        Me.txtMakNo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtMakNo.EditValue = "1"
        Me.txtMakNo.EnterMoveNextControl = True
        Me.txtMakNo.Location = New System.Drawing.Point(125, 163)
        Me.txtMakNo.Name = "txtMakNo"
        Me.txtMakNo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtMakNo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtMakNo.Properties.DisplayFormat.FormatString = "n0"
        Me.txtMakNo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMakNo.Properties.EditFormat.FormatString = "n0"
        Me.txtMakNo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMakNo.Properties.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.txtMakNo.Properties.MaskSettings.Set("MaskManagerSignature", "allowNull=False")
        Me.txtMakNo.Properties.MaskSettings.Set("mask", "n0")
        Me.txtMakNo.Properties.NullText = "0"
        Me.txtMakNo.Properties.UseMaskAsDisplayFormat = True
        Me.txtMakNo.Size = New System.Drawing.Size(148, 22)
        Me.txtMakNo.TabIndex = 4
        '
        'txtTarih
        '
        Me.txtTarih.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTarih.EditValue = Nothing
        Me.txtTarih.EnterMoveNextControl = True
        Me.txtTarih.Location = New System.Drawing.Point(125, 137)
        Me.txtTarih.Name = "txtTarih"
        Me.txtTarih.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTarih.Size = New System.Drawing.Size(148, 22)
        Me.txtTarih.TabIndex = 3
        '
        'txtStkKod
        '
        Me.txtStkKod.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtStkKod.EnterMoveNextControl = True
        Me.txtStkKod.Location = New System.Drawing.Point(125, 85)
        Me.txtStkKod.Name = "txtStkKod"
        Me.txtStkKod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtStkKod.Size = New System.Drawing.Size(259, 22)
        Me.txtStkKod.TabIndex = 1
        '
        'FrmSeriNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 381)
        Me.Controls.Add(Me.BarCodeControl1)
        Me.Controls.Add(Me.SeparatorControl1)
        Me.Controls.Add(Me.txtMakTip)
        Me.Controls.Add(Me.txtSeriNo)
        Me.Controls.Add(Me.txtMakNo)
        Me.Controls.Add(Me.txtTarih)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtStkKod)
        Me.IconOptions.Image = My.Resources.Resources.general_16x161
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSeriNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seri No Oluştur"
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMakTip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMakNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTarih.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStkKod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStkKod As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTarih As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtMakNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSeriNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtMakTip As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SeparatorControl1 As DevExpress.XtraEditors.SeparatorControl
    Friend WithEvents BarCodeControl1 As DevExpress.XtraEditors.BarCodeControl
End Class
