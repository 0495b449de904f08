' Stand-in for DevExpress.XtraPivotGrid: the pivot grid groups the rows of its DataSource by its row
' and column fields (dates by year, month, week, ...), summarises its data fields per cell with row
' and column grand totals, and shows that table in a DataGridView; the exports write the same table.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.Utils

Namespace DevExpress.XtraPivotGrid
    Public Enum PivotArea
        RowArea
        ColumnArea
        FilterArea
        DataArea
    End Enum

    Public Enum PivotGroupInterval
        [Default]
        [Date]
        DateDay
        DateDayOfWeek
        DateDayOfYear
        DateWeekOfMonth
        DateWeekOfYear
        DateMonth
        DateQuarter
        DateYear
        Alphabetical
    End Enum

    Public Enum PivotSummaryType
        Count
        Sum
        Min
        Max
        Average
    End Enum

    Public Enum PivotSortOrder
        Ascending
        Descending
    End Enum

    ''' <summary>
    ''' Both options are only stored, and this grid offers no header menu or drag. DevExpress uses
    ''' them to let users change a field's summary at run time or drag its header.
    ''' </summary>
    Public Class PivotGridFieldOptionsEx
        Public Property AllowRunTimeSummaryChange As Boolean
        Public Property AllowDrag As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>
    ''' These appearances are only stored, and neither the grid nor the exports read them.
    ''' DevExpress applies them to field headers, field values and data cells.
    ''' </summary>
    Public Class PivotGridFieldAppearances
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property Value As New AppearanceObject
        Public ReadOnly Property Cell As New AppearanceObject
    End Class

    Public Class PivotGridOptionsView
        Public Property ShowColumnGrandTotals As Boolean = True
        Public Property ShowRowGrandTotals As Boolean = True
        ''' <summary>
        ''' ShowFilterHeaders is only stored, because this grid shows no header panels at all.
        ''' DevExpress shows the filter area's field headers when this is set.
        ''' </summary>
        Public Property ShowFilterHeaders As Boolean = True
    End Class

    ''' <summary>
    ''' A field of the pivot grid: where it stands (Area, AreaIndex, Visible), how its values group
    ''' (GroupInterval) and, in the data area, how its cells summarise (SummaryType, CellFormat).
    ''' </summary>
    Public Class PivotGridField
        Private _area As PivotArea = PivotArea.FilterArea
        Private _areaIndex As Integer = -1
        Private _visible As Boolean = True
        Private _width As Integer = 100
        Private _interval As PivotGroupInterval
        Private _summary As PivotSummaryType = PivotSummaryType.Sum
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property UnboundFieldName As String = ""
        Public Property SortOrder As PivotSortOrder
        Public Property PivotGrid As PivotGridControl
        Public ReadOnly Property CellFormat As New FormatInfo
        Public ReadOnly Property ValueFormat As New FormatInfo
        Public ReadOnly Property Options As New PivotGridFieldOptionsEx
        Public ReadOnly Property Appearance As New PivotGridFieldAppearances

        Public Sub New()
        End Sub

        Public Sub New(fieldName As String, area As PivotArea)
            Me.FieldName = fieldName
            _area = area
        End Sub

        Private ReadOnly Property Live As Boolean
            Get
                Return PivotGrid IsNot Nothing AndAlso Not PivotGrid.Initializing
            End Get
        End Property

        Public Property Area As PivotArea
            Get
                Return _area
            End Get
            Set(value As PivotArea)
                _area = value
                If Live Then _areaIndex = Integer.MaxValue : PivotGrid.FieldsChanged()
            End Set
        End Property

        ''' <summary>The position among the shown fields of its area; setting it moves the field there.</summary>
        Public Property AreaIndex As Integer
            Get
                Return _areaIndex
            End Get
            Set(value As Integer)
                If Not Live OrElse Not _visible Then
                    _areaIndex = value
                    Return
                End If
                Dim others = PivotGrid.AreaFields(_area).Where(Function(f) f IsNot Me).ToList()
                others.Insert(Math.Max(0, Math.Min(value, others.Count)), Me)
                For i = 0 To others.Count - 1
                    others(i)._areaIndex = i
                Next
                PivotGrid.FieldsChanged()
            End Set
        End Property

        Friend Sub SetAreaIndex(value As Integer)
            _areaIndex = value
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Live Then PivotGrid.FieldsChanged()
            End Set
        End Property

        Public Property GroupInterval As PivotGroupInterval
            Get
                Return _interval
            End Get
            Set(value As PivotGroupInterval)
                _interval = value
                If Live Then PivotGrid.FieldsChanged()
            End Set
        End Property

        Public Property SummaryType As PivotSummaryType
            Get
                Return _summary
            End Get
            Set(value As PivotSummaryType)
                _summary = value
                If Live Then PivotGrid.FieldsChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                If Live Then PivotGrid.RaiseFieldWidthChanged(Me)
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(Caption <> "", Caption, FieldName)
        End Function

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function

        ''' <summary>The value a row gives this field: its date part for date intervals (year, month 1-12, ...).</summary>
        Friend Function GroupValue(row As Object) As Object
            Dim v = DataRows.Value(row, FieldName)
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            If _interval = PivotGroupInterval.Alphabetical Then Return v.ToString().Substring(0, Math.Min(1, v.ToString().Length))
            If Not TypeOf v Is Date Then Return v
            Dim d = CDate(v)
            Dim info = CultureInfo.CurrentCulture.DateTimeFormat
            Select Case _interval
                Case PivotGroupInterval.DateYear : Return d.Year
                Case PivotGroupInterval.DateQuarter : Return (d.Month - 1) \ 3 + 1
                Case PivotGroupInterval.DateMonth : Return d.Month
                Case PivotGroupInterval.DateWeekOfYear : Return info.Calendar.GetWeekOfYear(d, info.CalendarWeekRule, info.FirstDayOfWeek)
                Case PivotGroupInterval.DateWeekOfMonth : Return (d.Day - 1) \ 7 + 1
                Case PivotGroupInterval.DateDay : Return d.Day
                Case PivotGroupInterval.DateDayOfWeek : Return d.DayOfWeek
                Case PivotGroupInterval.DateDayOfYear : Return d.DayOfYear
                Case PivotGroupInterval.Date : Return d.Date
            End Select
            Return d
        End Function

        ''' <summary>How a group value shows: month and day names, else ValueFormat.</summary>
        Friend Function ValueText(v As Object) As String
            If v Is Nothing Then Return ""
            If _interval = PivotGroupInterval.DateMonth Then Return CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(CInt(v))
            If _interval = PivotGroupInterval.DateDayOfWeek Then Return CultureInfo.CurrentCulture.DateTimeFormat.GetDayName(CType(v, DayOfWeek))
            Return ValueFormat.GetDisplayText(v)
        End Function

        ''' <summary>This data field's summary over a set of source rows.</summary>
        Friend Function Summarize(rows As IEnumerable(Of Object)) As Object
            Dim kind = CType([Enum].Parse(GetType(SummaryItemType), _summary.ToString()), SummaryItemType)
            Return DataRows.Summary(rows.Select(Function(r) DataRows.Value(r, FieldName)), kind)
        End Function
    End Class

    Public Class PivotGridFieldCollection
        Inherits NotifyingCollection(Of PivotGridField)
        Private ReadOnly _grid As PivotGridControl

        Friend Sub New(grid As PivotGridControl)
            _grid = grid
        End Sub

        ''' <summary>The first field bound to fieldName (its FieldName); Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As PivotGridField
            Get
                Return Me.FirstOrDefault(Function(f) f.FieldName = fieldName)
            End Get
        End Property

        Public Overloads Function Add(fieldName As String, area As PivotArea) As PivotGridField
            Dim f As New PivotGridField(fieldName, area)
            Add(f)
            Return f
        End Function

        Protected Overrides Sub OnChanged()
            For Each f In Me
                f.PivotGrid = _grid
            Next
            MyBase.OnChanged()
            _grid.FieldsChanged()
        End Sub
    End Class

    Public Class PivotFieldEventArgs
        Inherits EventArgs
        Public ReadOnly Property Field As PivotGridField

        Public Sub New(field As PivotGridField)
            Me.Field = field
        End Sub
    End Class

    Public Delegate Sub PivotFieldEventHandler(sender As Object, e As PivotFieldEventArgs)

    Public Class PivotCustomColumnWidthEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnIndex As Integer
        Public ReadOnly Property DataField As PivotGridField
        Public Property ColumnWidth As Integer

        Public Sub New(columnIndex As Integer, dataField As PivotGridField, columnWidth As Integer)
            Me.ColumnIndex = columnIndex
            Me.DataField = dataField
            Me.ColumnWidth = columnWidth
        End Sub
    End Class

    Public Delegate Sub PivotCustomColumnWidthEventHandler(sender As Object, e As PivotCustomColumnWidthEventArgs)

    ''' <summary>A data cell: its summary, text, data field and the row and column it stands in.</summary>
    Public Class PivotCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnIndex As Integer
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property DataField As PivotGridField
        Public ReadOnly Property Value As Object
        Public ReadOnly Property DisplayText As String

        Friend Sub New(layout As PivotLayout, columnIndex As Integer, rowIndex As Integer)
            Me.ColumnIndex = columnIndex
            Me.RowIndex = rowIndex
            DataField = layout.DataFields(columnIndex Mod layout.DataFields.Count)
            Value = layout.Cell(rowIndex, columnIndex)
            DisplayText = DataField.CellFormat.GetDisplayText(Value)
        End Sub
    End Class

    ''' <summary>The data cells of the shown table: columns are column values × data fields, then grand totals.</summary>
    Public Class PivotGridCells
        Private ReadOnly _grid As PivotGridControl

        Friend Sub New(grid As PivotGridControl)
            _grid = grid
        End Sub

        Public ReadOnly Property ColumnCount As Integer
            Get
                Return _grid.Layout.ColumnCount
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return _grid.Layout.RowKeys.Count
            End Get
        End Property

        Public Function GetCellInfo(columnIndex As Integer, rowIndex As Integer) As PivotCellEventArgs
            Return New PivotCellEventArgs(_grid.Layout, columnIndex, rowIndex)
        End Function
    End Class

    ''' <summary>
    ''' The grouped table: the sorted row and column value tuples (Nothing for a grand total) and the
    ''' source rows of each (row, column) pair, from which each data field's summary is taken.
    ''' </summary>
    Friend Class PivotLayout
        Public Const GrandTotal As String = "Grand Total"
        Public ReadOnly RowFields, ColumnFields, DataFields As List(Of PivotGridField)
        Public ReadOnly RowKeys As New List(Of Object())
        Public ReadOnly ColumnKeys As New List(Of Object())
        Private ReadOnly _groups As New Dictionary(Of String, List(Of Object))

        Public Sub New(grid As PivotGridControl)
            RowFields = grid.AreaFields(PivotArea.RowArea)
            ColumnFields = grid.AreaFields(PivotArea.ColumnArea)
            DataFields = grid.AreaFields(PivotArea.DataArea)
            Dim rows As New Dictionary(Of String, Object()), columns As New Dictionary(Of String, Object())
            For Each source In DataRows.Rows(grid.DataSource)
                Dim r = RowFields.Select(Function(f) f.GroupValue(source)).ToArray(), c = ColumnFields.Select(Function(f) f.GroupValue(source)).ToArray()
                rows(Key(r)) = r
                columns(Key(c)) = c
                For Each k In {Key(r) & vbTab & Key(c), Key(r) & vbTab & "*", "*" & vbTab & Key(c), "*" & vbTab & "*"}
                    If Not _groups.ContainsKey(k) Then _groups(k) = New List(Of Object)
                    _groups(k).Add(source)
                Next
            Next
            RowKeys.AddRange(Sorted(rows.Values, RowFields))
            ColumnKeys.AddRange(Sorted(columns.Values, ColumnFields))
            ' Only one grand total row and one grand total column are added, so the outer fields
            ' of several row or column fields get no subtotals. DevExpress shows such totals by
            ' default.
            If RowFields.Count > 0 AndAlso RowKeys.Count > 0 AndAlso grid.OptionsView.ShowRowGrandTotals Then RowKeys.Add(Nothing)
            If ColumnFields.Count > 0 AndAlso ColumnKeys.Count > 0 AndAlso grid.OptionsView.ShowColumnGrandTotals Then ColumnKeys.Add(Nothing)
        End Sub

        Private Shared Function Key(values As Object()) As String
            Return String.Join(ChrW(1), values.Select(Function(v) If(v Is Nothing, ChrW(2), v.ToString())))
        End Function

        Private Shared Function Sorted(keys As IEnumerable(Of Object()), fields As List(Of PivotGridField)) As List(Of Object())
            Dim list = keys.ToList()
            list.Sort(Function(a, b)
                          For i = 0 To fields.Count - 1
                              Dim c = ValueComparer.Instance.Compare(a(i), b(i)) * If(fields(i).SortOrder = PivotSortOrder.Descending, -1, 1)
                              If c <> 0 Then Return c
                          Next
                          Return 0
                      End Function)
            Return list
        End Function

        Public ReadOnly Property ColumnCount As Integer
            Get
                Return ColumnKeys.Count * DataFields.Count
            End Get
        End Property

        Public Function ColumnKey(columnIndex As Integer) As Object()
            Return ColumnKeys(columnIndex \ DataFields.Count)
        End Function

        Public Function Cell(rowIndex As Integer, columnIndex As Integer) As Object
            Dim r = RowKeys(rowIndex), c = ColumnKey(columnIndex)
            Dim rows As List(Of Object) = Nothing
            If Not _groups.TryGetValue(If(r Is Nothing, "*", Key(r)) & vbTab & If(c Is Nothing, "*", Key(c)), rows) Then Return Nothing
            Return DataFields(columnIndex Mod DataFields.Count).Summarize(rows)
        End Function

        Public Function ColumnCaption(columnIndex As Integer) As String
            Dim c = ColumnKey(columnIndex), field = DataFields(columnIndex Mod DataFields.Count)
            ' Column values and the data field are flattened into one header text, such as "2024 /
            ' March | Amount". DevExpress shows them as nested header rows instead.
            Dim text = If(c Is Nothing, GrandTotal, String.Join(" / ", c.Select(Function(v, i) ColumnFields(i).ValueText(v))))
            If text = "" Then Return field.GetCaption()
            Return If(DataFields.Count > 1, text & " | " & field.GetCaption(), text)
        End Function

        Public Function RowTexts(rowIndex As Integer) As String()
            Dim r = RowKeys(rowIndex)
            If r Is Nothing Then Return RowFields.Select(Function(f, i) If(i = 0, GrandTotal, "")).ToArray()
            ' Each row repeats all of its row field values. DevExpress shows an outer value only
            ' once, beside the rows it spans.
            Return r.Select(Function(v, i) RowFields(i).ValueText(v)).ToArray()
        End Function

        ''' <summary>The whole table as the grid shows it: row field captions, column captions, rows.</summary>
        Public Function ToTable(title As String) As ExportTable
            Dim table As New ExportTable With {.Title = title}
            table.Headers.AddRange(RowFields.Select(Function(f) f.GetCaption()))
            table.Headers.AddRange(Enumerable.Range(0, ColumnCount).Select(AddressOf ColumnCaption))
            For r = 0 To RowKeys.Count - 1
                Dim row = r
                Dim cells = RowTexts(r).Select(Function(t) New ExportCell(t, t)).Concat(Enumerable.Range(0, ColumnCount).Select(Function(c)
                                                                                                                                  Dim field = DataFields(c Mod DataFields.Count)
                                                                                                                                  Dim v = Cell(row, c)
                                                                                                                                  Return New ExportCell(v, field.CellFormat.GetDisplayText(v), field.CellFormat.FormatString)
                                                                                                                              End Function))
                table.AddRow(cells, RowKeys(r) Is Nothing)
            Next
            Return table
        End Function
    End Class

    ''' <summary>The pivot grid: a read-only DataGridView of the grouped table, rebuilt when data or fields change.</summary>
    Public Class PivotGridControl
        Inherits UserControl
        Implements ISupportInitialize
        Private ReadOnly _table As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .RowHeadersVisible = False, .BackgroundColor = SystemColors.Window, .BorderStyle = BorderStyle.None, .SelectionMode = DataGridViewSelectionMode.CellSelect}
        Private _dataSource As Object
        Private _updating As Integer
        Private _layout As PivotLayout
        Friend Initializing As Boolean
        Public ReadOnly Property Fields As PivotGridFieldCollection
        Public ReadOnly Property Cells As PivotGridCells
        Public ReadOnly Property OptionsView As New PivotGridOptionsView
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property MenuManager As Object
        Public Event CustomColumnWidth As PivotCustomColumnWidthEventHandler
        Public Event FieldWidthChanged As PivotFieldEventHandler

        Public Sub New()
            Fields = New PivotGridFieldCollection(Me)
            Cells = New PivotGridCells(Me)
            Size = New Size(400, 300)
            Controls.Add(_table)
            AddHandler _table.CellFormatting, AddressOf FormatCell
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                RefreshData()
            End Set
        End Property

        ''' <summary>The shown fields of an area in AreaIndex order.</summary>
        Friend Function AreaFields(area As PivotArea) As List(Of PivotGridField)
            Return Fields.Where(Function(f) f.Visible AndAlso f.Area = area).OrderBy(Function(f) f.AreaIndex).ThenBy(Function(f) Fields.IndexOf(f)).ToList()
        End Function

        Friend ReadOnly Property Layout As PivotLayout
            Get
                If _layout Is Nothing Then _layout = New PivotLayout(Me)
                Return _layout
            End Get
        End Property

        Friend Sub FieldsChanged()
            If Initializing OrElse _updating > 0 Then Return
            For Each area In {PivotArea.RowArea, PivotArea.ColumnArea, PivotArea.DataArea, PivotArea.FilterArea}
                Dim shown = AreaFields(area)
                For i = 0 To shown.Count - 1
                    shown(i).SetAreaIndex(i)
                Next
            Next
            RefreshData()
        End Sub

        Friend Sub RaiseFieldWidthChanged(field As PivotGridField)
            RaiseEvent FieldWidthChanged(Me, New PivotFieldEventArgs(field))
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            FieldsChanged()
        End Sub

        ''' <summary>Groups the source again and shows the table.</summary>
        Public Sub RefreshData()
            If Initializing OrElse _updating > 0 Then Return
            _layout = New PivotLayout(Me)
            Dim table = _layout.ToTable(Name)
            Dim rowFields = _layout.RowFields.Count
            _table.Rows.Clear()
            _table.Columns.Clear()
            For i = 0 To table.Headers.Count - 1
                Dim column As New DataGridViewTextBoxColumn With {.HeaderText = table.Headers(i), .SortMode = DataGridViewColumnSortMode.NotSortable, .Frozen = i < rowFields}
                If i < rowFields Then
                    ' The width is copied only when the table is rebuilt, so resizing the column
                    ' by hand neither changes the field's Width nor raises FieldWidthChanged. In
                    ' DevExpress, a user resize of a field changes its width.
                    column.Width = _layout.RowFields(i).Width
                    column.DefaultCellStyle.BackColor = SystemColors.Control
                Else
                    Dim e As New PivotCustomColumnWidthEventArgs(i - rowFields, _layout.DataFields((i - rowFields) Mod _layout.DataFields.Count), 100)
                    RaiseEvent CustomColumnWidth(Me, e)
                    column.Width = e.ColumnWidth
                    column.Tag = e.DataField
                    column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                _table.Columns.Add(column)
            Next
            If _table.ColumnCount = 0 Then Return
            For r = 0 To table.Rows.Count - 1
                _table.Rows.Add(table.Rows(r).Select(Function(c, i) If(i < rowFields, CObj(c.Text), c.Value)).ToArray())
                If table.TotalRows.Contains(r) Then _table.Rows(r).DefaultCellStyle.Font = New Font(_table.Font, FontStyle.Bold)
            Next
        End Sub

        ''' <summary>Data cells hold the summary; the field's current CellFormat gives their text.</summary>
        Private Sub FormatCell(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim field = TryCast(_table.Columns(e.ColumnIndex).Tag, PivotGridField)
            If field Is Nothing Then Return
            e.Value = field.CellFormat.GetDisplayText(e.Value)
            e.FormattingApplied = True
        End Sub

        ''' <summary>
        ''' The summary of dataField over the source rows whose column and row fields have these values,
        ''' given from the outermost field in; fewer values give a total, Nothing a grand total.
        ''' E.g. GetCellValue({2024, 3}, {"ACME"}, fieldAmount). Nothing when no row matches.
        ''' </summary>
        Public Function GetCellValue(columnValues As Object(), rowValues As Object(), dataField As PivotGridField) As Object
            Dim l = Layout
            Dim matches = Function(fields As List(Of PivotGridField), values As Object(), row As Object) values Is Nothing OrElse
                (values.Length <= fields.Count AndAlso values.Select(Function(v, i) DataRows.SameValue(fields(i).GroupValue(row), v)).All(Function(b) b))
            Dim rows = DataRows.Rows(DataSource).Where(Function(r) matches(l.ColumnFields, columnValues, r) AndAlso matches(l.RowFields, rowValues, r)).ToList()
            Return If(rows.Count = 0, Nothing, dataField.Summarize(rows))
        End Function

        ''' <summary>GetCellValue for the only data field.</summary>
        Public Function GetCellValue(columnValues As Object(), rowValues As Object()) As Object
            Return GetCellValue(columnValues, rowValues, Layout.DataFields.Single())
        End Function

        Private Sub Export(path As String, kind As String)
            Layout.ToTable(If(FindForm()?.Text, Name)).Save(path, kind)
        End Sub

        Public Sub ExportToXlsx(filePath As String)
            Export(filePath, "xlsx")
        End Sub

        Public Sub ExportToXls(filePath As String)
            Export(filePath, "xls")
        End Sub

        Public Sub ExportToRtf(filePath As String)
            Export(filePath, "rtf")
        End Sub

        Public Sub ExportToPdf(filePath As String)
            Export(filePath, "pdf")
        End Sub

        Public Sub ExportToHtml(filePath As String)
            Export(filePath, "html")
        End Sub

        Public Sub ExportToMht(filePath As String)
            Export(filePath, "mht")
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            FieldsChanged()
        End Sub
    End Class
End Namespace
