' Stand-in for DevExpress.XtraEditors: the form, label and editors (text, memo, button, date, combo
' box) that the program uses, each a WinForms control that holds its value and raises the events the
' program handles.
Imports System.ComponentModel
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

    ''' <summary>
    ''' Base of the editors: a panel that holds the value in EditValue and shows it in an inner
    ''' control; Text and TextChanged follow the inner control.
    ''' </summary>
    Public Class BaseEdit
        Inherits UserControl
        Protected _editValue As Object
        Protected Inner As Control
        Private _setting As Boolean
        Public Event EditValueChanged As EventHandler
        Public Property EnterMoveNextControl As Boolean
        Public Property MenuManager As Object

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

        ''' <summary>Makes the editor use these settings (a bar's edit item shares its repository item).</summary>
        Friend Sub AttachProperties(item As RepositoryItem)
            _properties = item
            AddHandler item.Changed, Sub() ApplyProperties()
            ApplyProperties()
        End Sub

        ''' <summary>Puts the settings on the inner control.</summary>
        Protected Overridable Sub ApplyProperties()
        End Sub

        Protected Sub SetInner(c As Control)
            Inner = c
            c.Dock = DockStyle.Fill
            Controls.Add(c)
            AddHandler c.TextChanged, AddressOf InnerTextChanged
            AddHandler c.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler c.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler c.Leave, Sub(s, e) OnLeave(e)
            AddHandler c.DoubleClick, Sub(s, e) OnDoubleClick(e)
        End Sub

        Private Sub InnerTextChanged(sender As Object, e As EventArgs)
            If Not _setting Then
                _setting = True
                Try
                    SetValueCore(ParseText(Inner.Text))
                Finally
                    _setting = False
                End Try
            End If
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

        Private Sub SetValueCore(value As Object)
            If Object.Equals(_editValue, value) Then Return
            _editValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        <Browsable(False)>
        Public Overridable Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetValueCore(value)
                If Not _setting AndAlso Inner IsNot Nothing Then
                    _setting = True
                    Try
                        Inner.Text = FormatValue(value)
                    Finally
                        _setting = False
                    End Try
                End If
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
    End Class

    Public Class TextEdit
        Inherits BaseEdit

        Public Sub New()
            Me.New(New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.FixedSingle})
            _editValue = ""
        End Sub

        ''' <summary>An editor that shows its value in another control than a text box.</summary>
        Protected Sub New(inner As Control)
            SetInner(inner)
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
            Dim box = TryCast(Inner, TextBox)
            If box Is Nothing Then Return
            box.ReadOnly = Properties.ReadOnly
            box.CharacterCasing = Properties.CharacterCasing
        End Sub

        Protected Overrides Function ParseText(text As String) As Object
            If Properties.MaskSettings.IsNumeric Then
                Dim d As Decimal
                If Decimal.TryParse(text, d) Then Return d
                Return If(Properties.MaskSettings.AllowNull, Nothing, CObj(0D))
            End If
            Return text
        End Function

        Protected Overrides Function FormatValue(value As Object) As String
            If Properties.MaskSettings.IsNumeric AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then
                Return CDec(value).ToString(Properties.MaskSettings.Mask.Replace("n", "N").Replace("N0", "0"))
            End If
            Return MyBase.FormatValue(value)
        End Function
    End Class

    Public Class ButtonEdit
        Inherits TextEdit
        Public Event ButtonClick As ButtonPressedEventHandler
        Private ReadOnly _buttonPanel As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .Margin = Padding.Empty}

        Public Sub New()
            Controls.Add(_buttonPanel)
            _buttonPanel.SendToBack()
            AddHandler Properties.Buttons.CollectionChanged, AddressOf ButtonsChanged
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(BaseProperties, RepositoryItemButtonEdit)
            End Get
        End Property

        Private Sub ButtonsChanged(sender As Object, e As EventArgs)
            _buttonPanel.Controls.Clear()
            For Each b As EditorButton In Properties.Buttons
                Dim eb = b
                Dim btn As New Button With {.Text = eb.DisplayText, .Width = 22, .Height = 20, .Margin = Padding.Empty, .Visible = eb.Visible}
                AddHandler btn.Click, Sub() PerformClick(eb)
                _buttonPanel.Controls.Add(btn)
            Next
        End Sub

        ''' <summary>Raises ButtonClick for a button, as a click on it does.</summary>
        Public Sub PerformClick(button As EditorButton)
            OnButtonClick(New ButtonPressedEventArgs(button))
        End Sub

        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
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

        Protected Overrides Function ParseText(text As String) As Object
            Dim d As Date
            If Date.TryParseExact(text.Trim, {"dd.MM.yyyy", "d.M.yyyy", "dd.MM.yyyy HH:mm", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Protected Overrides Function FormatValue(value As Object) As String
            If TypeOf value Is Date Then Return CDate(value).ToString("dd.MM.yyyy")
            Return MyBase.FormatValue(value)
        End Function

        Protected Overrides Sub OnButtonClick(e As ButtonPressedEventArgs)
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf EditValue Is Date Then cal.SetDate(CDate(EditValue))
            Dim drop As New ToolStripDropDown With {.Padding = Padding.Empty}
            AddHandler cal.DateSelected, Sub()
                                             EditValue = cal.SelectionStart.Date
                                             drop.Close()
                                         End Sub
            drop.Items.Add(New ToolStripControlHost(cal))
            drop.Show(Me, New Point(0, Height))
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
    ''' A drop-down list on a WinForms ComboBox filled from Properties.Items; EditValue is the
    ''' selected item. A change of selection, typed or set, raises SelectedIndexChanged and
    ''' SelectedValueChanged here and on Properties.
    ''' </summary>
    Public Class ComboBoxEdit
        Inherits TextEdit
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            MyBase.New(New ComboBox With {.FlatStyle = FlatStyle.Flat})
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
            Return New RepositoryItemComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(BaseProperties, RepositoryItemComboBox)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            If Inner Is Nothing Then Return
            Dim p = Properties
            Box.DropDownStyle = If(p.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Box.Enabled = Not p.ReadOnly
            If Not Box.Items.Cast(Of Object).SequenceEqual(p.Items) Then
                Dim selected = Box.SelectedItem
                Box.Items.Clear()
                Box.Items.AddRange(p.Items.ToArray())
                If selected IsNot Nothing Then Box.SelectedIndex = Box.Items.IndexOf(selected)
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
                If index >= 0 AndAlso index <> Box.SelectedIndex Then Box.SelectedIndex = index Else MyBase.EditValue = value
            End Set
        End Property

        Private Sub BoxSelected(sender As Object, e As EventArgs)
            MyBase.EditValue = Box.SelectedItem
            RaiseEvent SelectedIndexChanged(Me, e)
            RaiseEvent SelectedValueChanged(Me, e)
            Properties.RaiseSelectionChanged(Me)
        End Sub
    End Class
End Namespace
