Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtgecerliliksuresi As DevExpress.XtraEditors.DateEdit
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Public WithEvents txtDepo As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtSaticiKodu As DevExpress.XtraEditors.ButtonEdit
End Class
