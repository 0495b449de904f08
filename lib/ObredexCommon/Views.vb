Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Views
    ''' <summary>The program's standard settings of a grid view.</summary>
    Public Class Grid
        Private ReadOnly _view As GridView

        Public Sub New(view As GridView, Optional barManager As DevExpress.XtraBars.BarManager = Nothing)
            _view = view
        End Sub

        ''' <summary>
        ''' A read-only list with row indicators of the given width, and the auto-filter row above
        ''' the rows where asked.
        ''' </summary>
        Public Sub ListeAyar(gostergeGenisligi As Integer, otomatikFiltre As Boolean)
            _view.OptionsBehavior.Editable = False
            _view.OptionsView.ShowIndicator = gostergeGenisligi > 0
            _view.OptionsView.ShowAutoFilterRow = otomatikFiltre
        End Sub
    End Class
End Namespace
