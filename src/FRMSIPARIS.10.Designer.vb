Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

End Class
