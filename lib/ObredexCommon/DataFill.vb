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

        ''' <summary>
        ''' Copies a row's columns into the object's writable properties of the same name (any case,
        ''' compared culture-free so that "i" and "I" match under Turkish), converting each value to the
        ''' property's type; a null column leaves its property as it is.
        ''' </summary>
        Public Shared Sub Nesne(hedef As Object, satir As DataRow)
            For Each p In hedef.GetType.GetProperties.Where(Function(x) x.CanWrite)
                Dim kolon = satir.Table.Columns.Cast(Of DataColumn).FirstOrDefault(Function(c) String.Equals(c.ColumnName, p.Name, StringComparison.OrdinalIgnoreCase))
                If kolon Is Nothing OrElse IsDBNull(satir(kolon)) Then Continue For
                Dim tip = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                Dim deger = satir(kolon)
                p.SetValue(hedef, If(tip.IsEnum, [Enum].ToObject(tip, System.Convert.ToInt64(deger, Globalization.CultureInfo.InvariantCulture)),
                                     System.Convert.ChangeType(deger, tip, Globalization.CultureInfo.InvariantCulture)))
            Next
        End Sub
    End Class
End Namespace
