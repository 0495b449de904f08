' Stand-in for DevExpress.XtraGrid: a GridControl shows its DataSource through a DataGridView in
' virtual mode; its GridView reads, writes, adds, deletes, sorts, filters, focuses, selects, sums
' and exports the rows, styles them through RowStyle / RowCellStyle, and shows the columns'
' editors: a lookup shows the text of the value, a check box a check, a button editor its buttons
' (a click on one, its shortcut, F4, or GridView.PressCellButton raises the repository item's
' ButtonClick for the focused cell). A row handle is the index of a row in the view's current
' (filtered, sorted) order.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid
    ''' <summary>The grid's DataGridView: Enter reaches KeyDown instead of moving to the next row.</summary>
    Friend Class GridTable
        Inherits DataGridView
        Public Const SelectorName As String = "__selector"
        ''' <summary>Enter with OptionsNavigation.EnterMoveNextColumn: True when the view moved to the next cell.</summary>
        Public EnterMovesNext As Func(Of Boolean)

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
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso EnterMovesNext IsNot Nothing AndAlso EnterMovesNext() Then Return True
            If (keyData And Keys.KeyCode) = Keys.Enter AndAlso (Not IsCurrentCellInEditMode OrElse (keyData And (Keys.Alt Or Keys.Control)) <> Keys.None) Then
                OnKeyDown(New KeyEventArgs(keyData))
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Return (e.KeyCode = Keys.Enter AndAlso Not IsCurrentCellInEditMode) OrElse MyBase.ProcessDataGridViewKey(e)
        End Function

        ''' <summary>The grid column shown in a table column (Nothing for the check-box selector).</summary>
        Public Function ColumnAt(index As Integer) As GridColumn
            Return If(index >= 0 AndAlso index < ColumnCount, TryCast(Columns(index).Tag, GridColumn), Nothing)
        End Function

        ''' <summary>The table column that shows a grid column; -1 when it is not shown.</summary>
        Public Function IndexOf(column As GridColumn) As Integer
            For i = 0 To ColumnCount - 1
                If Columns(i).Tag Is column AndAlso column IsNot Nothing Then Return i
            Next
            Return -1
        End Function

        Public Function IsSelector(index As Integer) As Boolean
            Return index >= 0 AndAlso index < ColumnCount AndAlso Columns(index).Name = SelectorName
        End Function
    End Class

    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New NotifyingCollection(Of GridLevelNode)
    End Class

    ''' <summary>The detail levels of a grid (kept; the stand-in shows the main level).</summary>
    Public Class GridLevelTree
        Inherits GridLevelNode
    End Class

    ''' <summary>Shows its MainView's rows; the footer line shows the column summaries.</summary>
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize
        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Public Const AutoFilterRowHandle As Integer = -999997
        Friend ReadOnly Table As New GridTable
        ''' <summary>
        ''' The footer here is one label of text that lists each summary as "caption: value", unlike
        ''' DevExpress, which draws each column's summaries in a footer cell under that column.
        ''' </summary>
        Friend ReadOnly Footer As New Label With {.Dock = DockStyle.Bottom, .Height = 20, .Visible = False, .TextAlign = ContentAlignment.MiddleLeft, .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly _inplace As New Dictionary(Of RepositoryItem, BaseEdit)
        Private _dataSource As Object
        Private _mainView As BaseView
        Private _initializing As Boolean
        Private ReadOnly _editorsHooked As New HashSet(Of Control)
        Public ReadOnly Property ViewCollection As New NotifyingCollection(Of BaseView)
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)
        Public ReadOnly Property LevelTree As New GridLevelTree
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property MenuManager As Object
        ''' <summary>
        ''' Only stored in this stub: no navigator bar is added, unlike DevExpress, which shows its
        ''' embedded data navigator under the rows when this is True.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean
        ''' <summary>A key pressed in a cell's editor (the table's editing control).</summary>
        Public Event EditorKeyDown As KeyEventHandler

        Public Sub New()
            Size = New Size(400, 200)
            Controls.Add(Table)
            Controls.Add(Footer)
            AddHandler Table.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Table.Click, Sub(s, e) OnClick(e)
            AddHandler Table.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Table.CellValueNeeded, Sub(s, e) View?.CellValueNeeded(e)
            AddHandler Table.CellValuePushed, Sub(s, e) View?.CellValuePushed(e)
            AddHandler Table.CurrentCellChanged, Sub() View?.TableFocusChanged()
            AddHandler Table.SelectionChanged, Sub() View?.TableSelectionChanged()
            AddHandler Table.ColumnHeaderMouseClick, Sub(s, e) View?.HeaderClicked(Table.ColumnAt(e.ColumnIndex))
            AddHandler Table.ColumnWidthChanged, Sub(s, e) Table.ColumnAt(e.Column.Index)?.SetWidth(e.Column.Width)
            AddHandler Table.CellMouseClick, Sub(s, e) View?.TableCellMouseClick(e)
            AddHandler Table.CellBeginEdit, Sub(s, e) View?.TableBeginEdit(e)
            AddHandler Table.CellFormatting, Sub(s, e) View?.FormatCell(e)
            AddHandler Table.CellPainting, Sub(s, e) View?.PaintCell(e)
            AddHandler Table.DataError, Sub(s, e) e.ThrowException = False
            AddHandler Table.CurrentCellDirtyStateChanged, Sub()
                                                               If TypeOf Table.CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf Table.CurrentCell Is DataGridViewComboBoxCell Then Table.CommitEdit(DataGridViewDataErrorContexts.Commit)
                                                           End Sub
            AddHandler Table.EditingControlShowing, AddressOf EditingControlShowing
            Table.EnterMovesNext = Function() View IsNot Nothing AndAlso View.EnterToNextCell()
        End Sub

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        ''' <summary>Hooks the cell editor's keys (EditorKeyDown, button shortcuts) and gives a combo box column its items as suggestions.</summary>
        Private Sub EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            If _editorsHooked.Add(e.Control) Then
                AddHandler e.Control.KeyDown, Sub(s, k)
                                                  RaiseEvent EditorKeyDown(Me, k)
                                                  If Not k.Handled Then View?.CellKeyDown(k)
                                              End Sub
            End If
            Dim box = TryCast(e.Control, TextBox)
            Dim combo = TryCast(Table.ColumnAt(Table.CurrentCell.ColumnIndex)?.ColumnEdit, RepositoryItemComboBox)
            If box IsNot Nothing Then
                If combo IsNot Nothing Then
                    box.AutoCompleteCustomSource = New AutoCompleteStringCollection
                    box.AutoCompleteCustomSource.AddRange(combo.Items.Select(Function(i) CStr(i)).ToArray())
                    box.AutoCompleteSource = AutoCompleteSource.CustomSource
                    box.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                Else
                    box.AutoCompleteMode = AutoCompleteMode.None
                End If
                Dim textEdit = TryCast(Table.ColumnAt(Table.CurrentCell.ColumnIndex)?.ColumnEdit, RepositoryItemTextEdit)
                box.CharacterCasing = If(textEdit Is Nothing, CharacterCasing.Normal, textEdit.CharacterCasing)
                box.MaxLength = If(textEdit Is Nothing OrElse textEdit.MaxLength = 0, 32767, textEdit.MaxLength)
            End If
        End Sub

        ''' <summary>The editor that stands for a repository item in the cells (made once, shared).</summary>
        Friend Function InplaceEditor(item As RepositoryItem) As BaseEdit
            Dim editor As BaseEdit = Nothing
            If Not _inplace.TryGetValue(item, editor) Then
                editor = item.CreateEditor()
                _inplace(item) = editor
            End If
            Return editor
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

        ''' <summary>The focused view (the main view).</summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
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

        ''' <summary>
        ''' Only stored in this stub: the rows are read from DataSource, and this name is never
        ''' passed on, unlike DevExpress, which uses DataMember to pick the table or list inside a
        ''' DataSet or another multi-list source.
        ''' </summary>
        Public Property DataMember As String = ""

        Public Sub RefreshDataSource()
            _mainView?.RefreshData()
        End Sub

        Public Sub ForceInitialize()
            _mainView?.RefreshData()
        End Sub

        ''' <summary>A key for the grid as the user presses it on the table.</summary>
        Friend Sub RaiseGridKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            View?.CellKeyDown(e)
            If Not e.Handled Then _mainView?.RaiseKeyDown(e)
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

    ''' <summary>
    ''' A summary of a column or view: SummaryValue is computed from the view's current rows; a
    ''' Custom one is worked out by the view's CustomSummaryCalculate handlers.
    ''' </summary>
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
                If SummaryType = SummaryItemType.Custom Then Return view.CalcCustomSummary(Me)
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

    Public Class GridColumnSummaryItemCollection
        Inherits NotifyingCollection(Of GridSummaryItem)

        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, displayFormat As String) As GridColumnSummaryItem
            Dim item As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(item)
            Return item
        End Function

        Public Overloads Function Add(summaryType As SummaryItemType) As GridColumnSummaryItem
            Return Add(summaryType, "", "")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>
    ''' FixedWidth, AllowMove, AllowSize and ShowCaption are only stored in this stub. The header
    ''' always shows the caption, no column can be dragged, and resizing follows
    ''' OptionsCustomization.AllowColumnResizing for all columns alike, unlike DevExpress, which
    ''' honours each of these per column.
    ''' </summary>
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSize As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property ShowCaption As Boolean = True
    End Class

    ''' <summary>
    ''' Only stored in this stub: headers get no filter buttons and there is no auto-filter row, so
    ''' rows are filtered only through ActiveFilterString and FindFilterText, unlike DevExpress,
    ''' where these options let the user filter each column.
    ''' </summary>
    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    ''' <summary>A column: it shows FieldName while VisibleIndex is 0 or more, in VisibleIndex order.</summary>
    Public Class GridColumn
        Private _caption As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _sortOrder As ColumnSortOrder
        Private _columnEdit As RepositoryItem
        Public Property FieldName As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property View As ColumnView
        Public Property ToolTip As String = ""
        ''' <summary>
        ''' An Integer here, where DevExpress uses the UnboundColumnType enum. It is only stored: an
        ''' unbound cell holds just what SetRowCellValue put into the view's per-row store, with no
        ''' unbound expression or unbound-data event as in DevExpress.
        ''' </summary>
        Public Property UnboundType As Integer
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection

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

        ''' <summary>The editor of the column's cells (lookup text, check box, buttons ...).</summary>
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                If _columnEdit IsNot Nothing Then RemoveHandler _columnEdit.Changed, AddressOf EditChanged
                _columnEdit = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf EditChanged
                View?.ColumnsChanged()
            End Set
        End Property

        Private Sub EditChanged(sender As Object, e As EventArgs)
            View?.ColumnEditChanged(_columnEdit)
        End Sub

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

        Public Sub BestFit()
            View?.BestFitColumn(Me)
        End Sub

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

        Public Function ColumnByName(name As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function AddVisible(fieldName As String, Optional caption As String = "") As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName, .Caption = caption}
            Add(c)
            c.Visible = True
            Return c
        End Function

        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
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

        ''' <summary>Gives the grid the keyboard focus.</summary>
        Public Function Focus() As Boolean
            Return GridControl IsNot Nothing AndAlso GridControl.Table.Focus()
        End Function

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
    ''' The rows of the grid's source in the view's order (filter, find text, sort), with the
    ''' focused row and column, the selection (kept in a field of the rows when a check-box
    ''' selector field is set), cell reading and writing (unbound fields kept per row), adding and
    ''' deleting rows, the cells' editors and summaries.
    ''' </summary>
    Public Class ColumnView
        Inherits BaseView
        Private Const InvalidRowHandle As Integer = Integer.MinValue
        Private Const ButtonWidth As Integer = 18
        Private _current As New List(Of Object)
        Private _stale As Boolean
        Private _list As IBindingList
        Private _lastSource As Object
        Private _focused As Integer = InvalidRowHandle
        Private _focusedRow As Object
        Private _focusedColumn As GridColumn
        Private _layoutKey As String
        Private _pushing As Boolean
        Private _syncing As Boolean
        Private _filter As String = ""
        Private _findText As String = ""
        Private _fieldTypes As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _selected As New SortedSet(Of Integer)
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Public ReadOnly Property Columns As GridColumnCollection
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedRowObjectChanged As FocusedRowObjectChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event RowDeleting As RowDeletingEventHandler
        Public Event RowDeleted As RowDeletedEventHandler
        ''' <summary>A cell's editor is about to open; Cancel keeps the cell closed.</summary>
        Public Event ShowingEditor As CancelEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Private ReadOnly Property Table As GridTable
            Get
                Return GridControl?.Table
            End Get
        End Property

        ''' <summary>True when this view is the one its grid shows.</summary>
        Private ReadOnly Property Shown As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.MainView Is Me
            End Get
        End Property

        Protected Overridable ReadOnly Property MultiSelect As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>True when rows are selected by their check boxes (a clicked row is not selected).</summary>
        Protected Overridable ReadOnly Property CheckBoxSelect As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>The Boolean field of the rows that holds their check-box selection ("" for none).</summary>
        Protected Overridable ReadOnly Property SelectorField As String
            Get
                Return ""
            End Get
        End Property

        Protected Overridable ReadOnly Property Editable As Boolean
            Get
                Return True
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

        ''' <summary>The find panel's text: only rows whose shown text contains every word stay.</summary>
        Public Property FindFilterText As String
            Get
                Return _findText
            End Get
            Set(value As String)
                _findText = If(value, "").Trim()
                RefreshData()
            End Set
        End Property

        Public Sub ApplyFindFilter(text As String)
            FindFilterText = text
        End Sub

        Public Sub ClearFindFilter()
            FindFilterText = ""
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

        ''' <summary>
        ''' Reads the rows again: filter, find text, sort. The focused row stays focused when it is
        ''' still there, else the focus keeps its place (the first row for a new source).
        ''' </summary>
        Public Overrides Sub RefreshData()
            If Initializing OrElse GridControl Is Nothing Then Return
            _stale = False
            Dim source = GridControl.DataSource
            ' Columns are made from the source's fields whenever the view has none, whatever
            ' OptionsBehavior.AutoPopulateColumns says; DevExpress makes no columns when that
            ' option is False.
            If Columns.Count = 0 AndAlso source IsNot Nothing Then PopulateColumns()
            _fieldTypes = DataRows.Fields(source).GroupBy(Function(f) f.Key, StringComparer.OrdinalIgnoreCase).ToDictionary(Function(g) g.Key, Function(g) g.First().Value, StringComparer.OrdinalIgnoreCase)
            Dim list = TryCast(DataRows.List(source), IBindingList)
            If list IsNot _list Then
                If _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf SourceChanged
                _list = list
                If list IsNot Nothing Then AddHandler list.ListChanged, AddressOf SourceChanged
            End If
            Dim rows = DataRows.Rows(source)
            ' Only DataRowView rows are filtered here, through a DataView over their table. List
            ' items therefore always pass, and the filter is read as DataView row-filter syntax.
            ' DevExpress filters every kind of source and reads ActiveFilterString in its own
            ' criteria language.
            If _filter <> "" Then
                Dim keep As New HashSet(Of DataRow)(rows.OfType(Of DataRowView).Select(Function(r) r.DataView.Table).Distinct().
                    SelectMany(Function(t) New DataView(t, _filter, "", DataViewRowState.CurrentRows).Cast(Of DataRowView).Select(Function(r) r.Row)))
                rows = rows.Where(Function(r) TypeOf r IsNot DataRowView OrElse keep.Contains(DirectCast(r, DataRowView).Row)).ToList()
            End If
            If _findText <> "" Then
                Dim words = _findText.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim shown = VisibleColumns
                rows = rows.Where(Function(r)
                                      Dim texts = String.Join(" ", shown.Select(Function(c) CellText(Value(r, c.FieldName), c)))
                                      Return words.All(Function(w) texts.IndexOf(w, StringComparison.CurrentCultureIgnoreCase) >= 0)
                                  End Function).ToList()
            End If
            ' Only the first column that has a sort order is used here; DevExpress sorts by every
            ' sorted column in turn.
            Dim sorted = Columns.FirstOrDefault(Function(c) c.SortOrder <> ColumnSortOrder.None)
            If sorted IsNot Nothing Then
                Dim ordered = rows.OrderBy(Function(r) Value(r, sorted.FieldName), ValueComparer.Instance)
                rows = If(sorted.SortOrder = ColumnSortOrder.Ascending, ordered, rows.OrderByDescending(Function(r) Value(r, sorted.FieldName), ValueComparer.Instance)).ToList()
            End If
            Dim focusedKey = RowKey(_focusedRow)
            Dim sameSource = source Is _lastSource
            _lastSource = source
            _current = rows
            If Not sameSource Then _selected.Clear() Else _selected.RemoveWhere(Function(h) h >= rows.Count)
            If sameSource AndAlso Shown AndAlso Table.ColumnCount > 0 AndAlso LayoutKey() = _layoutKey Then UpdateRows() Else LayoutColumns()
            Dim index = _current.FindIndex(Function(r) Object.Equals(RowKey(r), focusedKey))
            If index < 0 AndAlso sameSource AndAlso _focused >= 0 Then index = Math.Min(_focused, _current.Count - 1)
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

        ''' <summary>The buttons a column's cells show: those of a plain button editor.</summary>
        Private Shared Function CellButtons(c As GridColumn) As List(Of EditorButton)
            Dim edit = TryCast(c?.ColumnEdit, RepositoryItemButtonEdit)
            If edit Is Nothing OrElse TypeOf edit Is RepositoryItemLookUpEdit OrElse TypeOf edit Is RepositoryItemComboBox OrElse
               TypeOf edit Is RepositoryItemDateEdit OrElse TypeOf edit Is RepositoryItemSpinEdit OrElse TypeOf edit Is RepositoryItemCalcEdit Then Return New List(Of EditorButton)
            Return edit.Buttons.Where(Function(b) b.Visible).ToList()
        End Function

        Private Function ColumnEditable(c As GridColumn) As Boolean
            Return Editable AndAlso c.OptionsColumn.AllowEdit AndAlso Not c.OptionsColumn.ReadOnly AndAlso (c.ColumnEdit Is Nothing OrElse Not c.ColumnEdit.ReadOnly)
        End Function

        ''' <summary>
        ''' Makes the table's columns from the visible columns (check boxes for Boolean fields and
        ''' check editors, drop-down lists for editable lookups, the selector first in check-box
        ''' selection) and applies the options.
        ''' </summary>
        Private Sub LayoutColumns()
            Dim t = Table
            If t Is Nothing OrElse Not Shown Then Return
            _syncing = True
            Try
                LeaveCurrentCell()
                t.RowCount = 0
                t.Columns.Clear()
                If MultiSelect AndAlso CheckBoxSelect Then
                    t.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = GridTable.SelectorName, .HeaderText = "", .Width = SelectorWidth, .ReadOnly = True, .Resizable = DataGridViewTriState.False, .AutoSizeMode = DataGridViewAutoSizeColumnMode.None, .SortMode = DataGridViewColumnSortMode.NotSortable})
                End If
                For Each c In VisibleColumns
                    Dim type As Type = Nothing
                    _fieldTypes.TryGetValue(c.FieldName, type)
                    Dim lookup = TryCast(c.ColumnEdit, RepositoryItemLookUpEdit)
                    Dim dc As DataGridViewColumn
                    If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse (c.ColumnEdit Is Nothing AndAlso type Is GetType(Boolean)) Then
                        dc = New DataGridViewCheckBoxColumn
                    ElseIf lookup IsNot Nothing AndAlso ColumnEditable(c) Then
                        Dim combo As New DataGridViewComboBoxColumn With {.FlatStyle = FlatStyle.Flat, .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
                        FillLookupItems(combo, lookup)
                        dc = combo
                    Else
                        dc = New DataGridViewTextBoxColumn
                    End If
                    dc.HeaderText = c.GetCaption()
                    dc.Width = Math.Max(20, c.Width)
                    dc.Tag = c
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.ReadOnly = Not ColumnEditable(c)
                    If type IsNot Nothing AndAlso DataRows.IsNumberType(type) Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Dim align = Alignment(c.AppearanceCell.TextOptions.HAlignment)
                    If align.HasValue Then dc.DefaultCellStyle.Alignment = align.Value
                    align = Alignment(c.AppearanceHeader.TextOptions.HAlignment)
                    If align.HasValue Then dc.HeaderCell.Style.Alignment = align.Value
                    c.AppearanceHeader.ApplyTo(dc.HeaderCell.Style)
                    If c.AppearanceCell.TextOptions.WordWrap = WordWrap.Wrap Then dc.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    If c.SortOrder <> ColumnSortOrder.None Then dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
                    dc.ToolTipText = c.ToolTip
                    t.Columns.Add(dc)
                Next
                ApplyOptions()
                If t.ColumnCount > 0 Then t.RowCount = Rows.Count
                _layoutKey = LayoutKey()
            Finally
                _syncing = False
            End Try
            SyncTable()
        End Sub

        ''' <summary>What the table's columns are made from; the same key lets a new read keep them.</summary>
        Private Function LayoutKey() As String
            Return String.Join("|", VisibleColumns.Select(Function(c) c.FieldName & ":" & c.GetCaption() & ":" & c.Width & ":" & c.SortOrder & ":" & ColumnEditable(c) & ":" & If(c.ColumnEdit Is Nothing, "", c.ColumnEdit.GetType().Name))) &
                "|" & MultiSelect & CheckBoxSelect & String.Join(",", _fieldTypes.Select(Function(f) f.Key & f.Value.Name))
        End Function

        ''' <summary>The rows read again under the same columns: only the row count and the options change.</summary>
        Private Sub UpdateRows()
            Dim t = Table
            _syncing = True
            Try
                If Rows.Count < t.RowCount Then LeaveCurrentCell()
                ApplyOptions()
                t.RowCount = Rows.Count
                t.Invalidate()
            Finally
                _syncing = False
            End Try
            SyncTable()
        End Sub

        ''' <summary>Takes the table's current cell away before its rows change (not while a cell's value is being stored).</summary>
        Private Sub LeaveCurrentCell()
            If _pushing Then Return
            Try
                Table.CurrentCell = Nothing
            Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is ArgumentOutOfRangeException
            End Try
        End Sub

        Private Shared Sub FillLookupItems(combo As DataGridViewComboBoxColumn, lookup As RepositoryItemLookUpEdit)
            combo.Items.Clear()
            combo.Items.Add("")
            combo.Items.AddRange(lookup.Rows().Select(Function(r) lookup.RowText(r)).Where(Function(s) s <> "").Distinct().Cast(Of Object).ToArray())
        End Sub

        ''' <summary>A column's editor settings changed: a lookup list is filled again, the cells repainted.</summary>
        Friend Sub ColumnEditChanged(item As RepositoryItem)
            Dim t = Table
            If t Is Nothing OrElse Not Shown Then Return
            For Each dc As DataGridViewColumn In t.Columns
                Dim c = TryCast(dc.Tag, GridColumn)
                If c IsNot Nothing AndAlso c.ColumnEdit Is item AndAlso TypeOf dc Is DataGridViewComboBoxColumn Then FillLookupItems(DirectCast(dc, DataGridViewComboBoxColumn), DirectCast(item, RepositoryItemLookUpEdit))
            Next
            t.Invalidate()
        End Sub

        Protected Shared Function Alignment(h As HorzAlignment) As DataGridViewContentAlignment?
            Select Case h
                Case HorzAlignment.Near : Return DataGridViewContentAlignment.MiddleLeft
                Case HorzAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return DataGridViewContentAlignment.MiddleRight
            End Select
            Return Nothing
        End Function

        Protected Overridable ReadOnly Property SelectorWidth As Integer
            Get
                Return 30
            End Get
        End Property

        ''' <summary>Puts the plain option properties on the table; each view kind reads its own.</summary>
        Protected Overridable Sub ApplyOptions()
        End Sub

        Friend Sub CellValueNeeded(e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= Rows.Count Then Return
            If Table.IsSelector(e.ColumnIndex) Then
                e.Value = IsRowSelected(e.RowIndex)
                Return
            End If
            Dim c = Table.ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            If TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                Dim v = GetRowCellValue(e.RowIndex, c)
                Dim check = TryCast(c.ColumnEdit, RepositoryItemCheckEdit)
                e.Value = If(check Is Nothing, TypeOf v Is Boolean AndAlso CBool(v), check.IsChecked(v))
            Else
                e.Value = GetRowCellDisplayText(e.RowIndex, c)
            End If
        End Sub

        ''' <summary>A cell edited in the table: the text is read back through the column's editor and the field's type.</summary>
        Friend Sub CellValuePushed(e As DataGridViewCellValueEventArgs)
            Dim c = Table.ColumnAt(e.ColumnIndex)
            If c Is Nothing OrElse Not IsDataRow(e.RowIndex) OrElse _pushing Then Return
            _pushing = True
            Try
                SetRowCellValue(e.RowIndex, c, ParseCellValue(c, e.Value))
            Finally
                _pushing = False
            End Try
        End Sub

        Private Function ParseCellValue(c As GridColumn, value As Object) As Object
            Dim type As Type = Nothing
            _fieldTypes.TryGetValue(c.FieldName, type)
            type = If(type Is Nothing, Nothing, If(Nullable.GetUnderlyingType(type), type))
            If TypeOf value Is Boolean Then
                Dim check = TryCast(c.ColumnEdit, RepositoryItemCheckEdit)
                If check IsNot Nothing AndAlso Not (TypeOf check.ValueChecked Is Boolean) Then Return If(CBool(value), check.ValueChecked, check.ValueUnchecked)
                If type IsNot Nothing AndAlso DataRows.IsNumberType(type) Then Return If(CBool(value), 1, 0)
                Return value
            End If
            Dim text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            Dim parsed = If(c.ColumnEdit Is Nothing, CObj(text), c.ColumnEdit.ParseEditValue(text))
            If Not TypeOf parsed Is String OrElse type Is Nothing OrElse type Is GetType(String) Then Return If(parsed, DBNull.Value)
            If DataRows.IsNumberType(type) Then Return If(FormatInfo.ParseNumber(text), DBNull.Value)
            If type Is GetType(Date) Then Return If(DateEdit.ParseDate(text), DBNull.Value)
            If type Is GetType(Boolean) Then
                Dim b As Boolean
                Return If(Boolean.TryParse(text, b), CObj(b), DBNull.Value)
            End If
            Return If(text = "", DBNull.Value, CObj(text))
        End Function

        Protected Overridable Function CanSort(column As GridColumn) As Boolean
            Return column IsNot Nothing AndAlso column.OptionsColumn.AllowSort <> DefaultBoolean.False
        End Function

        Friend Sub HeaderClicked(column As GridColumn)
            If column Is Nothing OrElse Not CanSort(column) Then Return
            Dim order = If(column.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            For Each c In Columns.Where(Function(x) x IsNot column)
                c.SetSortOrder(ColumnSortOrder.None)
            Next
            column.SortOrder = order
        End Sub

        Friend Sub BestFitColumn(column As GridColumn)
            Dim index = If(Shown, Table.IndexOf(column), -1)
            If index >= 0 AndAlso Table.Columns(index).InheritedAutoSizeMode <> DataGridViewAutoSizeColumnMode.Fill Then Table.AutoResizeColumn(index, DataGridViewAutoSizeColumnMode.DisplayedCells)
        End Sub

        ' ---- the table's events: editing, styles, cell buttons, selector, keys

        ''' <summary>A click on a cell: the selector ticks the row, a cell button is pressed, else RowCellClick.</summary>
        Friend Sub TableCellMouseClick(e As DataGridViewCellMouseEventArgs)
            If Table.IsSelector(e.ColumnIndex) Then
                If e.RowIndex >= 0 Then
                    ToggleSelection(e.RowIndex)
                ElseIf SelectedRowsCount = Rows.Count Then
                    ClearSelection()
                Else
                    SelectAll()
                End If
                Return
            End If
            Dim c = Table.ColumnAt(e.ColumnIndex)
            If e.RowIndex < 0 OrElse c Is Nothing Then Return
            Dim buttons = CellButtons(c)
            If buttons.Count > 0 AndAlso e.Button = MouseButtons.Left Then
                Dim fromRight = Table.Columns(e.ColumnIndex).Width - e.X
                Dim index = fromRight \ ButtonWidth
                If fromRight > 0 AndAlso index < buttons.Count Then
                    PressCellButton(e.RowIndex, c, buttons(buttons.Count - 1 - index).Index)
                    Return
                End If
            End If
            OnRowCellClick(e, c)
        End Sub

        Friend Overridable Sub OnRowCellClick(e As DataGridViewCellMouseEventArgs, column As GridColumn)
        End Sub

        ''' <summary>A cell's editor is opening: ShowingEditor may cancel; a list whose text may not be typed stays closed.</summary>
        Friend Sub TableBeginEdit(e As DataGridViewCellCancelEventArgs)
            Dim c = Table.ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            _focusedColumn = c
            Dim args As New CancelEventArgs(Not ColumnEditable(c))
            If args.Cancel Then
                e.Cancel = True
                Return
            End If
            RaiseEvent ShowingEditor(Me, args)
            Dim buttonEdit = TryCast(c.ColumnEdit, RepositoryItemButtonEdit)
            If buttonEdit IsNot Nothing AndAlso buttonEdit.TextEditStyle <> TextEditStyles.Standard AndAlso Not TypeOf Table.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then args.Cancel = True
            e.Cancel = args.Cancel
        End Sub

        ''' <summary>The appearance of a cell: the column's, then each view kind's (row styles and events).</summary>
        Protected Overridable Function CellAppearance(rowHandle As Integer, column As GridColumn, value As Object) As AppearanceObject
            Dim a As New AppearanceObject
            a.Combine(column.AppearanceCell)
            Return a
        End Function

        Friend Sub FormatCell(e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= Rows.Count Then Return
            If CheckBoxSelect AndAlso MultiSelect AndAlso IsRowSelected(e.RowIndex) Then e.CellStyle.BackColor = Color.FromArgb(220, 235, 252)
            Dim c = Table.ColumnAt(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim a = CellAppearance(e.RowIndex, c, GetRowCellValue(e.RowIndex, c))
            a.ApplyTo(e.CellStyle)
            Dim align = Alignment(a.TextOptions.HAlignment)
            If align.HasValue Then e.CellStyle.Alignment = align.Value
        End Sub

        ''' <summary>Draws the buttons of a button editor's cells at their right.</summary>
        Friend Sub PaintCell(e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 Then Return
            Dim buttons = CellButtons(Table.ColumnAt(e.ColumnIndex))
            If buttons.Count = 0 Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim x = e.CellBounds.Right - 1
            For i = buttons.Count - 1 To 0 Step -1
                x -= ButtonWidth
                Dim r As New Rectangle(x, e.CellBounds.Top + 1, ButtonWidth, e.CellBounds.Height - 3)
                If r.Left <= e.CellBounds.Left Then Exit For
                ControlPaint.DrawButton(e.Graphics, r, If(buttons(i).Enabled, ButtonState.Normal, ButtonState.Inactive))
                TextRenderer.DrawText(e.Graphics, buttons(i).DisplayText, Table.Font, r, If(buttons(i).Enabled, SystemColors.ControlText, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
            e.Handled = True
        End Sub

        ''' <summary>Keys on the focused cell: a button's shortcut (or F4, Ctrl+Enter for the first button) presses it; Space ticks the selector.</summary>
        Friend Sub CellKeyDown(e As KeyEventArgs)
            If Not Shown OrElse Not IsDataRow(_focused) Then Return
            If CheckBoxSelect AndAlso MultiSelect AndAlso e.KeyData = Keys.Space AndAlso Not Table.IsCurrentCellInEditMode Then
                ToggleSelection(_focused)
                e.Handled = True
                Return
            End If
            Dim c = FocusedColumn
            Dim edit = TryCast(c?.ColumnEdit, RepositoryItemButtonEdit)
            Dim buttons = CellButtons(c)
            If edit Is Nothing OrElse buttons.Count = 0 Then Return
            Dim b = buttons.FirstOrDefault(Function(x) x.Enabled AndAlso x.Shortcut.IsExist AndAlso x.Shortcut.Key = e.KeyData)
            If b Is Nothing AndAlso (e.KeyData = Keys.F4 OrElse e.KeyData = (Keys.Control Or Keys.Enter)) Then b = buttons(0)
            If b Is Nothing Then Return
            e.Handled = True
            e.SuppressKeyPress = True
            PressCellButton(_focused, c, b.Index)
        End Sub

        ''' <summary>
        ''' Presses a button of a cell's button editor: focuses the cell, ends its editing, and raises
        ''' the repository item's ButtonClick (sender: the item's in-place editor holding the cell's
        ''' value). A click on the cell's button, its shortcut, F4 and Ctrl+Enter do the same.
        ''' </summary>
        Public Sub PressCellButton(rowHandle As Integer, column As GridColumn, Optional buttonIndex As Integer = 0)
            Dim edit = TryCast(column?.ColumnEdit, RepositoryItemButtonEdit)
            If edit Is Nothing OrElse Not IsDataRow(rowHandle) OrElse buttonIndex < 0 OrElse buttonIndex >= edit.Buttons.Count Then Return
            CloseEditor()
            FocusedRowHandle = rowHandle
            FocusedColumn = column
            Dim editor = GridControl?.InplaceEditor(edit)
            editor?.LoadValue(GetRowCellValue(rowHandle, column))
            edit.PerformClick(buttonIndex, editor)
        End Sub

        Public Sub PressCellButton(rowHandle As Integer, fieldName As String, Optional buttonIndex As Integer = 0)
            PressCellButton(rowHandle, Columns(fieldName), buttonIndex)
        End Sub

        ' ---- rows and cells

        Public ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' RowCount and DataRowCount are always equal here, because rows are never grouped; in
        ''' DevExpress, RowCount also counts group rows.
        ''' </summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < Rows.Count
        End Function

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return IsDataRow(rowHandle)
        End Function

        ''' <summary>The row object: a DataRowView for table sources, the item for lists.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            Return If(IsDataRow(rowHandle), Rows(rowHandle), Nothing)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(_focused)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Return TryCast(GetRow(rowHandle), DataRowView)?.Row
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focused)
        End Function

        ''' <summary>The handle of a row object (or DataRow); InvalidRowHandle when it is not shown.</summary>
        Public Function GetRowHandle(row As Object) As Integer
            Dim key = RowKey(row)
            Dim index = Rows.FindIndex(Function(r) Object.Equals(RowKey(r), key))
            Return If(index < 0, InvalidRowHandle, index)
        End Function

        ''' <summary>The row's index in its data source, whatever the sort and filter; -1 for no data row.</summary>
        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim key = RowKey(GetRow(rowHandle))
            Return If(key Is Nothing, -1, DataRows.Rows(GridControl?.DataSource).FindIndex(Function(r) Object.Equals(RowKey(r), key)))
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
            Return If(column Is Nothing, Nothing, GetRowCellValue(rowHandle, column.FieldName))
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focused, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(_focused, column)
        End Function

        ''' <summary>
        ''' The text of a cell: a lookup's, radio group's or check box's own text; else the column's
        ''' DisplayFormat, or the editor's format when only it has one; then CustomColumnDisplayText.
        ''' </summary>
        Private Shared Function CellText(v As Object, column As GridColumn) As String
            Dim edit = column.ColumnEdit
            Dim textEdit = TryCast(edit, RepositoryItemTextEdit)
            If TypeOf edit Is RepositoryItemLookUpEdit OrElse TypeOf edit Is RepositoryItemRadioGroup OrElse TypeOf edit Is RepositoryItemCheckEdit Then Return edit.GetDisplayText(v)
            If column.DisplayFormat.FormatString = "" AndAlso textEdit IsNot Nothing AndAlso (textEdit.DisplayFormat.FormatString <> "" OrElse textEdit.IsNumericMask) Then Return textEdit.GetDisplayText(v)
            Return column.DisplayFormat.GetDisplayText(v)
        End Function

        Private Function DisplayText(row As Object, rowHandle As Integer, column As GridColumn) As String
            Dim v = Value(row, column.FieldName)
            Dim e As New CustomColumnDisplayTextEventArgs(rowHandle, column, v, CellText(v, column))
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        ''' <summary>The text the cell shows.</summary>
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return If(column Is Nothing, "", DisplayText(GetRow(rowHandle), rowHandle, column))
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, Columns(fieldName))
        End Function

        Public Function GetFocusedRowCellDisplayText(column As GridColumn) As String
            Return GetRowCellDisplayText(_focused, column)
        End Function

        Public Function GetFocusedRowCellDisplayText(fieldName As String) As String
            Return GetRowCellDisplayText(_focused, fieldName)
        End Function

        ''' <summary>
        ''' Writes a cell of a column (as DevExpress, nothing happens when no column has the field):
        ''' into the source's field, else into the view's unbound store for the row; then CellValueChanged.
        ''' </summary>
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            Dim row = GetRow(rowHandle)
            Dim column = Columns(fieldName)
            If row Is Nothing OrElse column Is Nothing Then Return
            If Not DataRows.SetValue(row, fieldName, value) Then
                If Not _unbound.ContainsKey(RowKey(row)) Then _unbound(RowKey(row)) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                _unbound(RowKey(row))(fieldName) = value
            End If
            ' An open editor on that cell shows the new value, so that leaving the cell does not write its old text back.
            If Not _pushing AndAlso Shown AndAlso Table.IsCurrentCellInEditMode AndAlso Table.CurrentCell.RowIndex = rowHandle AndAlso Table.ColumnAt(Table.CurrentCell.ColumnIndex) Is column Then Table.RefreshEdit()
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
            If Table IsNot Nothing AndAlso Shown AndAlso rowHandle < Table.RowCount Then Table.InvalidateRow(rowHandle)
            UpdateFooter()
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column IsNot Nothing Then SetRowCellValue(rowHandle, column.FieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(_focused, fieldName, value)
        End Sub

        Public Sub SetFocusedRowCellValue(column As GridColumn, value As Object)
            SetRowCellValue(_focused, column, value)
        End Sub

        ''' <summary>Sets the focused cell's value (the value of the focused column).</summary>
        Public Sub SetFocusedValue(value As Object)
            SetFocusedRowCellValue(FocusedColumn, value)
        End Sub

        Public Function GetFocusedValue() As Object
            Return GetFocusedRowCellValue(FocusedColumn)
        End Function

        ''' <summary>
        ''' A Sub here, so nothing tells the caller whether the value was posted; DevExpress's
        ''' PostEditor returns a Boolean.
        ''' </summary>
        Public Sub PostEditor()
            If Shown Then Table.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Public Sub CloseEditor()
            If Shown AndAlso Table.IsCurrentCellInEditMode Then Table.EndEdit()
        End Sub

        Public Sub HideEditor()
            If Shown AndAlso Table.IsCurrentCellInEditMode Then Table.CancelEdit() : Table.EndEdit()
        End Sub

        ''' <summary>Opens the focused cell's editor (ShowingEditor may refuse).</summary>
        Public Sub ShowEditor()
            If Shown AndAlso Table.CurrentCell IsNot Nothing AndAlso Not Table.IsCurrentCellInEditMode Then Table.BeginEdit(True)
        End Sub

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Shown AndAlso Table.IsCurrentCellInEditMode
            End Get
        End Property

        ''' <summary>
        ''' Always True here, and no row validation runs; DevExpress validates the row first and
        ''' returns False when validation fails.
        ''' </summary>
        Public Function UpdateCurrentRow() As Boolean
            CloseEditor()
            TryCast(GetRow(_focused), DataRowView)?.EndEdit()
            Return True
        End Function

        ''' <summary>Adds an empty row to the source (a table's row is added at once) and focuses it.</summary>
        Public Sub AddNewRow()
            CloseEditor()
            Dim list = TryCast(DataRows.List(GridControl?.DataSource), IBindingList)
            If list Is Nothing OrElse Not list.AllowNew Then Return
            Dim item = list.AddNew()
            If TypeOf item Is IEditableObject Then DirectCast(item, IEditableObject).EndEdit()
            TryCast(list, ICancelAddNew)?.EndNew(list.IndexOf(item))
            RefreshData()
            Dim handle = GetRowHandle(item)
            If handle <> InvalidRowHandle Then FocusedRowHandle = handle
        End Sub

        ''' <summary>Deletes a row from the source: RowDeleting may cancel; RowDeleted follows; the focus keeps its place.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            Dim e As New RowDeletingEventArgs(rowHandle, row)
            RaiseEvent RowDeleting(Me, e)
            If e.Cancel Then Return
            CloseEditor()
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                drv.Row.Delete()
            Else
                TryCast(DataRows.List(GridControl?.DataSource), IList)?.Remove(row)
            End If
            _unbound.Remove(RowKey(row))
            RefreshData()
            RaiseEvent RowDeleted(Me, New RowDeletedEventArgs(rowHandle, row))
        End Sub

        Public Sub DeleteSelectedRows()
            For Each handle In GetSelectedRows().OrderByDescending(Function(h) h)
                DeleteRow(handle)
            Next
        End Sub

        ' ---- focus and selection

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                SetFocus(value)
                If MultiSelect AndAlso Not CheckBoxSelect AndAlso IsDataRow(value) Then
                    _selected.Clear()
                    _selected.Add(value)
                    SyncTable()
                End If
            End Set
        End Property

        ''' <summary>The focused column: the table's current column while the grid shows this view.</summary>
        Public Property FocusedColumn As GridColumn
            Get
                If Shown AndAlso Table.CurrentCell IsNot Nothing AndAlso Table.ColumnAt(Table.CurrentCell.ColumnIndex) IsNot Nothing Then Return Table.ColumnAt(Table.CurrentCell.ColumnIndex)
                Return If(_focusedColumn, VisibleColumns.FirstOrDefault())
            End Get
            Set(value As GridColumn)
                _focusedColumn = value
                SyncTable()
            End Set
        End Property

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = Rows.Count - 1
        End Sub

        Public Sub MoveNext()
            If _focused < Rows.Count - 1 Then FocusedRowHandle = _focused + 1
        End Sub

        Public Sub MovePrev()
            If _focused > 0 Then FocusedRowHandle = _focused - 1
        End Sub

        ''' <summary>
        ''' Enter when the view moves to the next column on Enter: the cell's editing ends, KeyDown is
        ''' raised (outside editing), then the focus goes to the next focusable column, or the first of
        ''' the next row. False when the view does not move on Enter.
        ''' </summary>
        Friend Function EnterToNextCell() As Boolean
            If Not EnterMovesNextColumn OrElse Not Shown OrElse Table.CurrentCell Is Nothing Then Return False
            If Table.IsCurrentCellInEditMode Then
                Table.EndEdit()
            Else
                Dim e As New KeyEventArgs(Keys.Enter)
                GridControl.RaiseGridKeyDown(e)
                If e.Handled Then Return True
            End If
            Dim t = Table
            Dim focusable = Enumerable.Range(0, t.ColumnCount).Where(Function(i) t.Columns(i).Visible AndAlso t.ColumnAt(i) IsNot Nothing AndAlso t.ColumnAt(i).OptionsColumn.AllowFocus).ToList()
            If focusable.Count = 0 Then Return True
            Dim nextColumn = focusable.Where(Function(i) i > t.CurrentCell.ColumnIndex).DefaultIfEmpty(-1).First()
            If nextColumn >= 0 Then
                FocusedColumn = t.ColumnAt(nextColumn)
            ElseIf _focused < Rows.Count - 1 Then
                _focusedColumn = t.ColumnAt(focusable(0))
                FocusedRowHandle = _focused + 1
            End If
            Return True
        End Function

        Protected Overridable ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return False
            End Get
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

        ''' <summary>True when the selection is kept in the rows' selector field.</summary>
        Private ReadOnly Property FieldSelection As Boolean
            Get
                Return CheckBoxSelect AndAlso SelectorField <> "" AndAlso _fieldTypes.ContainsKey(SelectorField)
            End Get
        End Property

        Private Sub SetSelected(handle As Integer, selected As Boolean)
            If FieldSelection Then
                DataRows.SetValue(GetRow(handle), SelectorField, selected)
            ElseIf selected Then
                _selected.Add(handle)
            Else
                _selected.Remove(handle)
            End If
        End Sub

        ''' <summary>The selected handles in order; without MultiSelect, the focused row.</summary>
        Public Function GetSelectedRows() As Integer()
            If Not MultiSelect Then Return If(IsDataRow(_focused), {_focused}, New Integer() {})
            If FieldSelection Then
                Return Enumerable.Range(0, Rows.Count).Where(Function(h)
                                                                 Dim v = Value(Rows(h), SelectorField)
                                                                 Return TypeOf v Is Boolean AndAlso CBool(v)
                                                             End Function).ToArray()
            End If
            Return _selected.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            If MultiSelect AndAlso FieldSelection Then
                Dim v = GetRowCellValue(rowHandle, SelectorField)
                Return TypeOf v Is Boolean AndAlso CBool(v)
            End If
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Private Sub SelectionDone(action As CollectionChangeAction, handle As Integer)
            SyncTable()
            If Shown Then Table.Invalidate()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(action, handle))
        End Sub

        Public Sub SelectRow(rowHandle As Integer)
            If Not IsDataRow(rowHandle) Then Return
            If Not MultiSelect Then
                FocusedRowHandle = rowHandle
            Else
                SetSelected(rowHandle, True)
            End If
            SelectionDone(CollectionChangeAction.Add, rowHandle)
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If Not MultiSelect OrElse Not IsDataRow(rowHandle) Then Return
            SetSelected(rowHandle, False)
            SelectionDone(CollectionChangeAction.Remove, rowHandle)
        End Sub

        Private Sub ToggleSelection(rowHandle As Integer)
            If IsRowSelected(rowHandle) Then UnselectRow(rowHandle) Else SelectRow(rowHandle)
        End Sub

        Public Sub ClearSelection()
            If Not MultiSelect Then Return
            For Each h In GetSelectedRows()
                SetSelected(h, False)
            Next
            SelectionDone(CollectionChangeAction.Refresh, InvalidRowHandle)
        End Sub

        Public Sub SelectAll()
            If Not MultiSelect Then Return
            For h = 0 To Rows.Count - 1
                SetSelected(h, True)
            Next
            SelectionDone(CollectionChangeAction.Refresh, InvalidRowHandle)
        End Sub

        ''' <summary>Shows the focused cell and the selected rows in the table.</summary>
        Private Sub SyncTable()
            Dim t = Table
            If t Is Nothing OrElse _syncing OrElse Not Shown OrElse t.ColumnCount = 0 OrElse t.RowCount <> Rows.Count Then Return
            _syncing = True
            Try
                Dim columnIndex = t.IndexOf(_focusedColumn)
                If columnIndex < 0 Then columnIndex = If(t.CurrentCell Is Nothing, If(t.IsSelector(0) AndAlso t.ColumnCount > 1, 1, 0), t.CurrentCell.ColumnIndex)
                If IsDataRow(_focused) AndAlso (t.CurrentCell Is Nothing OrElse t.CurrentCell.RowIndex <> _focused OrElse t.CurrentCell.ColumnIndex <> columnIndex) Then
                    ' an open editor ends on its own cell first: Mono's table would write its text into the new current cell
                    If t.IsCurrentCellInEditMode AndAlso Not _pushing Then t.EndEdit()
                    t.CurrentCell = t(columnIndex, _focused)
                End If
                If MultiSelect AndAlso Not CheckBoxSelect Then
                    For Each r As DataGridViewRow In t.Rows
                        r.Selected = _selected.Contains(r.Index)
                    Next
                End If
            Catch ex As Exception When TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is ArgumentOutOfRangeException
            Finally
                _syncing = False
            End Try
        End Sub

        Friend Sub TableFocusChanged()
            If _syncing OrElse Table.CurrentCell Is Nothing Then Return
            Dim c = Table.ColumnAt(Table.CurrentCell.ColumnIndex)
            If c IsNot Nothing Then _focusedColumn = c
            SetFocus(Table.CurrentCell.RowIndex)
        End Sub

        Friend Sub TableSelectionChanged()
            If _syncing OrElse Not MultiSelect OrElse CheckBoxSelect Then Return
            _selected.Clear()
            For Each r As DataGridViewRow In Table.SelectedRows
                _selected.Add(r.Index)
            Next
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
        End Sub

        ' ---- summaries and export

        Friend Function CalcSummary(fieldName As String, kind As SummaryItemType) As Object
            Return DataRows.Summary(Rows.Select(Function(r) Value(r, fieldName)), kind)
        End Function

        ''' <summary>A Custom summary's value: worked out by the view kind's handlers (none here).</summary>
        Friend Overridable Function CalcCustomSummary(item As GridSummaryItem) As Object
            Return Nothing
        End Function

        ''' <summary>Runs a custom summary over the rows: Start, Calculate per row, Finalize; the result is TotalValue.</summary>
        Protected Function RunCustomSummary(item As GridSummaryItem, handler As Action(Of CustomSummaryEventArgs)) As Object
            Dim field = If(item.FieldName <> "", item.FieldName, item.Column?.FieldName)
            Dim e As New CustomSummaryEventArgs With {.Item = item, .SummaryProcess = CustomSummaryProcess.Start, .RowHandle = InvalidRowHandle}
            handler(e)
            If Not e.TotalValueReady Then
                For h = 0 To Rows.Count - 1
                    Dim handle = h
                    e.SummaryProcess = CustomSummaryProcess.Calculate
                    e.RowHandle = handle
                    e.FieldValue = GetRowCellValue(handle, field)
                    e.Getter = Function(f) GetRowCellValue(handle, f)
                    handler(e)
                    If e.TotalValueReady Then Exit For
                Next
            End If
            e.SummaryProcess = CustomSummaryProcess.Finalize
            e.RowHandle = InvalidRowHandle
            e.Getter = Nothing
            handler(e)
            Return e.TotalValue
        End Function

        Private ReadOnly Property SummaryItems As IEnumerable(Of GridSummaryItem)
            Get
                Return VisibleColumns.SelectMany(Function(c) c.Summary).Where(Function(s) s.SummaryType <> SummaryItemType.None)
            End Get
        End Property

        Friend Sub UpdateFooter()
            If Not Shown Then Return
            GridControl.Footer.Text = String.Join("    ", SummaryItems.Select(Function(s) s.Column.GetCaption() & ": " & s.GetDisplayText()))
        End Sub

        ''' <summary>Works the footer's summaries out again.</summary>
        Public Sub UpdateTotalSummary()
            UpdateFooter()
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
        ''' <summary>
        ''' CellSelect selects whole rows in this stub, because the table keeps full-row selection;
        ''' in DevExpress it selects single cells.
        ''' </summary>
        CellSelect
        CheckBoxRowSelect
    End Enum

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    ''' <summary>
    ''' ShowAutoFilterRow, ShowGroupPanel, ShowPreview and NewItemRowPosition are only stored in
    ''' this stub. No auto-filter row, group panel, preview line or new item row is drawn, and rows
    ''' are never grouped, unlike DevExpress.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ColumnHeaderAutoHeight As DefaultBoolean = DefaultBoolean.Default
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property RowAutoHeight As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Public Property ShowPreview As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    ''' <summary>
    ''' EnableAppearanceFocusedCell, EnableAppearanceFocusedRow and
    ''' ShowCheckBoxSelectorInColumnHeader are only stored here, and a click on the selector's
    ''' header still selects or clears all rows. In DevExpress, the first two turn off the highlight
    ''' of the focused cell and row.
    ''' </summary>
    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        ''' <summary>The Boolean field of the rows that keeps their check-box selection.</summary>
        Public Property CheckBoxSelectorField As String = ""
        Public Property CheckBoxSelectorColumnWidth As Integer
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>
    ''' AllowFilter, AllowGroup and AllowQuickHideColumns are only stored. Columns can never be
    ''' dragged whatever AllowColumnMoving says, because the table's column reordering is always
    ''' off, unlike DevExpress, where AllowColumnMoving lets the user drag column headers.
    ''' </summary>
    Public Class GridOptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
    End Class

    ''' <summary>
    ''' Only stored in this stub: no column, group panel or footer menu is shown, unlike DevExpress,
    ''' which opens these menus on a right-click.
    ''' </summary>
    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property DialogFormBorderEffect As FormBorderEffect = FormBorderEffect.Default
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property AutoFocusNewRow As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    ''' <summary>
    ''' Only stored in this stub: no find panel is shown, and a search works only through
    ''' FindFilterText or ApplyFindFilter, unlike DevExpress, which shows its find panel (always,
    ''' when AlwaysVisible is True).
    ''' </summary>
    Public Class ColumnViewOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property AllowFindPanel As Boolean = True
        Public Property FindNullPrompt As String = ""
        Public Property ShowCloseButton As Boolean = True
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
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

    ''' <summary>The style of a row being drawn; the handler sets Appearance (colours, font).</summary>
    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property HighPriority As Boolean

        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    ''' <summary>The style of a cell being drawn; the handler sets Appearance (colours, font, alignment).</summary>
    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.Appearance = appearance
        End Sub
    End Class

    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    ''' <summary>The table view of a GridControl; its options are plain properties read at each layout.</summary>
    Public Class GridView
        Inherits ColumnView
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property IndicatorWidth As Integer = -1
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property RowHeight As Integer = -1
        ''' <summary>
        ''' RowSeparatorHeight, FixedLineWidth, PreviewFieldName, BorderStyle, FocusRectStyle and
        ''' GroupPanelText are only stored in this stub and change nothing that is drawn, unlike
        ''' DevExpress, which uses them when painting the view.
        ''' </summary>
        Public Property RowSeparatorHeight As Integer
        Public Property FixedLineWidth As Integer = 2
        Public Property PreviewFieldName As String = ""
        Public Property BorderStyle As BorderStyles
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupPanelText As String = ""
        Public Event RowCellClick As RowCellClickEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CustomSummaryCalculate As CustomSummaryEventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            GridControl = grid
        End Sub

        Protected Overrides ReadOnly Property MultiSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect
            End Get
        End Property

        Protected Overrides ReadOnly Property CheckBoxSelect As Boolean
            Get
                Return OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        Protected Overrides ReadOnly Property SelectorField As String
            Get
                Return If(OptionsSelection.CheckBoxSelectorField, "")
            End Get
        End Property

        Protected Overrides ReadOnly Property SelectorWidth As Integer
            Get
                Return If(OptionsSelection.CheckBoxSelectorColumnWidth > 0, OptionsSelection.CheckBoxSelectorColumnWidth, 30)
            End Get
        End Property

        Protected Overrides ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Protected Overrides Function CanSort(column As GridColumn) As Boolean
            Return OptionsCustomization.AllowSort AndAlso MyBase.CanSort(column)
        End Function

        Protected Overrides ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return OptionsNavigation.EnterMoveNextColumn
            End Get
        End Property

        Protected Overrides Sub ApplyOptions()
            Dim t = GridControl.Table
            t.MultiSelect = OptionsSelection.MultiSelect AndAlso Not CheckBoxSelect
            t.RowHeadersVisible = OptionsView.ShowIndicator
            If IndicatorWidth > 0 Then t.RowHeadersWidth = Math.Max(4, IndicatorWidth)
            t.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            If ColumnPanelRowHeight > 0 Then
                t.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                t.ColumnHeadersHeight = Math.Max(4, ColumnPanelRowHeight)
            Else
                t.ColumnHeadersHeightSizeMode = If(OptionsView.ColumnHeaderAutoHeight = DefaultBoolean.True, DataGridViewColumnHeadersHeightSizeMode.AutoSize, DataGridViewColumnHeadersHeightSizeMode.EnableResizing)
            End If
            If RowHeight > 0 Then t.RowTemplate.Height = RowHeight
            t.AutoSizeRowsMode = If(OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.DisplayedCells, DataGridViewAutoSizeRowsMode.None)
            t.CellBorderStyle = If(OptionsView.ShowHorizontalLines = DefaultBoolean.False,
                                   If(OptionsView.ShowVerticalLines = DefaultBoolean.False, DataGridViewCellBorderStyle.None, DataGridViewCellBorderStyle.SingleVertical),
                                   If(OptionsView.ShowVerticalLines = DefaultBoolean.False, DataGridViewCellBorderStyle.SingleHorizontal, DataGridViewCellBorderStyle.Single))
            t.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            t.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            t.AllowUserToOrderColumns = False
            Appearance.HeaderPanel.ApplyTo(t.ColumnHeadersDefaultCellStyle)
            Dim headerAlign = Alignment(Appearance.HeaderPanel.TextOptions.HAlignment)
            If headerAlign.HasValue Then t.ColumnHeadersDefaultCellStyle.Alignment = headerAlign.Value
            t.EnableHeadersVisualStyles = Appearance.HeaderPanel.IsEmpty
            If Not Appearance.FocusedRow.BackColor.IsEmpty Then t.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor
            If Not Appearance.FocusedRow.ForeColor.IsEmpty Then t.DefaultCellStyle.SelectionForeColor = Appearance.FocusedRow.ForeColor
            Appearance.Row.ApplyTo(t.DefaultCellStyle)
            GridControl.Footer.Visible = OptionsView.ShowFooter
        End Sub

        ''' <summary>The column's appearance, odd/even rows when enabled, then RowStyle and RowCellStyle.</summary>
        Protected Overrides Function CellAppearance(rowHandle As Integer, column As GridColumn, value As Object) As AppearanceObject
            Dim a As New AppearanceObject
            If OptionsView.EnableAppearanceOddRow AndAlso rowHandle Mod 2 = 1 Then a.Combine(Appearance.OddRow)
            If OptionsView.EnableAppearanceEvenRow AndAlso rowHandle Mod 2 = 0 Then a.Combine(Appearance.EvenRow)
            a.Combine(column.AppearanceCell)
            ' RowStyle is raised here for each cell painted, with the appearance already holding
            ' the column's, and HighPriority is never read. DevExpress raises RowStyle once per
            ' row and uses HighPriority to let the row's appearance win over the cell's.
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, a))
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(rowHandle, column, value, a))
            Return a
        End Function

        Friend Overrides Function CalcCustomSummary(item As GridSummaryItem) As Object
            Return RunCustomSummary(item, Sub(e) RaiseEvent CustomSummaryCalculate(Me, e))
        End Function

        ''' <summary>Widens the columns to their contents (they fill the width while ColumnAutoWidth is on).</summary>
        Public Sub BestFitColumns()
            If GridControl Is Nothing OrElse GridControl.MainView IsNot Me OrElse OptionsView.ColumnAutoWidth Then Return
            GridControl.Table.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
        End Sub

        Friend Overrides Sub OnRowCellClick(e As DataGridViewCellMouseEventArgs, column As GridColumn)
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta), e.RowIndex, column, GetRowCellValue(e.RowIndex, column)))
        End Sub

        ''' <summary>The column chooser: a window listing the columns that may be shown; a tick shows or hides one.</summary>
        Public Sub ColumnsCustomization()
            Dim list As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
            Dim columns = Me.Columns.Where(Function(c) c.OptionsColumn.ShowInCustomizationForm).ToList()
            For Each c In columns
                list.Items.Add(c, c.Visible)
            Next
            AddHandler list.ItemCheck, Sub(s, e) columns(e.Index).Visible = e.NewValue = CheckState.Checked
            Dim form As New Form With {.Text = "Kolon Seçimi", .Size = New Size(260, 400), .FormBorderStyle = FormBorderStyle.SizableToolWindow, .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False}
            form.Controls.Add(list)
            form.Show(GridControl?.FindForm())
        End Sub
    End Class
End Namespace
