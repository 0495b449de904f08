Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtIrsTar As DevExpress.XtraEditors.DateEdit
    Public WithEvents txtFatTar As DevExpress.XtraEditors.DateEdit
    Public WithEvents txtNot As DevExpress.XtraEditors.MemoEdit
    Public WithEvents chkKesinSiparis As DevExpress.XtraEditors.CheckEdit
    Public WithEvents txtDovTar As DevExpress.XtraEditors.DateEdit
    Public WithEvents txtDovTur As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtDovKod As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtteslimatsekli As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents txtTcKimlikNo As DevExpress.XtraEditors.TextEdit
    Public WithEvents txttermintar As DevExpress.XtraEditors.DateEdit
End Class
