Partial Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents FrmSipFisGridView1 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
