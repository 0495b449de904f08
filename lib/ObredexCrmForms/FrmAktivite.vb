''' <summary>
''' The CRM activities of a record (TEKAKT, the people concerned in TEKAKTILG): lists the record's
''' activities and saves a new one (date, state, reason, note, done, reminder).
''' </summary>
Public Class FrmAktivite
    Inherits DevExpress.XtraEditors.XtraForm
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public ReadOnly dtTarih As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy HH:mm", .Width = 150}
    Public ReadOnly cmbDurum As New ComboBox With {.Width = 200, .DropDownStyle = ComboBoxStyle.DropDown}
    Public ReadOnly txtNeden As New TextBox With {.Width = 300}
    Public ReadOnly txtNot As New TextBox With {.Width = 560, .Height = 70, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
    Public ReadOnly txtIlgili As New ComboBox With {.Width = 150, .DropDownStyle = ComboBoxStyle.DropDown}
    Public ReadOnly chkTamam As New CheckBox With {.Text = "Tamamlandı", .AutoSize = True}
    Public ReadOnly chkHatirlat As New CheckBox With {.Text = "Hatırlat", .AutoSize = True}
    Public ReadOnly dtHatirlat As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "dd.MM.yyyy HH:mm", .Width = 150, .Enabled = False}
    Public ReadOnly txtHatNot As New TextBox With {.Width = 300, .Enabled = False}
    Public ReadOnly btnKaydet As New Button With {.Text = "Kaydet (F2)", .AutoSize = True}
    Public ReadOnly btnKapat As New Button With {.Text = "Kapat", .AutoSize = True, .DialogResult = DialogResult.Cancel}
    Private ReadOnly Msg As Messages
    ''' <summary>
    ''' The record's key (reference, code, module) stays fixed for the form's life and filters both
    ''' Listele and Kaydet.
    ''' </summary>
    Private ReadOnly _refNo As Integer
    Private ReadOnly _kod As String
    Private ReadOnly _modul As Moduller
    ''' <summary>
    ''' These states always head the state list, ahead of any states read from saved activities.
    ''' </summary>
    Private Shared ReadOnly VarsayilanDurumlar As String() = {"Görüşme", "Telefon", "E-Posta", "Ziyaret", "Teklif", "Sipariş"}

    ''' <param name="refNo">The record's reference.</param>
    ''' <param name="kod">The record's code, for records kept by code ("" otherwise).</param>
    ''' <param name="modul">The record's module.</param>
    Public Sub New(refNo As Integer, kod As String, modul As Moduller)
        _refNo = refNo
        ' A null code is kept as "" because the code goes into the @KOD filter and the insert.
        _kod = If(kod, "")
        _modul = modul
        Msg = New Messages(Islemler.ApplicationName, Me)
        Text = "Aktivite (" & modul.ToString & " " & refNo & ")"
        Size = New Size(900, 560)
        StartPosition = FormStartPosition.CenterParent
        ' KeyPreview lets OnKeyDown see F2 even while an input control has focus.
        KeyPreview = True
        CancelButton = btnKapat
        ' Each row holds label, input, label, input. Controls fill the cells in the order they are
        ' added, so the order of the Add calls below is the layout.
        Dim giris As New TableLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .ColumnCount = 4, .Padding = New Padding(6)}
        For Each satir In {({"Tarih", CObj(dtTarih), "Durum", CObj(cmbDurum)}), ({"Neden", CObj(txtNeden), "İlgili", CObj(txtIlgili)})}
            giris.Controls.Add(Etiket(CStr(satir(0))))
            giris.Controls.Add(DirectCast(satir(1), Control))
            giris.Controls.Add(Etiket(CStr(satir(2))))
            giris.Controls.Add(DirectCast(satir(3), Control))
        Next
        giris.Controls.Add(Etiket("Not"))
        giris.Controls.Add(txtNot)
        ' The note takes the three cells after its label, which fills its row, so the reminder
        ' controls start a new row.
        giris.SetColumnSpan(txtNot, 3)
        giris.Controls.Add(chkHatirlat)
        giris.Controls.Add(dtHatirlat)
        giris.Controls.Add(Etiket("Hatırlatma Notu"))
        giris.Controls.Add(txtHatNot)
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
        alt.Controls.AddRange({chkTamam, btnKaydet, btnKapat})
        Controls.Add(Liste)
        Controls.Add(giris)
        Controls.Add(alt)
        ' The person list offers user codes from the users table. It stays empty when that table
        ' has no KULKOD column, and because the box is DropDown any typed code is still accepted.
        For Each k As DataRow In Islemler.DtKullanicilar.Rows
            If Islemler.DtKullanicilar.Columns.Contains("KULKOD") Then txtIlgili.Items.Add(Veri.Metin(k("KULKOD")))
        Next
        ' The reminder date and note can be edited only while the reminder is checked; Kaydet also
        ' drops them when it is unchecked.
        AddHandler chkHatirlat.CheckedChanged, Sub()
                                                   dtHatirlat.Enabled = chkHatirlat.Checked
                                                   txtHatNot.Enabled = chkHatirlat.Checked
                                               End Sub
        AddHandler btnKaydet.Click, Sub() Kaydet()
        AddHandler Liste.DataBindingComplete, Sub() Kolonlar()
    End Sub

    Private Shared Function Etiket(metin As String) As Label
        Return New Label With {.Text = metin, .AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
    End Function

    ''' <summary>The record's activities, newest first.</summary>
    Public ReadOnly Property Aktiviteler As DataTable
        Get
            Return TryCast(Liste.DataSource, DataTable)
        End Get
    End Property

    ''' <summary>Starts a new activity for the record: empty fields, now as its date, the user as the one concerned.</summary>
    Public Sub Yeni_teklifduz_activite()
        Try
            ' Listele runs first so the list and the state choices are current before the fields
            ' are reset.
            Listele()
            dtTarih.Value = Now
            cmbDurum.Text = ""
            txtNeden.Text = ""
            txtNot.Text = ""
            txtIlgili.Text = Islemler.KulKod
            chkTamam.Checked = False
            chkHatirlat.Checked = False
            ' The default reminder is 09:00 on the next day; at 15:30 on any day it gives 09:00 of
            ' the following day.
            dtHatirlat.Value = Now.Date.AddDays(1).AddHours(9)
            txtHatNot.Text = ""
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>Reads the record's activities, and the states used so far into the state list.</summary>
    Public Sub Listele()
        ' Activities are filtered by reference, module and code, and sorted by descending sequence
        ' number, so the newest comes first.
        Liste.DataSource = Veri.Tablo("SELECT TEKAKTSIRANO, TEKAKTTAR, TEKAKTDURUMU, TEKAKTNEDEN, TEKAKTNOT, TEKAKTTAMAM, TEKAKTHATIRLAT, TEKAKTHATTAR, TEKAKTEKLEYEN" &
                                      " FROM " & Veri.Db("TEKAKT") & " WITH(NOLOCK) WHERE TEKAKTREFNO=@REFNO AND TEKAKTMODUL=@MODUL AND TEKAKTKOD=@KOD" &
                                      " ORDER BY TEKAKTSIRANO DESC", "@REFNO", _refNo, "@MODUL", CInt(_modul), "@KOD", _kod)
        ' The items are rebuilt on each call, so repeated calls do not pile up states. The
        ' Contains check adds each state only once, comparing by exact text.
        cmbDurum.Items.Clear()
        Dim durumlar As New List(Of String)(VarsayilanDurumlar)
        For Each r As DataRow In Aktiviteler.Rows
            Dim d = Veri.Metin(r("TEKAKTDURUMU"))
            If d <> "" AndAlso Not durumlar.Contains(d) Then durumlar.Add(d)
        Next
        cmbDurum.Items.AddRange(durumlar.Cast(Of Object).ToArray)
    End Sub

    Private Sub Kolonlar()
        Dim basliklar As New Dictionary(Of String, String) From {
            {"TEKAKTSIRANO", "Sıra"}, {"TEKAKTTAR", "Tarih"}, {"TEKAKTDURUMU", "Durum"}, {"TEKAKTNEDEN", "Neden"}, {"TEKAKTNOT", "Not"},
            {"TEKAKTTAMAM", "Tamam"}, {"TEKAKTHATIRLAT", "Hatırlat"}, {"TEKAKTHATTAR", "Hatırlatma"}, {"TEKAKTEKLEYEN", "Ekleyen"}}
        For Each k As DataGridViewColumn In Liste.Columns
            Dim b As String = Nothing
            ' A column with no entry in the map keeps its own name as its header.
            If basliklar.TryGetValue(k.DataPropertyName, b) Then k.HeaderText = b
        Next
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.F2 Then
            e.Handled = True
            ' F2 saves just as the button does; Handled stops further processing of the key, and
            ' the Boolean result is not used here.
            Kaydet()
        End If
    End Sub

    ''' <summary>Saves the new activity (and its person concerned) with the next number of the record; True when saved.</summary>
    Public Function Kaydet() As Boolean
        Try
            ' A state or a note is required; a reason alone does not allow a save.
            If cmbDurum.Text.Trim = "" AndAlso txtNot.Text.Trim = "" Then
                Msg.Mesaj("Aktivite İçin Durum ya da Not Giriniz ...", True)
                Return False
            End If
            Using bag = Veri.YeniBaglanti()
                bag.Open()
                Using tr = bag.BeginTransaction, kmt As New SqlCommand With {.Connection = bag, .Transaction = tr}
                    Try
                        ' The next number is the highest for the record's reference and module
                        ' plus one, or 1 when none exist. It is read with UPDLOCK in the same
                        ' transaction as the inserts.
                        Dim sira = CInt(Veri.Sayi(Veri.Deger(kmt, "SELECT ISNULL(MAX(TEKAKTSIRANO),0)+1 FROM " & Veri.Db("TEKAKT") & " WITH(UPDLOCK)" &
                                                              " WHERE TEKAKTREFNO=@REFNO AND TEKAKTMODUL=@MODUL", "@REFNO", _refNo, "@MODUL", CInt(_modul))))
                        ' The note goes into both TEKAKTNOT and TEKAKTOKMESAJ. The current user
                        ' and server time are written as both adder and updater. Without a
                        ' reminder, the reminder date is Tarih.Bos and the reminder note is "".
                        Veri.Calistir(kmt, "INSERT INTO " & Veri.Db("TEKAKT") & " (TEKAKTREFNO, TEKAKTMODUL, TEKAKTSIRANO, TEKAKTKOD, TEKAKTTAR, TEKAKTDURUMU, TEKAKTNEDEN," &
                                      " TEKAKTNOT, TEKAKTOKMESAJ, TEKAKTTAMAM, TEKAKTHATIRLAT, TEKAKTHATTAR, TEKAKTHATNOT, TEKAKTEKLEYEN, TEKAKTEKLEMETAR, TEKAKTGUNCELLEYEN, TEKAKTGUNCELLEMETAR)" &
                                      " VALUES (@REFNO, @MODUL, @SIRA, @KOD, @TARIH, @DURUM, @NEDEN, @NOT, @NOT, @TAMAM, @HATIRLAT, @HATTAR, @HATNOT, @KULKOD, GETDATE(), @KULKOD, GETDATE())",
                                      "@REFNO", _refNo, "@MODUL", CInt(_modul), "@SIRA", sira, "@KOD", _kod, "@TARIH", dtTarih.Value, "@DURUM", cmbDurum.Text.Trim,
                                      "@NEDEN", txtNeden.Text.Trim, "@NOT", txtNot.Text.Trim, "@TAMAM", chkTamam.Checked, "@HATIRLAT", chkHatirlat.Checked,
                                      "@HATTAR", If(chkHatirlat.Checked, dtHatirlat.Value, Obredex.Data.Eta.Tarih.Bos), "@HATNOT", If(chkHatirlat.Checked, txtHatNot.Text.Trim, ""),
                                      "@KULKOD", Islemler.KulKod)
                        ' A person row is written only when a person is entered. It reuses the
                        ' reference, code, sequence number, module and done flag of the activity
                        ' just inserted.
                        If txtIlgili.Text.Trim <> "" Then
                            Veri.Calistir(kmt, "INSERT INTO " & Veri.Db("TEKAKTILG") & " (TEKAKTILGSATKOD, TEKAKTILGREFNO, TEKAKTILGKOD, TEKAKTILGSIRANO, TEKAKTILGTAMAM, TEKAKTILGMODUL)" &
                                          " VALUES (@ILGILI, @REFNO, @KOD, @SIRA, @TAMAM, @MODUL)",
                                          "@ILGILI", txtIlgili.Text.Trim, "@REFNO", _refNo, "@KOD", _kod, "@SIRA", sira, "@TAMAM", chkTamam.Checked, "@MODUL", CInt(_modul))
                        End If
                        ' Both inserts are committed together. On any error both are rolled back,
                        ' and the rethrow reaches the outer Catch, which shows the error and
                        ' returns False.
                        tr.Commit()
                    Catch
                        tr.Rollback()
                        Throw
                    End Try
                End Using
            End Using
            Msg.Mesaj("Aktivite Kaydedildi ...", False)
            ' Setting DialogResult closes the form when it was opened with ShowDialog.
            DialogResult = DialogResult.OK
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        End Try
    End Function
End Class
