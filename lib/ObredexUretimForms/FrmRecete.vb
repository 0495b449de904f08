Imports System.Reflection
Imports ObredexCommon.Obredex.Data.Eta.Models.ModelUretimGrup

''' <summary>
''' A production recipe handed in (TURTRECKART with its TURTRECDETAY lines): shows its header and
''' lines, lets quantities and texts be changed and lines be removed, and saves it, replacing a
''' saved recipe of the same code after asking.
''' </summary>
Public Class FrmRecete
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Never Nothing, because the constructor puts a new TURTRECKART in its place. Topla writes the
    ''' edited header and lines back into this same object.
    ''' </summary>
    Public ReadOnly Recete As TURTRECKART
    Public ReadOnly txtKod As New TextBox With {.Width = 200}
    Public ReadOnly txtMamKod As New TextBox With {.Width = 200}
    Public ReadOnly txtMamCins As New TextBox With {.Width = 360}
    Public ReadOnly txtAciklama As New TextBox With {.Width = 360}
    Public ReadOnly txtAciklama2 As New TextBox With {.Width = 360}
    Public ReadOnly chkKullanimda As New CheckBox With {.Text = "Kullanımda", .AutoSize = True}
    ''' <summary>
    ''' Rows removed here are deleted from _satirlar, the grid's data source, so Topla leaves them
    ''' out.
    ''' </summary>
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = True,
        .RowHeadersVisible = True, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet (F2)", .AutoSize = True}
    Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .AutoSize = True, .DialogResult = DialogResult.Cancel}
    Private ReadOnly Msg As Messages
    Private ReadOnly _satirlar As DataTable
    ''' <summary>
    ''' One list drives the grid columns, the copying of lines in and out, and the INSERT column
    ''' list, so each property's name must match a TURTRECDETAY column. Properties of generic type,
    ''' Nullable ones included, are left out of all three.
    ''' </summary>
    Private Shared ReadOnly DetayAlanlari As PropertyInfo() = GetType(TURTRECDETAY).GetProperties.Where(Function(p) p.CanWrite AndAlso Not p.PropertyType.IsGenericType).ToArray
    ''' <summary>
    ''' Columns with a heading here are shown under it; Kolonlar hides any other column.
    ''' </summary>
    Private Shared ReadOnly Basliklar As New Dictionary(Of String, String) From {
        {"URTRECPARENT", "Yer"}, {"URTRECSATIRTIP", "Satır Tipi"}, {"URTRECSTKKOD", "Stok Kodu"}, {"URTRECSTKCINS", "Cinsi"}, {"URTRECSTKBRM", "Birim"},
        {"URTRECMIKTAR", "Miktar"}, {"URTRECKALITE", "Kalite"}, {"URTRECACIKLAMA", "Açıklama"}, {"URTRECISTASYON", "İstasyon"}, {"URTRECOPR", "Operasyon"},
        {"URTRECOPRSURE", "Op. Süresi"}, {"URTRECSETUPSURE", "Hazırlık Süresi"}}

    Public Sub New(recete As TURTRECKART)
        Me.Recete = If(recete, New TURTRECKART)
        Msg = New Messages(Islemler.ApplicationName, Me)
        Text = "Reçete"
        Size = New Size(1100, 600)
        StartPosition = FormStartPosition.CenterParent
        KeyPreview = True
        CancelButton = btnKapat
        ' Four columns hold two label and box pairs per row. The five pairs fill two rows and half
        ' a third, so the check box lands in the third column of the third row.
        Dim ust As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 4, .Padding = New Padding(6)}
        ' CObj makes each pair an Object array, so a label text and a control can sit in one
        ' array.
        For Each alan In {({"Reçete Kodu", CObj(txtKod)}), ({"Mamul Kodu", CObj(txtMamKod)}), ({"Mamul Cinsi", CObj(txtMamCins)}),
                          ({"Açıklama", CObj(txtAciklama)}), ({"Açıklama 2", CObj(txtAciklama2)})}
            ust.Controls.Add(New Label With {.Text = CStr(alan(0)), .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)})
            ust.Controls.Add(DirectCast(alan(1), Control))
        Next
        ust.Controls.Add(chkKullanimda)
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        alt.Controls.AddRange({btnKaydet, btnKapat})
        ' Liste is added first so that, docking last, it fills the space the top and bottom panels
        ' leave.
        Controls.Add(Liste)
        Controls.Add(ust)
        Controls.Add(alt)
        txtKod.Text = Me.Recete.URTRECKOD
        txtMamKod.Text = Me.Recete.URTRECMAMKOD
        txtMamCins.Text = Me.Recete.URTRECMAMCINS
        txtAciklama.Text = Me.Recete.URTRECACIKLAMA
        txtAciklama2.Text = Me.Recete.URTRECACIKLAMA2
        chkKullanimda.Checked = Me.Recete.URTRECCALFLAG
        _satirlar = New DataTable("TURTRECDETAY")
        For Each p In DetayAlanlari
            _satirlar.Columns.Add(p.Name, p.PropertyType)
        Next
        For Each d In If(Me.Recete.TURTRECDETAY, New List(Of TURTRECDETAY))
            Dim r = _satirlar.NewRow
            For Each p In DetayAlanlari
                ' A DataRow refuses Nothing, so empty property values are stored as DBNull.
                r(p.Name) = If(p.GetValue(d), DBNull.Value)
            Next
            _satirlar.Rows.Add(r)
        Next
        ' Kolonlar runs after each binding, once the grid has made its columns, to set their
        ' headings and to hide and lock them.
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
        ' A value that cannot become the column's type, such as letters under Miktar, is reported
        ' here instead of by the grid's own error dialog.
        AddHandler Liste.DataError, Sub(s, e)
                                        Msg.Mesaj("Geçersiz değer: " & e.Exception.Message, True)
                                        e.Cancel = True
                                    End Sub
        AddHandler btnKaydet.Click, Sub() Kaydet()
        ' Bound after the handlers are attached, so the first DataBindingComplete already reaches
        ' Kolonlar.
        Liste.DataSource = _satirlar
    End Sub

    ''' <summary>The recipe's lines as shown (one row per TURTRECDETAY, columns named as its fields).</summary>
    Public ReadOnly Property Satirlar As DataTable
        Get
            Return _satirlar
        End Get
    End Property

    Private Sub Kolonlar()
        For Each k As DataGridViewColumn In Liste.Columns
            Dim b As String = Nothing
            k.Visible = Basliklar.TryGetValue(k.DataPropertyName, b)
            If k.Visible Then k.HeaderText = b
            ' URTRECSTKKOD and URTRECPARENT stay read-only; every other shown column can be
            ' edited.
            k.ReadOnly = k.DataPropertyName = "URTRECSTKKOD" OrElse k.DataPropertyName = "URTRECPARENT"
        Next
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' KeyPreview brings F2 here from any control, the grid included.
        If e.KeyCode = Keys.F2 Then
            e.Handled = True
            Kaydet()
        End If
    End Sub

    ''' <summary>Copies the header fields and the lines shown back into Recete.</summary>
    Private Sub Topla()
        ' Commits the cell still in edit, so its value is in _satirlar before rows are copied.
        Liste.EndEdit()
        Recete.URTRECKOD = txtKod.Text.Trim
        Recete.URTRECMAMKOD = txtMamKod.Text.Trim
        Recete.URTRECMAMCINS = txtMamCins.Text.Trim
        Recete.URTRECACIKLAMA = txtAciklama.Text.Trim
        Recete.URTRECACIKLAMA2 = txtAciklama2.Text.Trim
        Recete.URTRECCALFLAG = chkKullanimda.Checked
        Dim detaylar As New List(Of TURTRECDETAY)
        For Each r As DataRow In _satirlar.Rows
            ' A row marked deleted but still in the table is skipped.
            If r.RowState = DataRowState.Deleted Then Continue For
            Dim d As New TURTRECDETAY
            Obredex.Data.DataFill.Nesne(d, r)
            ' Each line takes the header's code, so the lines follow a code changed in txtKod.
            d.URTRECKOD = Recete.URTRECKOD
            detaylar.Add(d)
        Next
        Recete.TURTRECDETAY = detaylar
    End Sub

    ''' <summary>
    ''' Saves the recipe (TURTRECKART and its TURTRECDETAY lines) in one transaction; a saved recipe
    ''' of the same code is replaced once the user agrees. True when saved.
    ''' </summary>
    Public Function Kaydet() As Boolean
        Try
            Topla()
            ' Codes are trimmed in Topla, so a code of spaces alone is refused too. Neither check
            ' touches the database.
            If Recete.URTRECKOD = "" Then
                Msg.Mesaj("Reçete Kodu Boş Olamaz ...", True)
                Return False
            End If
            If Recete.TURTRECDETAY.Count = 0 Then
                Msg.Mesaj("Reçetede Satır Yok ...", True)
                Return False
            End If
            Using bag = Veri.YeniBaglanti()
                bag.Open()
                Using tr = bag.BeginTransaction, kmt As New SqlCommand With {.Connection = bag, .Transaction = tr}
                    Try
                        ' The check runs inside the transaction, and the question to the user
                        ' waits there with the transaction open.
                        If CInt(Veri.Deger(kmt, "SELECT COUNT(*) FROM " & Veri.Db("TURTRECKART") & " WHERE URTRECKOD=@KOD", "@KOD", Recete.URTRECKOD)) > 0 Then
                            If Messages.Goster(Me, Recete.URTRECKOD & " kodlu reçete var. Yenisiyle değiştirilsin mi?", Islemler.ApplicationName,
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                                ' Declining rolls back before anything is written, leaving the
                                ' saved recipe as it was.
                                tr.Rollback()
                                Return False
                            End If
                        End If
                        ' Replacing means delete, then insert: the lines go first, then the
                        ' header. For a new code both deletes touch no row.
                        Veri.Calistir(kmt, "DELETE FROM " & Veri.Db("TURTRECDETAY") & " WHERE URTRECKOD=@KOD", "@KOD", Recete.URTRECKOD)
                        Veri.Calistir(kmt, "DELETE FROM " & Veri.Db("TURTRECKART") & " WHERE URTRECKOD=@KOD", "@KOD", Recete.URTRECKOD)
                        ' URTRECTIPI has no field on the form; it is saved as the recipe handed in
                        ' carried it.
                        Veri.Calistir(kmt, "INSERT INTO " & Veri.Db("TURTRECKART") & " (URTRECKOD, URTRECMAMKOD, URTRECMAMCINS, URTRECTIPI, URTRECACIKLAMA, URTRECACIKLAMA2, URTRECCALFLAG)" &
                                      " VALUES (@KOD, @MAMKOD, @MAMCINS, @TIPI, @ACIKLAMA, @ACIKLAMA2, @CALFLAG)",
                                      "@KOD", Recete.URTRECKOD, "@MAMKOD", Recete.URTRECMAMKOD, "@MAMCINS", Recete.URTRECMAMCINS, "@TIPI", Recete.URTRECTIPI,
                                      "@ACIKLAMA", Recete.URTRECACIKLAMA, "@ACIKLAMA2", Recete.URTRECACIKLAMA2, "@CALFLAG", Recete.URTRECCALFLAG)
                        ' Column and parameter names come from one list in one order; for example,
                        ' properties A and B give (A, B) VALUES (@A, @B).
                        Dim sql = "INSERT INTO " & Veri.Db("TURTRECDETAY") & " (" & String.Join(", ", DetayAlanlari.Select(Function(p) p.Name)) & ") VALUES (" &
                                  String.Join(", ", DetayAlanlari.Select(Function(p) "@" & p.Name)) & ")"
                        For Each d In Recete.TURTRECDETAY
                            ' Pairs of name and value are flattened into one array; a Nothing
                            ' value is sent as an empty string.
                            Veri.Calistir(kmt, sql, DetayAlanlari.SelectMany(Function(p) {CObj("@" & p.Name), If(p.GetValue(d), CObj(""))}).ToArray)
                        Next
                        tr.Commit()
                    Catch
                        ' A transaction that has already ended has no Connection, so the rollback
                        ' runs only while it is still live. The error then goes on to the outer
                        ' Catch, which shows it and returns False.
                        If tr.Connection IsNot Nothing Then tr.Rollback()
                        Throw
                    End Try
                End Using
            End Using
            Msg.Mesaj("Reçete Kaydedildi ...", False)
            ' When the form is shown with ShowDialog, this closes it with OK.
            DialogResult = DialogResult.OK
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        End Try
    End Function
End Class
