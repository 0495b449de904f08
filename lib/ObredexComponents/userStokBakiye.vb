''' <summary>
''' The product balance per warehouse, shown under the order lines: stock in and out from STKHAR
''' (STKHARGCFLAG 1 in, 2 out), the balance, the open quantities of firm opening orders (SIPHAR,
''' sales received and purchases placed) and what remains usable; the last row sums the warehouses.
''' </summary>
Public Class userStokBakiye
    Inherits UserControl
    ''' <summary>
    ''' Rows cannot be added or deleted in the grid, so it shows exactly the rows of the bound
    ''' table, and the columns share the control's width.
    ''' </summary>
    Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = SystemColors.Window}
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)
    ''' <summary>
    ''' The grid starts bound to an empty table that already has every column, so headers and
    ''' formats appear before any product is read.
    ''' </summary>
    Private _tablo As DataTable = BosTablo()

    Public Sub New()
        Controls.Add(Liste)
        ' The grid builds its columns from the table each time DataSource changes, so headers and
        ' number formats are applied again after every binding rather than once.
        AddHandler Liste.DataBindingComplete, Sub() Basliklar()
        Liste.DataSource = _tablo
    End Sub

    ''' <summary>The rows shown: one per warehouse and the total row (DEPKOD "TOPLAM").</summary>
    Public ReadOnly Property Tablo As DataTable
        Get
            ' Getir replaces this table instead of clearing it, so a reference taken before a
            ' later Getir still holds the older rows.
            Return _tablo
        End Get
    End Property

    ''' <summary>Shows the balance of the product per warehouse; an empty code clears the list.</summary>
    Public Sub Getir(stkKod As String)
        Try
            ' A null code and a code of only spaces both become "", which skips the query and
            ' binds an empty table.
            Dim kod = If(stkKod, "").Trim
            Dim dt = BosTablo()
            If kod <> "" Then
                ' STKHAR rows count as in when the flag is 1 and as out when it is 2; other flags
                ' add zero. Order lines joined to their slip give the undelivered rest (quantity
                ' minus delivered) as ALINAN when the flag is 2 and as VERILEN when it is 1. UNION
                ' ALL keeps both sets, and the outer GROUP BY sums them per warehouse. A warehouse
                ' missing from DEPO gets '' as its name.
                Dim okunan = Veri.Tablo(
                    "SELECT H.DEPKOD, ISNULL((SELECT TOP 1 DEPADI FROM " & Veri.Db("DEPO") & " D WHERE D.DEPKOD=H.DEPKOD),'') AS DEPADI," &
                    " SUM(H.GIRIS) AS GIRIS, SUM(H.CIKIS) AS CIKIS, SUM(H.ALINAN) AS ALINAN, SUM(H.VERILEN) AS VERILEN FROM (" &
                    " SELECT STKHARDEPOKOD AS DEPKOD," &
                    " CASE WHEN STKHARGCFLAG=1 THEN STKHARMIKTAR ELSE 0 END AS GIRIS," &
                    " CASE WHEN STKHARGCFLAG=2 THEN STKHARMIKTAR ELSE 0 END AS CIKIS, 0 AS ALINAN, 0 AS VERILEN" &
                    " FROM " & Veri.Db("STKHAR") & " WITH(NOLOCK) WHERE STKHARSTKKOD=@STKKOD" &
                    " UNION ALL" &
                    " SELECT SIPHARDEPOKOD AS DEPKOD, 0 AS GIRIS, 0 AS CIKIS," &
                    " CASE WHEN SIPHARGCFLAG=2 THEN SIPHARMIKTAR-SIPHARTESMIKTAR ELSE 0 END AS ALINAN," &
                    " CASE WHEN SIPHARGCFLAG=1 THEN SIPHARMIKTAR-SIPHARTESMIKTAR ELSE 0 END AS VERILEN" &
                    " FROM " & Veri.Db("SIPHAR") & " WITH(NOLOCK) INNER JOIN " & Veri.Db("SIPFIS") & " WITH(NOLOCK) ON SIPFISREFNO=SIPHARREFNO" &
                    " WHERE SIPHARSTKKOD=@STKKOD AND SIPHARKODTIP=1 AND SIPHARAKFLAG=1 AND SIPHARTESFLAG=0 AND SIPFISKESINFLAG=1" &
                    ") H GROUP BY H.DEPKOD ORDER BY H.DEPKOD", "@STKKOD", kod)
                For Each r As DataRow In okunan.Rows
                    Satir(dt, Veri.Metin(r("DEPKOD")), Veri.Metin(r("DEPADI")), Veri.Sayi(r("GIRIS")), Veri.Sayi(r("CIKIS")), Veri.Sayi(r("ALINAN")), Veri.Sayi(r("VERILEN")))
                Next
                ' The total row is added only when at least one warehouse came back, so an unknown
                ' product shows an empty list rather than a lone zero total.
                If dt.Rows.Count > 0 Then
                    ' Compute runs before the total row exists, so it sums only the warehouse
                    ' rows. Example: GIRIS of 100 and 40 gives TOPLAM 140.
                    Dim top = Function(kolon As String) CDec(dt.Compute("SUM(" & kolon & ")", ""))
                    Satir(dt, "TOPLAM", "", top("GIRIS"), top("CIKIS"), top("ALINAN"), top("VERILEN"))
                End If
            End If
            ' The table is swapped in only after it is fully built; on an error the previous rows
            ' stay on screen.
            _tablo = dt
            Liste.DataSource = _tablo
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Shared Sub Satir(dt As DataTable, depKod As String, depAdi As String, giris As Decimal, cikis As Decimal, alinan As Decimal, verilen As Decimal)
        ' Balance is in minus out. Usable is balance minus received orders plus placed orders.
        ' Example: in 100, out 30, ALINAN 20, VERILEN 5 gives a balance of 70 and 55 usable.
        Dim bakiye = giris - cikis
        ' The values are passed by position, so they must follow the column order of BosTablo.
        dt.Rows.Add(depKod, depAdi, giris, cikis, bakiye, alinan, verilen, bakiye - alinan + verilen)
    End Sub

    Private Shared Function BosTablo() As DataTable
        Dim dt As New DataTable("STOKBAKIYE")
        dt.Columns.Add("DEPKOD", GetType(String))
        dt.Columns.Add("DEPADI", GetType(String))
        ' The six amount columns follow DEPKOD and DEPADI in this order, and both Satir's values
        ' and Basliklar's header list depend on it.
        For Each kolon In {"GIRIS", "CIKIS", "BAKIYE", "ALINAN", "VERILEN", "KULLANILABILIR"}
            dt.Columns.Add(kolon, GetType(Decimal))
        Next
        Return dt
    End Function

    Private Sub Basliklar()
        Dim basliklar = {"Depo", "Depo Adı", "Giriş", "Çıkış", "Bakiye", "Alınan Sip.", "Verilen Sip.", "Kullanılabilir"}
        ' Headers are matched by position, and Min stops at whichever list is shorter. Every
        ' column from index 2 on is an amount, shown as N2 and right-aligned.
        For i = 0 To Math.Min(basliklar.Length, Liste.Columns.Count) - 1
            Liste.Columns(i).HeaderText = basliklar(i)
            If i >= 2 Then
                Liste.Columns(i).DefaultCellStyle.Format = "N2"
                Liste.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
    End Sub
End Class
