Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Payment plan calculator: splits the amount typed in into the number of instalments given, the
''' first on the first date and each next one the interval later (days or months); the instalments
''' are equal to the kuruş and the last one takes the rounding rest. "Tamam" hands them back in
''' Result.
''' </summary>
Public Class FrmOdemePlanıHesapla
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>One instalment, with the fields of a payment plan row.</summary>
    Public Class OdemePlanSatir
        Public Property IslemCinsi As String = ""
        Public Property OdemeSekli As String = ""
        Public Property DovKod As String = ""
        Public Property OdemeTarihi As Date
        Public Property OdenecekTutar As Decimal
        Public Property Aciklama As String = ""
    End Class

    ''' <summary>
    ''' Hesapla fills this list and clears it each time. The caller reads it after the form closes
    ''' with OK.
    ''' </summary>
    Public ReadOnly Result As New List(Of OdemePlanSatir)
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)

    Public ReadOnly txtTutar As New TextBox With {.Width = 150, .TextAlign = HorizontalAlignment.Right}
    ''' <summary>
    ''' The minimum of 1 keeps the instalment count, used as a divisor in Hesapla, above zero.
    ''' </summary>
    Public ReadOnly txtTaksitSayisi As New NumericUpDown With {.Minimum = 1, .Maximum = 360, .Value = 3, .Width = 80}
    ''' <summary>
    ''' An interval of 0 puts every instalment on the first date.
    ''' </summary>
    Public ReadOnly txtAralik As New NumericUpDown With {.Minimum = 0, .Maximum = 3650, .Value = 1, .Width = 80}
    ''' <summary>
    ''' Hesapla reads index 0 as months and any other as days, so the item order matters.
    ''' </summary>
    Public ReadOnly cmbAralikBirim As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 80}
    Public ReadOnly txtIlkTarih As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 150}
    ''' <summary>
    ''' DropDown style lets a value outside the list be typed in; the combo's Text is what is
    ''' stored.
    ''' </summary>
    Public ReadOnly cmbIslemCinsi As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .Width = 150}
    Public ReadOnly cmbOdemeSekli As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .Width = 150}
    Public ReadOnly txtDovKod As New TextBox With {.Width = 80}
    Public ReadOnly txtAciklama As New TextBox With {.Width = 300}
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public ReadOnly btnHesapla As New Button With {.Text = "Hesapla", .Width = 90}
    Public ReadOnly btnTamam As New Button With {.Text = "Tamam", .Width = 90}
    Public ReadOnly btnVazgec As New Button With {.Text = "Vazgeç", .Width = 90, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Ödeme Planı Hesapla"
        Size = New Size(640, 520)
        StartPosition = FormStartPosition.CenterParent
        CancelButton = btnVazgec
        cmbAralikBirim.Items.AddRange({"Ay", "Gün"})
        cmbAralikBirim.SelectedIndex = 0
        cmbIslemCinsi.Items.AddRange({"Tahsilat", "Ödeme"})
        cmbIslemCinsi.SelectedIndex = 0
        cmbOdemeSekli.Items.AddRange({"Nakit", "Havale/EFT", "Kredi Kartı", "Çek", "Senet"})
        cmbOdemeSekli.SelectedIndex = 0
        txtIlkTarih.Value = Date.Today
        Dim ust As New TableLayoutPanel With {.Dock = DockStyle.Top, .Height = 250, .ColumnCount = 2, .Padding = New Padding(8)}
        ust.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))
        Dim aralik As New FlowLayoutPanel With {.AutoSize = True, .Margin = Padding.Empty}
        aralik.Controls.AddRange({txtAralik, cmbAralikBirim})
        For Each s In {Tuple.Create("Toplam Tutar", CType(txtTutar, Control)), Tuple.Create("Taksit Sayısı", CType(txtTaksitSayisi, Control)),
                       Tuple.Create("Taksit Aralığı", CType(aralik, Control)), Tuple.Create("İlk Ödeme Tarihi", CType(txtIlkTarih, Control)),
                       Tuple.Create("İşlem", CType(cmbIslemCinsi, Control)), Tuple.Create("Ödeme Şekli", CType(cmbOdemeSekli, Control)),
                       Tuple.Create("Döviz Kodu", CType(txtDovKod, Control)), Tuple.Create("Açıklama", CType(txtAciklama, Control))}
            ust.Controls.Add(New Label With {.Text = s.Item1, .AutoSize = True, .Anchor = AnchorStyles.Left})
            ust.Controls.Add(s.Item2)
        Next
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        ' The right-to-left flow puts Vazgeç at the right edge, with Tamam and Hesapla to its
        ' left.
        alt.Controls.AddRange({btnVazgec, btnTamam, btnHesapla})
        Controls.Add(Liste)
        Controls.Add(ust)
        Controls.Add(alt)
        AddHandler btnHesapla.Click, Sub() Hesapla()
        ' Tamam recalculates from the current inputs, so Result matches the screen. A bad amount
        ' keeps the form open.
        AddHandler btnTamam.Click, Sub() If Hesapla() Then DialogResult = DialogResult.OK
    End Sub

    ''' <summary>The amount typed in (current or invariant culture).</summary>
    Private Function Tutar() As Decimal?
        Dim t As Decimal
        ' Current culture first, then invariant. Under Turkish settings "1.500,75" gives 1500.75.
        If Decimal.TryParse(txtTutar.Text.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, t) OrElse
           Decimal.TryParse(txtTutar.Text.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, t) Then Return t
        Return Nothing
    End Function

    ''' <summary>Splits the amount into Result and shows the instalments; False (with a message) for a missing amount.</summary>
    Public Function Hesapla() As Boolean
        Try
            Dim toplam = Tutar()
            ' A zero, negative or unreadable amount stops here, before Result is cleared, so the
            ' previous plan stays.
            If Not toplam.HasValue OrElse toplam.Value <= 0 Then
                Msg.Mesaj("Lütfen Toplam Tutarı Giriniz ...", True)
                txtTutar.Focus()
                Return False
            End If
            Dim adet = CInt(txtTaksitSayisi.Value)
            ' Rounded to the kuruş: 100 over 3 gives 33.33.
            Dim taksit = Math.Round(toplam.Value / adet, 2, MidpointRounding.AwayFromZero)
            Result.Clear()
            For i = 0 To adet - 1
                ' Each date is computed from the first date, not from the one before. With months,
                ' a 31 January start gives end of February, then 31 March.
                Dim tarih = If(cmbAralikBirim.SelectedIndex = 0, txtIlkTarih.Value.Date.AddMonths(CInt(txtAralik.Value) * i), txtIlkTarih.Value.Date.AddDays(CInt(txtAralik.Value) * i))
                ' The last instalment is the total minus the others, so 100 over 3 gives 33.33,
                ' 33.33 and 33.34 and the sum is exact. An empty description gives "1/3. Taksit".
                Result.Add(New OdemePlanSatir With {
                    .IslemCinsi = cmbIslemCinsi.Text.Trim, .OdemeSekli = cmbOdemeSekli.Text.Trim, .DovKod = txtDovKod.Text.Trim,
                    .OdemeTarihi = tarih,
                    .OdenecekTutar = If(i = adet - 1, toplam.Value - taksit * (adet - 1), taksit),
                    .Aciklama = (txtAciklama.Text.Trim & " " & (i + 1) & "/" & adet & ". Taksit").Trim})
            Next
            ' Clearing DataSource first makes the grid rebuild its columns for the new list.
            Liste.DataSource = Nothing
            ' The grid shows formatted text copies; Result keeps the raw values.
            Liste.DataSource = Result.Select(Function(r) New With {.Tarih = r.OdemeTarihi.ToString("dd.MM.yyyy"), .Tutar = r.OdenecekTutar.ToString("N2"),
                                                                     .Islem = r.IslemCinsi, .OdemeSekli = r.OdemeSekli, .Doviz = r.DovKod, .Aciklama = r.Aciklama}).ToList
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            ' Returning False keeps Tamam from closing the form.
            Return False
        End Try
    End Function
End Class
