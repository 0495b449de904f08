Namespace Obredex.Forms
    ''' <summary>
    ''' The pickers' one base: lists a table with a search box; Enter or a double-click hands the
    ''' chosen rows back in Result (each column copied into the result's property of the same name)
    ''' and closes with OK, Esc closes with Cancel.
    ''' </summary>
    Public Class ListeFormu(Of T As New)
        Inherits DevExpress.XtraEditors.XtraForm
        Public ReadOnly Result As New List(Of T)
        Public ReadOnly txtAra As New DevExpress.XtraEditors.TextEdit With {.Dock = DockStyle.Top}
        Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .RowHeadersVisible = False}
        Private ReadOnly _sorgu As String
        Private ReadOnly _araKolonlari As String()
        Private ReadOnly _siralama As String
        Private ReadOnly _parametreler As New Dictionary(Of String, Object)

        ''' <param name="sorgu">SELECT … WHERE …, to which the search condition is appended with AND.</param>
        Public Sub New(baslik As String, sorgu As String, araKolonlari As String(), siralama As String, coklu As Boolean)
            _sorgu = sorgu
            _araKolonlari = araKolonlari
            _siralama = siralama
            Text = baslik
            Size = New Size(720, 480)
            StartPosition = FormStartPosition.CenterParent
            KeyPreview = True
            Liste.MultiSelect = coklu
            Controls.Add(Liste)
            Controls.Add(txtAra)
            AddHandler txtAra.TextChanged, Sub() If IsHandleCreated Then Listele()
            AddHandler Liste.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then Sec()
        End Sub

        ''' <summary>A value the query's own @parameters take.</summary>
        Protected Sub Parametre(ad As String, deger As Object)
            _parametreler(ad) = deger
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Listele()
            txtAra.Select()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                Sec()
            ElseIf e.KeyCode = Keys.Escape Then
                DialogResult = DialogResult.Cancel
            ElseIf e.KeyCode = Keys.Down AndAlso txtAra.ContainsFocus Then
                Liste.Focus()
            End If
        End Sub

        ''' <summary>Reads the rows that hold the search text in one of the search columns; a "*" in it stands for any text, as on the slip.</summary>
        Public Sub Listele()
            Dim sql = _sorgu
            Dim ara = txtAra.Text.Trim
            If ara <> "" Then sql &= " AND (" & String.Join(" OR ", _araKolonlari.Select(Function(k) k & " LIKE @ARA")) & ")"
            sql &= " ORDER BY " & _siralama
            Dim prm = _parametreler.SelectMany(Function(p) {CObj(p.Key), p.Value}).ToList
            If ara <> "" Then prm.InsertRange(0, {"@ARA", "%" & ara.Replace("*", "%") & "%"})
            Liste.DataSource = Data.Eta.VeriErisim.Tablo(sql, prm.ToArray)
        End Sub

        ''' <summary>Hands the selected rows back in Result and closes with OK.</summary>
        Public Sub Sec()
            Result.Clear()
            Dim satirlar = Liste.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).ToList
            If satirlar.Count = 0 AndAlso Liste.CurrentRow IsNot Nothing Then satirlar.Add(Liste.CurrentRow)
            For Each satir In satirlar
                Dim row = DirectCast(satir.DataBoundItem, DataRowView).Row
                Dim sonuc As New T
                Data.DataFill.Nesne(sonuc, row)
                Result.Add(sonuc)
            Next
            If Result.Count > 0 Then DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
