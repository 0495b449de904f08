Imports System.Data.SqlClient

Namespace Obredex.Data
    ''' <summary>Fills controls from a command's rows.</summary>
    Public Class DataFill
        ''' <summary>Runs the command and shows its rows in the pivot grid.</summary>
        Public Shared Sub View(komut As SqlCommand, pivot As DevExpress.XtraPivotGrid.PivotGridControl)
            Dim dt As New DataTable
            Using adp As New SqlDataAdapter(komut)
                adp.Fill(dt)
            End Using
            pivot.DataSource = dt
        End Sub
    End Class
End Namespace
