Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtSurucuSoyadı As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtSurucuTcNo As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtSurucuAdi As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtSurucuKodu As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtTeslimEden As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtVergiKimlikNo As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtTasiyiciUnvan As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtTasiyiciKod As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtVergiKimlikTipi As DevExpress.XtraEditors.ComboBoxEdit

End Class
