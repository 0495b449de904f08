' Stand-in for DevExpress.Data: summary and sort enums, and the reading of a data source (DataTable,
' DataView, DataSet, BindingSource or list) row by row, which the grid and the pivot grid share.
Imports System.ComponentModel

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum CustomSummaryProcess
        Start
        Calculate
        Finalize
    End Enum

    ''' <summary>A change of a view's selection: Refresh when many rows changed at once.</summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Action As CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer

        Public Sub New()
            Me.New(CollectionChangeAction.Refresh, Integer.MinValue)
        End Sub

        Public Sub New(action As CollectionChangeAction, controllerRow As Integer)
            Me.Action = action
            Me.ControllerRow = controllerRow
        End Sub
    End Class

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    ''' <summary>A row about to be deleted; Cancel keeps it.</summary>
    Public Class RowDeletingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object

        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub RowDeletingEventHandler(sender As Object, e As RowDeletingEventArgs)

    ''' <summary>A row just deleted: its former handle and the row object.</summary>
    Public Class RowDeletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object

        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub RowDeletedEventHandler(sender As Object, e As RowDeletedEventArgs)

    ''' <summary>
    ''' One step of a custom summary: Start once, Calculate for each row (RowHandle, FieldValue),
    ''' Finalize once; the handler leaves the result in TotalValue.
    ''' </summary>
    Public Class CustomSummaryEventArgs
        Inherits EventArgs
        Public Property Item As Object
        Public Property SummaryProcess As CustomSummaryProcess
        Public Property RowHandle As Integer
        Public Property FieldValue As Object
        Public Property TotalValue As Object
        Public Property TotalValueReady As Boolean
        Public ReadOnly Property IsTotalSummary As Boolean = True
        Public ReadOnly Property IsGroupSummary As Boolean = False
        Friend Getter As Func(Of String, Object)

        ''' <summary>Another field's value in the current row.</summary>
        Public Function GetValue(fieldName As String) As Object
            Return Getter?.Invoke(fieldName)
        End Function
    End Class

    Public Delegate Sub CustomSummaryEventHandler(sender As Object, e As CustomSummaryEventArgs)

    ''' <summary>The rows of a data source, their field values, and summaries over them.</summary>
    Friend Module DataRows
        ''' <summary>The list behind a source: a table's DefaultView, a DataSet's first table, the list itself.</summary>
        Public Function List(source As Object) As IEnumerable
            Dim ds = TryCast(source, DataSet)
            If ds IsNot Nothing Then source = If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
            Dim listSource = TryCast(source, IListSource)
            If listSource IsNot Nothing Then source = listSource.GetList()
            Return If(TypeOf source Is String, Nothing, TryCast(source, IEnumerable))
        End Function

        ''' <summary>The rows in source order: DataRowViews for tables and views, the items of a list.</summary>
        Public Function Rows(source As Object) As List(Of Object)
            Return If(List(source)?.Cast(Of Object).ToList(), New List(Of Object))
        End Function

        ''' <summary>The names and types of the source's fields.</summary>
        Public Function Fields(source As Object) As List(Of KeyValuePair(Of String, Type))
            Dim ds = TryCast(source, DataSet)
            If ds IsNot Nothing Then source = If(ds.Tables.Count > 0, ds.Tables(0), Nothing)
            If source Is Nothing Then Return New List(Of KeyValuePair(Of String, Type))
            Return ListBindingHelper.GetListItemProperties(source).Cast(Of PropertyDescriptor).
                Select(Function(p) New KeyValuePair(Of String, Type)(p.Name, p.PropertyType)).ToList()
        End Function

        ''' <summary>A field's value in a row: DBNull for a null cell, Nothing for an unknown field.</summary>
        Public Function Value(row As Object, field As String) As Object
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then Return If(drv.Row.Table.Columns.Contains(field), drv.Row(field), Nothing)
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Return TypeDescriptor.GetProperties(row).Find(field, True)?.GetValue(row)
        End Function

        ''' <summary>Writes a field of a row; False when the row has no such field.</summary>
        Public Function SetValue(row As Object, field As String, value As Object) As Boolean
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                If Not drv.Row.Table.Columns.Contains(field) Then Return False
                ' An empty text in a field of another type is its null, as the grid's data controller converts it.
                Dim bos = TypeOf value Is String AndAlso CStr(value).Trim() = "" AndAlso drv.Row.Table.Columns(field).DataType IsNot GetType(String)
                drv.Row(field) = If(bos, DBNull.Value, If(value, DBNull.Value))
                Return True
            End If
            Dim p = If(row Is Nothing, Nothing, TypeDescriptor.GetProperties(row).Find(field, True))
            If p Is Nothing OrElse p.IsReadOnly Then Return False
            p.SetValue(row, If(IsDBNull(value), Nothing, value))
            Return True
        End Function

        Public Function IsNumber(value As Object) As Boolean
            Return value IsNot Nothing AndAlso IsNumberType(value.GetType())
        End Function

        Public Function IsNumberType(type As Type) As Boolean
            Select Case Type.GetTypeCode(If(Nullable.GetUnderlyingType(type), type))
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' A summary over the values of a set of rows: Count counts the rows, Sum and Average take the
        ''' numbers (as Decimal), Min and Max the non-null values.
        ''' </summary>
        Public Function Summary(values As IEnumerable(Of Object), kind As SummaryItemType) As Object
            Dim all = values.ToList()
            Dim present = all.Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
            Dim numbers = present.Where(AddressOf IsNumber).Select(Function(v) Convert.ToDecimal(v)).ToList()
            Select Case kind
                Case SummaryItemType.Count : Return all.Count
                Case SummaryItemType.Sum : Return numbers.Sum()
                Case SummaryItemType.Average : Return If(numbers.Count = 0, Nothing, CObj(numbers.Average()))
                Case SummaryItemType.Min : Return present.OrderBy(Function(v) v, ValueComparer.Instance).FirstOrDefault()
                Case SummaryItemType.Max : Return present.OrderBy(Function(v) v, ValueComparer.Instance).LastOrDefault()
            End Select
            Return Nothing
        End Function

        ''' <summary>True when two values are equal, numbers compared by value (2024 = 2024D).</summary>
        Public Function SameValue(a As Object, b As Object) As Boolean
            If IsDBNull(a) Then a = Nothing
            If IsDBNull(b) Then b = Nothing
            Return Object.Equals(a, b) OrElse (IsNumber(a) AndAlso IsNumber(b) AndAlso Convert.ToDecimal(a) = Convert.ToDecimal(b))
        End Function
    End Module

    ''' <summary>Orders values as a grid sorts them: nulls first, numbers by value, text by the culture.</summary>
    Friend Class ValueComparer
        Implements IComparer(Of Object)
        Public Shared ReadOnly Instance As New ValueComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
            If IsDBNull(x) Then x = Nothing
            If IsDBNull(y) Then y = Nothing
            If x Is Nothing OrElse y Is Nothing Then Return If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
            If IsNumber(x) AndAlso IsNumber(y) Then Return Convert.ToDecimal(x).CompareTo(Convert.ToDecimal(y))
            If x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable AndAlso Not TypeOf x Is String Then Return DirectCast(x, IComparable).CompareTo(y)
            Return String.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture)
        End Function
    End Class
End Namespace
