Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace Obredex.Editors
    ''' <summary>
    ''' A user's grid layouts: each column's width and position, kept per user, key and view in
    ''' LayoutPath\KulKod\key.ViewName.txt (key.txt for a view without a name), one "field, width,
    ''' visible index" line per column; so two views of a form saved under one key keep each its own.
    ''' </summary>
    Public Class SaveRestore
        Private ReadOnly _klasor As String

        Public Sub New(layoutPath As String, kulKod As String)
            _klasor = IO.Path.Combine(layoutPath, kulKod)
        End Sub

        ''' <summary>Restores the view's saved layout now and saves it when its form closes.</summary>
        Public Sub EventObject(view As GridView, anahtar As String)
            Dim dosya = IO.Path.Combine(_klasor, anahtar & If(String.IsNullOrEmpty(view.Name), "", "." & view.Name) & ".txt")
            If IO.File.Exists(dosya) Then
                For Each satir In IO.File.ReadAllLines(dosya)
                    Dim p = satir.Split(ControlChars.Tab)
                    Dim kolon = If(p.Length = 3, view.Columns.ColumnByFieldName(p(0)), Nothing)
                    If kolon Is Nothing Then Continue For
                    kolon.Width = CInt(p(1))
                    kolon.VisibleIndex = CInt(p(2))
                Next
            End If
            Dim form = view.GridControl?.FindForm
            If form Is Nothing Then Return
            AddHandler form.FormClosed, Sub()
                                            IO.Directory.CreateDirectory(_klasor)
                                            IO.File.WriteAllLines(dosya, view.Columns.Cast(Of GridColumn).OrderBy(Function(k) If(k.Visible, k.VisibleIndex, Integer.MaxValue)).
                                                Select(Function(k) k.FieldName & vbTab & k.Width & vbTab & k.VisibleIndex))
                                        End Sub
        End Sub

        ''' <summary>Restores the splitter's saved position now and saves it when its form closes (LayoutPath\KulKod\key.split.txt).</summary>
        Public Sub EventObject(bolme As DevExpress.XtraEditors.SplitContainerControl, anahtar As String)
            Dim dosya = IO.Path.Combine(_klasor, anahtar & ".split.txt")
            Dim konum As Integer
            If IO.File.Exists(dosya) AndAlso Integer.TryParse(IO.File.ReadAllText(dosya).Trim, konum) AndAlso konum > 0 Then bolme.SplitterPosition = konum
            Dim form = bolme.FindForm
            If form Is Nothing Then Return
            AddHandler form.FormClosed, Sub()
                                            IO.Directory.CreateDirectory(_klasor)
                                            IO.File.WriteAllText(dosya, CStr(bolme.SplitterPosition))
                                        End Sub
        End Sub
    End Class
End Namespace
