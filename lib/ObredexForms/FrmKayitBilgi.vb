Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' Record info: who created the record and who changed it last, and when, from the company's
''' SIRKETLOG row of the record (module, subject, record kind, reference).
''' </summary>
Public Class FrmKayitBilgi
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    ''' <summary>
    ''' The module and reference pick the SIRKETLOG row in Getir.
    ''' </summary>
    Private ReadOnly _modul As Integer
    Private ReadOnly _refNo As Integer
    Public ReadOnly lblEkleyen As New Label With {.AutoSize = True}
    Public ReadOnly lblEklemeTar As New Label With {.AutoSize = True}
    Public ReadOnly lblGuncelleyen As New Label With {.AutoSize = True}
    Public ReadOnly lblGuncellemeTar As New Label With {.AutoSize = True}

    ''' <summary>The SIRKETLOG subject and record kind of a module's records (orders: 2, 3 as the order list joins them).</summary>
    Private Shared ReadOnly LogAnahtar As New Dictionary(Of Integer, Integer()) From {{Obredex.Enums.Moduller.Siparis, {2, 3}}}

    ''' <param name="kod">The record's code, shown in the title where the record has one.</param>
    Public Sub New(modul As Integer, refNo As Integer, kod As String)
        _modul = modul
        _refNo = refNo
        ' With reference 1234 and code "ABC" the title ends "1234 / ABC". An empty or Nothing code
        ' leaves only the reference.
        Text = "Kayıt Bilgisi - " & refNo & If(kod <> "", " / " & kod, "")
        ClientSize = New Size(380, 150)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' KeyPreview lets OnKeyDown see Esc whichever control has focus.
        KeyPreview = True
        Dim tablo As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 4, .Padding = New Padding(10)}
        tablo.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 140))
        ' Each caption and its value label fill one row of the two-column table, left to right.
        tablo.Controls.Add(New Label With {.Text = "Ekleyen", .AutoSize = True}) : tablo.Controls.Add(lblEkleyen)
        tablo.Controls.Add(New Label With {.Text = "Ekleme Tarihi", .AutoSize = True}) : tablo.Controls.Add(lblEklemeTar)
        tablo.Controls.Add(New Label With {.Text = "Güncelleyen", .AutoSize = True}) : tablo.Controls.Add(lblGuncelleyen)
        tablo.Controls.Add(New Label With {.Text = "Güncelleme Tarihi", .AutoSize = True}) : tablo.Controls.Add(lblGuncellemeTar)
        Controls.Add(tablo)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Reading on load fills the labels before the form first paints.
        Getir()
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>A user's code with the name from the session's user table.</summary>
    Private Shared Function Kullanici(kod As String) As String
        Dim dt = Islemler.DtKullanicilar
        ' Without a user table or its KULKOD/KULADI columns, the bare code is shown.
        If kod <> "" AndAlso dt IsNot Nothing AndAlso dt.Columns.Contains("KULKOD") AndAlso dt.Columns.Contains("KULADI") Then
            For Each r As DataRow In dt.Rows
                ' Codes match after trimming and the first match wins, e.g. "ADM" becomes "ADM - "
                ' followed by that user's name.
                If r("KULKOD").ToString.Trim = kod Then Return kod & " - " & r("KULADI").ToString.Trim
            Next
        End If
        Return kod
    End Function

    Private Shared Function Tarih(deger As Object) As String
        ' Nulls and dates in 1900 or earlier give an empty text, so placeholder dates show blank.
        If IsDBNull(deger) OrElse deger Is Nothing OrElse CDate(deger).Year <= 1900 Then Return ""
        Return CDate(deger).ToString("dd.MM.yyyy HH:mm")
    End Function

    ''' <summary>Reads the record's log row; without one the fields stay empty.</summary>
    Public Sub Getir()
        Try
            ' TOP 1 takes a single row when several match. Module and reference go in as
            ' parameters.
            Dim sql = "SELECT TOP 1 SIRLOGILKKULKOD, SIRLOGILKTAR, SIRLOGSONKULKOD, SIRLOGSONTAR FROM " & Islemler.SirketName & "..SIRKETLOG WITH(NOLOCK) WHERE SIRLOGMODUL=@MODUL AND SIRLOGKYTREFNO=@REFNO"
            Dim prm As New List(Of Object) From {"@MODUL", _modul, "@REFNO", _refNo}
            ' Modules listed in LogAnahtar also filter on subject and record kind, which is 2 and
            ' 3 for orders.
            If LogAnahtar.ContainsKey(_modul) Then
                sql &= " AND SIRLOGKONU=@KONU AND SIRLOGKYTTIPI=@TIP"
                prm.AddRange({"@KONU", LogAnahtar(_modul)(0), "@TIP", LogAnahtar(_modul)(1)})
            End If
            ' The parameter array alternates names and values.
            Dim kayit = Obredex.Data.Eta.VeriErisim.Tablo(sql, prm.ToArray).Rows
            If kayit.Count > 0 Then
                Dim dr = kayit(0)
                lblEkleyen.Text = Kullanici(dr("SIRLOGILKKULKOD").ToString.Trim)
                lblEklemeTar.Text = Tarih(dr("SIRLOGILKTAR"))
                lblGuncelleyen.Text = Kullanici(dr("SIRLOGSONKULKOD").ToString.Trim)
                lblGuncellemeTar.Text = Tarih(dr("SIRLOGSONTAR"))
            Else
                ' Without a log row, a message is shown and the labels stay empty.
                Msg.Mesaj("Kayıt Bilgisi Bulunamadı ...", True)
            End If
        Catch ex As Exception
            ' A query error is shown, and the form opens with empty labels.
            Msg.Hata(ex)
        End Try
    End Sub
End Class
