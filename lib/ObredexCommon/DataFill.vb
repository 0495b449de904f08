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

        ''' <summary>Copies a row's columns into the object's properties of the same name.</summary>
        Public Shared Sub Nesne(hedef As Object, satir As DataRow)
            For Each p In hedef.GetType.GetProperties
                If satir.Table.Columns.Contains(p.Name) AndAlso Not IsDBNull(satir(p.Name)) Then p.SetValue(hedef, Convert.ChangeType(satir(p.Name), p.PropertyType))
            Next
        End Sub
    End Class
End Namespace
