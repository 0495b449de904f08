' Stand-in for DevExpress.XtraLayout: a LayoutControl lays the items of its Root group out in rows,
' each a caption label and its control stretched to the width; a button without a caption joins
' the row before it. An item whose Visibility is Never is hidden with its label and leaves no gap.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum
End Namespace

Namespace DevExpress.XtraLayout
    Public Class BaseLayoutItem
        Inherits Component
        Private _text As String = ""
        Private _textVisible As Boolean = True
        Private _visibility As LayoutVisibility = LayoutVisibility.Always
        Friend Parent As LayoutControlGroup
        Public Property Name As String = ""
        ''' <summary>
        ''' Location and Size are only stored here, and Arrange never reads them because it places
        ''' items by its own row rules. In DevExpress, an item's Location and Size take part in
        ''' where it sits and how large it is.
        ''' </summary>
        Public Property Location As Point
        Public Property Size As Size
        ''' <summary>
        ''' This is only stored, and Arrange never reads it, so caption labels take the layout
        ''' control's font and colours. DevExpress applies this appearance to the item's caption.
        ''' </summary>
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject

        ''' <summary>The layout control the item is in (through its groups).</summary>
        Friend ReadOnly Property Owner As LayoutControl
            Get
                Dim g = If(TypeOf Me Is LayoutControlGroup, DirectCast(Me, LayoutControlGroup), Parent)
                While g IsNot Nothing AndAlso g.Control Is Nothing
                    g = g.Parent
                End While
                Return g?.Control
            End Get
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Owner?.Arrange()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(value As Boolean)
                _textVisible = value
                Owner?.Arrange()
            End Set
        End Property

        ''' <summary>Always or OnlyInRuntime show the item; Never and OnlyInCustomization hide it.</summary>
        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                _visibility = value
                Owner?.Arrange()
            End Set
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Return _visibility = LayoutVisibility.Always OrElse _visibility = LayoutVisibility.OnlyInRuntime
            End Get
        End Property
    End Class

    ''' <summary>An item that shows a control with its caption.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Private _control As Control

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                Owner?.Arrange()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' AllItems yields only control items and groups, so an empty space item takes no room here. In
    ''' DevExpress, an empty space item fills space in the layout.
    ''' </summary>
    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    ''' <summary>A group of items, laid out in its order.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend Control As LayoutControl
        Public ReadOnly Property Items As New NotifyingCollection(Of BaseLayoutItem)
        ''' <summary>
        ''' Both settings are only stored, and no border or caption is ever drawn for a group here.
        ''' DevExpress draws group borders and captions and uses these settings to decide them.
        ''' </summary>
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property GroupBordersVisible As Boolean = True

        Public Sub New()
            AddHandler Items.CollectionChanged, Sub()
                                                    For Each item In Items
                                                        item.Parent = Me
                                                    Next
                                                    Owner?.Arrange()
                                                End Sub
        End Sub

        ''' <summary>The control items of the group and its subgroups, in order; hidden ones (and those of hidden groups) too when asked.</summary>
        Friend Iterator Function AllItems(Optional hiddenToo As Boolean = False) As IEnumerable(Of LayoutControlItem)
            For Each item In Items
                If Not item.Visible AndAlso Not hiddenToo Then Continue For
                If TypeOf item Is LayoutControlItem Then Yield DirectCast(item, LayoutControlItem)
                If TypeOf item Is LayoutControlGroup Then
                    For Each inner In DirectCast(item, LayoutControlGroup).AllItems(hiddenToo)
                        Yield inner
                    Next
                End If
            Next
        End Function
    End Class

    ''' <summary>Lays out the controls of its Root group's items in captioned rows.</summary>
    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize
        Private Const Gap As Integer = 4
        Private _root As LayoutControlGroup
        Private _initializing As Boolean
        Private _arranging As Boolean
        Private ReadOnly _labels As New Dictionary(Of LayoutControlItem, Label)

        Public Sub New()
            Size = New Size(300, 200)
            Root = New LayoutControlGroup With {.Name = "Root", .TextVisible = False}
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                If _root IsNot Nothing Then _root.Control = Nothing
                _root = value
                If value IsNot Nothing Then value.Control = Me
                Arrange()
            End Set
        End Property

        ''' <summary>The item that shows a control; Nothing when none.</summary>
        Public Function GetItemByControl(c As Control) As LayoutControlItem
            Return _root?.AllItems(True).FirstOrDefault(Function(i) i.Control Is c)
        End Function

        Private Function LabelOf(item As LayoutControlItem) As Label
            Dim l As Label = Nothing
            If Not _labels.TryGetValue(item, l) Then
                l = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                _labels(item) = l
                Controls.Add(l)
            End If
            Return l
        End Function

        ''' <summary>Places the items: rows of caption and control; a captionless button joins the row before it.</summary>
        Friend Sub Arrange()
            If _initializing OrElse _arranging OrElse _root Is Nothing Then Return
            _arranging = True
            SuspendLayout()
            Try
                Dim shown = _root.AllItems().Where(Function(i) i.Control IsNot Nothing).ToList()
                For Each item In _root.AllItems(True).Where(Function(i) i.Control IsNot Nothing)
                    If item.Control.Parent IsNot Me Then Controls.Add(item.Control)
                    item.Control.Visible = shown.Contains(item)
                    If _labels.ContainsKey(item) Then _labels(item).Visible = False
                Next
                Dim rows As New List(Of List(Of LayoutControlItem))
                For Each item In shown
                    If rows.Count > 0 AndAlso Not item.TextVisible AndAlso TypeOf item.Control Is ButtonBase Then rows.Last().Add(item) Else rows.Add(New List(Of LayoutControlItem) From {item})
                Next
                Dim captionWidth = shown.Where(Function(i) i.TextVisible AndAlso i.Text <> "").Select(Function(i) TextRenderer.MeasureText(i.Text, Font).Width + Gap).DefaultIfEmpty(0).Max()
                Dim y = Gap
                For Each row In rows
                    Dim height = Math.Max(20, row.Max(Function(i) i.Control.Height))
                    Dim fixedWidth = row.Where(Function(i) TypeOf i.Control Is ButtonBase).Sum(Function(i) i.Control.Width + Gap)
                    Dim x = Gap
                    For Each item In row
                        If item.TextVisible AndAlso captionWidth > 0 Then
                            Dim l = LabelOf(item)
                            l.Text = item.Text
                            l.Visible = True
                            l.SetBounds(x, y, captionWidth, height)
                            x += captionWidth
                        End If
                        Dim width = If(TypeOf item.Control Is ButtonBase AndAlso row.Count > 1, item.Control.Width, Math.Max(20, ClientSize.Width - Gap - x - If(TypeOf item.Control Is ButtonBase, 0, fixedWidth)))
                        item.Control.SetBounds(x, y, width, height)
                        x += width + Gap
                    Next
                    y += height + Gap
                Next
            Finally
                ResumeLayout()
                _arranging = False
            End Try
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Arrange()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Arrange()
        End Sub
    End Class
End Namespace
