' Stand-in for DevExpress.XtraEditors.Repository and .Controls: editor settings (text, memo, combo
' box, button and date editors), editor buttons and their events.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis
        Combo
        Glyph
        Plus
        Minus
        Delete
        OK
        Close
        Search
        Clear
        DropDown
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

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public ReadOnly Property DisplayText As String
            Get
                If Caption <> "" Then Return Caption
                Select Case Kind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown : Return "▾"
                    Case ButtonPredefines.Delete, ButtonPredefines.Clear, ButtonPredefines.Close : Return "×"
                    Case ButtonPredefines.Plus : Return "+"
                    Case Else : Return "…"
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)
    End Class

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As EditorButton

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>An editor's settings; Changed tells the editors that use them to apply them.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize
        Private _readOnly As Boolean
        Friend Event Changed As EventHandler
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Name As String
        Public Property AutoHeight As Boolean = True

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

        ''' <summary>A new editor that uses these settings, as a bar's edit item shows it.</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Dim editor As New TextEdit
            If TypeOf Me Is RepositoryItemTextEdit Then editor.AttachProperties(Me)
            Return editor
        End Function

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
        Public Property NullText As String = ""
        Public Property UseMaskAsDisplayFormat As Boolean
        Private _casing As CharacterCasing = CharacterCasing.Normal

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
    End Class

    ''' <summary>The settings of a ComboBoxEdit; its selection events are raised for every editor that uses them.</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Private _style As TextEditStyles = TextEditStyles.Standard
        Public ReadOnly Property Items As New NotifyingCollection(Of Object)
        Public Property DropDownRows As Integer = 7
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub() OnChanged()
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

        Friend Sub RaiseSelectionChanged(editor As Object)
            RaiseEvent SelectedIndexChanged(editor, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(editor, EventArgs.Empty)
        End Sub

        Public Overrides Function CreateEditor() As BaseEdit
            Dim editor As New ComboBoxEdit
            editor.AttachProperties(Me)
            Return editor
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
    End Class
End Namespace
