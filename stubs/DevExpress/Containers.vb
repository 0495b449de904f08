' Stand-in for the DevExpress containers and buttons: PanelControl, GroupControl (a captioned panel
' whose header buttons raise CustomButtonClick), SplitContainerControl (two panels and a splitter),
' SimpleButton, XtraInputBox (asks a text), the XtraTab pages (PageVisible hides a page and keeps its
' place) and the button-panel types (DevExpress.XtraEditors.ButtonPanel, .ButtonsPanelControl,
' DevExpress.XtraBars.Docking2010).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.ButtonsPanelControl

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Interface IBaseButton
        ReadOnly Property Caption As String
        ReadOnly Property Enabled As Boolean
        ReadOnly Property Visible As Boolean
        ReadOnly Property Tag As Object
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl
    Public Class ButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
    End Class

    Public Class GroupBoxButton
        Implements IBaseButton
        Public ReadOnly Property Caption As String Implements IBaseButton.Caption
        Public ReadOnly Property Enabled As Boolean = True Implements IBaseButton.Enabled
        Public ReadOnly Property Visible As Boolean = True Implements IBaseButton.Visible
        Public ReadOnly Property Tag As Object Implements IBaseButton.Tag
        Public ReadOnly Property ImageOptions As ButtonImageOptions
        Public ReadOnly Property Style As ButtonStyle

        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub

        ''' <summary>The designer's form: caption, image, style, tip, width, enabled, tag, visible, checked, ...</summary>
        Public Sub New(caption As String, useCaption As Boolean, imageOptions As ButtonImageOptions, style As ButtonStyle, toolTip As String, width As Integer,
                       enabled As Boolean, superTip As Object, visible As Boolean, checked As Boolean, useImage As Boolean, tag As Object, groupIndex As Integer)
            ' Only the caption, image options, style, enabled, visible and tag arguments are kept.
            ' The tooltip, width, super tip, checked, use-caption, use-image and group index are
            ' dropped in this stub, while DevExpress's GroupBoxButton keeps them and uses them for
            ' the button's tip, size, check state and grouping.
            Me.Caption = caption
            Me.ImageOptions = imageOptions
            Me.Style = style
            Me.Enabled = enabled
            Me.Visible = visible
            Me.Tag = tag
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle
        PushButton
        CheckButton
    End Enum

    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As IBaseButton

        Public Sub New(button As IBaseButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub BaseButtonEventHandler(sender As Object, e As BaseButtonEventArgs)
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>The image of a button, item or page; Changed tells the owner to show it.</summary>
    Public Class ImageOptions
        Private _image As Image
        Public Event Changed As EventHandler
        ''' <summary>
        ''' This stub only stores the SVG image. Setting it raises no Changed event and nothing
        ''' draws it, whereas DevExpress renders an SVG image in place of Image.
        ''' </summary>
        Public Property SvgImage As Object

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SimpleButtonImageOptions
        Inherits ImageOptions
        Private _alignment As ImageAlignToText = ImageAlignToText.LeftCenter

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return _alignment
            End Get
            Set(value As ImageAlignToText)
                _alignment = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' The border style is only stored in this stub, and nothing draws it. DevExpress's
        ''' PanelControl paints its border according to this setting.
        ''' </summary>
        Public Shadows Property BorderStyle As Controls.BorderStyles

        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A button with an image beside its text and a tooltip.</summary>
    Public Class SimpleButton
        Inherits Button
        Private ReadOnly _tip As New ToolTip
        Private _toolTip As String = ""
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Only Appearance is applied to the button in this stub. The disabled appearance is never
        ''' used, unlike DevExpress, which applies it while the button is disabled.
        ''' </summary>
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
            AddHandler ImageOptions.Changed, Sub() ShowImage()
        End Sub

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                _tip.SetToolTip(Me, _toolTip)
            End Set
        End Property

        Private Sub ShowImage()
            Image = ImageOptions.Image
            Dim a = ImageOptions.ImageToTextAlignment.ToString()
            TextImageRelation = If(a.StartsWith("Right"), TextImageRelation.TextBeforeImage, If(a.StartsWith("Top"), TextImageRelation.ImageAboveText,
                                If(a.StartsWith("Bottom"), TextImageRelation.TextAboveImage, TextImageRelation.ImageBeforeText)))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A panel with a caption bar (at the top, or a vertical one at the left for CaptionLocation
    ''' Left); each custom header button is a button after the caption.
    ''' </summary>
    Public Class GroupControl
        Inherits PanelControl
        Private Const HeaderHeight As Integer = 22
        Private _captionLocation As Locations = Locations.Default
        Public Event CustomButtonClick As BaseButtonEventHandler
        Public ReadOnly Property CustomHeaderButtons As New NotifyingCollection(Of IBaseButton)
        ''' <summary>
        ''' The buttons' location, the group style and Images are only stored in this stub. The
        ''' header is always laid out and drawn the same way, whereas DevExpress places the header
        ''' buttons, styles the group and takes button images from Images according to these
        ''' settings.
        ''' </summary>
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public ReadOnly Property CaptionImageOptions As New ImageOptions
        Public Property GroupStyle As GroupStyle = GroupStyle.Default
        ''' <summary>The images the header buttons may take (an image collection).</summary>
        Public Property Images As Object
        Private ReadOnly _buttons As New List(Of Button)

        Public Sub New()
            Padding = New Padding(2, HeaderHeight, 2, 2)
            AddHandler CustomHeaderButtons.CollectionChanged, AddressOf ButtonsChanged
            AddHandler CaptionImageOptions.Changed, Sub() Invalidate()
        End Sub

        Public Property CaptionLocation As Locations
            Get
                Return _captionLocation
            End Get
            Set(value As Locations)
                _captionLocation = value
                Padding = If(CaptionAtLeft, New Padding(HeaderHeight, 2, 2, 2), New Padding(2, HeaderHeight, 2, 2))
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property CaptionAtLeft As Boolean
            Get
                Return _captionLocation = Locations.Left
            End Get
        End Property

        Private Sub ButtonsChanged(sender As Object, e As EventArgs)
            _buttons.ForEach(Sub(b) Controls.Remove(b))
            _buttons.Clear()
            For Each b In CustomHeaderButtons
                Dim button = b
                Dim c As New Button With {.Text = b.Caption, .Height = HeaderHeight - 2, .Width = TextRenderer.MeasureText(b.Caption, Font).Width + 16, .Enabled = b.Enabled, .Visible = b.Visible}
                AddHandler c.Click, Sub() PerformClick(button)
                _buttons.Add(c)
                Controls.Add(c)
            Next
            LayoutHeader()
        End Sub

        ''' <summary>Raises CustomButtonClick for a header button, as a click on it does.</summary>
        Public Sub PerformClick(button As IBaseButton)
            RaiseEvent CustomButtonClick(Me, New BaseButtonEventArgs(button))
        End Sub

        Private Sub LayoutHeader()
            Dim x = TextRenderer.MeasureText(Text, HeaderFont).Width + 12 + If(CaptionImageOptions.Image Is Nothing, 0, 20)
            For Each b In _buttons
                b.Location = New Point(x, 1)
                x += b.Width + 2
            Next
        End Sub

        Private ReadOnly Property HeaderFont As Font
            Get
                Return New Font(Font, FontStyle.Bold)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            LayoutHeader()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim image = CaptionImageOptions.Image
            Dim g = e.Graphics
            If CaptionAtLeft Then
                g.FillRectangle(SystemBrushes.ControlLight, 0, 0, HeaderHeight, Height)
                g.TranslateTransform(0, Height)
                g.RotateTransform(-90)
                TextRenderer.DrawText(g, Text, HeaderFont, New Rectangle(4, 0, Height, HeaderHeight), ForeColor, TextFormatFlags.VerticalCenter)
                g.ResetTransform()
            Else
                g.FillRectangle(SystemBrushes.ControlLight, 0, 0, Width, HeaderHeight)
                Dim x = 4
                If image IsNot Nothing Then
                    g.DrawImage(image, New Rectangle(x, (HeaderHeight - 16) \ 2, 16, 16))
                    x += 20
                End If
                TextRenderer.DrawText(g, Text, HeaderFont, New Rectangle(x, 0, Width, HeaderHeight), ForeColor, TextFormatFlags.VerticalCenter)
            End If
            g.DrawRectangle(Pens.Silver, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    ''' <summary>A panel of a SplitContainerControl; MinSize is the least room the splitter leaves it.</summary>
    Public Class SplitGroupPanel
        Inherits PanelControl
        Private _minSize As Integer
        Friend Event MinSizeChanged As EventHandler

        Public Property MinSize As Integer
            Get
                Return _minSize
            End Get
            Set(value As Integer)
                _minSize = value
                RaiseEvent MinSizeChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Two panels with a splitter between them: side by side (Horizontal) or one above the other.
    ''' SplitterPosition is the size of Panel1, which keeps it when the control is resized; dragging
    ''' the splitter changes it. PanelVisibility shows one panel alone.
    ''' </summary>
    Public Class SplitContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _splitter As New Splitter With {.BackColor = SystemColors.ControlDark}
        Private _horizontal As Boolean = True
        Private _position As Integer = 100
        Private _visibility As SplitPanelVisibility = SplitPanelVisibility.Both
        Public ReadOnly Property Panel1 As New SplitGroupPanel With {.Text = "Panel1"}
        Public ReadOnly Property Panel2 As New SplitGroupPanel With {.Text = "Panel2", .Dock = DockStyle.Fill}
        ''' <summary>
        ''' This setting is stored and never read in this stub, so Panel1 always keeps its size when
        ''' the control is resized. In DevExpress, setting Panel2 makes Panel2 keep its size
        ''' instead, and None resizes both panels.
        ''' </summary>
        Public Property FixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1
        Public Event SplitterPositionChanged As EventHandler

        Public Sub New()
            Controls.AddRange(New Control() {Panel2, _splitter, Panel1})
            AddHandler _splitter.SplitterMoved, Sub()
                                                    _position = If(_horizontal, Panel1.Width, Panel1.Height)
                                                    RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
                                                End Sub
            AddHandler Panel1.MinSizeChanged, Sub() Arrange()
            AddHandler Panel2.MinSizeChanged, Sub() Arrange()
            Arrange()
        End Sub

        ''' <summary>True: the panels side by side (a vertical splitter); False: Panel1 above Panel2.</summary>
        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value
                Arrange()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = Math.Max(0, value)
                Arrange()
                RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value
                Arrange()
            End Set
        End Property

        Private Sub Arrange()
            SuspendLayout()
            Dim side = If(_horizontal, DockStyle.Left, DockStyle.Top)
            Panel1.Dock = If(_visibility = SplitPanelVisibility.Panel1, DockStyle.Fill, side)
            _splitter.Dock = side
            If _horizontal Then Panel1.Width = _position Else Panel1.Height = _position
            _splitter.MinSize = Panel1.MinSize
            _splitter.MinExtra = Panel2.MinSize
            Panel1.Visible = _visibility <> SplitPanelVisibility.Panel2
            Panel2.Visible = _visibility <> SplitPanelVisibility.Panel1
            _splitter.Visible = _visibility = SplitPanelVisibility.Both
            ResumeLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Arrange()
        End Sub
    End Class

    ''' <summary>A small dialog that asks for a text: OK gives the text, Cancel an empty one.</summary>
    Public NotInheritable Class XtraInputBox
        Private Sub New()
        End Sub

        Public Shared Function Show(prompt As String, title As String, defaultResponse As String) As String
            Return Show(Nothing, prompt, title, defaultResponse)
        End Function

        Public Shared Function Show(owner As IWin32Window, prompt As String, title As String, defaultResponse As String) As String
            Using f As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                      .ShowInTaskbar = False, .StartPosition = If(owner Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent),
                                      .ClientSize = New Size(360, 110)}
                Dim label As New Label With {.Text = prompt, .Location = New Point(12, 10), .Size = New Size(336, 20)}
                Dim box As New TextBox With {.Name = "txtInput", .Text = If(defaultResponse, ""), .Location = New Point(12, 34), .Width = 336}
                Dim ok As New Button With {.Text = "Tamam", .DialogResult = DialogResult.OK, .Location = New Point(192, 72), .Width = 75}
                Dim cancel As New Button With {.Text = "İptal", .DialogResult = DialogResult.Cancel, .Location = New Point(273, 72), .Width = 75}
                f.Controls.AddRange(New Control() {label, box, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                Return If(f.ShowDialog(owner) = DialogResult.OK, box.Text, "")
            End Using
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum

    <Flags>
    Public Enum TabButtons
        None = 0
        Prev = 1
        [Next] = 2
        Close = 4
        [Default] = 8
    End Enum

    ''' <summary>The look of the pages' headers and client areas (plain values).</summary>
    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage

        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    ''' <summary>A tab page; PageVisible False takes its header out of the tab control, True puts it back in its place.</summary>
    Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True
        Friend Owner As XtraTabControl
        Public ReadOnly Property ImageOptions As New XtraEditors.ImageOptions

        Public Sub New()
            AddHandler ImageOptions.Changed, Sub() Owner?.ShowImage(Me)
        End Sub

        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                Owner?.ShowPage(Me)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A TabControl of XtraTabPages; a page chosen before it is added is selected once it is, and
    ''' SelectedPageChanged is raised whenever another page becomes the selected one.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Private _pending As XtraTabPage
        Private _shown As XtraTabPage
        Private ReadOnly _order As New List(Of XtraTabPage)
        Private _moving As Boolean
        Private _initializing As Boolean
        Private _headerLocation As TabHeaderLocation
        Private _showTabHeader As DefaultBoolean = DefaultBoolean.Default
        Private _headerSize As Size
        ''' <summary>
        ''' The page appearances, border style, header auto-fill and header buttons are only stored
        ''' in this stub and change nothing on screen. DevExpress's XtraTabControl draws headers and
        ''' borders by them and shows the prev, next and close header buttons that HeaderButtons
        ''' asks for.
        ''' </summary>
        Public ReadOnly Property AppearancePage As New PageAppearance
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property HeaderAutoFill As DefaultBoolean = DefaultBoolean.Default
        Public Property HeaderButtons As TabButtons = TabButtons.Default

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return If(_pending, TryCast(SelectedTab, XtraTabPage))
            End Get
            Set(value As XtraTabPage)
                _pending = Nothing
                If TabPages.Contains(value) Then
                    SelectedTab = value
                ElseIf Not _order.Contains(value) Then
                    _pending = value
                End If
                CheckSelection()
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
                CheckSelection()
            End Set
        End Property

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return _headerLocation
            End Get
            Set(value As TabHeaderLocation)
                _headerLocation = value
                Alignment = CType([Enum].Parse(GetType(TabAlignment), value.ToString()), TabAlignment)
                If value = TabHeaderLocation.Left OrElse value = TabHeaderLocation.Right Then Multiline = True
            End Set
        End Property

        ''' <summary>False hides the headers: the pages are then chosen by code only.</summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showTabHeader
            End Get
            Set(value As DefaultBoolean)
                Dim hide = value = DefaultBoolean.False
                If hide AndAlso _showTabHeader <> DefaultBoolean.False Then _headerSize = ItemSize
                _showTabHeader = value
                Appearance = If(hide, TabAppearance.FlatButtons, TabAppearance.Normal)
                ItemSize = If(hide, New Size(0, 1), _headerSize)
                SizeMode = If(hide, TabSizeMode.Fixed, TabSizeMode.Normal)
            End Set
        End Property

        ''' <summary>Takes a hidden page out, or puts a shown one back after the shown pages before it.</summary>
        Friend Sub ShowPage(page As XtraTabPage)
            _moving = True
            Try
                If Not page.PageVisible Then
                    TabPages.Remove(page)
                ElseIf Not TabPages.Contains(page) Then
                    TabPages.Insert(_order.TakeWhile(Function(p) p IsNot page).Count(Function(p) TabPages.Contains(p)), page)
                End If
            Finally
                _moving = False
            End Try
            CheckSelection()
        End Sub

        ''' <summary>Shows the page's image before its caption.</summary>
        Friend Sub ShowImage(page As XtraTabPage)
            Dim image = page.ImageOptions.Image
            If image Is Nothing Then
                page.ImageIndex = -1
                Return
            End If
            If ImageList Is Nothing Then ImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
            ImageList.Images.Add(image)
            page.ImageIndex = ImageList.Images.Count - 1
        End Sub

        ''' <summary>Raises SelectedPageChanged when the selected page is not the one last reported.</summary>
        Private Sub CheckSelection()
            If _pending IsNot Nothing OrElse _initializing Then Return
            Dim page = TryCast(SelectedTab, XtraTabPage)
            If page Is _shown Then Return
            Dim prev = _shown
            _shown = page
            If page IsNot Nothing Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, page))
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckSelection()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, XtraTabPage)
            If page Is Nothing Then Return
            page.Owner = Me
            If Not _order.Contains(page) Then
                _order.Add(page)
                ShowImage(page)
            End If
            If Not page.PageVisible AndAlso Not _moving Then
                ShowPage(page)
            ElseIf page Is _pending Then
                SelectedTabPage = _pending
            Else
                CheckSelection()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim page = TryCast(e.Control, XtraTabPage)
            If page IsNot Nothing AndAlso Not _moving Then _order.Remove(page)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        ''' <summary>The page selected while the designer sets the control up is taken as shown, without an event.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            If _pending Is Nothing Then _shown = TryCast(SelectedTab, XtraTabPage)
        End Sub
    End Class
End Namespace
