Imports System.Data.SqlClient
Imports System.Reflection
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' The session as the program's start sets it up, and the messages the forms show, kept instead
''' of shown so that no dialog waits for a click.
''' </summary>
Public Module Oturum
    Public ReadOnly Mesajlar As New List(Of String)
    Private _hazir As Boolean

    ''' <summary>Sets the session up once; each test class calls it from its constructor.</summary>
    Public Sub Hazirla()
        If _hazir Then Return
        _hazir = True
        Program.OturumAc()
        Messages.Goster = Function(sahip, metin, baslik, tus, ikon)
                              Mesajlar.Add(metin)
                              Return DialogResult.OK
                          End Function
    End Sub

    ''' <summary>Shows a form as the program does and empties the kept messages.</summary>
    Public Function Ac(Of T As Form)(frm As T) As T
        Mesajlar.Clear()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Clicks a frmPanel entry, as a user does, and gives the form of type T it opened.</summary>
    Public Function PaneldenAc(Of T As Form)(buton As Func(Of frmPanel, Button)) As T
        Using panel = Ac(New frmPanel)
            buton(panel).PerformClick()
        End Using
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>Types a customer code into an order slip and presses Enter, then picks the first payment method.</summary>
    Public Sub Cari(f As FrmSiparis, kod As String)
        f.txtcarkod.Text = kod
        TusBas(f.txtcarkod, Keys.Enter)
        f.txtodemesekli.SelectedIndex = 1
    End Sub

    ''' <summary>Saves an order slip (its "Kaydet") and gives the order's reference, 0 when not saved.</summary>
    Public Function Kaydet(f As FrmSiparis) As Integer
        f.btnKaydet.PerformClick()
        Return If(f.txtsipfisrefno.Text = "", 0, CInt(f.txtsipfisrefno.Text))
    End Function

    ''' <summary>What a user does in the export dialog to write the rows shown as CSV into dosya.</summary>
    Public Function CsvOlarak(dosya As String) As Action(Of ObredexForms.FrmExport)
        Return Sub(d)
                   d.cmbFormat.SelectedItem = "CSV"
                   d.txtDosya.Text = dosya
                   d.btnDisaVer.PerformClick()
               End Sub
    End Function

    ''' <summary>Runs SQL on the program's connection string, with @P0, @P1… for the values.</summary>
    Public Function Sql(metin As String, ParamArray degerler As Object()) As Integer
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString), komut As New SqlCommand(metin, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@P" & i, degerler(i))
            Next
            baglanti.Open()
            Return komut.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The first column of the first row a query returns (Nothing where none), with @P0, @P1… for the values.</summary>
    Public Function Deger(metin As String, ParamArray degerler As Object()) As Object
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString), komut As New SqlCommand(metin, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@P" & i, degerler(i))
            Next
            baglanti.Open()
            Return komut.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Double-clicks a control, as the mouse does.</summary>
    Public Sub CiftTikla(c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Presses a key on a control, as the keyboard does.</summary>
    Public Sub TusBas(c As Control, tus As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(tus)})
    End Sub

    ''' <summary>Leaves a control, as moving the focus on does.</summary>
    Public Sub Ayril(c As Control)
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Once a form of type T is shown (a dialog the code opens), does what a user would there.</summary>
    Public Sub AcilincaYap(Of T As Form)(islem As Action(Of T))
        Dim bekle As EventHandler = Nothing
        bekle = Sub()
                    Dim frm = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) Not f.IsDisposed AndAlso f.Visible)
                    If frm Is Nothing Then Return
                    RemoveHandler Application.Idle, bekle
                    islem(frm)
                End Sub
        AddHandler Application.Idle, bekle
    End Sub

    Private ReadOnly _saatler As New List(Of Timer)
    Private ReadOnly _hatalar As New List(Of Exception)

    ''' <summary>
    ''' Once a dialog of type T is shown, does what a user would there. A timer watches, so dialogs
    ''' opened from dialogs are seen too; a dialog that islem leaves open is cancelled. A test class
    ''' calls AcilincaBitir when it ends.
    ''' </summary>
    Public Sub Acilinca(Of T As Form)(islem As Action(Of T))
        Dim saat As New Timer With {.Interval = 50}
        _saatler.Add(saat)
        AddHandler saat.Tick, Sub()
                                  Dim frm = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.IsDisposed)
                                  If frm Is Nothing Then Return
                                  saat.Stop()
                                  Try
                                      Application.DoEvents()
                                      islem(frm)
                                  Catch ex As Exception
                                      _hatalar.Add(ex)
                                  Finally
                                      If frm.Visible AndAlso frm.DialogResult = DialogResult.None Then frm.DialogResult = DialogResult.Cancel
                                  End Try
                              End Sub
        saat.Start()
    End Sub

    ''' <summary>Stops the watchers Acilinca started and fails with what their actions threw.</summary>
    Public Sub AcilincaBitir()
        For Each s In _saatler
            s.Dispose()
        Next
        _saatler.Clear()
        Dim hatalar = _hatalar.ToList
        _hatalar.Clear()
        Assert.Empty(hatalar)
    End Sub
End Module
