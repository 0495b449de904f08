' Stand-in for DevExpress.XtraEditors: the form, label and editors (text, memo, button, date, spin,
' combo box, lookup, check, radio group, picture) that the program uses, each a WinForms control that
' holds its value and raises the events the program handles.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class FormIconOptions
        Public Property Image As Image
        Public Property Icon As Icon
        Public Property SvgImage As Object
    End Class

    Public Class XtraForm
        Inherits Form
        ''' <summary>
        ''' IconOptions and Appearance are only stored here. Their icon, image and colours never
        ''' reach the window, whereas DevExpress applies them to the form's icon and look.
        ''' </summary>
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Private _autoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value <> LabelAutoSizeMode.None
            End Set
        End Property

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Only the horizontal alignment is used, and the text is always centred vertically.
            ' DevExpress's LabelControl also applies Appearance.TextOptions.VAlignment.
            Dim al = Appearance.TextOptions.HAlignment
            Dim hizalama = If(al = HorzAlignment.Center, ContentAlignment.MiddleCenter, If(al = HorzAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            If TextAlign <> hizalama Then TextAlign = hizalama
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.DrawLine(Pens.Silver, 0, Height \ 2, Width, Height \ 2)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum FormBorderEffect
        [Default]
        None
        Shadow
        Glow
    End Enum

    ''' <summary>
    ''' Base of the editors: a panel that holds the value in EditValue and shows it in an inner
    ''' control; Text and TextChanged follow the inner control. Properties (a repository item)
    ''' holds the settings; a change of them is applied at once.
    ''' </summary>
    Public Class BaseEdit
        Inherits UserControl
        Protected _editValue As Object
        Protected Inner As Control
        Private _setting As Boolean
        Private _textIsValue As Boolean = True
        Public Event EditValueChanged As EventHandler
        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object
        ''' <summary>
        ''' ToolTip, ToolTipTitle and SuperTip are only stored, and this stub never shows them. In
        ''' DevExpress an editor shows them on hover through its tooltip controller.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipTitle As String = ""

        Public Sub New()
            Size = New Size(100, 22)
        End Sub

        ''' <summary>The editor's settings; each editor gives its own kind.</summary>
        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem
        End Function

        Private _properties As RepositoryItem
        Protected ReadOnly Property BaseProperties As RepositoryItem
            Get
                If _properties Is Nothing Then AttachProperties(CreateProperties())
                Return _properties
            End Get
        End Property

        ''' <summary>Makes the editor use these settings (a bar's edit item or a grid cell shares its repository item).</summary>
        Friend Sub AttachProperties(item As RepositoryItem)
            _properties = item
            AddHandler item.Changed, Sub() ApplyProperties()
            ApplyProperties()
        End Sub

        ''' <summary>Puts the settings on the inner control: the appearance (the read-only one while read-only) here, the rest in each editor.</summary>
        Protected Overridable Sub ApplyProperties()
            If Inner Is Nothing OrElse _properties Is Nothing Then Return
            If _plain Is Nothing Then _plain = {Inner.BackColor, Inner.ForeColor} Else Inner.BackColor = _plain(0) : Inner.ForeColor = _plain(1)
            _properties.Appearance.ApplyTo(Inner)
            If _properties.ReadOnly Then _properties.AppearanceReadOnly.ApplyTo(Inner)
        End Sub

        ''' <summary>The inner control's own colours, put back before the appearance is applied again.</summary>
        Private _plain As Color()

        ''' <summary>The settings' ReadOnly: the value cannot be changed by the user.</summary>
        <Browsable(False)>
        Public Property [ReadOnly] As Boolean
            Get
                Return BaseProperties.ReadOnly
            End Get
            Set(value As Boolean)
                BaseProperties.ReadOnly = value
            End Set
        End Property

        ''' <summary>Puts the inner control in; textIsValue says whether its text is the value (not for check boxes, lists, pictures).</summary>
        Protected Sub SetInner(c As Control, Optional textIsValue As Boolean = True)
            Inner = c
            _textIsValue = textIsValue
            c.Dock = DockStyle.Fill
            Controls.Add(c)
            AddHandler c.TextChanged, AddressOf InnerTextChanged
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.KeyUp, Sub(s, e) OnKeyUp(e)
            ' Enter and Leave are not passed on: the editor (a container) raises its own when the inner control gains or loses focus.
            AddHandler c.Click, Sub(s, e) OnClick(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        ''' <summary>Runs a change of the inner control that must not be read back as a typed value.</summary>
        Protected Sub Quietly(action As Action)
            Dim was = _setting
            _setting = True
            Try
                action()
            Finally
                _setting = was
            End Try
        End Sub

        Protected ReadOnly Property IsSettingInner As Boolean
            Get
                Return _setting
            End Get
        End Property

        Private Sub InnerTextChanged(sender As Object, e As EventArgs)
            If _textIsValue AndAlso Not _setting Then Quietly(Sub() SetValueCore(ParseText(Inner.Text)))
            OnTextChanged(e)
        End Sub

        ''' <summary>The value that typed text stands for.</summary>
        Protected Overridable Function ParseText(text As String) As Object
            Return text
        End Function

        ''' <summary>The text that shows a value.</summary>
        Protected Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return value.ToString()
        End Function

        ''' <summary>Stores a value; EditValueChanged (here and on Properties) when it differs.</summary>
        Protected Sub SetValueCore(value As Object)
            If Object.Equals(_editValue, value) Then Return
            _editValue = value
            OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _properties?.RaiseEditValueChanged(Me)
        End Sub

        ''' <summary>Takes a value without events (a grid's in-place editor loading its cell).</summary>
        Friend Sub LoadValue(value As Object)
            _editValue = value
            If Not _setting Then ShowValue()
        End Sub

        ''' <summary>Called when the value has changed, before the event.</summary>
        Protected Overridable Sub OnEditValueChanged()
        End Sub

        ''' <summary>Shows the value in the inner control.</summary>
        Protected Overridable Sub ShowValue()
            If Inner IsNot Nothing Then Quietly(Sub() Inner.Text = FormatValue(_editValue))
        End Sub

        <Browsable(False)>
        Public Overridable Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetValueCore(value)
                If Not _setting Then ShowValue()
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, MyBase.Text, Inner.Text)
            End Get
            Set(value As String)
                If Inner Is Nothing Then MyBase.Text = value Else Inner.Text = value
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Handled AndAlso FindForm() IsNot Nothing Then
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Inner?.Focus()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.FixedSingle})
            _editValue = ""
        End Sub

        ''' <summary>An editor that shows its value in another control than a text box.</summary>
        Protected Sub New(inner As Control, Optional textIsValue As Boolean = True)
            SetInner(inner, textIsValue)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Dim box = TryCast(Inner, TextBox)
            If box Is Nothing Then Return
            Dim p = Properties
            Dim style = If(TypeOf p Is RepositoryItemButtonEdit, DirectCast(p, RepositoryItemButtonEdit).TextEditStyle, TextEditStyles.Standard)
            box.ReadOnly = p.ReadOnly OrElse style <> TextEditStyles.Standard
            box.Visible = style <> TextEditStyles.HideTextEditor
            box.CharacterCasing = p.CharacterCasing
            box.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            ' not while the inner box's own text is being taken (the settings made on first use would put the old value back)
            If Not box.Focused AndAlso Not IsSettingInner Then ShowValue()
        End Sub

        Protected Overrides Function ParseText(text As String) As Object
            ' Only a numeric mask changes what typed text becomes. In this stub other mask kinds
            ' (date, regular expression, simple) neither limit nor reformat the typing, unlike
            ' DevExpress.
            If Properties.IsNumericMask Then
                Dim d = FormatInfo.ParseNumber(text)
                If d IsNot Nothing Then Return d
                Return If(Properties.MaskSettings.IsNumeric AndAlso Properties.MaskSettings.AllowNull, Nothing, CObj(0D))
            End If
            Return text
        End Function

        Protected Overrides Function FormatValue(value As Object) As String
            If Properties.IsNumericMask AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then
                Return FormatInfo.FormatNumber(value, Properties.NumericFormat.Replace("n", "N").Replace("N0", "0"))
            End If
            If Properties.DisplayFormat.FormatString <> "" AndAlso value IsNot Nothing AndAlso Not TypeOf value Is String Then Return Properties.DisplayFormat.GetDisplayText(value)
            Return MyBase.FormatValue(value)
        End Function
    End Class

    ''' <summary>
    ''' A text editor with buttons (Properties.Buttons) at its right. A click on a button, or its
    ''' Shortcut key, raises ButtonClick here and on Properties; PerformClick does the same from code.
    ''' </summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        Private ReadOnly _buttonPanel As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .Margin = Padding.Empty}
        Private _shown As String

        Public Sub New()
            Me.New(New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.FixedSingle})
            _editValue = ""
        End Sub

        Protected Sub New(inner As Control, Optional textIsValue As Boolean = True)
            MyBase.New(inner, textIsValue)
            Controls.Add(_buttonPanel)
            _buttonPanel.SendToBack()
            ShowButtons()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            ShowButtons()
        End Sub

        ''' <summary>True for a button that the inner control shows itself (a list's own arrow).</summary>
        Protected Overridable Function InnerShowsButton(b As EditorButton) As Boolean
            Return False
        End Function

        ''' <summary>Makes one WinForms button for each visible editor button, when the buttons have changed.</summary>
        Private Sub ShowButtons()
            If _buttonPanel Is Nothing Then Return
            Dim buttons = Properties.Buttons.Where(Function(b) b.Visible AndAlso Not InnerShowsButton(b)).ToList()
            Dim key = String.Join("|", buttons.Select(Function(b) b.Index & b.DisplayText & b.Enabled))
            If key = _shown Then Return
            _shown = key
            _buttonPanel.Controls.Clear()
            For Each b In buttons
                Dim eb = b
                Dim btn As New Button With {.Text = eb.DisplayText, .Image = eb.ImageOptions.Image, .Height = 20, .Margin = Padding.Empty, .Enabled = eb.Enabled, .Tag = eb, .TabStop = False}
                btn.Width = If(eb.Width > 0, eb.Width, If(eb.Caption <> "", TextRenderer.MeasureText(eb.Caption, Font).Width + 10, 22))
                AddHandler btn.Click, Sub() PerformClick(eb)
                _buttonPanel.Controls.Add(btn)
            Next
        End Sub

        ''' <summary>Raises ButtonClick for a button, as a click on it does (nothing for a disabled one).</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing OrElse Not button.Enabled Then Return
            OnButtonClick(New ButtonPressedEventArgs(button))
        End Sub

        Public Sub PerformClick(buttonIndex As Integer)
            If buttonIndex >= 0 AndAlso buttonIndex < Properties.Buttons.Count Then PerformClick(Properties.Buttons(buttonIndex))
        End Sub

        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub

        ''' <summary>A button's shortcut presses it; F4 or Alt+Down presses the drop-down button.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim b = Properties.Buttons.FirstOrDefault(Function(x) x.Visible AndAlso x.Enabled AndAlso x.Shortcut.IsExist AndAlso x.Shortcut.Key = e.KeyData)
            If b Is Nothing AndAlso (e.KeyData = Keys.F4 OrElse e.KeyData = (Keys.Alt Or Keys.Down)) Then b = Properties.Buttons.FirstOrDefault(Function(x) x.IsDropDown AndAlso x.Enabled)
            If b IsNot Nothing AndAlso Not Properties.ReadOnly Then
                e.Handled = True
                e.SuppressKeyPress = True
                PerformClick(b)
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    ''' <summary>A date editor: the text is the date as dd.MM.yyyy, EditValue the Date or Nothing.</summary>
    Public Class DateEdit
        Inherits ButtonEdit

        Public Sub New()
            _editValue = Nothing
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        ''' <summary>Typed text as a Date (dd.MM.yyyy and the culture's forms); Nothing when it is no date.</summary>
        Public Shared Function ParseDate(text As String) As Object
            Dim d As Date
            text = If(text, "").Trim()
            If Date.TryParseExact(text, {"dd.MM.yyyy", "d.M.yyyy", "dd.MM.yyyy HH:mm", "dd.MM.yyyy HH:mm:ss", "yyyy-MM-dd", "dd/MM/yyyy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            If text <> "" AndAlso Date.TryParse(text, d) Then Return d
            Return Nothing
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            Return ParseDate(text)
        End Function

        Protected Overrides Function FormatValue(value As Object) As String
            If TypeOf value Is Date Then
                Dim f = Properties.DisplayFormat.FormatString
                If f = "" AndAlso Properties.MaskSettings.Mask <> "" AndAlso Properties.MaskSettings.Mask.Length > 1 Then f = Properties.MaskSettings.Mask
                ' With no display format and no usable mask, a date always shows as dd.MM.yyyy,
                ' whatever the culture. By default DevExpress uses the current culture's short
                ' date pattern.
                Return CDate(value).ToString(If(f = "" OrElse f = "d", "dd.MM.yyyy", f))
            End If
            Return MyBase.FormatValue(value)
        End Function

        ''' <summary>The drop-down button opens a calendar; every button raises ButtonClick.</summary>
        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            If e.Button.IsDropDown AndAlso Not Properties.ReadOnly Then
                Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
                If TypeOf EditValue Is Date Then cal.SetDate(CDate(EditValue))
                Dim drop As New ToolStripDropDown With {.Padding = Padding.Empty}
                AddHandler cal.DateSelected, Sub()
                                                 EditValue = cal.SelectionStart.Date
                                                 drop.Close()
                                             End Sub
                drop.Items.Add(New ToolStripControlHost(cal))
                If IsHandleCreated Then drop.Show(Me, New Point(0, Height))
            End If
            MyBase.OnButtonClick(e)
        End Sub
    End Class

    ''' <summary>A multi-line text editor.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            With DirectCast(Inner, TextBox)
                .Multiline = True
                .AcceptsReturn = True
                .ScrollBars = ScrollBars.Vertical
            End With
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A numeric editor: Value (Decimal) is EditValue; typed text is read as a number, Up/Down and
    ''' the mouse wheel step by Properties.Increment. Setting Value raises EditValueChanged.
    ''' </summary>
    Public Class SpinEdit
        Inherits ButtonEdit

        Public Sub New()
            _editValue = 0D
            ShowValue()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse IsDBNull(v) Then Return 0D
                Return If(DataRows.IsNumber(v), Convert.ToDecimal(v), If(CType(FormatInfo.ParseNumber(v.ToString()), Decimal?), 0D))
            End Get
            Set(value As Decimal)
                EditValue = Properties.Limit(value)
            End Set
        End Property

        Protected Overrides Function ParseText(text As String) As Object
            Return Properties.ParseEditValue(text)
        End Function

        Protected Overrides Function FormatValue(value As Object) As String
            Return If(value Is Nothing OrElse IsDBNull(value), "", Properties.GetDisplayText(value))
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) AndAlso e.Modifiers = Keys.None AndAlso Not Properties.ReadOnly Then
                Value += If(e.KeyCode = Keys.Up, Properties.Increment, -Properties.Increment)
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            ShowValue()
            MyBase.OnLeave(e)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list on a WinForms ComboBox filled from Properties.Items; EditValue is the
    ''' selected item (or any text set). A change of selection, typed or set, raises
    ''' SelectedIndexChanged and SelectedValueChanged here and on Properties. DisableTextEditor
    ''' only stops typing: a value that is not in Items can still be set.
    ''' </summary>
    Public Class ComboBoxEdit
        Inherits TextEdit
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            MyBase.New(New ComboBox With {.FlatStyle = FlatStyle.Flat, .DropDownStyle = ComboBoxStyle.DropDown})
            _editValue = Nothing
            AddHandler Box.SelectedIndexChanged, AddressOf BoxSelected
            AddHandler Box.KeyPress, Sub(s, e) e.Handled = e.Handled OrElse Properties.TextEditStyle <> TextEditStyles.Standard OrElse Properties.ReadOnly
            ApplyProperties()
        End Sub

        Private ReadOnly Property Box As ComboBox
            Get
                Return DirectCast(Inner, ComboBox)
            End Get
        End Property

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(BaseProperties, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            If Inner Is Nothing Then Return
            MyBase.ApplyProperties()
            Dim p = Properties
            ' Read-only here disables the inner combo box, so it greys out and cannot take focus.
            ' In DevExpress a read-only editor stays enabled, focusable and selectable.
            Box.Enabled = Not p.ReadOnly
            Box.MaxLength = p.MaxLength
            Box.Sorted = p.Sorted
            If Not Box.Items.Cast(Of Object).SequenceEqual(p.Items) Then
                Dim text = Box.Text
                Quietly(Sub()
                            Box.Items.Clear()
                            Box.Items.AddRange(p.Items.ToArray())
                            Box.Text = text
                        End Sub)
            End If
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return Box.SelectedIndex
            End Get
            Set(value As Integer)
                Box.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As Object
            Get
                Return Box.SelectedItem
            End Get
            Set(value As Object)
                SelectedIndex = Properties.Items.IndexOf(value)
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return MyBase.EditValue
            End Get
            Set(value As Object)
                Dim index = Properties.Items.IndexOf(value)
                If index >= 0 AndAlso index <> Box.SelectedIndex Then
                    Box.SelectedIndex = index
                Else
                    MyBase.EditValue = value
                    If index < 0 AndAlso Box.SelectedIndex >= 0 Then Quietly(Sub() Box.SelectedIndex = -1)
                End If
            End Set
        End Property

        Private Sub BoxSelected(sender As Object, e As EventArgs)
            If IsSettingInner Then Return
            Quietly(Sub() SetValueCore(Box.SelectedItem))
            RaiseEvent SelectedIndexChanged(Me, e)
            RaiseEvent SelectedValueChanged(Me, e)
            Properties.RaiseSelectionChanged(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A lookup: a drop-down list of the rows of Properties.DataSource showing DisplayMember;
    ''' EditValue is the chosen row's ValueMember (numbers matched by value). A value that is in no
    ''' row is kept and shows as empty. The other buttons (index 1, 2 ...) raise ButtonClick.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ButtonEdit
        Private _rows As New List(Of Object)

        Public Sub New()
            ' The list is a plain ComboBox holding one text per row. DevExpress's LookUpEdit opens
            ' a popup with columns, a header and incremental search instead.
            MyBase.New(New ComboBox With {.FlatStyle = FlatStyle.Flat, .DropDownStyle = ComboBoxStyle.DropDownList}, False)
            _editValue = Nothing
            AddHandler Box.SelectedIndexChanged, AddressOf BoxSelected
            ApplyProperties()
        End Sub

        Private ReadOnly Property Box As ComboBox
            Get
                Return DirectCast(Inner, ComboBox)
            End Get
        End Property

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemLookUpEdit)
            End Get
        End Property

        Protected Overrides Function InnerShowsButton(b As EditorButton) As Boolean
            Return b.IsDropDown
        End Function

        ''' <summary>Fills the list from the source again and shows the current value.</summary>
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If _rows Is Nothing OrElse Inner Is Nothing Then Return
            ' As with ComboBoxEdit, read-only disables the inner box here, whereas a read-only
            ' DevExpress lookup keeps focus and only blocks changes.
            Box.Enabled = Not Properties.ReadOnly
            _rows = Properties.Rows()
            Dim texts = _rows.Select(Function(r) Properties.RowText(r)).ToArray()
            If Not Box.Items.Cast(Of Object).Select(Function(x) CStr(x)).SequenceEqual(texts) Then
                Quietly(Sub()
                            Box.Items.Clear()
                            Box.Items.AddRange(texts)
                        End Sub)
            End If
            ShowValue()
        End Sub

        Protected Overrides Sub ShowValue()
            If _rows Is Nothing OrElse Inner Is Nothing Then Return
            Dim row = Properties.GetDataSourceRowByKeyValue(_editValue)
            Quietly(Sub() Box.SelectedIndex = If(row Is Nothing, -1, _rows.IndexOf(row)))
        End Sub

        Private Sub BoxSelected(sender As Object, e As EventArgs)
            If IsSettingInner OrElse Box.SelectedIndex < 0 OrElse Box.SelectedIndex >= _rows.Count Then Return
            Quietly(Sub() SetValueCore(Properties.RowValue(_rows(Box.SelectedIndex))))
        End Sub

        ''' <summary>The shown text; setting it chooses the row that shows it.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                EditValue = Properties.ParseEditValue(value)
            End Set
        End Property

        ''' <summary>The source row of the current value (a DataRowView for a table); Nothing when none.</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetDataSourceRowByKeyValue(_editValue)
        End Function

        ''' <summary>The drop-down button opens the list; every button raises ButtonClick.</summary>
        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            If e.Button.IsDropDown AndAlso Not Properties.ReadOnly AndAlso IsHandleCreated Then ShowPopup()
            MyBase.OnButtonClick(e)
        End Sub

        ''' <summary>
        ''' Ctrl+Delete or Ctrl+0 empties the value (EditValue Nothing), as do Delete and Backspace,
        ''' which clear the shown text; not while read-only or when Properties.AllowNullInput is False.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If {Keys.Control Or Keys.Delete, Keys.Control Or Keys.D0, Keys.Control Or Keys.NumPad0, Keys.Delete, Keys.Back}.Contains(e.KeyData) AndAlso
               Not Properties.ReadOnly AndAlso Properties.AllowNullInput <> DefaultBoolean.False Then
                e.Handled = True
                e.SuppressKeyPress = True
                EditValue = Nothing
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Public Function GetColumnValue(fieldName As String) As Object
            Return DataRows.Value(GetSelectedDataRow(), fieldName)
        End Function

        Public Sub ShowPopup()
            If Box.Enabled Then Box.DroppedDown = True
        End Sub

        Public Sub ClosePopup()
            Box.DroppedDown = False
        End Sub
    End Class

    ''' <summary>
    ''' A check box: Checked and EditValue (ValueChecked / ValueUnchecked of Properties, True/False
    ''' by default) follow each other; a change of either raises CheckedChanged and EditValueChanged.
    ''' </summary>
    Public Class CheckEdit
        Inherits BaseEdit
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Sub New()
            ' ThreeState is off, so this stub has no grayed state. DevExpress's CheckEdit shows an
            ' indeterminate state when Properties.AllowGrayed is set.
            SetInner(New CheckBox With {.AutoSize = False, .ThreeState = False}, False)
            _editValue = False
            AddHandler Box.CheckedChanged, AddressOf BoxChanged
        End Sub

        Private ReadOnly Property Box As CheckBox
            Get
                Return DirectCast(Inner, CheckBox)
            End Get
        End Property

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemCheckEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            If Inner Is Nothing Then Return
            MyBase.ApplyProperties()
            Box.Text = Properties.Caption
            Box.AutoCheck = Not Properties.ReadOnly
            Box.CheckAlign = If(Properties.GlyphAlignment = HorzAlignment.Far, ContentAlignment.MiddleRight, If(Properties.GlyphAlignment = HorzAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
        End Sub

        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(value As Boolean)
                Box.Checked = value
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return Box.CheckState
            End Get
            Set(value As CheckState)
                ' Any state other than Checked, Indeterminate included, becomes unchecked here.
                ' DevExpress keeps Indeterminate when grayed input is allowed.
                Checked = value = CheckState.Checked
            End Set
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetValueCore(value)
                Quietly(Sub() Box.Checked = Properties.IsChecked(value))
            End Set
        End Property

        Private Sub BoxChanged(sender As Object, e As EventArgs)
            If Not IsSettingInner Then Quietly(Sub() SetValueCore(If(Box.Checked, Properties.ValueChecked, Properties.ValueUnchecked)))
            RaiseEvent CheckedChanged(Me, e)
            RaiseEvent CheckStateChanged(Me, e)
        End Sub

        ''' <summary>The caption (Properties.Caption).</summary>
        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A group of radio buttons made from Properties.Items: SelectedIndex is the chosen item (-1
    ''' for none), EditValue its Value; choosing raises SelectedIndexChanged and EditValueChanged.
    ''' </summary>
    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly _buttons As New List(Of RadioButton)
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            SetInner(New FlowLayoutPanel With {.WrapContents = True, .AutoScroll = True}, False)
            Size = New Size(100, 96)
            ApplyProperties()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(BaseProperties, RepositoryItemRadioGroup)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            If Inner Is Nothing OrElse _buttons Is Nothing Then Return
            MyBase.ApplyProperties()
            Dim items = Properties.Items
            If _buttons.Count <> items.Count OrElse _buttons.Where(Function(b, i) b.Text <> items(i).Description).Any() Then
                Inner.Controls.Clear()
                _buttons.Clear()
                For Each item In items
                    Dim rb As New RadioButton With {.Text = item.Description, .AutoSize = True, .Tag = item}
                    AddHandler rb.CheckedChanged, AddressOf ButtonChanged
                    _buttons.Add(rb)
                    Inner.Controls.Add(rb)
                Next
            End If
            For i = 0 To items.Count - 1
                _buttons(i).Enabled = items(i).Enabled
                _buttons(i).Visible = items(i).Visible
                _buttons(i).AutoCheck = Not Properties.ReadOnly
            Next
            ShowValue()
        End Sub

        Protected Overrides Sub ShowValue()
            If _buttons Is Nothing Then Return
            Dim index = Properties.IndexOfValue(_editValue)
            Quietly(Sub()
                        For i = 0 To _buttons.Count - 1
                            _buttons(i).Checked = i = index
                        Next
                    End Sub)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return Properties.IndexOfValue(_editValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ButtonChanged(sender As Object, e As EventArgs)
            Dim rb = DirectCast(sender, RadioButton)
            If IsSettingInner OrElse Not rb.Checked Then Return
            Quietly(Sub() SetValueCore(DirectCast(rb.Tag, RadioGroupItem).Value))
        End Sub

        Public Overrides Property Text As String
            Get
                Dim i = SelectedIndex
                Return If(i < 0, "", Properties.Items(i).Description)
            End Get
            Set(value As String)
                Dim item = Properties.Items.FirstOrDefault(Function(x) x.Description = value)
                If item IsNot Nothing Then EditValue = item.Value
            End Set
        End Property
    End Class

    ''' <summary>A picture: EditValue is an Image (or the bytes of one); Image reads and writes it.</summary>
    Public Class PictureEdit
        Inherits BaseEdit

        Public Sub New()
            SetInner(New PictureBox With {.SizeMode = PictureBoxSizeMode.Zoom}, False)
            Size = New Size(100, 96)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemPictureEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            If Inner Is Nothing Then Return
            MyBase.ApplyProperties()
            Dim modes = {PictureBoxSizeMode.Normal, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Zoom}
            DirectCast(Inner, PictureBox).SizeMode = modes(CInt(Properties.SizeMode))
        End Sub

        Public Property Image As Image
            Get
                If TypeOf _editValue Is Image Then Return DirectCast(_editValue, Image)
                Dim bytes = TryCast(_editValue, Byte())
                If bytes IsNot Nothing AndAlso bytes.Length > 0 Then
                    Try
                        Return Image.FromStream(New IO.MemoryStream(bytes))
                    Catch ex As ArgumentException
                    End Try
                End If
                Return Nothing
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub ShowValue()
            If Inner IsNot Nothing Then DirectCast(Inner, PictureBox).Image = Image
        End Sub

        Public Overrides Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetValueCore(If(IsDBNull(value), Nothing, value))
                ShowValue()
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen
    ''' <summary>The default wait form: a small window with a caption and a description, shown until closed.</summary>
    Public Class SplashScreenManager
        Private Shared _form As Form

        Public Shared ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return _form IsNot Nothing AndAlso Not _form.IsDisposed AndAlso _form.Visible
            End Get
        End Property

        Public Shared Sub ShowDefaultWaitForm(Optional caption As String = "Lütfen Bekleyiniz", Optional description As String = "")
            CloseDefaultWaitForm()
            _form = New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .ControlBox = False, .ShowInTaskbar = False, .TopMost = True,
                                   .StartPosition = FormStartPosition.CenterScreen, .Size = New Size(280, 90), .Text = caption}
            _form.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Text = description})
            ' The wait form runs on the calling thread. DevExpress runs its wait form in a thread
            ' of its own, so there it keeps painting while the caller is busy; here it repaints
            ' only through the Refresh below or when the caller's messages are pumped.
            _form.Show()
            _form.Refresh()
        End Sub

        Public Shared Sub CloseDefaultWaitForm()
            If _form IsNot Nothing AndAlso Not _form.IsDisposed Then _form.Close()
            _form = Nothing
        End Sub
    End Class
End Namespace
