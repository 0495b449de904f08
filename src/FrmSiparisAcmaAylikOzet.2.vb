' Defines a DevExpress XtraForm whose part here holds forty pivot grid field references,
' PivotGridField63 through PivotGridField102, and a Load handler that runs Listele once when the
' form loads. The fields are declared WithEvents, so Handles clauses in the class can bind to
' their events, and the Load handler depends on nothing but Listele being callable at load time.
Partial Public Class FrmSiparisAcmaAylikOzet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' WithEvents means each assignment to one of these fields detaches Handles-bound handlers from
    ''' the old PivotGridField and attaches them to the new one. This part creates no instances, so
    ''' each field stays Nothing until it is assigned, and a handler wired with Handles receives no
    ''' events until then.
    ''' </summary>
    Private WithEvents PivotGridField63 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField64 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField65 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField66 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField67 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField68 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField69 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField70 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField71 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField72 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField73 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField74 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField75 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField76 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField77 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField78 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField79 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField80 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField81 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField82 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField83 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField84 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField85 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField86 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField87 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField88 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField89 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField90 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField91 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField92 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField93 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField94 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField95 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField96 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField97 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField98 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField99 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField100 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField101 As DevExpress.XtraPivotGrid.PivotGridField
    Private WithEvents PivotGridField102 As DevExpress.XtraPivotGrid.PivotGridField

    ''' <summary>
    ''' Runs through the Handles MyBase.Load clause, so it fires once per form instance, when the
    ''' form first loads and before it is displayed.
    ''' </summary>
    Private Sub frm_SATISACMAACIKAYLIKOZET_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The call sits before the Try block rather than inside it, so an exception raised by
        ' Listele is not caught by the Catch below and propagates out of this Load handler.
        Call Listele()
        Try
        Catch ex As Exception
        End Try
    End Sub

End Class
