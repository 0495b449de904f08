' Stand-in for DevExpress.XtraBars (BarManager toolbars and their items): each bar shows as a ToolStrip
' on the manager's form (inside its dock control, or its StandaloneBarDockControl) with one button per
' link; a sub-item shows its links as a drop-down menu, a header item as a bold caption. A click,
' PerformClick or the item's shortcut pressed on the form raises ItemClick, once.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 2
        Width = 4
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum CheckBoxVisibility
        None
        BeforeText
        AfterText
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>The key combination that clicks an item.</summary>
    Public Class BarShortcut
        Public Shared ReadOnly Empty As New BarShortcut(Keys.None)
        Public ReadOnly Property Key As Keys

        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(IsExist, New KeysConverter().ConvertToString(Key), "")
        End Function
    End Class

    Public Class BarItemImageOptions
        Inherits ImageOptions
        Public Property LargeImage As Image
    End Class

    ''' <summary>An item of a bar; each link of it shows as a ToolStrip item that follows its settings.</summary>
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly ToolItems As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler
        Public Property Id As Integer
        Public Property Name As String
        Public Property PaintStyle As BarItemPaintStyle
        Public Property ItemShortcut As BarShortcut = BarShortcut.Empty
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public Property Manager As BarManager
        Public Property VisibleInSearchMenu As Boolean = True
        Public Property ShowItemShortcut As DefaultBoolean = DefaultBoolean.Default
        Private _shortcutText As String = ""
        Private _superTip As SuperToolTip
        Private _alignment As BarItemLinkAlignment

        Public Sub New()
            AddHandler ImageOptions.Changed, Sub() Update()
        End Sub

        ''' <summary>The shortcut as menus and tooltips show it; the shortcut's own keys when unset.</summary>
        Public Property ShortcutKeyDisplayString As String
            Get
                Return _shortcutText
            End Get
            Set(value As String)
                _shortcutText = If(value, "")
                Update()
            End Set
        End Property

        Public Property SuperTip As SuperToolTip
            Get
                Return _superTip
            End Get
            Set(value As SuperToolTip)
                _superTip = value
                Update()
            End Set
        End Property

        ''' <summary>Right puts the item's links at the far end of their bar.</summary>
        Public Property Alignment As BarItemLinkAlignment
            Get
                Return _alignment
            End Get
            Set(value As BarItemLinkAlignment)
                _alignment = value
                Update()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Update()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Update()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                Update()
            End Set
        End Property

        ''' <summary>Raises ItemClick as a click does; a disabled item does nothing.</summary>
        Public Sub PerformClick()
            If Enabled Then OnClick()
        End Sub

        Protected Overridable Sub OnClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Protected Sub Update()
            For Each t In ToolItems
                UpdateToolItem(t)
            Next
        End Sub

        ''' <summary>The tool item of a link: a button on a bar, a menu item in a drop-down.</summary>
        Friend Overridable Function CreateToolItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripButton, ToolStripItem))
            AddHandler t.Click, Sub() PerformClick()
            Return t
        End Function

        ''' <summary>The shortcut's text: ShortcutKeyDisplayString, else the shortcut's keys.</summary>
        Friend ReadOnly Property ShortcutText As String
            Get
                Return If(_shortcutText <> "", _shortcutText, ItemShortcut.ToString())
            End Get
        End Property

        Friend Overridable Sub UpdateToolItem(t As ToolStripItem)
            Dim tip = If(_superTip?.ToString(), "")
            ' An item without a caption shows its image only; the program's images are blank
            ' placeholders, so such an item shows its tooltip's title instead.
            t.Text = If(Caption <> "", Caption, tip.Split({Environment.NewLine}, StringSplitOptions.None)(0))
            t.Image = ImageOptions.Image
            t.DisplayStyle = If(t.Image Is Nothing OrElse PaintStyle = BarItemPaintStyle.Caption, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
            t.ToolTipText = If(tip <> "", tip, If(ShortcutText <> "", Caption & " (" & ShortcutText & ")", ""))
            t.Alignment = If(_alignment = BarItemLinkAlignment.Right, ToolStripItemAlignment.Right, ToolStripItemAlignment.Left)
            Dim menuItem = TryCast(t, ToolStripMenuItem)
            If menuItem IsNot Nothing AndAlso ShowItemShortcut <> DefaultBoolean.False Then menuItem.ShortcutKeyDisplayString = ShortcutText
            t.Enabled = Enabled
            t.Visible = Visibility <> BarItemVisibility.Never
        End Sub
    End Class

    ''' <summary>Fills a bar, a ribbon page or a drop-down with the tool items of links.</summary>
    Friend NotInheritable Class BarLinks
        ''' <summary>Removes the tool items (those of drop-downs too) and forgets them in their items.</summary>
        Public Shared Sub Clear(items As ToolStripItemCollection)
            For Each t In items.Cast(Of ToolStripItem).ToList()
                Dim d = TryCast(t, ToolStripDropDownItem)
                If d IsNot Nothing Then Clear(d.DropDownItems)
                TryCast(t.Tag, BarItem)?.ToolItems.Remove(t)
            Next
            items.Clear()
        End Sub

        ''' <summary>
        ''' Adds one tool item per shown link, following its item; a separator goes before a link that
        ''' begins a group (and before the first one where newGroup asks).
        ''' </summary>
        Public Shared Sub Append(items As ToolStripItemCollection, links As IEnumerable(Of LinkPersistInfo), inMenu As Boolean, Optional newGroup As Boolean = False)
            Dim first = True
            For Each link In links.Where(Function(l) l.Visible AndAlso l.Item IsNot Nothing).ToList()
                If (link.BeginGroup OrElse (first AndAlso newGroup)) AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                first = False
                Dim t = link.Item.CreateToolItem(link, inMenu)
                t.Tag = link.Item
                items.Add(t)
                link.Item.ToolItems.Add(t)
                link.Item.UpdateToolItem(t)
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A text on a bar (a status or a caption); it is not clicked.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Friend Overrides Function CreateToolItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel
        End Function
    End Class

    ''' <summary>A caption that heads a group of links in a menu or a ribbon, shown bold.</summary>
    Public Class BarHeaderItem
        Inherits BarItem

        Friend Overrides Function CreateToolItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Return New ToolStripLabel With {.Font = New Font(SystemFonts.MenuFont, FontStyle.Bold), .ForeColor = SystemColors.GrayText}
        End Function
    End Class

    ''' <summary>A menu: its links drop down under it. Opening the menu raises ItemClick.</summary>
    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property LinksPersistInfo As New BarItemLinkCollection
        Public Property ShowNavigationHeader As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
            AddHandler LinksPersistInfo.CollectionChanged, Sub() ToolItems.OfType(Of ToolStripDropDownItem).ToList().ForEach(AddressOf FillDropDown)
        End Sub

        Friend Overrides Function CreateToolItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripDropDownButton, ToolStripDropDownItem))
            AddHandler d.DropDownOpening, Sub() PerformClick()
            FillDropDown(d)
            Return d
        End Function

        Private Sub FillDropDown(d As ToolStripDropDownItem)
            BarLinks.Clear(d.DropDownItems)
            BarLinks.Append(d.DropDownItems, LinksPersistInfo, True)
        End Sub
    End Class

    ''' <summary>Buttons kept together on a ribbon; the stand-in drops its ItemLinks down under it.</summary>
    Public Class BarButtonGroup
        Inherits BarSubItem

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return LinksPersistInfo
            End Get
        End Property
    End Class

    ''' <summary>The links of a bar, menu or ribbon group; Add(item) links an item as the designer does.</summary>
    Public Class BarItemLinkCollection
        Inherits NotifyingCollection(Of LinkPersistInfo)

        Public Overloads Function Add(item As BarItem, Optional beginGroup As Boolean = False) As LinkPersistInfo
            Dim link As New LinkPersistInfo(item, beginGroup)
            Add(link)
            Return link
        End Function
    End Class

    ''' <summary>An item with a check mark; a click toggles Checked, which raises CheckedChanged.</summary>
    Public Class BarCheckItem
        Inherits BarItem
        Private _checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler
        Public Property CheckBoxVisibility As CheckBoxVisibility

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                Update()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
            End Set
        End Property

        Protected Overrides Sub OnClick()
            Checked = Not Checked
            MyBase.OnClick()
        End Sub

        Friend Overrides Sub UpdateToolItem(t As ToolStripItem)
            MyBase.UpdateToolItem(t)
            If TypeOf t Is ToolStripButton Then DirectCast(t, ToolStripButton).Checked = _checked
            If TypeOf t Is ToolStripMenuItem Then DirectCast(t, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    ''' <summary>An editor on a bar, made from Edit; EditValue follows it both ways.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Private _value As Object
        Private _editor As BaseEdit
        Public Event EditValueChanged As EventHandler
        Public Property Edit As RepositoryItem
        Public Property EditWidth As Integer = 100

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                If _editor IsNot Nothing Then _editor.EditValue = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateToolItem(link As LinkPersistInfo, inMenu As Boolean) As ToolStripItem
            Dim editor = If(Edit, New RepositoryItemTextEdit).CreateEditor()
            _editor = editor
            editor.Width = If(link.Width > 0, link.Width, EditWidth)
            editor.MinimumSize = editor.Size
            editor.EditValue = _value
            AddHandler editor.Enter, Sub() If Manager IsNot Nothing Then Manager.ActiveEditor = editor
            AddHandler editor.Leave, Sub() If Manager IsNot Nothing Then Manager.ActiveEditor = Nothing
            AddHandler editor.EditValueChanged, Sub()
                                                    If Manager IsNot Nothing AndAlso Manager.ActiveEditor Is Nothing Then Manager.ActiveEditor = editor
                                                    EditValue = editor.EditValue
                                                End Sub
            Return New ToolStripControlHost(editor)
        End Function

        Friend Overrides Sub UpdateToolItem(t As ToolStripItem)
            t.Enabled = Enabled
            t.Visible = Visibility <> BarItemVisibility.Never
        End Sub
    End Class

    ''' <summary>A link of an item on a bar, as the designer writes it.</summary>
    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Width As Integer
        Public Property Visible As Boolean = True
        Public Property PaintStyle As BarItemPaintStyle
        Public Property UserDefine As BarLinkUserDefines

        Public Sub New(item As BarItem, Optional beginGroup As Boolean = False)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.New(item)
            Me.UserDefine = userDefine
            Me.PaintStyle = paintStyle
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer)
            Me.New(item, beginGroup)
            Me.UserDefine = userDefine
            Me.Visible = visible
            Me.Width = width
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer, keyTip As Object, paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, caption, beginGroup, mostRecentlyUsed, visible, width)
            Me.PaintStyle = paintStyle
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
    End Class

    ''' <summary>A toolbar; the manager shows it as a ToolStrip of its links.</summary>
    Public Class Bar
        Inherits Component
        Private _visible As Boolean = True
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        Public Property Manager As BarManager
        ''' <summary>Where a bar docked Standalone is shown.</summary>
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property LinksPersistInfo As New BarItemLinkCollection
        Friend Strip As ToolStrip

        Public Sub New()
            AddHandler LinksPersistInfo.CollectionChanged, Sub() FillStrip()
        End Sub

        ''' <summary>Shows or hides the bar; its dock control takes the room it needs.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Strip Is Nothing Then Return
                Strip.Visible = value
                Manager?.SizeDocks()
            End Set
        End Property

        ''' <summary>Shows one ToolStrip item per visible link, following its item's settings.</summary>
        Friend Sub FillStrip()
            If Strip Is Nothing Then Return
            BarLinks.Clear(Strip.Items)
            BarLinks.Append(Strip.Items, LinksPersistInfo, False)
        End Sub
    End Class

    ''' <summary>The strip of the form's edge where the bars of that side are shown.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
    End Class

    ''' <summary>A dock control placed anywhere on the form (a panel's top); it shows the bars docked Standalone to it.</summary>
    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    ''' <summary>
    ''' Holds the bars and items of a form. It shows the bars once the form is set up (EndInit or the
    ''' form's handle), and watches the keys pressed on its form: an item's shortcut clicks the item
    ''' and is not passed on. A message filter catches the keys of the message loop; the form's
    ''' KeyDown (KeyPreview) catches those dispatched without it (DoEvents), so each fires once.
    ''' </summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, IMessageFilter
        Private _form As Control
        Private _initializing As Boolean
        Private _filtering As Boolean
        Public ReadOnly Property Bars As New NotifyingCollection(Of Bar)
        Public ReadOnly Property Items As New NotifyingCollection(Of BarItem)
        Public ReadOnly Property DockControls As New NotifyingCollection(Of BarDockControl)
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)
        Public Property MaxItemId As Integer
        Public Property ActiveEditor As BaseEdit

        Public Sub New()
            AddHandler Bars.CollectionChanged, Sub()
                                                   Bars.ToList().ForEach(Sub(b) b.Manager = Me)
                                                   Build()
                                               End Sub
            AddHandler Items.CollectionChanged, Sub() Items.ToList().ForEach(Sub(i) i.Manager = Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                If value Is _form Then Return
                _form = value
                If value Is Nothing Then Return
                AddHandler value.HandleCreated, Sub() Build()
                AddHandler value.Disposed, Sub() Dispose()
                Dim f = TryCast(value, Form)
                If f IsNot Nothing Then
                    f.KeyPreview = True
                    AddHandler f.KeyDown, AddressOf FormKeyDown
                End If
                If Not _filtering Then Application.AddMessageFilter(Me)
                _filtering = True
                Build()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Build()
        End Sub

        ''' <summary>Puts a ToolStrip for each new bar into the dock control of its side, or on the form.</summary>
        Private Sub Build()
            If _initializing OrElse _form Is Nothing Then Return
            Dim sides = {DockStyle.None, DockStyle.Left, DockStyle.Top, DockStyle.Right, DockStyle.Bottom, DockStyle.None}
            For Each bar In Bars.Where(Function(b) b.Strip Is Nothing).OrderByDescending(Function(b) b.DockRow).ThenByDescending(Function(b) b.DockCol)
                Dim strip As New ToolStrip With {.Text = bar.Text, .GripStyle = ToolStripGripStyle.Hidden, .Visible = bar.Visible}
                bar.Strip = strip
                bar.FillStrip()
                strip.Dock = If(sides(bar.DockStyle) = DockStyle.None, DockStyle.Top, sides(bar.DockStyle))
                If strip.Dock = DockStyle.Left OrElse strip.Dock = DockStyle.Right Then strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                Dim host As Control
                If bar.DockStyle = BarDockStyle.Standalone Then
                    host = If(bar.StandaloneBarDockControl, DockControls.OfType(Of StandaloneBarDockControl).FirstOrDefault())
                Else
                    host = DockControls.FirstOrDefault(Function(d) Not TypeOf d Is StandaloneBarDockControl AndAlso d.Dock = strip.Dock)
                End If
                Call If(host, _form).Controls.Add(strip)
            Next
            SizeDocks()
        End Sub

        ''' <summary>Gives each dock control the room of its shown bars.</summary>
        Friend Sub SizeDocks()
            For Each dock In DockControls
                Dim strips = dock.Controls.OfType(Of ToolStrip)().Where(Function(s) Bars.Any(Function(b) b.Strip Is s AndAlso b.Visible)).ToList()
                Dim horizontal = dock.Dock = DockStyle.Top OrElse dock.Dock = DockStyle.Bottom OrElse TypeOf dock Is StandaloneBarDockControl
                If horizontal Then dock.Height = strips.Sum(Function(s) s.Height) Else dock.Width = strips.Sum(Function(s) s.Width)
            Next
        End Sub

        ''' <summary>Clicks the enabled, shown item whose shortcut is these keys; False when there is none.</summary>
        Public Function ProcessShortcut(keyData As Keys) As Boolean
            Dim item = Items.FirstOrDefault(Function(i) i.ItemShortcut.IsExist AndAlso i.ItemShortcut.Key = keyData AndAlso i.Enabled AndAlso i.Visibility <> BarItemVisibility.Never)
            If item Is Nothing Then Return False
            item.PerformClick()
            Return True
        End Function

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_KEYDOWN = &H100, WM_SYSKEYDOWN = &H104
            If (m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN) OrElse _form Is Nothing OrElse _form.IsDisposed Then Return False
            Dim target = Control.FromChildHandle(m.HWnd)
            If target Is Nothing OrElse Not (target Is _form OrElse _form.Contains(target)) Then Return False
            Return ProcessShortcut(CType(m.WParam.ToInt64() And &HFFFF, Keys) Or Control.ModifierKeys)
        End Function

        Private Sub FormKeyDown(sender As Object, e As KeyEventArgs)
            If Not e.Handled AndAlso ProcessShortcut(e.KeyData) Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If _filtering Then Application.RemoveMessageFilter(Me)
            _filtering = False
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
