' Builds an edit form for one row of a table named by the caller, with a label and an editor for
' each listed column. Editors are made lazily: the first Oku call reads the row and keeps an empty
' clone as the schema, which decides each editor's kind. Yaz puts database values into editors,
' and Deger turns editor contents back into values of each column's type; Kaydet uses Deger to
' fill an INSERT or UPDATE with numbered parameters. The _yeni flag, set by EskiKart, YeniKart and
' Kaydet, chooses between those two statements. EskiKart or YeniKart must run before Kaydet has
' anything to save.
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' The cards' one base (customer, stock, service cards): the fields of one row of a table, keyed
''' by its code column. Eski shows a saved card, Yeni an empty one; "Kaydet" inserts a new card or
''' updates the shown one. Each field's editor follows its column's type: text, number, date, or a
''' tick for the 0/1 columns whose name ends with FLAG.
''' </summary>
Public Class KartFormu
    Inherits DevExpress.XtraEditors.XtraForm

    Protected ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    Private ReadOnly _tablo As String
    Private ReadOnly _anahtar As String
    Private ReadOnly _alanlar As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Defaults from the constructor, looked up without regard to case; YeniKart uses them before
    ''' falling back to 0 or "".
    ''' </summary>
    Private ReadOnly _varsayilan As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _editorler As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' An empty clone of the first read, holding only column types and lengths. While it is
    ''' Nothing, no editors exist.
    ''' </summary>
    Private _sema As DataTable
    ''' <summary>
    ''' True while the shown card is unsaved; Kaydet issues an INSERT when it is true and an UPDATE
    ''' when it is false.
    ''' </summary>
    Private _yeni As Boolean = True

    Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet", .Width = 90}
    Public ReadOnly btnYeni As New Button With {.Text = "Yeni", .Width = 90}
    Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .Width = 90}
    Private ReadOnly _panel As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True, .Padding = New Padding(8)}

    ''' <param name="tablo">The table with its database, e.g. SirketName..CARKART.</param>
    ''' <param name="anahtar">The code column (the card's key).</param>
    ''' <param name="alanlar">Column and caption pairs, the key first.</param>
    ''' <param name="varsayilan">Values a new card starts with (column, value); others start empty or 0.</param>
    Public Sub New(baslik As String, tablo As String, anahtar As String, alanlar As String(,), Optional varsayilan As Object(,) = Nothing)
        _tablo = tablo
        _anahtar = anahtar
        ' Each array row is one field (column at index 0, caption at index 1). This order is also
        ' the order of the SELECT, the editors and the @P parameters.
        For i = 0 To alanlar.GetLength(0) - 1
            _alanlar.Add(New KeyValuePair(Of String, String)(alanlar(i, 0), alanlar(i, 1)))
        Next
        If varsayilan IsNot Nothing Then
            For i = 0 To varsayilan.GetLength(0) - 1
                _varsayilan(CStr(varsayilan(i, 0))) = varsayilan(i, 1)
            Next
        End If
        Text = baslik
        ' The height is 120 plus 30 per field, capped at 640. For example, 8 fields give 360; 20
        ' fields would give 720 and are held at 640, where the panel scrolls.
        ClientSize = New Size(520, Math.Min(120 + 30 * _alanlar.Count, 640))
        StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets F2 and Esc reach OnKeyDown even while an editor has focus.
        KeyPreview = True
        _panel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 160))
        _panel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        alt.Controls.AddRange({btnKapat, btnYeni, btnKaydet})
        Controls.Add(_panel)
        Controls.Add(alt)
        AddHandler btnKaydet.Click, Sub() Kaydet()
        AddHandler btnYeni.Click, Sub() YeniKart()
        AddHandler btnKapat.Click, Sub() Close()
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.F2 Then
            e.Handled = True
            Kaydet()
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Function Baglanti() As SqlConnection
        ' Opens a separate connection from the shared command's connection string, so Kaydet opens
        ' and closes its own connection.
        Return New SqlConnection(Islemler.Command.Connection.ConnectionString)
    End Function

    Private Function Kolonlar() As String
        Return String.Join(", ", _alanlar.Select(Function(a) a.Key))
    End Function

    ''' <summary>Reads the card's row (none for a code not saved) and, the first time, builds the editors from the columns' types.</summary>
    Private Function Oku(kod As String) As DataTable
        ' Only the code is passed as a parameter. A code that matches no row still returns the
        ' columns with no rows, which is enough to build the schema.
        Dim dt = Obredex.Data.Eta.VeriErisim.Tablo("SELECT " & Kolonlar() & " FROM " & _tablo & " WITH(NOLOCK) WHERE " & _anahtar & "=@KOD", "@KOD", kod)
        If _sema Is Nothing Then
            _sema = dt.Clone
            Editorler()
        End If
        Return dt
    End Function

    Private Function Bayrak(kolon As DataColumn) As Boolean
        ' A checkbox is used only when the name ends with FLAG and the type is numeric or Boolean;
        ' a text column named XFLAG gets a text box.
        Return kolon.ColumnName.ToUpperInvariant.EndsWith("FLAG") AndAlso Sayisal(kolon)
    End Function

    Private Shared Function Sayisal(kolon As DataColumn) As Boolean
        Return {GetType(Integer), GetType(Short), GetType(Long), GetType(Byte), GetType(Decimal), GetType(Double), GetType(Single), GetType(Boolean)}.Contains(kolon.DataType)
    End Function

    Private Sub Editorler()
        _panel.SuspendLayout()
        _panel.RowCount = _alanlar.Count + 1 ' the empty last row takes the height left, so each caption stays on its editor's row
        For Each a In _alanlar
            Dim kolon = _sema.Columns(a.Key)
            Dim ed As Control
            ' The FLAG test comes before the numeric test, so a numeric FLAG column gets a
            ' checkbox rather than a number box.
            If Bayrak(kolon) Then
                ed = New CheckBox With {.AutoSize = True}
            ElseIf kolon.DataType Is GetType(Date) Then
                ed = New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Width = 140}
            ElseIf Sayisal(kolon) Then
                ed = New TextBox With {.Width = 140, .TextAlign = HorizontalAlignment.Right}
            Else
                ed = New TextBox With {.Dock = DockStyle.Fill}
                ' Only a positive column length caps the text box; a length of -1, meaning
                ' unknown, leaves it unlimited.
                If kolon.MaxLength > 0 Then DirectCast(ed, TextBox).MaxLength = kolon.MaxLength
            End If
            ed.Name = a.Key
            _editorler(a.Key) = ed
            ' Labels and editors are added in pairs to a two-column panel, so each caption lands
            ' in column 0 and its editor in column 1 of the same row.
            _panel.Controls.Add(New Label With {.Text = a.Value, .AutoSize = True, .Anchor = AnchorStyles.Left})
            _panel.Controls.Add(ed)
        Next
        _panel.ResumeLayout()
    End Sub

    ''' <summary>Puts a value into a field's editor.</summary>
    Private Sub Yaz(kolon As String, deger As Object)
        Dim ed = _editorler(kolon)
        If TypeOf ed Is CheckBox Then
            ' Any nonzero value ticks the box, and Boolean True converts to 1. DBNull or Nothing
            ' leaves it cleared.
            DirectCast(ed, CheckBox).Checked = Not IsDBNull(deger) AndAlso deger IsNot Nothing AndAlso System.Convert.ToDecimal(deger) <> 0
        ElseIf TypeOf ed Is DateTimePicker Then
            Dim dp = DirectCast(ed, DateTimePicker)
            ' Dates in year 1900 or earlier count as empty: the picker is unticked and keeps its
            ' previous value.
            Dim gecerli = Not IsDBNull(deger) AndAlso deger IsNot Nothing AndAlso CDate(deger).Year > 1900
            dp.Checked = gecerli
            If gecerli Then dp.Value = CDate(deger)
        Else
            ed.Text = If(IsDBNull(deger) OrElse deger Is Nothing, "", deger.ToString.Trim)
        End If
    End Sub

    ''' <summary>A field's value, of its column's type.</summary>
    Private Function Deger(kolon As String) As Object
        Dim ed = _editorler(kolon)
        Dim tip = _sema.Columns(kolon).DataType
        ' The 1 or 0 is converted to the column's own type, for example a Short for a SMALLINT
        ' flag or True for a Boolean column.
        If TypeOf ed Is CheckBox Then Return System.Convert.ChangeType(If(DirectCast(ed, CheckBox).Checked, 1, 0), If(tip Is GetType(Boolean), GetType(Boolean), tip))
        If TypeOf ed Is DateTimePicker Then
            Dim dp = DirectCast(ed, DateTimePicker)
            ' An unticked picker gives Tarih.Bos; a ticked one gives the date with the time of day
            ' removed.
            Return If(dp.Checked, dp.Value.Date, Obredex.Data.Eta.Tarih.Bos)
        End If
        If Sayisal(_sema.Columns(kolon)) Then
            Dim metin = ed.Text.Trim
            If metin = "" Then metin = "0"
            Dim sayi As Decimal
            ' The current culture is tried first and the invariant culture second. For example,
            ' under a culture that uses a comma for decimals, "1.234,5" reads as 1234.5.
            If Not Decimal.TryParse(metin, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, sayi) AndAlso
               Not Decimal.TryParse(metin, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, sayi) Then
                Throw New FormatException(_alanlar.First(Function(a) a.Key = kolon).Value & ": geçerli bir sayı giriniz.")
            End If
            ' ChangeType throws when the value does not fit the column type, for example 300 for a
            ' Byte column; Kaydet's catch shows that error.
            Return System.Convert.ChangeType(sayi, tip)
        End If
        Return ed.Text.Trim
    End Function

    ''' <summary>The shown card's code.</summary>
    Public ReadOnly Property Kod As String
        Get
            ' Taken from the key editor's text, so it is empty until the editors have been built.
            Return If(_editorler.ContainsKey(_anahtar), _editorler(_anahtar).Text.Trim, "")
        End Get
    End Property

    ''' <summary>Shows the saved card of the code; an unknown code starts a new card with that code.</summary>
    Protected Sub EskiKart(kod As String)
        Try
            ' Oku builds the editors on first use, so the Yaz calls below have editors to fill.
            Dim dt = Oku(If(kod, "").Trim)
            If dt.Rows.Count = 0 Then
                Msg.Mesaj("Kart Bulunamadı: " & kod, True)
                YeniKart()
                ' The unknown code stays in the key editor, which YeniKart left enabled, so it can
                ' be saved as a new card.
                Yaz(_anahtar, kod)
                Exit Sub
            End If
            For Each a In _alanlar
                Yaz(a.Key, dt.Rows(0)(a.Key))
            Next
            _yeni = False
            ' The key editor is locked for a saved card because the UPDATE finds the row by this
            ' code.
            _editorler(_anahtar).Enabled = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Empties the fields for a new card.</summary>
    Protected Sub YeniKart()
        Try
            ' Reading with an empty code only fetches the schema so that the editors exist; the
            ' rows returned are not used.
            If _sema Is Nothing Then Oku("")
            For Each a In _alanlar
                Yaz(a.Key, If(_varsayilan.ContainsKey(a.Key), _varsayilan(a.Key), If(Sayisal(_sema.Columns(a.Key)), CObj(0), CObj(""))))
            Next
            _yeni = True
            _editorler(_anahtar).Enabled = True
            _editorler(_anahtar).Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Inserts the new card or updates the shown one; a new card's code must not be taken.</summary>
    Public Function Kaydet() As Boolean
        Try
            If _sema Is Nothing Then Return False
            Dim kod As String = Me.Kod
            If kod = "" Then
                Msg.Mesaj("Kod Boş Olamaz ...", True)
                _editorler(_anahtar).Focus()
                Return False
            End If
            ' All values are converted before the connection opens, so an invalid number stops the
            ' save with a message before any SQL runs.
            Dim degerler = _alanlar.Select(Function(a) Deger(a.Key)).ToList
            Using bg = Baglanti(), kmt As New SqlCommand With {.Connection = bg}
                bg.Open()
                kmt.Parameters.AddWithValue("@KOD", kod)
                If _yeni Then
                    ' For a new card, the code is counted first; if it is already taken, a message
                    ' is shown and nothing is written.
                    kmt.CommandText = "SELECT COUNT(*) FROM " & _tablo & " WHERE " & _anahtar & "=@KOD"
                    If CInt(kmt.ExecuteScalar) > 0 Then
                        Msg.Mesaj("Bu Kod İle Kayıtlı Bir Kart Var: " & kod, True)
                        Return False
                    End If
                    ' Parameters are named by position: the i-th listed column gets @Pi. For
                    ' example, for a service card HIZKOD gets @P0 and HIZADI gets @P1.
                    kmt.CommandText = "INSERT INTO " & _tablo & " (" & Kolonlar() & ") VALUES (" & String.Join(", ", _alanlar.Select(Function(a, i) "@P" & i)) & ")"
                Else
                    ' Select numbers each column by its place in _alanlar before Where removes the
                    ' key, so every @Pi still matches its column. The key itself is matched
                    ' through @KOD.
                    kmt.CommandText = "UPDATE " & _tablo & " SET " & String.Join(", ", _alanlar.Select(Function(a, i) a.Key & "=@P" & i).Where(Function(s, i) _alanlar(i).Key <> _anahtar)) & " WHERE " & _anahtar & "=@KOD"
                End If
                For i = 0 To degerler.Count - 1
                    ' The key column's parameter takes the trimmed code from Kod. In an UPDATE it
                    ' is added but the statement text does not use it.
                    kmt.Parameters.AddWithValue("@P" & i, If(_alanlar(i).Key = _anahtar, kod, degerler(i)))
                Next
                kmt.ExecuteNonQuery()
            End Using
            ' After any successful save, the form switches to update mode and locks the key, so
            ' the next save updates this same card.
            _yeni = False
            _editorler(_anahtar).Enabled = False
            Msg.Mesaj(Msg.Saved, False)
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        End Try
    End Function
End Class
