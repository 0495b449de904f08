' Stand-in for the DevExpress containers and buttons: PanelControl, GroupControl (a captioned panel
' whose header buttons raise CustomButtonClick), SimpleButton, the XtraTab pages and the button-panel
' types (DevExpress.XtraEditors.ButtonPanel, .ButtonsPanelControl, DevExpress.XtraBars.Docking2010).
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
    Public Class ImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Shadows Property BorderStyle As Controls.BorderStyles

        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
    End Class

    ''' <summary>A panel with a caption bar; each custom header button is a button after the caption.</summary>
    Public Class GroupControl
        Inherits PanelControl
        Private Const HeaderHeight As Integer = 22
        Public Event CustomButtonClick As BaseButtonEventHandler
        Public ReadOnly Property CustomHeaderButtons As New NotifyingCollection(Of IBaseButton)
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public ReadOnly Property CaptionImageOptions As New ImageOptions
        Private ReadOnly _buttons As New List(Of Button)

        Public Sub New()
            Padding = New Padding(2, HeaderHeight, 2, 2)
            AddHandler CustomHeaderButtons.CollectionChanged, AddressOf ButtonsChanged
        End Sub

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
            Dim x = TextRenderer.MeasureText(Text, HeaderFont).Width + 12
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
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, 0, 0, Width, HeaderHeight)
            e.Graphics.DrawRectangle(Pens.Silver, 0, 0, Width - 1, Height - 1)
            TextRenderer.DrawText(e.Graphics, Text, HeaderFont, New Rectangle(4, 0, Width, HeaderHeight), ForeColor, TextFormatFlags.VerticalCenter)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab
    Public Class XtraTabPage
        Inherits TabPage
    End Class

    ''' <summary>A TabControl of XtraTabPages; a page chosen before it is added is selected once it is.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _pending As XtraTabPage

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return If(_pending, TryCast(SelectedTab, XtraTabPage))
            End Get
            Set(value As XtraTabPage)
                _pending = Nothing
                If TabPages.Contains(value) Then SelectedTab = value Else _pending = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is _pending Then SelectedTabPage = _pending
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
