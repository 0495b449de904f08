' Stand-in for DevExpress.XtraBars.Ribbon (RibbonForm, RibbonControl, its pages and groups), the
' RichEdit ribbon pages, the bar commands and the Charts ribbon items that the bulk mail form declares.
' A ribbon shows its pages' captions as a strip of tabs and the selected page's groups as one toolbar
' (a separator between groups); its items raise ItemClick on a click or on their shortcut, through the
' ribbon's own bar manager.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraBars.Commands
    ''' <summary>The drop-down gallery of a ribbon command (declared by the designer, not shown).</summary>
    Public Class CommandBarGalleryDropDown
        Inherits Component
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
        Office2019
        OfficeUniversal
        TabletOffice
        MacOffice
    End Enum

    Public Enum RibbonControlColorScheme
        [Default]
        Yellow
        Blue
        Green
        Orange
        Red
        Purple
        DarkBlue
        Teal
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonPageCategoriesOptions
        Public Property ShowCaptions As Boolean = True
    End Class

    ''' <summary>The bar manager of a ribbon: it holds the ribbon's items and clicks them on their shortcuts.</summary>
    Public Class RibbonBarManager
        Inherits BarManager
        Public ReadOnly Property Ribbon As RibbonControl

        Public Sub New(ribbon As RibbonControl)
            Me.Ribbon = ribbon
        End Sub
    End Class

    ''' <summary>A group of item links on a ribbon page.</summary>
    Public Class RibbonPageGroup
        Inherits Component
        Private _text As String = ""
        Friend Page As RibbonPage
        Public Property Name As String
        Public Property AllowTextClipping As Boolean = True
        Public Property CaptionButtonVisible As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection

        Public Sub New()
            AddHandler ItemLinks.CollectionChanged, Sub() Page?.Changed()
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Page?.Changed()
            End Set
        End Property
    End Class

    ''' <summary>A page of a ribbon: a tab whose groups show the links of their items.</summary>
    Public Class RibbonPage
        Inherits Component
        Private _text As String = ""
        Friend Ribbon As RibbonControl
        Public Property Name As String
        Public ReadOnly Property Groups As New NotifyingCollection(Of RibbonPageGroup)

        Public Sub New()
            AddHandler Groups.CollectionChanged, Sub() Changed()
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            Ribbon?.Rebuild()
        End Sub
    End Class

    ''' <summary>A coloured set of context pages (table tools, header/footer tools).</summary>
    Public Class RibbonPageCategory
        Inherits Component
        Public Property Name As String
        Public Property Text As String = ""
        Public ReadOnly Property Pages As New NotifyingCollection(Of RibbonPage)
    End Class

    ''' <summary>
    ''' The ribbon: a strip with the captions of its visible pages, and below it the selected page's
    ''' groups as a toolbar. It holds its own items (through its RibbonBarManager, which clicks an
    ''' item on its shortcut pressed on the ribbon's form) and docks at its form's top.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _headers As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .CanOverflow = False}
        Private ReadOnly _strips As New Dictionary(Of RibbonPage, ToolStrip)
        Private _selected As RibbonPage
        Private _initializing As Boolean
        Private _headersMode As ShowPageHeadersMode = ShowPageHeadersMode.Default
        Public ReadOnly Property Manager As RibbonBarManager
        Public ReadOnly Property Pages As New NotifyingCollection(Of RibbonPage)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem With {.Name = "ExpandCollapseItem", .Caption = "Şeridi Daralt/Genişlet"}
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property OptionsPageCategories As New RibbonPageCategoriesOptions
        Public ReadOnly Property ApplicationButtonImageOptions As New ImageOptions
        Public Property ApplicationButtonText As String = ""
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property ColorScheme As RibbonControlColorScheme
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowExpandCollapseButton As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowPageHeadersInFormCaption As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowQatLocationSelector As Boolean = True
        Public Property ShowToolbarCustomizeItem As Boolean = True

        Public Sub New()
            Manager = New RibbonBarManager(Me)
            Dock = DockStyle.Top
            Controls.Add(_headers)
            AddHandler Pages.CollectionChanged, Sub() Rebuild()
        End Sub

        Public ReadOnly Property Items As NotifyingCollection(Of BarItem)
            Get
                Return Manager.Items
            End Get
        End Property

        Public ReadOnly Property RepositoryItems As NotifyingCollection(Of Repository.RepositoryItem)
            Get
                Return Manager.RepositoryItems
            End Get
        End Property

        Public Property MaxItemId As Integer
            Get
                Return Manager.MaxItemId
            End Get
            Set(value As Integer)
                Manager.MaxItemId = value
            End Set
        End Property

        Public Property ShowPageHeadersMode As ShowPageHeadersMode
            Get
                Return _headersMode
            End Get
            Set(value As ShowPageHeadersMode)
                _headersMode = value
                ShowSelected()
            End Set
        End Property

        ''' <summary>The page whose groups are shown; a page not on the ribbon is not selected.</summary>
        Public Property SelectedPage As RibbonPage
            Get
                Return _selected
            End Get
            Set(value As RibbonPage)
                If value Is _selected OrElse (value IsNot Nothing AndAlso Not Pages.Contains(value)) Then Return
                _selected = value
                ShowSelected()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebuild()
        End Sub

        ''' <summary>Makes the page tabs and one toolbar per page again from the pages, groups and links.</summary>
        Friend Sub Rebuild()
            If _initializing Then Return
            SuspendLayout()
            BarLinks.Clear(_headers.Items)
            For Each strip In _strips.Values
                BarLinks.Clear(strip.Items)
                Controls.Remove(strip)
                strip.Dispose()
            Next
            _strips.Clear()
            For Each page In Pages
                page.Ribbon = Me
                Dim p = page
                Dim header As New ToolStripButton(page.Text)
                AddHandler header.Click, Sub() SelectedPage = p
                _headers.Items.Add(header)
                Dim strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .Text = page.Text}
                For Each group In page.Groups
                    group.Page = page
                    BarLinks.Append(strip.Items, group.ItemLinks, False, True)
                Next
                _strips(page) = strip
                Controls.Add(strip)
            Next
            _headers.SendToBack()
            If _selected Is Nothing OrElse Not Pages.Contains(_selected) Then _selected = Pages.FirstOrDefault()
            ShowSelected()
            ResumeLayout()
        End Sub

        ''' <summary>Shows the selected page's toolbar and marks its tab; the ribbon takes the height they need.</summary>
        Private Sub ShowSelected()
            If _initializing Then Return
            Dim headersShown = _headersMode <> ShowPageHeadersMode.Hide AndAlso
                               (_headersMode <> ShowPageHeadersMode.ShowOnMultiplePages OrElse Pages.Count > 1)
            _headers.Visible = headersShown
            For i = 0 To Pages.Count - 1
                If i < _headers.Items.Count Then DirectCast(_headers.Items(i), ToolStripButton).Checked = Pages(i) Is _selected
            Next
            For Each pair In _strips
                pair.Value.Visible = pair.Key Is _selected
            Next
            Dim body = If(_selected IsNot Nothing AndAlso _strips.ContainsKey(_selected), _strips(_selected).Height, 0)
            Height = If(headersShown, _headers.Height, 0) + body
        End Sub

        ''' <summary>Lets the ribbon's bar manager watch the keys of the form the ribbon is put on.</summary>
        Friend Sub AttachTo(form As Form)
            If form IsNot Nothing AndAlso Manager.Form Is Nothing Then Manager.Form = form
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            AttachTo(FindForm())
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            AttachTo(FindForm())
        End Sub
    End Class

    ''' <summary>A form with a ribbon at its top.</summary>
    Public Class RibbonForm
        Inherits XtraForm
        Private _ribbon As RibbonControl

        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                value?.AttachTo(Me)
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.UI
    ' The rich-text editor's ribbon pages, groups and categories: plain pages and groups that the
    ' designer fills with its own links.
    Public Class HomeRibbonPage
        Inherits XtraBars.Ribbon.RibbonPage
    End Class
    Public Class InsertRibbonPage
        Inherits XtraBars.Ribbon.RibbonPage
    End Class
    Public Class TableDesignRibbonPage
        Inherits XtraBars.Ribbon.RibbonPage
    End Class
    Public Class HeaderFooterToolsDesignRibbonPage
        Inherits XtraBars.Ribbon.RibbonPage
    End Class
    Public Class TableToolsRibbonPageCategory
        Inherits XtraBars.Ribbon.RibbonPageCategory
    End Class
    Public Class HeaderFooterToolsRibbonPageCategory
        Inherits XtraBars.Ribbon.RibbonPageCategory
    End Class
    Public Class TableStylesRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
    Public Class TableStyleOptionsRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
    Public Class HeaderFooterToolsDesignOptionsRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
    Public Class HeaderFooterToolsDesignNavigationRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
    Public Class HeaderFooterToolsDesignCloseRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
End Namespace

Namespace DevExpress.XtraCharts.UI
    ' The chart commands of a ribbon (declared by the bulk mail form's designer only): buttons.
    Public Class CreateBarBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CreateLineBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CreatePieBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CreateRotatedBarBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CreateAreaBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CreateOtherSeriesTypesBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class ChangePaletteGalleryBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class ChangeAppearanceGalleryBaseItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class RunDesignerChartItem
        Inherits XtraBars.BarButtonItem
    End Class
End Namespace
