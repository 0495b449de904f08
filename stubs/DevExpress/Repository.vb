' Stand-in for DevExpress.XtraEditors.Repository, .Controls and .Mask: editor settings (text, memo,
' button, combo box, date, spin, calc, check, lookup, radio group and picture editors), editor
' buttons with their key shortcuts, lookup columns, radio items, masks and the button event.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Glyph
        Down
        Up
        Left
        Right
        Ellipsis
        Delete
        OK
        Plus
        Minus
        Redo
        Undo
        Combo
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        Close
        DropDown
        Search
        Clear
        Separator
    End Enum

    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum StyleIndeterminate
        Unchecked
        Grayed
        Inactive
    End Enum

    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
        Always
        Never
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    ''' <summary>
    ''' A button of a button editor. Index is its place in the editor's Buttons; a change of
    ''' Enabled, Visible or Caption shows at once on the editors that use the buttons.
    ''' </summary>
    Public Class EditorButton
        Private _kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True
        Friend Owner As EditorButtonCollection
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipAnchor As ToolTipAnchor
        Public Property Shortcut As KeyShortcut = KeyShortcut.Empty
        Public Property ImageOptions As New EditorButtonImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            _kind = kind
        End Sub

        ''' <summary>The designer's full form: kind, caption, width, enabled, visible, on the left, image, shortcut, four appearances, tooltip, tag, super tip, anchor.</summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut, appearance As AppearanceObject, appearanceHovered As AppearanceObject,
                       appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject, toolTip As String, tag As Object,
                       superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            _kind = kind
            _caption = If(caption, "")
            _enabled = enabled
            _visible = visible
            Me.Width = width
            Me.IsLeft = isLeft
            Me.ImageOptions = If(imageOptions, New EditorButtonImageOptions)
            Me.Shortcut = If(shortcut, KeyShortcut.Empty)
            Me.ToolTip = If(toolTip, "")
            Me.Tag = tag
            Me.SuperTip = superTip
            Me.ToolTipAnchor = toolTipAnchor
        End Sub

        Private Sub Changed()
            Owner?.ButtonChanged()
        End Sub

        Public Property Kind As ButtonPredefines
            Get
                Return _kind
            End Get
            Set(value As ButtonPredefines)
                _kind = value
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        ''' <summary>The button's place in its editor's Buttons (-1 when in none).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property

        ''' <summary>True for the kinds that open the editor's drop-down.</summary>
        Public ReadOnly Property IsDropDown As Boolean
            Get
                Return _kind = ButtonPredefines.Combo OrElse _kind = ButtonPredefines.DropDown OrElse _kind = ButtonPredefines.Down
            End Get
        End Property

        Public ReadOnly Property DisplayText As String
            Get
                If _caption <> "" Then Return _caption
                Select Case _kind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "▾"
                    Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "▴"
                    Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "◂"
                    Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "▸"
                    Case ButtonPredefines.Delete, ButtonPredefines.Clear, ButtonPredefines.Close : Return "×"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "−"
                    Case ButtonPredefines.OK : Return "✓"
                    Case ButtonPredefines.Search : Return "⌕"
                    Case ButtonPredefines.Glyph : Return If(ImageOptions.Image Is Nothing, "□", "")
                    Case Else : Return "…"
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)

        Friend Sub ButtonChanged()
            OnChanged()
        End Sub

        Protected Overrides Sub OnChanged()
            For Each b In Me
                b.Owner = Me
            Next
            MyBase.OnChanged()
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    ''' <summary>A column of a lookup's drop-down list.</summary>
    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As ColumnSortOrder
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
        End Sub

        Public Sub New(fieldName As String, Optional caption As String = "")
            Me.FieldName = fieldName
            Me.Caption = If(caption = "", fieldName, caption)
        End Sub

        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub

        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As FormatType, formatString As String, visible As Boolean,
                       alignment As HorzAlignment, Optional sortOrder As ColumnSortOrder = ColumnSortOrder.None, Optional allowSort As DefaultBoolean = DefaultBoolean.Default)
            Me.New(fieldName, caption, width)
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
            Me.SortOrder = sortOrder
            Me.AllowSort = allowSort
        End Sub
    End Class

    ''' <summary>An item of a radio group: the value it stands for and the text shown.</summary>
    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(value As Object, description As String, Optional enabled As Boolean = True, Optional tag As Object = Nothing)
            Me.Value = value
            Me.Description = If(description, "")
            Me.Enabled = enabled
            Me.Tag = tag
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
        TimeSpan
    End Enum

    ''' <summary>The older mask settings (EditMask "n2", MaskType.Numeric ...).</summary>
    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property BeepOnError As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>An editor's settings; Changed tells the editors that use them to apply them.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Private _readOnly As Boolean
        Friend Event Changed As EventHandler
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property Tag As Object
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnChanged()
            AddHandler AppearanceReadOnly.Changed, Sub() OnChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEditValueChanged(editor As Object)
            RaiseEvent EditValueChanged(editor, EventArgs.Empty)
        End Sub

        ''' <summary>The text a grid cell that uses these settings shows for a value ("" for none).</summary>
        Public Overridable Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return ""
            Return editValue.ToString()
        End Function

        ''' <summary>The value that typed text stands for in a grid cell.</summary>
        Public Overridable Function ParseEditValue(text As String) As Object
            Return text
        End Function

        ''' <summary>A new editor that uses these settings, as a bar's edit item shows it.</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Return New TextEdit
        End Function

        ''' <summary>An editor of the given kind that shares these settings.</summary>
        Protected Function Attach(editor As BaseEdit) As BaseEdit
            editor.AttachProperties(Me)
            Return editor
        End Function

        ''' <summary>
        ''' BeginInit does nothing in this stub, so each setting changed between BeginInit and
        ''' EndInit raises Changed at once, and EndInit then raises it once more. DevExpress holds
        ''' change notifications back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    ''' <summary>Mask settings as the designer writes them with Set(name, value).</summary>
    Public Class MaskSettings
        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub [Set](name As String, value As Object)
            _values(name) = value
        End Sub

        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return _values.ContainsKey("MaskManagerType") AndAlso Object.Equals(_values("MaskManagerType"), GetType(DevExpress.Data.Mask.NumericMaskManager))
            End Get
        End Property

        Public ReadOnly Property AllowNull As Boolean
            Get
                Return Not _values.ContainsKey("MaskManagerSignature") OrElse Not CStr(_values("MaskManagerSignature")).Replace(" ", "").ToLower.Contains("allownull=false")
            End Get
        End Property

        Public ReadOnly Property Mask As String
            Get
                Return If(_values.ContainsKey("mask"), CStr(_values("mask")), "")
            End Get
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property MaskSettings As New MaskSettings
        Public ReadOnly Property Mask As New MaskProperties
        Public Property NullText As String = ""
        Public Property NullValuePrompt As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        ''' <summary>False stops the keys that empty the value (a lookup's Ctrl+Delete, Ctrl+0).</summary>
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Private _casing As CharacterCasing = CharacterCasing.Normal
        Private _maxLength As Integer

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value
                OnChanged()
            End Set
        End Property

        ''' <summary>The most characters the text may have; 0 for no limit.</summary>
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = Math.Max(0, value)
                OnChanged()
            End Set
        End Property

        ''' <summary>True when the masks ask for a number.</summary>
        Public ReadOnly Property IsNumericMask As Boolean
            Get
                Return MaskSettings.IsNumeric OrElse Mask.MaskType = MaskType.Numeric
            End Get
        End Property

        ''' <summary>The .NET format of the numeric mask ("n2" from "n2", "N0" ...), "" when none.</summary>
        Public ReadOnly Property NumericFormat As String
            Get
                Dim m = If(MaskSettings.IsNumeric, MaskSettings.Mask, If(Mask.MaskType = MaskType.Numeric, Mask.EditMask, ""))
                Return If(m, "").Trim()
            End Get
        End Property

        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            If DisplayFormat.FormatString <> "" Then Return DisplayFormat.GetDisplayText(editValue)
            If IsNumericMask AndAlso NumericFormat <> "" AndAlso DataRows.IsNumber(editValue) Then Return FormatInfo.FormatNumber(editValue, NumericFormat)
            Return MyBase.GetDisplayText(editValue)
        End Function

        Public Overrides Function ParseEditValue(text As String) As Object
            If IsNumericMask Then Return FormatInfo.ParseNumber(text)
            Return text
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New TextEdit)
        End Function
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New MemoEdit)
        End Function
    End Class

    ''' <summary>The settings of button editors; ButtonClick is raised for every editor (or grid cell) that uses them.</summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _style As TextEditStyles = TextEditStyles.Standard
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.CollectionChanged, Sub() OnChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _style
            End Get
            Set(value As TextEditStyles)
                _style = value
                OnChanged()
            End Set
        End Property

        ''' <summary>Raises ButtonPressed and ButtonClick for a button, as a click on it does; sender is the editor.</summary>
        Public Sub RaiseButtonClick(editor As Object, e As ButtonPressedEventArgs)
            If e.Button IsNot Nothing AndAlso Not e.Button.Enabled Then Return
            RaiseEvent ButtonPressed(editor, e)
            RaiseEvent ButtonClick(editor, e)
        End Sub

        ''' <summary>
        ''' Presses a button (by index) of these settings for the editor or grid cell that uses them,
        ''' as a click does. Used by a grid cell's button (GridView.PressCellButton) and by tests.
        ''' </summary>
        Public Sub PerformClick(Optional buttonIndex As Integer = 0, Optional editor As Object = Nothing)
            If buttonIndex >= 0 AndAlso buttonIndex < Buttons.Count Then RaiseButtonClick(If(editor, Me), New ButtonPressedEventArgs(Buttons(buttonIndex)))
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New ButtonEdit)
        End Function
    End Class

    ''' <summary>The settings of a ComboBoxEdit; its selection events are raised for every editor that uses them.</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New NotifyingCollection(Of Object)
        Public Property DropDownRows As Integer = 7
        Public Property Sorted As Boolean
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnChanged()
        End Sub

        Friend Sub RaiseSelectionChanged(editor As Object)
            RaiseEvent SelectedIndexChanged(editor, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(editor, EventArgs.Empty)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New ComboBoxEdit)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
        Public Property CalendarTimeEditing As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowClear As Boolean = True

        Public Overrides Function GetDisplayText(editValue As Object) As String
            ' In this stub, a Date with no DisplayFormat always shows as dd.MM.yyyy, whatever the
            ' culture. DevExpress shows it with the current culture's short date pattern by
            ' default.
            If TypeOf editValue Is Date AndAlso DisplayFormat.FormatString = "" Then Return CDate(editValue).ToString("dd.MM.yyyy")
            Return MyBase.GetDisplayText(editValue)
        End Function

        Public Overrides Function ParseEditValue(text As String) As Object
            Return DateEdit.ParseDate(text)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New DateEdit)
        End Function
    End Class

    ''' <summary>The settings of a numeric editor: the value is a Decimal between MinValue and MaxValue (no bound when both are 0).</summary>
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property Increment As Decimal = 1D
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property IsFloatValue As Boolean = True

        ''' <summary>A value kept within MinValue..MaxValue when a range is set.</summary>
        Public Function Limit(value As Decimal) As Decimal
            If MinValue = 0D AndAlso MaxValue = 0D Then Return value
            Return Math.Min(MaxValue, Math.Max(MinValue, value))
        End Function

        Public Overrides Function ParseEditValue(text As String) As Object
            Dim v = FormatInfo.ParseNumber(text)
            Return If(v Is Nothing, CObj(0D), Limit(CDec(v)))
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New SpinEdit)
        End Function
    End Class

    ''' <summary>A calculator editor's settings: a numeric value typed or worked out.</summary>
    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemButtonEdit
        Public Property Precision As Integer = 2

        Public Overrides Function ParseEditValue(text As String) As Object
            Return If(FormatInfo.ParseNumber(text), 0D)
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            If DisplayFormat.FormatString = "" AndAlso NumericFormat = "" AndAlso DataRows.IsNumber(editValue) Then Return CDec(editValue).ToString("n" & Precision)
            Return MyBase.GetDisplayText(editValue)
        End Function
    End Class

    ''' <summary>A check box's settings: a grid column that uses them shows a check box.</summary>
    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = ""
        Public Property GlyphAlignment As HorzAlignment
        Public Property NullStyle As StyleIndeterminate = StyleIndeterminate.Grayed
        Public Property AllowGrayed As Boolean
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                OnChanged()
            End Set
        End Property

        ''' <summary>True when a value stands for a ticked box (ValueChecked, True, or a non-zero number).</summary>
        Public Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If DataRows.SameValue(value, ValueChecked) Then Return True
            If TypeOf value Is Boolean Then Return CBool(value)
            If DataRows.IsNumber(value) Then Return Convert.ToDecimal(value) <> 0D
            Dim b As Boolean
            Return Boolean.TryParse(value.ToString(), b) AndAlso b
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Return If(IsChecked(editValue), "☑", "☐")
        End Function

        Public Overrides Function ParseEditValue(text As String) As Object
            Dim b As Boolean
            Return If(Boolean.TryParse(text, b) AndAlso b, ValueChecked, ValueUnchecked)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New CheckEdit)
        End Function
    End Class

    ''' <summary>
    ''' A lookup's settings: the rows of DataSource, the field that is the value (ValueMember) and
    ''' the one shown (DisplayMember); GetDisplayText maps a value to its shown text.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public ReadOnly Property Columns As New NotifyingCollection(Of LookUpColumnInfo)
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property PopupWidth As Integer
        Public Property SearchMode As Integer

        Public Sub New()
            TextEditStyle = TextEditStyles.DisableTextEditor
            AddHandler Columns.CollectionChanged, Sub() OnChanged()
        End Sub

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "")
                OnChanged()
            End Set
        End Property

        ''' <summary>The rows of the source (DataRowViews for a table).</summary>
        Public Function Rows() As List(Of Object)
            Return DataRows.Rows(_dataSource)
        End Function

        ''' <summary>The field that is the value: ValueMember, else DisplayMember, else the first field.</summary>
        Private Function KeyField() As String
            If _valueMember <> "" Then Return _valueMember
            If _displayMember <> "" Then Return _displayMember
            Return DataRows.Fields(_dataSource).Select(Function(f) f.Key).FirstOrDefault()
        End Function

        ''' <summary>The field shown: DisplayMember, else ValueMember, else the first field.</summary>
        Private Function TextField() As String
            If _displayMember <> "" Then Return _displayMember
            Return KeyField()
        End Function

        ''' <summary>A row's value (its ValueMember field).</summary>
        Public Function RowValue(row As Object) As Object
            Dim v = DataRows.Value(row, KeyField())
            Return If(IsDBNull(v), Nothing, v)
        End Function

        ''' <summary>A row's shown text (its DisplayMember field).</summary>
        Public Function RowText(row As Object) As String
            Dim v = DataRows.Value(row, TextField())
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
        End Function

        ''' <summary>The source row whose value equals keyValue (numbers compared by value); Nothing when none.</summary>
        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            If keyValue Is Nothing OrElse IsDBNull(keyValue) Then Return Nothing
            Dim key = keyValue
            If key.GetType().IsEnum Then key = Convert.ToInt64(key)
            For Each r In Rows()
                Dim v = RowValue(r)
                If DataRows.SameValue(v, key) OrElse (v IsNot Nothing AndAlso TypeOf key Is String AndAlso String.Equals(v.ToString().Trim(), CStr(key).Trim(), StringComparison.OrdinalIgnoreCase)) Then Return r
            Next
            Return Nothing
        End Function

        Public Function GetDataSourceValue(fieldName As String, keyValue As Object) As Object
            Return DataRows.Value(GetDataSourceRowByKeyValue(keyValue), fieldName)
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Dim row = GetDataSourceRowByKeyValue(editValue)
            Return If(row Is Nothing, "", RowText(row))
        End Function

        ''' <summary>The value of the row that shows this text (or whose value is this text); Nothing when none.</summary>
        Public Overrides Function ParseEditValue(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim row = Rows().FirstOrDefault(Function(r) RowText(r) = text)
            If row Is Nothing Then row = GetDataSourceRowByKeyValue(text)
            Return If(row Is Nothing, Nothing, RowValue(row))
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New LookUpEdit)
        End Function
    End Class

    ''' <summary>A radio group's settings: its items.</summary>
    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New NotifyingCollection(Of RadioGroupItem)
        Public Property Columns As Integer
        Public Property EnableFocusRect As Boolean
        Public Property ItemsLayout As Integer

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnChanged()
        End Sub

        ''' <summary>The index of the item with this value (numbers compared by value); -1 when none.</summary>
        Public Function IndexOfValue(value As Object) As Integer
            For i = 0 To Items.Count - 1
                If DataRows.SameValue(Items(i).Value, value) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim i = IndexOfValue(editValue)
            Return If(i < 0, "", Items(i).Description)
        End Function

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New RadioGroup)
        End Function
    End Class

    ''' <summary>A picture editor's settings.</summary>
    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Private _sizeMode As PictureSizeMode = PictureSizeMode.Clip
        Public Property ShowMenu As Boolean = True
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility = CameraMenuItemVisibility.Auto
        Public Property AllowFocused As Boolean = True
        Public Property NullText As String = ""

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value
                OnChanged()
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Return Attach(New PictureEdit)
        End Function
    End Class
End Namespace
