Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Exports a grid's rows: the user picks a format and a file, "Dışa Ver" writes it.
''' </summary>
Public Class FrmExport
    Inherits DevExpress.XtraEditors.XtraForm
    Private ReadOnly _view As GridView
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    ''' <summary>
    ''' DropDownList allows only the listed formats. Items are added in the same order as _bicimler,
    ''' so SelectedIndex indexes that list directly.
    ''' </summary>
    Public ReadOnly cmbFormat As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(90, 12), .Width = 260}
    Public ReadOnly txtDosya As New DevExpress.XtraEditors.ButtonEdit With {.Location = New Point(90, 42), .Width = 260}
    Public ReadOnly btnDisaVer As New Button With {.Text = "Dışa Ver", .Location = New Point(194, 76), .Width = 75}
    Private ReadOnly btnKapat As New Button With {.Text = "Kapat", .Location = New Point(275, 76), .Width = 75, .DialogResult = DialogResult.Cancel}

    ''' <summary>The formats: caption, file extension and the view's export.</summary>
    Private ReadOnly _bicimler As New List(Of Tuple(Of String, String, Action(Of String)))

    Public Sub New(view As GridView, baslik As String)
        _view = view
        Text = "Dışa Ver - " & baslik
        ClientSize = New Size(364, 112)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        CancelButton = btnKapat
        ' Each entry ties a caption and a file extension to one export method of the view given to
        ' the form.
        _bicimler.Add(Tuple.Create("Excel (xlsx)", "xlsx", New Action(Of String)(AddressOf view.ExportToXlsx)))
        _bicimler.Add(Tuple.Create("Excel 97-2003 (xls)", "xls", New Action(Of String)(AddressOf view.ExportToXls)))
        _bicimler.Add(Tuple.Create("PDF", "pdf", New Action(Of String)(AddressOf view.ExportToPdf)))
        _bicimler.Add(Tuple.Create("Word (rtf)", "rtf", New Action(Of String)(AddressOf view.ExportToRtf)))
        _bicimler.Add(Tuple.Create("HTML", "html", New Action(Of String)(AddressOf view.ExportToHtml)))
        _bicimler.Add(Tuple.Create("MHT", "mht", New Action(Of String)(AddressOf view.ExportToMht)))
        _bicimler.Add(Tuple.Create("CSV", "csv", New Action(Of String)(AddressOf view.ExportToCsv)))
        _bicimler.Add(Tuple.Create("Metin (txt)", "txt", New Action(Of String)(AddressOf view.ExportToText)))
        For Each b In _bicimler
            cmbFormat.Items.Add(b.Item1)
        Next
        ' Selecting the first entry up front keeps Bicim from reading index -1 and matches the
        ' .xlsx default file name.
        cmbFormat.SelectedIndex = 0
        txtDosya.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton)
        ' The default file is the title plus .xlsx in the user's documents folder.
        txtDosya.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), baslik & ".xlsx")
        Controls.Add(New Label With {.Text = "Biçim", .Location = New Point(12, 15), .AutoSize = True})
        Controls.Add(New Label With {.Text = "Dosya", .Location = New Point(12, 45), .AutoSize = True})
        Controls.AddRange({cmbFormat, txtDosya, btnDisaVer, btnKapat})
        AddHandler cmbFormat.SelectedIndexChanged, AddressOf BicimDegisti
        AddHandler txtDosya.ButtonClick, AddressOf DosyaSec
        AddHandler btnDisaVer.Click, AddressOf DisaVer
        ' shown with Show (not ShowDialog) the buttons' dialog results do not close the form
        AddHandler btnKapat.Click, Sub() If Not Modal Then Close()
    End Sub

    Private ReadOnly Property Bicim As Tuple(Of String, String, Action(Of String))
        Get
            Return _bicimler(cmbFormat.SelectedIndex)
        End Get
    End Property

    Private Sub BicimDegisti(sender As Object, e As EventArgs)
        ' Changing the format swaps only the extension; for example, Stok.xlsx becomes Stok.pdf
        ' for PDF. An empty box stays empty.
        If txtDosya.Text.Trim <> "" Then txtDosya.Text = IO.Path.ChangeExtension(txtDosya.Text.Trim, Bicim.Item2)
    End Sub

    Private Sub DosyaSec(sender As Object, e As EventArgs)
        ' The dialog filters to the chosen format's extension and starts from the file name alone,
        ' without its folder.
        Using dlg As New SaveFileDialog With {.Filter = Bicim.Item1 & "|*." & Bicim.Item2, .FileName = IO.Path.GetFileName(txtDosya.Text)}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = dlg.FileName
        End Using
    End Sub

    ''' <summary>Writes the grid's rows to the file in the chosen format and closes.</summary>
    Private Sub DisaVer(sender As Object, e As EventArgs)
        Try
            If txtDosya.Text.Trim = "" Then
                Msg.Mesaj("Dosya seçiniz.", False)
                Exit Sub
            End If
            ' The chosen export is called with the trimmed path. If it throws, the Catch shows the
            ' error and the form stays open so the user can try again.
            Bicim.Item3.Invoke(txtDosya.Text.Trim)
            DialogResult = DialogResult.OK
            ' A modal form closes through the DialogResult set above, so Close is needed only when
            ' the form was opened with Show.
            If Not Modal Then Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
