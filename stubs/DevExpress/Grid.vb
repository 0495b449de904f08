' Stand-in for DevExpress.XtraGrid: a GridControl shows its DataSource through a DataGridView in
' virtual mode; its GridView reads, writes, sorts, focuses, selects, sums and exports the rows. A row
' handle is the index of a row in the view's current (filtered, sorted) order.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    ''' <summary>The grid's DataGridView: Enter reaches KeyDown instead of moving to the next row.</summary>
    Friend Class GridTable
        Inherits DataGridView

        Public Sub New()
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            Dock = DockStyle.Fill
            RowHeadersWidth = 24
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If (keyData And Keys.KeyCode) = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then
                OnKeyDown(New KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Return (e.KeyCode = Keys.Enter AndAlso Not IsCurrentCellInEditMode) OrElse MyBase.ProcessDataGridViewKey(e)
        End Function
    End Class

    ''' <summary>Shows its MainView's rows; the footer line shows the column summaries.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Public Const AutoFilterRowHandle As Integer = -999997
        Friend ReadOnly Table As New GridTable
        Friend ReadOnly Footer As New Label With {.Dock = DockStyle.Bottom, .Height = 20, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft, .BorderStyle = BorderStyle.FixedSingle}
        Private _dataSource As Object
        Private _mainView As BaseView
        Private _initializing As Boolean
        Public ReadOnly Property ViewCollection As New NotifyingCollection(Of BaseView)
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)
        Public Property MenuManager As Object

        Public Sub New()
            Size = New Size(400, 200)
            Controls.Add(Table)
            Controls.Add(Footer)
            AddHandler Table.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Table.Click, Sub(s, e) OnClick(e)
            AddHandler Table.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Table.CellValueNeeded, Sub(s, e) View?.CellValueNeeded(e)
            AddHandler Table.CellValuePushed, Sub(s, e) View?.SetRowCellValue(e.RowIndex, ColumnAt(e.ColumnIndex), e.Value)
            AddHandler Table.CurrentCellChanged, Sub() View?.TableFocusChanged()
            AddHandler Table.SelectionChanged, Sub() View?.TableSelectionChanged()
            AddHandler Table.ColumnHeaderMouseClick, Sub(s, e) View?.SortBy(ColumnAt(e.ColumnIndex))
            AddHandler Table.ColumnWidthChanged, Sub(s, e) If ColumnAt(e.Column.Index) IsNot Nothing Then ColumnAt(e.Column.Index).SetWidth(e.Column.Width)
            AddHandler Table.CellMouseClick, Sub(s, e) TryCast(View, GridView)?.OnRowCellClick(e, ColumnAt(e.ColumnIndex))
        End Sub

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        Private Function ColumnAt(index As Integer) As GridColumn
            Return If(index >= 0 AndAlso index < Table.ColumnCount, TryCast(Table.Columns(index).Tag, GridColumn), Nothing)
        End Function

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    If Not _initializing Then value.RefreshData()
                End If
            End Set
        End Property

        ''' <summary>A DataTable, DataView, DataSet, BindingSource or list; the view shows its rows.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView Is Nothing Then MainView = New GridView
                If Not _initializing Then _mainView.RefreshData()
            End Set
        End Property

        Public Sub RefreshDataSource()
            _mainView?.RefreshData()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _mainView?.RaiseKeyDown(e)
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            _mainView?.RaiseDoubleClick(e)
            MyBase.OnDoubleClick(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            _mainView?.RaiseClick(e)
            MyBase.OnClick(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            _mainView?.RefreshData()
        End Sub
    End Class

    ''' <summary>A summary of a column or view: SummaryValue is computed from the view's current rows.</summary>
    Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object
        Friend Column As GridColumn

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String, Optional tag As Object = Nothing)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
            Me.Tag = tag
        End Sub

        Public ReadOnly Property SummaryValue As Object
            Get
                Dim view = Column?.View
                If view Is Nothing OrElse SummaryType = SummaryItemType.None Then Return Nothing
                Return view.CalcSummary(If(FieldName <> "", FieldName, Column.FieldName), SummaryType)
            End Get
        End Property

        ''' <summary>The summary as DisplayFormat shows it ("{0}" when none is set).</summary>
        Public Function GetDisplayText() As String
            Dim value = SummaryValue
            Dim format = If(DisplayFormat = "", "{0}", DisplayFormat)
            Return If(format.Contains("{0"), String.Format(format, value), If(TypeOf value Is IFormattable, DirectCast(value, IFormattable).ToString(format, Nothing), CStr(value)))
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String, Optional tag As Object = Nothing)
            MyBase.New(summaryType, fieldName, displayFormat, tag)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
    End Class

    ''' <summary>A column: it shows FieldName while VisibleIndex is 0 or more, in VisibleIndex order.</summary>
    Public Class GridColumn
        Private _caption As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _sortOrder As ColumnSortOrder
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ColumnEdit As RepositoryItem
        Public Property View As ColumnView
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property Summary As New NotifyingCollection(Of GridSummaryItem)

        Public Sub New()
            AddHandler Summary.CollectionChanged, Sub()
                                                      For Each item In Summary
                                                          item.Column = Me
                                                      Next
                                                      View?.UpdateFooter()
                                                  End Sub
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = Math.Max(-1, value)
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                VisibleIndex = If(value, If(View Is Nothing, 0, View.Columns.Where(Function(c) c.Visible).Count()), -1)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                View?.ColumnsChanged()
            End Set
        End Property

        Friend Sub SetWidth(value As Integer)
            _width = value
        End Sub

        Friend Sub SetSortOrder(value As ColumnSortOrder)
            _sortOrder = value
        End Sub

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                _sortOrder = value
                View?.RefreshData()
            End Set
        End Property

        ''' <summary>The first summary of the column (made empty when there is none).</summary>
        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem)
                Return TryCast(Summary(0), GridColumnSummaryItem)
            End Get
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        Public Function GetCaption() As String
            Return If(_caption <> "", _caption, FieldName)
        End Function

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits NotifyingCollection(Of GridColumn)
        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        ''' <summary>The column bound to a field; Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function AddVisible(fieldName As String, Optional caption As String = "") As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName, .Caption = caption}
            Add(c)
            c.Visible = True
            Return c
        End Function

        Protected Overrides Sub OnChanged()
            For Each c In Me
                c.View = _view
            Next
            MyBase.OnChanged()
            _view.ColumnsChanged()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property FocusedRowHandle As Integer
        Public ReadOnly Property Row As Object

        Public Sub New(focusedRowHandle As Integer, row As Object)
            Me.FocusedRowHandle = focusedRowHandle
            Me.Row = row
        End Sub
    End Class

    Public Delegate Sub FocusedRowObjectChangedEventHandler(sender As Object, e As FocusedRowObjectChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property RowHandle As Integer
        Public Property DisplayText As String

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object, displayText As String)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    ''' <summary>A view of a GridControl's data; ExportToXxx write what it shows.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Protected Initializing As Boolean
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property GridControl As GridControl
        Public Event DoubleClick As EventHandler
        Public Event Click As EventHandler
        Public Event KeyDown As KeyEventHandler

        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        ''' <summary>Reads the data source again.</summary>
        Public Overridable Sub RefreshData()
        End Sub

        Friend Overridable Function ExportTable() As ExportTable
            Return New ExportTable
        End Function

        Public Sub ExportToXlsx(filePath As String)
            ExportTable().Save(filePath, "xlsx")
        End Sub

        Public Sub ExportToXls(filePath As String)
            ExportTable().Save(filePath, "xls")
        End Sub

        Public Sub ExportToCsv(filePath As String)
            ExportTable().Save(filePath, "csv")
        End Sub

        Public Sub ExportToText(filePath As String)
            ExportTable().Save(filePath, "txt")
        End Sub

        Public Sub ExportToPdf(filePath As String)
            ExportTable().Save(filePath, "pdf")
        End Sub

        Public Sub ExportToHtml(filePath As String)
            ExportTable().Save(filePath, "html")
        End Sub

        Public Sub ExportToMht(filePath As String)
            ExportTable().Save(filePath, "mht")
        End Sub

        Public Sub ExportToRtf(filePath As String)
            ExportTable().Save(filePath, "rtf")
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            RefreshData()
        End Sub
    End Class

    ''' <summary>
    ''' The rows of the grid's source in the view's order (filter, sort), with the focused
    ''' and selected handles, cell reading and writing (unbound fields kept per row), and summaries.
    ''' </summary>
    Public Class ColumnView
        Inherits BaseView
        Private Const InvalidRowHandle As Integer = Integer.MinValue
        Private _current As New List(Of Object)
        Private _stale As Boolean
        Private _list As IBindingList
        Private _focused As Integer = InvalidRowHandle
        Private _focusedRow As Object
        Private _syncing As Boolean
        Private _filter As String = ""
        Private ReadOnly _selected As New SortedSet(Of Integer)
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Public ReadOnly Property Columns As GridColumnCollection
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Private ReadOnly Property Table As GridTable
            Get
                Return GridControl?.Table
            End Get
        End Property

        Protected Overridable ReadOnly Property MultiSelect As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ThenBy(Function(c) Columns.IndexOf(c)).ToList()
            End Get
        End Property

        ''' <summary>A DataView filter expression ([FIELD] = 'x'); it applies to table sources.</summary>
        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                RefreshData()
            End Set
        End Property

        Public Sub ClearColumnsFilter()
            ActiveFilterString = ""
        End Sub

        Public Sub PopulateColumns()
            Columns.Clear()
            For Each f In DataRows.Fields(GridControl?.DataSource)
                Columns.AddVisible(f.Key)
            Next
        End Sub

        ''' <summary>The rows in view order, read again first when the source has changed.</summary>
        Private ReadOnly Property Rows As List(Of Object)
            Get
                If _stale Then RefreshData()
                Return _current
            End Get
        End Property

        ''' <summary>A changed value repaints; added, removed or moved rows make the rows stale.</summary>
        Private Sub SourceChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Table?.Invalidate()
                UpdateFooter()
            ElseIf Not _stale Then
                _stale = True
                If GridControl.IsHandleCreated Then GridControl.BeginInvoke(New Action(Sub() If _stale Then RefreshData()))
            End If
        End Sub

        Public Overrides Sub RefreshData()
            If Initializing OrElse GridControl Is Nothing Then Return
            _stale = False
            If Columns.Count = 0 AndAlso GridControl.DataSource IsNot Nothing Then PopulateColumns()
            Dim list = TryCast(DataRows.List(GridControl.DataSource), IBindingList)
            If list IsNot _list Then
                If _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf SourceChanged
                _list = list
                If list IsNot Nothing Then AddHandler list.ListChanged, AddressOf SourceChanged
            End If
            Dim rows = DataRows.Rows(GridControl.DataSource)
            If _filter <> "" Then
                Dim keep As New HashSet(Of DataRow)(rows.OfType(Of DataRowView).Select(Function(r) r.DataView.Table).Distinct().
                    SelectMany(Function(t) New DataView(t, _filter, "", DataViewRowState.CurrentRows).Cast(Of DataRowView).Select(Function(r) r.Row)))
                rows = rows.Where(Function(r) TypeOf r IsNot DataRowView OrElse keep.Contains(DirectCast(r, DataRowView).Row)).ToList()
            End If
            Dim sorted = Columns.FirstOrDefault(Function(c) c.SortOrder <> ColumnSortOrder.None)
            If sorted IsNot Nothing Then
                Dim ordered = rows.OrderBy(Function(r) Value(r, sorted.FieldName), ValueComparer.Instance)
                rows = If(sorted.SortOrder = ColumnSortOrder.Ascending, ordered, rows.OrderByDescending(Function(r) Value(r, sorted.FieldName), ValueComparer.Instance)).ToList()
            End If
            Dim focusedKey = RowKey(_focusedRow)
            _current = rows
            _selected.Clear()
            LayoutColumns()
            Dim index = _current.FindIndex(Function(r) Object.Equals(RowKey(r), focusedKey))
            SetFocus(If(index >= 0, index, If(_current.Count > 0, 0, InvalidRowHandle)))
            UpdateFooter()
        End Sub

        ''' <summary>The DataRow of a table row, else the item itself: what stays the same across reads.</summary>
        Private Shared Function RowKey(row As Object) As Object
            Return If(TryCast(row, DataRowView)?.Row, row)
        End Function

        Friend Sub ColumnsChanged()
            If Not Initializing AndAlso GridControl IsNot Nothing Then LayoutColumns()
        End Sub

        ''' <summary>Makes the table's columns from the visible columns and applies the options.</summary>
        Private Sub LayoutColumns()
            Dim t = Table
            If t Is Nothing OrElse GridControl.MainView IsNot Me Then Return
            _syncing = True
            Try
                t.RowCount = 0
                t.Columns.Clear()
                Dim types = DataRows.Fields(GridControl.DataSource).ToDictionary(Function(f) f.Key, Function(f) f.Value, StringComparer.OrdinalIgnoreCase)
                For Each c In VisibleColumns
                    Dim type As Type = Nothing
                    types.TryGetValue(c.FieldName, type)
                    Dim dc As DataGridViewColumn = If(type Is GetType(Boolean), New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
                    dc.HeaderText = c.GetCaption()
                    dc.Width = Math.Max(20, c.Width)
                    dc.Tag = c
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.ReadOnly = Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly
                    If type IsNot Nothing AndAlso DataRows.IsNumberType(type) Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If c.SortOrder <> ColumnSortOrder.None Then dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
                    t.Columns.Add(dc)
                Next
                ApplyOptions()
                If t.ColumnCount > 0 Then t.RowCount = Rows.Count
            Finally
                _syncing = False
            End Try
            SyncTable()
        End Sub

        ''' <summary>Puts the plain option properties on the table; each view kind reads its own.</summary>
        Protected Overridable Sub ApplyOptions()
        End Sub

        Friend Sub CellValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim c = TryCast(Table.Columns(e.ColumnIndex).Tag, GridColumn)
            If c Is Nothing OrElse e.RowIndex >= Rows.Count Then Return
            If TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                Dim v = GetRowCellValue(e.RowIndex, c)
                e.Value = TypeOf v Is Boolean AndAlso CBool(v)
            Else
                e.Value = GetRowCellDisplayText(e.RowIndex, c)
            End If
        End Sub

        Friend Sub SortBy(column As GridColumn)
            If column Is Nothing Then Return
            Dim order = If(column.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            For Each c In Columns.Where(Function(x) x IsNot column)
                c.SetSortOrder(ColumnSortOrder.None)
            Next
            column.SortOrder = order
        End Sub

        ' ---- rows and cells

        Public ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < Rows.Count
        End Function

        ''' <summary>The row object: a DataRowView for table sources, the item for lists.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            Return If(IsDataRow(rowHandle), Rows(rowHandle), Nothing)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return TryCast(GetRow(rowHandle), DataRowView)?.Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focused)
        End Function

        Private Function Value(row As Object, field As String) As Object
            Dim cells As Dictionary(Of String, Object) = Nothing
            If row IsNot Nothing AndAlso _unbound.TryGetValue(RowKey(row), cells) AndAlso cells.ContainsKey(field) Then Return cells(field)
            Return DataRows.Value(row, field)
        End Function

        ''' <summary>A cell's value: DBNull for a null table cell, Nothing for no row or unknown field.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return Value(GetRow(rowHandle), fieldName)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focused, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(_focused, column)
        End Function

        Private Function DisplayText(row As Object, rowHandle As Integer, column As GridColumn) As String
            Dim v = Value(row, column.FieldName)
            Dim e As New CustomColumnDisplayTextEventArgs(rowHandle, column, v, column.DisplayFormat.GetDisplayText(v))
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        ''' <summary>The text the cell shows: the column's DisplayFormat, then CustomColumnDisplayText.</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return DisplayText(GetRow(rowHandle), rowHandle, column)
        End Function

        ''' <summary>Writes a cell: into the source's field, else into the view's unbound store for the row.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            If Not DataRows.SetValue(row, fieldName, value) Then
                If Not _unbound.ContainsKey(RowKey(row)) Then _unbound(RowKey(row)) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                _unbound(RowKey(row))(fieldName) = value
            End If
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, Columns(fieldName), value))
            If Table IsNot Nothing AndAlso rowHandle < Table.RowCount Then Table.InvalidateRow(rowHandle)
            UpdateFooter()
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column IsNot Nothing Then SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        Public Sub PostEditor()
            Table?.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Public Sub CloseEditor()
            Table?.EndEdit()
        End Sub

        Public Function UpdateCurrentRow() As Boolean
            CloseEditor()
            TryCast(GetRow(_focused), DataRowView)?.EndEdit()
            Return True
        End Function

        ' ---- focus and selection

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                SetFocus(value)
                If MultiSelect AndAlso IsDataRow(value) Then
                    _selected.Clear()
                    _selected.Add(value)
                    SyncTable()
                End If
            End Set
        End Property

        ''' <summary>Moves the focus; FocusedRowChanged when the handle changes, FocusedRowObjectChanged when the row does.</summary>
        Private Sub SetFocus(handle As Integer)
            If handle >= Rows.Count Then handle = Rows.Count - 1
            If handle < 0 AndAlso Rows.Count = 0 Then handle = InvalidRowHandle
            Dim previous = _focused, previousRow = RowKey(_focusedRow)
            _focused = handle
            _focusedRow = GetRow(handle)
            SyncTable()
            If previous <> handle Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(previous, handle))
            If previous <> handle OrElse Not Object.Equals(previousRow, RowKey(_focusedRow)) Then RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(handle, _focusedRow))
        End Sub

        ''' <summary>The selected handles in order; without MultiSelect, the focused row.</summary>
        Public Function GetSelectedRows() As Integer()
            If Not MultiSelect Then Return If(IsDataRow(_focused), {_focused}, New Integer() {})
            Return _selected.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            If Not IsDataRow(rowHandle) Then Return
            If Not MultiSelect Then FocusedRowHandle = rowHandle Else _selected.Add(rowHandle)
            SyncTable()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows the focused and selected rows in the table.</summary>
        Private Sub SyncTable()
            Dim t = Table
            If t Is Nothing OrElse _syncing OrElse GridControl.MainView IsNot Me OrElse t.ColumnCount = 0 OrElse t.RowCount <> Rows.Count Then Return
            _syncing = True
            Try
                If IsDataRow(_focused) AndAlso (t.CurrentCell Is Nothing OrElse t.CurrentCell.RowIndex <> _focused) Then t.CurrentCell = t(If(t.CurrentCell Is Nothing, 0, t.CurrentCell.ColumnIndex), _focused)
                If MultiSelect Then
                    For Each r As DataGridViewRow In t.Rows
                        r.Selected = _selected.Contains(r.Index)
                    Next
                End If
            Catch ex As InvalidOperationException
            Finally
                _syncing = False
            End Try
        End Sub

        Friend Sub TableFocusChanged()
            If Not _syncing AndAlso Table.CurrentCell IsNot Nothing Then SetFocus(Table.CurrentCell.RowIndex)
        End Sub

        Friend Sub TableSelectionChanged()
            If _syncing OrElse Not MultiSelect Then Return
            _selected.Clear()
            For Each r As DataGridViewRow In Table.SelectedRows
                _selected.Add(r.Index)
            Next
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ' ---- summaries and export

        Friend Function CalcSummary(fieldName As String, kind As SummaryItemType) As Object
            Return DataRows.Summary(Rows.Select(Function(r) Value(r, fieldName)), kind)
        End Function

        Private ReadOnly Property SummaryItems As IEnumerable(Of GridSummaryItem)
            Get
                Return VisibleColumns.SelectMany(Function(c) c.Summary).Where(Function(s) s.SummaryType <> SummaryItemType.None)
            End Get
        End Property

        Friend Sub UpdateFooter()
            If GridControl Is Nothing OrElse GridControl.MainView IsNot Me Then Return
            GridControl.Footer.Text = String.Join("    ", SummaryItems.Select(Function(s) s.Column.GetCaption() & ": " & s.GetDisplayText()))
        End Sub

        ''' <summary>The visible columns in order, the rows as shown, and a summary row when there are summaries.</summary>
        Friend Overrides Function ExportTable() As ExportTable
            Dim table As New ExportTable With {.Title = If(GridControl?.FindForm()?.Text, Name)}
            Dim columns = VisibleColumns
            table.Headers.AddRange(columns.Select(Function(c) c.GetCaption()))
            For h = 0 To Rows.Count - 1
                Dim handle = h
                table.AddRow(columns.Select(Function(c) New ExportCell(GetRowCellValue(handle, c), GetRowCellDisplayText(handle, c), c.DisplayFormat.FormatString)))
            Next
            If SummaryItems.Any() Then
                table.AddRow(columns.Select(Function(c) New ExportCell(Nothing, String.Join(" ", c.Summary.Where(Function(s) s.SummaryType <> SummaryItemType.None).Select(Function(s) s.GetDisplayText())))), True)
            End If
            Return table
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property FindNullPrompt As String = ""
        Public Property ShowCloseButton As Boolean = True
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
    End Class

    Public Class RowCellClickEventArgs
        Inherits MouseEventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object

        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn, cellValue As Object)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
    End Class

    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)

    ''' <summary>The table view of a GridControl; its options are plain properties read at each layout.</summary>
    Public Class GridView
        Inherits ColumnView
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Event RowCellClick As RowCellClickEventHandler

        Protected Overrides ReadOnly Property MultiSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect
            End Get
        End Property

        Protected Overrides Sub ApplyOptions()
            Dim t = GridControl.Table
            t.ReadOnly = Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly
            t.MultiSelect = OptionsSelection.MultiSelect
            t.RowHeadersVisible = OptionsView.ShowIndicator
            t.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            t.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            GridControl.Footer.Visible = OptionsView.ShowFooter
        End Sub

        Public Sub BestFitColumns()
            GridControl?.Table.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Friend Sub OnRowCellClick(e As DataGridViewCellMouseEventArgs, column As GridColumn)
            If e.RowIndex < 0 OrElse column Is Nothing Then Return
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(e, e.RowIndex, column, GetRowCellValue(e.RowIndex, column)))
        End Sub
    End Class
End Namespace
