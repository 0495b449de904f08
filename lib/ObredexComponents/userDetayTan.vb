Imports System.Globalization

''' <summary>
''' The detail fields of a record (the "Detay Bilgi" tab): the fields defined for the module in
''' DETAYTAN (text, number, date or a list of choices), with the record's values kept in DETAYDEGER
''' under the module, the reference and a code (for records keyed by code rather than number).
''' </summary>
Public Class userDetayTan
    Inherits UserControl
    ''' <summary>DETAYTAN.DETTANTIP: the kinds of field.</summary>
    Public Enum AlanTipi
        Metin = 1
        Sayi = 2
        Tarih = 3
        Liste = 4
    End Enum

    Private ReadOnly Alan As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
    Private ReadOnly lblBos As New Label With {.AutoSize = True, .Padding = New Padding(6), .Text = "Bu modül için tanımlı detay alanı yok."}
    Private ReadOnly _editorler As New Dictionary(Of Integer, Control)
    Private ReadOnly _tipler As New Dictionary(Of Integer, AlanTipi)
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)

    Public Sub New()
        Controls.Add(Alan)
        Alan.Controls.Add(lblBos)
    End Sub

    ''' <summary>
    ''' Shows the fields defined for the module with the record's saved values; a reference of -1 (a
    ''' new record) shows them empty.
    ''' </summary>
    Public Sub Doldur(modul As Moduller, refNo As Integer, kod As String)
        Try
            Dim tanimlar = Veri.Tablo("SELECT DETTANITEMNO, DETTANBASLIK, DETTANTIP, DETTANLISTE FROM " & Veri.Db("DETAYTAN") &
                                      " WITH(NOLOCK) WHERE DETTANMODUL=@MODUL ORDER BY DETTANITEMNO", "@MODUL", CInt(modul))
            Dim degerler As New Dictionary(Of Integer, String)
            If refNo >= 0 Then
                For Each r As DataRow In Veri.Tablo("SELECT DETDEGITEMNO, DETDEGDEGER FROM " & Veri.Db("DETAYDEGER") & " WITH(NOLOCK)" &
                                                    " WHERE DETDEGMODUL=@MODUL AND DETDEGREFNO=@REFNO AND DETDEGKOD=@KOD",
                                                    "@MODUL", CInt(modul), "@REFNO", refNo, "@KOD", If(kod, "")).Rows
                    degerler(CInt(r("DETDEGITEMNO"))) = Veri.Metin(r("DETDEGDEGER"))
                Next
            End If
            Alan.SuspendLayout()
            Alan.Controls.Clear()
            _editorler.Clear()
            _tipler.Clear()
            For Each r As DataRow In tanimlar.Rows
                Dim itemNo = CInt(r("DETTANITEMNO"))
                Dim tip = CType(If(IsDBNull(r("DETTANTIP")), 1, CInt(r("DETTANTIP"))), AlanTipi)
                Dim editor = YeniEditor(tip, Veri.Metin(r("DETTANLISTE")))
                _editorler(itemNo) = editor
                _tipler(itemNo) = tip
                Dim kutu As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.TopDown, .Margin = New Padding(6)}
                kutu.Controls.Add(New Label With {.Text = Veri.Metin(r("DETTANBASLIK")), .AutoSize = True})
                kutu.Controls.Add(editor)
                Alan.Controls.Add(kutu)
                Dim kayitli As String = Nothing
                Deger(itemNo) = If(degerler.TryGetValue(itemNo, kayitli), kayitli, "")
            Next
            If _editorler.Count = 0 Then Alan.Controls.Add(lblBos)
            Alan.ResumeLayout()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the values shown as the record's values on the caller's command (its connection and
    ''' transaction). islem 1 replaces the saved values with the filled fields, 2 deletes the
    ''' record's values.
    ''' </summary>
    Public Sub Kaydet(refNo As Integer, modul As Moduller, kod As String, islem As Integer, com As SqlCommand)
        Yaz(com, refNo, modul, kod, islem)
    End Sub

    Private Sub Yaz(kmt As SqlCommand, refNo As Integer, modul As Moduller, kod As String, islem As Integer)
        Veri.Calistir(kmt, "DELETE FROM " & Veri.Db("DETAYDEGER") & " WHERE DETDEGMODUL=@MODUL AND DETDEGREFNO=@REFNO AND DETDEGKOD=@KOD",
                      "@MODUL", CInt(modul), "@REFNO", refNo, "@KOD", If(kod, ""))
        If islem <> 1 Then Return
        For Each itemNo In _editorler.Keys
            Dim d = Deger(itemNo)
            If d = "" Then Continue For
            Veri.Calistir(kmt, "INSERT INTO " & Veri.Db("DETAYDEGER") & " (DETDEGMODUL, DETDEGREFNO, DETDEGKOD, DETDEGITEMNO, DETDEGDEGER)" &
                          " VALUES (@MODUL, @REFNO, @KOD, @ITEMNO, @DEGER)",
                          "@MODUL", CInt(modul), "@REFNO", refNo, "@KOD", If(kod, ""), "@ITEMNO", itemNo, "@DEGER", d)
        Next
    End Sub

    ''' <summary>
    ''' A field's value as it is stored: text as typed, a number with a '.' decimal point, a date as
    ''' yyyy-MM-dd, "" when empty.
    ''' </summary>
    Public Property Deger(itemNo As Integer) As String
        Get
            Dim editor As Control = Nothing
            If Not _editorler.TryGetValue(itemNo, editor) Then Return ""
            Select Case _tipler(itemNo)
                Case AlanTipi.Tarih
                    Dim t = DirectCast(editor, DateTimePicker)
                    Return If(t.Checked, t.Value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), "")
                Case AlanTipi.Sayi
                    Dim d As Decimal
                    Dim metin = editor.Text.Trim
                    If metin = "" Then Return ""
                    Return If(Decimal.TryParse(metin, NumberStyles.Number, CultureInfo.CurrentCulture, d), d.ToString(CultureInfo.InvariantCulture), metin)
                Case Else
                    Return editor.Text.Trim
            End Select
        End Get
        Set(value As String)
            Dim editor As Control = Nothing
            If Not _editorler.TryGetValue(itemNo, editor) Then Return
            value = If(value, "").Trim
            Select Case _tipler(itemNo)
                Case AlanTipi.Tarih
                    Dim t = DirectCast(editor, DateTimePicker)
                    Dim tarih As Date
                    t.Checked = value <> "" AndAlso Date.TryParseExact(value, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, tarih)
                    If t.Checked Then t.Value = tarih
                Case AlanTipi.Sayi
                    Dim d As Decimal
                    editor.Text = If(Decimal.TryParse(value, NumberStyles.Number, CultureInfo.InvariantCulture, d), d.ToString("G29", CultureInfo.CurrentCulture), value)
                Case Else
                    editor.Text = value
            End Select
        End Set
    End Property

    Private Shared Function YeniEditor(tip As AlanTipi, liste As String) As Control
        Select Case tip
            Case AlanTipi.Tarih
                Return New DateTimePicker With {.Width = 200, .ShowCheckBox = True, .Checked = False, .Format = DateTimePickerFormat.Short}
            Case AlanTipi.Liste
                Dim cmb As New ComboBox With {.Width = 200, .DropDownStyle = ComboBoxStyle.DropDown}
                cmb.Items.AddRange(liste.Split(";"c).Select(Function(s) s.Trim).Where(Function(s) s <> "").Cast(Of Object).ToArray)
                Return cmb
            Case AlanTipi.Sayi
                Return New TextBox With {.Width = 200, .TextAlign = HorizontalAlignment.Right}
            Case Else
                Return New TextBox With {.Width = 200}
        End Select
    End Function
End Class
