' Stand-in for DevExpress.XtraTab's page-change event (the tab control itself is in Containers.vb):
' the event arguments and the event, which the tab control raises through RaiseSelectedPageChanged.
Namespace DevExpress.XtraTab
    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Partial Public Class XtraTabControl
        Public Event SelectedPageChanged As TabPageChangedEventHandler

        ''' <summary>Raises SelectedPageChanged; the tab control calls it when the selected page changes.</summary>
        Friend Sub RaiseSelectedPageChanged(prevPage As XtraTabPage, page As XtraTabPage)
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prevPage, page))
        End Sub
    End Class
End Namespace
