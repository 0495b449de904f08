' Supports the order form. It creates a production recipe draft from the order lines and opens it
' in the recipe form. It also enlarges the tab control while the document tab is selected, shows
' that tab only when a non-zero order reference is present, and blanks placeholder due dates in
' the line grid. The nested Takip class reads two integer settings through a caller-supplied
' command. The SiparisMarka module returns a SQL column expression for use inside order-line
' queries.
Imports DevExpress.XtraBars
Imports ObredexCommon
Imports ObredexFaturaForms
Imports ObredexCommon.Obredex.Data.ETA
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.TTech.Models
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexUretimForms
Imports ObredexCommon.Obredex.Data.Tdas
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Globalization
Imports DevExpress.XtraReports.UI
Imports ObredexCommon.Obredex.Data.Eta.Manage
Imports ObredexCommon.Obredex.Editors
Imports DevExpress.XtraBars.Controls
Imports ObredexIrsaliyeForms
Imports ObredexCommon.Obredex.Collects
Imports ObredexCommon.Obredex.Enumerations

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Public Enum CariMuhasebeBilgi As Integer
        OdemeSekli = 2
        TeslimatSekli = 3
    End Enum

    Public Class Takip
        Public Property AlisNo As Integer
        Public Property SatisNo As Integer
        ''' <summary>
        ''' Reads SABITINT for module 17 with key 8 into AlisNo and key 9 into SatisNo, reusing the
        ''' same command for both queries. When a key has no row, its property keeps its default of
        ''' 0. The connection is opened here if it is closed, and it is left open afterwards.
        ''' </summary>
        Public Sub New(commomd As SqlCommand)
            Try
                If commomd.Connection.State = ConnectionState.Closed Then commomd.Connection.Open()
                commomd.CommandText = "select TOP 1 SABITINT from " & Islemler.SirketName & "..SABITLER WITH(NOLOCK) WHERE SABITMODUL='" & CStr(17) & "' 
AND SABITKONU=8"
                Dim sqlrdr As SqlDataReader = commomd.ExecuteReader()
                If sqlrdr.Read() Then
                    AlisNo = sqlrdr("SABITINT").ToString
                    sqlrdr.Close()
                Else
                    sqlrdr.Close()
                End If
                commomd.CommandText = "select TOP 1 SABITINT from " & Islemler.SirketName & "..SABITLER WITH(NOLOCK) WHERE SABITMODUL='" & CStr(17) & "' 
AND SABITKONU=9"
                sqlrdr = commomd.ExecuteReader()
                If sqlrdr.Read() Then
                    SatisNo = sqlrdr("SABITINT").ToString
                    sqlrdr.Close()
                Else
                    sqlrdr.Close()
                End If
            Catch ex As Exception
                ' Rethrows the original exception so the caller gets it with its stack intact.
                Throw
            End Try
        End Sub
    End Class
    ''' <summary>
    ''' Needs a non-empty txtrefno. It makes sure a stock card exists whose code is the order's
    ''' document number, then builds a recipe header and its lines from the grid. The result goes to
    ''' FrmRecete as a dialog, and nothing is written to a recipe table in this method.
    ''' </summary>
    Private Sub btnReceteOlustur_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnReceteOlustur.ItemClick
        Try
            If txtrefno.Text = "" Then
                Msg.Mesaj("Reçete Oluşturulacak Bir Sipariş Bulunmaadı ...", True)
                Exit Sub
            End If
            ' The connection is closed and reopened so the reused command always starts on a
            ' freshly opened connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmdss As New SqlCommand
            cmdss.Connection = Baglan
            cmdss.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..STKKART WHERE STKKOD=@STKKOD"
            cmdss.Parameters.AddWithValue("@STKKOD", txtevrakno.Text.Trim)
            Dim bulunansip As Integer = cmdss.ExecuteScalar()
            ' cmdss is passed on to ManageStok and reused for later queries, so leftover
            ' parameters would collide with theirs.
            cmdss.Parameters.Clear()
            If bulunansip = 0 Then
                Dim ManageStok As New ManageStok(cmdss, Islemler.MasterName, Islemler.KulKod)
                Dim List As New List(Of ModelStokGrup.STKKART)
                ' The name "number - customer title" is kept whole up to 80 characters. Longer
                ' names are cut to their first 79, so an 85-character name keeps characters 1 to
                ' 79.
                List.Add(New ModelStokGrup.STKKART With {.STKKOD = txtevrakno.Text.Trim, .STKCINSI = If((txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Length > 80, (txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Substring(0, 79), txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim), .STKCINSI2 = txtevrakno.Text.Trim & " Numaralı Siparişe Üretim Emri Vermek İçin Oluşturulmuştur.", .STKBIRIM = "ADET", .STKCALFLAG = 1, .STKSEVNO = 0})
                ManageStok.CreateStok(List)
            End If
            Dim sirkart As New ModelUretimGrup.TURTRECKART
            Dim sirdetay As New List(Of ModelUretimGrup.TURTRECDETAY)
            ' Rows whose stock code is null or blank add nothing. The parent path uses the grid
            ' index, so gaps can appear: codes only on rows 0 and 2 give "1.1" and "1.3".
            For i As Integer = 0 To FrmSipFisGridView1.RowCount - 1
                Dim stkkod = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD") Is Nothing, "", FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim)
                If stkkod <> "" Then
                    ' The first row with a stock code also produces the header line for the order
                    ' product (key 0, parent "1", quantity 1) before its own item.
                    If sirdetay.Count = 0 Then
                        sirdetay.Add(New ModelUretimGrup.TURTRECDETAY() With {.URTRECKOD = txtevrakno.Text.Trim, .URTRECKEY = 0, .URTRECPARENT = "1", .URTRECSATIRTIP = 1, .URTRECSTKKOD = txtevrakno.Text.Trim, .URTRECSTKCINS = If((txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Length > 80, (txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Substring(0, 79), txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim), .URTRECSTKBRM = "ADET", .URTRECSTKGRUP = "", .URTRECMIKTAR = 1, .URTRECMIKTAR2 = 0, .URTRECMIKTAR3 = 0, .URTRECEN = 0, .URTRECBOY = 0, .URTRECKALINLIK = 0, .URTRECKALITE = "", .URTRECACIKLAMA = "", .URTRECISTASYON = "", .URTRECOPR = "", .URTRECOPRSURE = 0, .URTRECSETUPSURE = 0, .URTRECOPRMALIYET = "", .URTRECFASONMALIYET = ""})
                    End If
                        ' A new table for each row keeps one row's copied recipe fields from
                        ' leaking into a later row that has no recipe.
                        Dim dt As New DataTable
                        cmdss.Parameters.Clear()
                        cmdss.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TURTRECKART WHERE URTRECKOD=@URTRECKOD"
                        cmdss.Parameters.AddWithValue("@URTRECKOD", CStr(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD")))
                        Dim reckodvarmi As Integer = cmdss.ExecuteScalar()
                        Dim receteid As String = ""
                        ' When the item already has a recipe card, its own product line (the
                        ' detail row whose stock code equals the recipe code) is loaded. Quality,
                        ' description, station and operation are copied from it. The line type
                        ' becomes 2 for such items and 1 otherwise.
                        If reckodvarmi > 0 Then
                            cmdss.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TURTRECDETAY 
                            WHERE URTRECKOD=@URTRECKOD AND URTRECSTKKOD=@URTRECKOD"
                            Dim bf As New SqlDataAdapter(cmdss)
                            bf.Fill(dt)
                        End If
                        cmdss.Parameters.Clear()
                        sirdetay.Add(New ModelUretimGrup.TURTRECDETAY() With {.URTRECKOD = txtevrakno.Text.Trim, .URTRECKEY = "1", .URTRECPARENT = "1." & (i + 1).ToString, .URTRECSATIRTIP = If(reckodvarmi > 0, 2, 1), .URTRECSTKKOD = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD"), .URTRECSTKCINS = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKCINS"), .URTRECSTKBRM = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKBRM"), .URTRECSTKGRUP = "", .URTRECMIKTAR = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR"), .URTRECMIKTAR2 = 0, .URTRECMIKTAR3 = 0, .URTRECEN = 0, .URTRECBOY = 0, .URTRECKALINLIK = 0, .URTRECKALITE = If(dt.Rows.Count > 0, dt.Rows(0)("URTRECKALITE"), ""), .URTRECACIKLAMA = If(dt.Rows.Count > 0, dt.Rows(0)("URTRECACIKLAMA"), ""), .URTRECISTASYON = If(dt.Rows.Count > 0, dt.Rows(0)("URTRECISTASYON"), ""), .URTRECOPR = If(dt.Rows.Count > 0, dt.Rows(0)("URTRECOPR"), ""), .URTRECOPRSURE = 0, .URTRECSETUPSURE = 0, .URTRECOPRMALIYET = "", .URTRECFASONMALIYET = ""})
                End If
            Next
            ' Recipe code and product code are both the document number, matching the stock card
            ' ensured above and the header detail line.
            sirkart.URTRECKOD = txtevrakno.Text.Trim
            sirkart.URTRECMAMKOD = txtevrakno.Text.Trim
            sirkart.URTRECTIPI = 2
            sirkart.URTRECACIKLAMA = If((txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Length > 80, (txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Substring(0, 79), txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim)
            sirkart.URTRECACIKLAMA2 = txtevrakno.Text.Trim & " Numaralı Sipariş İçin Oluşturuldu"
            sirkart.URTRECMAMCINS = If((txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Length > 80, (txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim).Substring(0, 79), txtevrakno.Text.Trim & " - " & txtcarunvan.Text.Trim)
            sirkart.URTRECCALFLAG = True
            sirkart.TURTRECDETAY = sirdetay
            Dim frr As New FrmRecete(sirkart)
            frr.ShowDialog()
        Catch ex As Exception
            ' Any failure, including SQL errors, is reported through Msg.Hata instead of
            ' propagating.
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Uses fixed pixel sizes. The control is tall while the document tab is selected and short on
    ''' any other tab.
    ''' </summary>
    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged
        Try
            If XtraTabControl1.SelectedTabPage.Name = tabDocument.Name Then
                XtraTabControl1.Size = New Size(1507, 558)
                tabDocument.Size = New Size(1505, 555)
            Else
                XtraTabControl1.Size = New Size(1507, 240)
                tabDocument.Size = New Size(1505, 214)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtsipfisrefno_TextChanged(sender As Object, e As EventArgs) Handles txtsipfisrefno.TextChanged
        Try
            ' The document tab is hidden for an empty reference or "0" and shown for anything
            ' else. Errors here are silently ignored.
            If txtsipfisrefno.Text = "" Or txtsipfisrefno.Text = "0" Then
                tabDocument.PageVisible = False
            Else
                tabDocument.PageVisible = True
            End If
        Catch
        End Try
    End Sub

    Private Sub FrmSipFisGridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles FrmSipFisGridView1.CustomColumnDisplayText
        ' Only the due-date column is checked. Null and DBNull values keep their default text.
        If e.Column.FieldName = "SIPHARVADETAR" AndAlso e.Value IsNot Nothing AndAlso e.Value IsNot DBNull.Value Then
            Dim tarih As DateTime
            If DateTime.TryParse(e.Value.ToString, tarih) Then
                ' A parsed date in year 1900 is treated as an empty placeholder and shown blank.
                ' Other dates, and values that fail to parse, keep their normal text.
                If tarih.Year = 1900 Then
                    e.DisplayText = String.Empty
                End If
            End If
        End If
    End Sub
End Class

Module SiparisMarka
    ''' <summary>
    ''' Builds a correlated subquery. It can only be embedded in a query that exposes SIPHARREFNO
    ''' and SIPHARTAKIPNO, and it yields an empty string when no matching row with topic 5 exists.
    ''' </summary>
    Friend Function SorguAlani() As String
        ' The company name is bracket-quoted with any "]" doubled, so a name "A]B" becomes
        ' "[A]]B]" and cannot end the identifier early.
        Dim SirketName As String = $"[{Islemler.SirketName.Replace("]", "]]")}]"
        Return "ISNULL((SELECT TOP 1 M.SHTACIKLAMA1 FROM " & SirketName & "..TSIPHARTOPLAM M WHERE M.SHTREFNO=SIPHARREFNO AND M.SHTEVRAKNO2=SIPHARTAKIPNO AND M.SHTKONU=" & (5).ToString(CultureInfo.InvariantCulture) & "), '') AS SIPHARMARKA"
    End Function
End Module
