' Stand-in for DevExpress.Utils, DevExpress.LookAndFeel and DevExpress.Data.Mask: alignment and
' format enums, appearance objects that the stand-in editors apply to their WinForms controls, and the
' collection that tells its owner when it changes.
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
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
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
