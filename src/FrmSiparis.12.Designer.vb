Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents txtvadetar As DevExpress.XtraEditors.DateEdit
    Public WithEvents txtVerdaire As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtcarkod As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtodemesekli As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents txtEvrakNo2 As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtevrakno As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtVerHesNo As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtcarunvan As DevExpress.XtraEditors.TextEdit
    Public WithEvents txtcaryetkili As DevExpress.XtraEditors.TextEdit
    Public WithEvents txttarih As DevExpress.XtraEditors.DateEdit
    Public WithEvents txtOzkod3 As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents txtOzkod2 As DevExpress.XtraEditors.ButtonEdit
End Class
