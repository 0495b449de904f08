Imports System.IO

''' <summary>
''' The documents tab of a record: lists the files of the record's folder under the company's
''' document path; adds a file (copied into the folder, which is made when missing), opens and
''' deletes one. Files dropped on the list are added too.
''' </summary>
Public Class userDocument
    Inherits UserControl
    Public ReadOnly Liste As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True,
        .MultiSelect = False, .HideSelection = False, .AllowDrop = True}
    Public ReadOnly btnEkle As New Button With {.Text = "Ekle", .AutoSize = True}
    Public ReadOnly btnAc As New Button With {.Text = "Aç", .AutoSize = True}
    Public ReadOnly btnSil As New Button With {.Text = "Sil", .AutoSize = True}
    Public ReadOnly btnYenile As New Button With {.Text = "Yenile", .AutoSize = True}
    Private ReadOnly lblKlasor As New Label With {.AutoSize = True, .Padding = New Padding(6, 6, 0, 0)}
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)
    Private _klasor As String = ""

    Public Sub New()
        Dim arac As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        arac.Controls.AddRange({btnEkle, btnAc, btnSil, btnYenile, lblKlasor})
        Liste.Columns.Add("Dosya", 320)
        Liste.Columns.Add("Boyut (KB)", 90, HorizontalAlignment.Right)
        Liste.Columns.Add("Değiştirilme", 140)
        Controls.Add(Liste)
        Controls.Add(arac)
        AddHandler btnEkle.Click, AddressOf btnEkle_Click
        AddHandler btnAc.Click, Sub() Calistir(Sub() If SeciliDosya() <> "" Then Ac(SeciliDosya()))
        AddHandler btnSil.Click, AddressOf btnSil_Click
        AddHandler btnYenile.Click, Sub() Calistir(AddressOf Listele)
        AddHandler Liste.DoubleClick, Sub() Calistir(Sub() If SeciliDosya() <> "" Then Ac(SeciliDosya()))
        AddHandler Liste.DragEnter, Sub(s, e) e.Effect = If(_klasor <> "" AndAlso e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
        AddHandler Liste.DragDrop, Sub(s, e) Calistir(Sub()
                                                           For Each dosya As String In CType(e.Data.GetData(DataFormats.FileDrop), String())
                                                               If File.Exists(dosya) Then Ekle(dosya)
                                                           Next
                                                       End Sub)
        Durum()
    End Sub

    ''' <summary>The record's folder that the list shows; empty before Getir.</summary>
    Public ReadOnly Property Klasor As String
        Get
            Return _klasor
        End Get
    End Property

    ''' <summary>The full paths of the folder's files, by name.</summary>
    Public ReadOnly Property Dosyalar As List(Of String)
        Get
            If _klasor = "" OrElse Not Directory.Exists(_klasor) Then Return New List(Of String)
            Return Directory.GetFiles(_klasor).OrderBy(Function(f) Path.GetFileName(f), StringComparer.CurrentCultureIgnoreCase).ToList
        End Get
    End Property

    ''' <summary>Shows the files of the folder (none when it does not exist yet).</summary>
    Public Sub Getir(klasor As String)
        Getir(klasor, False)
    End Sub

    ''' <summary>Shows the files of the folder; with klasorOlustur the folder is made when missing.</summary>
    Public Sub Getir(klasor As String, klasorOlustur As Boolean)
        _klasor = If(klasor, "").Trim
        If klasorOlustur AndAlso _klasor <> "" AndAlso Not Directory.Exists(_klasor) Then Directory.CreateDirectory(_klasor)
        Listele()
    End Sub

    ''' <summary>Reads the folder again.</summary>
    Public Sub Listele()
        Liste.BeginUpdate()
        Liste.Items.Clear()
        For Each dosya In Dosyalar
            Dim bilgi As New FileInfo(dosya)
            Dim satir As New ListViewItem(bilgi.Name) With {.Tag = dosya}
            satir.SubItems.Add(Math.Ceiling(bilgi.Length / 1024D).ToString("N0"))
            satir.SubItems.Add(bilgi.LastWriteTime.ToString("dd.MM.yyyy HH:mm"))
            Liste.Items.Add(satir)
        Next
        Liste.EndUpdate()
        lblKlasor.Text = _klasor
        Durum()
    End Sub

    ''' <summary>
    ''' Copies the file into the folder (made when missing) and returns the copy's path; a name
    ''' already there gets " (2)", " (3)"… before its extension.
    ''' </summary>
    Public Function Ekle(kaynak As String) As String
        If _klasor = "" Then Throw New InvalidOperationException("Doküman klasörü belli değil; önce kaydı kaydedin.")
        Directory.CreateDirectory(_klasor)
        Dim ad = Path.GetFileNameWithoutExtension(kaynak), uzanti = Path.GetExtension(kaynak)
        Dim hedef = Path.Combine(_klasor, ad & uzanti)
        Dim n = 2
        While File.Exists(hedef)
            hedef = Path.Combine(_klasor, ad & " (" & n & ")" & uzanti)
            n += 1
        End While
        File.Copy(kaynak, hedef)
        Listele()
        Return hedef
    End Function

    ''' <summary>Opens the file with the program the system assigns to it.</summary>
    Public Sub Ac(dosya As String)
        Process.Start(New ProcessStartInfo(dosya) With {.UseShellExecute = True})
    End Sub

    ''' <summary>Deletes the file from the folder.</summary>
    Public Sub Sil(dosya As String)
        File.Delete(dosya)
        Listele()
    End Sub

    Private Function SeciliDosya() As String
        Return If(Liste.SelectedItems.Count = 0, "", CStr(Liste.SelectedItems(0).Tag))
    End Function

    Private Sub Durum()
        btnEkle.Enabled = _klasor <> ""
        btnAc.Enabled = Liste.Items.Count > 0
        btnSil.Enabled = Liste.Items.Count > 0
    End Sub

    Private Sub btnEkle_Click(sender As Object, e As EventArgs)
        Calistir(Sub()
                     Using dlg As New OpenFileDialog With {.Multiselect = True, .Title = "Eklenecek Dokümanlar"}
                         If dlg.ShowDialog(Me) = DialogResult.OK Then
                             For Each dosya In dlg.FileNames
                                 Ekle(dosya)
                             Next
                         End If
                     End Using
                 End Sub)
    End Sub

    Private Sub btnSil_Click(sender As Object, e As EventArgs)
        Calistir(Sub()
                     Dim dosya = SeciliDosya()
                     If dosya = "" Then Return
                     If Messages.Goster(Me, Path.GetFileName(dosya) & " silinsin mi?", Islemler.ApplicationName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Sil(dosya)
                 End Sub)
    End Sub

    Private Sub Calistir(islem As Action)
        Try
            islem()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
