Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' A product's movements: its STKHAR rows, newest first, with the quantity in and out and the
''' balance after each row; the totals show below.
''' </summary>
Public Class FrmDetayStk
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    Private ReadOnly _stkKod As String
    Public ReadOnly lblBaslik As New Label With {.Dock = DockStyle.Top, .Height = 28, .Padding = New Padding(6), .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .RowHeadersVisible = False}
    Public ReadOnly lblToplam As New Label With {.Dock = DockStyle.Bottom, .Height = 28, .Padding = New Padding(6)}

    Public Sub New(stkKod As String)
        ' A Nothing code becomes an empty string, so the title and both queries get a value;
        ' spaces around the code are trimmed.
        _stkKod = If(stkKod, "").Trim
        Text = "Ürün Hareketleri - " & _stkKod
        Size = New Size(900, 520)
        StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets the form see Escape first, even while the grid has focus, so OnKeyDown
        ' can close it.
        KeyPreview = True
        ' Order matters here. The last control added docks first, so lblToplam takes the bottom
        ' and lblBaslik the top, and Liste, added first, fills what is left.
        Controls.Add(Liste)
        Controls.Add(lblBaslik)
        Controls.Add(lblToplam)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Getir()
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    ''' <summary>Reads the card's name and its movements.</summary>
    Public Sub Getir()
        Try
            ' When the card is not found and Deger gives Nothing, the heading shows the code
            ' alone.
            lblBaslik.Text = _stkKod & "  " & If(Obredex.Data.Eta.VeriErisim.Deger("SELECT TOP 1 STKCINSI FROM " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@STKKOD", "@STKKOD", _stkKod), "").ToString.Trim
            ' A flag of 1 puts the quantity in GIRIS and a flag of 2 puts it in CIKIS; any other
            ' flag gives 0 in both. Rows come oldest first so the loop below can run the balance
            ' forward.
            Dim dt = Obredex.Data.Eta.VeriErisim.Tablo("SELECT STKHARTAR AS TARIH, STKHAREVRAKNO AS EVRAKNO, STKHARREFNO AS REFNO, STKHARMODUL AS MODUL, STKHARCARKOD AS CARKOD, STKHARDEPOKOD AS DEPO," &
                                                       " CASE WHEN STKHARGCFLAG=1 THEN STKHARMIKTAR ELSE 0 END AS GIRIS, CASE WHEN STKHARGCFLAG=2 THEN STKHARMIKTAR ELSE 0 END AS CIKIS," &
                                                       " STKHARFIYAT AS FIYAT, STKHARDOVKOD AS DOVKOD, STKHARDOVFIYAT AS DOVFIYAT FROM " & Islemler.SirketName & "..STKHAR WITH(NOLOCK)" &
                                                       " WHERE STKHARSTKKOD=@STKKOD ORDER BY STKHARTAR, STKHARREFNO, STKHARSIRANO", "@STKKOD", _stkKod)
            ' The balance after each movement, counted from the oldest; then newest first.
            dt.Columns.Add("BAKIYE", GetType(Decimal))
            Dim bakiye, giris, cikis As Decimal
            For Each r As DataRow In dt.Rows
                giris += CDec(r("GIRIS"))
                cikis += CDec(r("CIKIS"))
                ' Example: in 10, out 3, in 5 gives BAKIYE 10, 7 and 12 on the three rows.
                bakiye += CDec(r("GIRIS")) - CDec(r("CIKIS"))
                r("BAKIYE") = bakiye
            Next
            ' Sorting the view, not the table, shows newest first while each row keeps the balance
            ' reached at that row.
            Dim gorunum = dt.DefaultView
            gorunum.Sort = "TARIH DESC, REFNO DESC"
            Liste.DataSource = gorunum
            ' The last balance equals total in minus total out; the count includes rows of any
            ' flag.
            lblToplam.Text = String.Format("Giriş: {0:N2}   Çıkış: {1:N2}   Bakiye: {2:N2}   ({3} hareket)", giris, cikis, bakiye, dt.Rows.Count)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
