Imports ObredexComponents

Partial Public Class FrmMusteriSikayet
    Inherits DevExpress.XtraEditors.XtraForm
End Class
