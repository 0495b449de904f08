' Edits the attribute rows of one stock code in a separate copy of a shared DataTable, so the
' shared table changes only when "Tamam" is pressed. The constructor clones the table's columns,
' imports the code's current rows into the clone and binds the grid to it; rows added in the grid
' get the stock code filled in. Tamam removes the code's rows from the shared table, imports the
' kept rows of the copy, then sets DialogResult to OK. Which columns show, and their captions,
' come from a fixed map applied each time the grid finishes binding.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' A line's attributes: the rows of the attributes table that belong to one stock code
''' (STKHAROZSTKKOD), edited in a copy; "Tamam" puts the copy back into the table, "Vazgeç" leaves
''' the table as it was.
''' </summary>
Public Class FrmOzellik
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    Private ReadOnly _tablo As DataTable
    Private ReadOnly _stkKod As String
    Private ReadOnly _kopya As DataTable
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AllowUserToDeleteRows = True,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public ReadOnly btnTamam As New Button With {.Text = "Tamam", .Width = 90}
    Public ReadOnly btnVazgec As New Button With {.Text = "Vazgeç", .Width = 90, .DialogResult = DialogResult.Cancel}

    Private Shared ReadOnly Basliklar As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"STKHAROZELLIK", "Özellik"}, {"STKHARDEGER", "Değer"}, {"STKHARDEGER2", "Değer 2"}, {"STKHARDEGER3", "Değer 3"},
        {"STKHARDEGER4", "Değer 4"}, {"STKHARDEGER5", "Değer 5"}}

    Public Sub New(tablo As DataTable, stkKod As String, stkCins As String)
        _tablo = tablo
        _stkKod = If(stkKod, "").Trim
        Text = "Özellikler - " & _stkKod & " " & stkCins
        Size = New Size(760, 380)
        StartPosition = FormStartPosition.CenterParent
        CancelButton = btnVazgec
        ' Clone copies only the columns, not the rows, so the copy starts empty and grid edits
        ' cannot touch the caller's table before Tamam.
        _kopya = tablo.Clone
        For Each r As DataRow In tablo.Rows
            ' Deleted rows are skipped because their fields cannot be read. Codes are compared
            ' after trimming, so "A1 " matches "A1".
            If r.RowState <> DataRowState.Deleted AndAlso r("STKHAROZSTKKOD").ToString.Trim = _stkKod Then _kopya.ImportRow(r)
        Next
        Liste.DataSource = _kopya
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        alt.Controls.AddRange({btnVazgec, btnTamam})
        Controls.Add(Liste)
        Controls.Add(alt)
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
        ' A row the user adds gets the stock code at once, so it still belongs to this code
        ' although that column is hidden.
        AddHandler Liste.DefaultValuesNeeded, Sub(s, e) e.Row.Cells("STKHAROZSTKKOD").Value = _stkKod
        AddHandler btnTamam.Click, Sub() Tamam()
    End Sub

    Private Sub Kolonlar()
        For Each k As DataGridViewColumn In Liste.Columns
            ' Only columns named in Basliklar are shown; the stock code column stays hidden. The
            ' lookup ignores case.
            k.Visible = Basliklar.ContainsKey(k.DataPropertyName)
            If k.Visible Then k.HeaderText = Basliklar(k.DataPropertyName)
        Next
    End Sub

    ''' <summary>Replaces the stock code's rows of the table by the edited ones (rows without an attribute are left out).</summary>
    Private Sub Tamam()
        Try
            ' Commits the cell being edited and then the current row, so the last typed value
            ' reaches the copy before it is read below.
            Liste.EndEdit()
            Liste.BindingContext(Liste.DataSource).EndCurrentEdit()
            ' ToList takes a snapshot first, because rows cannot be removed from the collection
            ' while it is being enumerated.
            For Each r In _tablo.Rows.Cast(Of DataRow).Where(Function(x) x.RowState <> DataRowState.Deleted AndAlso x("STKHAROZSTKKOD").ToString.Trim = _stkKod).ToList
                _tablo.Rows.Remove(r)
            Next
            For Each r As DataRow In _kopya.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                ' Rows with a blank attribute are dropped, so empty grid lines are not carried
                ' back.
                If r("STKHAROZELLIK").ToString.Trim = "" Then Continue For
                r("STKHAROZSTKKOD") = _stkKod
                ' ImportRow copies the row's values together with its row state into the shared
                ' table.
                _tablo.ImportRow(r)
            Next
            ' When ShowDialog is used, this ends the dialog with OK; after an exception it stays
            ' unset and the form stays open.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
