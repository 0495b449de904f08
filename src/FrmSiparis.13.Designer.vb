Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtOzkod1 As DevExpress.XtraEditors.ButtonEdit
End Class
