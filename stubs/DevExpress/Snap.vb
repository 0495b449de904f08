' Stand-in for DevExpress.Snap (SnapControl) and the DevExpress.XtraRichEdit view settings it takes: the
' control holds an HTML document, shows its text in a rich text box (an edit there makes the document
' the edited text), and saves and loads the HTML as a file. The Snap ribbon commands of the bulk mail
' form's designer are bar items.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports DevExpress.XtraRichEdit

Namespace DevExpress.XtraRichEdit
    Public Enum RichEditViewType
        Simple
        Draft
        PrintLayout
    End Enum

    Public Enum RichEditRulerVisibility
        Auto
        Visible
        Hidden
    End Enum

    Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility = RichEditRulerVisibility.Auto
    End Class

    Public Class RichEditControlOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
    End Class
End Namespace

Namespace DevExpress.Snap
    ''' <summary>
    ''' A document editor. HtmlText gives back the HTML it was given (or loaded) as long as the text is
    ''' not edited; an edit makes it the edited text as HTML, a line a paragraph break.
    ''' </summary>
    Public Class SnapControl
        Inherits Control
        Private ReadOnly _box As New RichTextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .DetectUrls = False}
        Private _html As String = ""
        Private _showing As Boolean
        Public ReadOnly Property Options As New RichEditControlOptions
        Public Property ActiveViewType As RichEditViewType = RichEditViewType.PrintLayout

        Public Sub New()
            Controls.Add(_box)
            AddHandler _box.TextChanged, Sub()
                                             If Not _showing Then _html = ToHtml(_box.Text)
                                         End Sub
        End Sub

        Public Property HtmlText As String
            Get
                Return _html
            End Get
            Set(value As String)
                _html = If(value, "")
                _showing = True
                Try
                    _box.Text = ToText(_html)
                Finally
                    _showing = False
                End Try
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _box.ReadOnly
            End Get
            Set(value As Boolean)
                _box.ReadOnly = value
            End Set
        End Property

        ''' <summary>Writes the document's HTML to the file.</summary>
        Public Sub SaveDocument(fileName As String)
            File.WriteAllText(fileName, _html, New UTF8Encoding(False))
        End Sub

        ''' <summary>Reads the document's HTML from the file.</summary>
        Public Sub LoadDocument(fileName As String)
            HtmlText = File.ReadAllText(fileName)
        End Sub

        ''' <summary>Starts an empty document.</summary>
        Public Sub CreateNewDocument(Optional raiseInvalidOperation As Boolean = False)
            HtmlText = ""
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _box.Focus()
        End Sub

        ''' <summary>The text an HTML document shows: no head, styles or scripts; block ends and breaks as new lines.</summary>
        Friend Shared Function ToText(html As String) As String
            Dim t = Regex.Replace(html, "<(head|style|script)[^>]*>.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            t = Regex.Replace(t, "\r?\n", " ")
            t = Regex.Replace(t, "<br\s*/?>|</(p|div|tr|li|h[1-6])\s*>", vbLf, RegexOptions.IgnoreCase)
            t = Regex.Replace(t, "<[^>]*>", "")
            Return WebUtility.HtmlDecode(t).Trim(ControlChars.Lf, " "c).Replace(vbLf, Environment.NewLine)
        End Function

        ''' <summary>A text as an HTML document, each line a paragraph.</summary>
        Friend Shared Function ToHtml(text As String) As String
            Dim lines = text.Replace(vbCr, "").Split(ControlChars.Lf).Select(Function(l) "<p>" & If(l = "", "&nbsp;", WebUtility.HtmlEncode(l)) & "</p>")
            Return "<html><body>" & String.Join("", lines) & "</body></html>"
        End Function
    End Class
End Namespace

Namespace DevExpress.Snap.Design
    Public Class RepositoryItemEditorRowLimitEdit
        Inherits XtraEditors.Repository.RepositoryItem
    End Class
End Namespace

Namespace DevExpress.Snap.Extensions.UI
    ' The Snap ribbon commands (declared by the bulk mail form's designer only): bar items.
    Public Class CommandBarItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class CommandBarCheckItem
        Inherits XtraBars.BarCheckItem
    End Class
    Public Class CommandBarSubItem
        Inherits XtraBars.BarSubItem
    End Class
    Public Class ChangeEditorRowLimitItem
        Inherits XtraBars.BarEditItem
    End Class
    Public Class MailMergeDataSourceItem
        Inherits XtraBars.BarButtonItem
    End Class
    Public Class MailMergeCurrentRecordItem
        Inherits XtraBars.BarEditItem
    End Class
    Public Class RepositoryItemMailMergeCurrentRecordEdit
        Inherits XtraEditors.Repository.RepositoryItem
    End Class
    Public Class TableCellStylesRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class
End Namespace
