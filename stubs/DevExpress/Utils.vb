' Stand-in for DevExpress.Utils, DevExpress.LookAndFeel and DevExpress.Data.Mask: alignment and
' format enums, appearance objects that the stand-in editors apply to their WinForms controls, key
' shortcuts, super tooltips (shown as plain tooltips), and the collection that tells its owner when
' it changes.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    Public Enum GroupStyle
        [Default]
        Standard
        Light
        Title
        Card
        Inherited
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    ''' <summary>A key combination that presses an editor button (Alt+Enter and the like).</summary>
    Public Class KeyShortcut
        Public Shared ReadOnly Empty As New KeyShortcut(Keys.None)
        Public ReadOnly Property Key As Keys

        Public Sub New()
            Me.New(Keys.None)
        End Sub

        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        ''' <summary>True when the shortcut has a key besides the modifiers.</summary>
        Public ReadOnly Property IsExist As Boolean
            Get
                Return (Key And Keys.KeyCode) <> Keys.None
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(IsExist, New KeysConverter().ConvertToString(Key), "")
        End Function
    End Class

    ''' <summary>A line of a super tooltip; the tooltip shows the lines' texts, tags stripped.</summary>
    Public Class BaseToolTipItem
        Public Property Text As String = ""
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public Property Image As Image
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Function PlainText() As String
            Return System.Text.RegularExpressions.Regex.Replace(If(Text, ""), "<[^>]*>", "")
        End Function
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New NotifyingCollection(Of BaseToolTipItem)
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default

        ''' <summary>The lines' texts as one plain tooltip text.</summary>
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.PlainText()).Where(Function(t) t <> ""))
        End Function
    End Class

    ''' <summary>A collection with the designer's AddRange; CollectionChanged tells the owner.</summary>
    Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)
        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(items As IEnumerable(Of T))
            For Each x In items
                Add(x)
            Next
        End Sub

        Protected Overridable Sub OnChanged()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType = FormatType.None

        ''' <summary>
        ''' Formats a value as FormatString asks ("n2" or "{0:n2}"); a date format leaves other values
        ''' as they are. Without a format a date shows as a short date (with the time when it has one).
        ''' </summary>
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatString.Contains("{0") Then Return String.Format(FormatString, value)
            Dim formattable = TryCast(value, IFormattable)
            If FormatString <> "" AndAlso formattable IsNot Nothing AndAlso (FormatType <> FormatType.DateTime OrElse TypeOf value Is Date) Then
                Return formattable.ToString(FormatString, Nothing)
            End If
            If TypeOf value Is Date Then Return CDate(value).ToString(If(CDate(value).TimeOfDay = TimeSpan.Zero, "d", "g"))
            Return value.ToString()
        End Function

        ''' <summary>
        ''' A number in a .NET or mask format ("n2", "N0", "#,##0.00"); the plain number when the format does
        ''' not apply. The percent mask "P" shows the value as it is (12 → %12,00); "p" shows a fraction
        ''' times 100 (0,12 → %12,00).
        ''' </summary>
        Public Shared Function FormatNumber(value As Object, format As String) As String
            Try
                If format.StartsWith("P", StringComparison.Ordinal) Then Return (Convert.ToDecimal(value) / 100D).ToString(format)
                Return Convert.ToDecimal(value).ToString(format)
            Catch ex As FormatException
                Return value.ToString()
            End Try
        End Function

        ''' <summary>Typed text as a Decimal (the current culture first, then the invariant one); Nothing when it is no number.</summary>
        Public Shared Function ParseNumber(text As String) As Object
            Dim d As Decimal
            Dim styles = Globalization.NumberStyles.Number Or Globalization.NumberStyles.AllowCurrencySymbol
            If Decimal.TryParse(If(text, "").Trim(), styles, Globalization.CultureInfo.CurrentCulture, d) Then Return d
            If Decimal.TryParse(If(text, "").Trim(), styles, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
    End Class

    Public Enum WordWrap
        [Default]
        [Wrap]
        NoWrap
    End Enum

    ''' <summary>Font and colours of a control; Changed tells the owner to apply them.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Private _foreColor As Color = Color.Empty
        Private _backColor As Color = Color.Empty
        Public Event Changed As EventHandler
        Public Property BackColor2 As Color = Color.Empty
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BorderColor As Color

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Puts the set font and colours on a control.</summary>
        Public Sub ApplyTo(c As Control)
            If _font IsNot Nothing Then c.Font = _font
            If Not _foreColor.IsEmpty Then c.ForeColor = _foreColor
            If Not _backColor.IsEmpty AndAlso (_backColor <> Color.Transparent OrElse TypeOf c Is Label) Then c.BackColor = _backColor
        End Sub

        ''' <summary>Takes the font, colours and alignment that another appearance sets.</summary>
        Public Sub Combine(other As AppearanceObject)
            If other Is Nothing Then Return
            If other._font IsNot Nothing Then _font = other._font
            If Not other._foreColor.IsEmpty Then _foreColor = other._foreColor
            If Not other._backColor.IsEmpty Then _backColor = other._backColor
            If Not other.BackColor2.IsEmpty Then BackColor2 = other.BackColor2
            If other.TextOptions.HAlignment <> HorzAlignment.Default Then TextOptions.HAlignment = other.TextOptions.HAlignment
            If other.TextOptions.VAlignment <> VertAlignment.Default Then TextOptions.VAlignment = other.TextOptions.VAlignment
            If other.TextOptions.WordWrap <> WordWrap.Default Then TextOptions.WordWrap = other.TextOptions.WordWrap
        End Sub

        ''' <summary>Puts the set font and colours on a grid cell's style.</summary>
        Public Sub ApplyTo(style As DataGridViewCellStyle)
            If _font IsNot Nothing Then style.Font = _font
            If Not _foreColor.IsEmpty Then style.ForeColor = _foreColor
            If Not _backColor.IsEmpty AndAlso _backColor <> Color.Transparent Then style.BackColor = _backColor
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _font Is Nothing AndAlso _foreColor.IsEmpty AndAlso _backColor.IsEmpty
            End Get
        End Property
    End Class

    ''' <summary>The appearance objects the designer writes for editor buttons' states.</summary>
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class
End Namespace

Namespace DevExpress.Utils.Behaviors
    ''' <summary>Holds the behaviours attached to controls; the program attaches none.</summary>
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>A control's skin settings (plain values).</summary>
    Public Class UserLookAndFeel
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinName As String = ""
    End Class
    Public Class DXSkinColors
        Public Class ForeColors
            Public Shared ReadOnly Property Question As Color = Color.FromArgb(0, 114, 198)
            Public Shared ReadOnly Property Critical As Color = Color.Firebrick
            Public Shared ReadOnly Property Warning As Color = Color.DarkOrange
            Public Shared ReadOnly Property Information As Color = Color.SteelBlue
        End Class
    End Class
End Namespace

Namespace DevExpress.Data.Mask
    Public Class NumericMaskManager
    End Class
End Namespace
