' Loads order header and line rows from the company database into a grid and keeps the grid in
' line with the user's permissions. Liste is the entry point: it checks the listing permission,
' then SiparisKalemListesiTablosunuGetir builds and runs a dynamic query, and
' SiparisKalemTablosunuUygula binds the result. Form state drives the query: GcFlag selects
' purchase or sales, CarKod and StkKod filter rows, and TesFlag widens or narrows them. Row
' styling, price-column visibility, custom date text and the slip-type combo act on the same grid
' and form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports ObredexCommon
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Baslik Getir"
    ''' <summary>
    ''' Reads the configured labels for the slip's three special-code fields and uses them as the
    ''' captions of the matching grid columns, so the headings follow the configuration.
    ''' </summary>
    Public Sub BaslikGetir()
        Try

            Dim XBaslik = New Obredex.Data.Eta.Titles(Islemler.Command, Obredex.Enums.Moduller.SiparisFisi)
            With XBaslik.Islem(Obredex.Data.Eta.Titles.Type.Fis)
                colSIPFISOZKOD1.Caption = .Saha1
                colSIPFISOZKOD2.Caption = .Saha2
                colSIPFISOZKOD3.Caption = .Saha3
            End With

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Chooses the price-viewing permission by GcFlag. If GcFlag is neither purchase nor sales,
    ''' sonuc stays False and the price columns are hidden.
    ''' </summary>
    Sub YetkiKontol()
        Try

            Dim sonuc As Boolean = False

            If GcFlag = GC.Alis Then
                sonuc = Yetki.Satinalma(Obredex.Yetki.Satinalma.SA_FiyatTutarlariGoruntuleme, False)
            ElseIf GcFlag = GC.Satis Then
                sonuc = Yetki.Siparis(Obredex.Yetki.Siparis.Siparis_Satis_Tutarlari_Goruntuleme_Yetkisi, False)
            End If

            If sonuc Then
                ' Acts on every column whose Tag contains "FIYAT". Hidden columns are also removed
                ' from the customization form, so the user cannot add them back from the grid.
                For Each clm As GridColumn In GridViewSipKalList.Columns
                    If clm.Tag IsNot Nothing Then
                        If clm.Tag.ToString.Contains("FIYAT") Then
                            clm.Visible = True
                            clm.OptionsColumn.ShowInCustomizationForm = True
                        End If
                    End If
                Next
            Else
                For Each clm As GridColumn In GridViewSipKalList.Columns
                    If clm.Tag IsNot Nothing Then
                        If clm.Tag.ToString.Contains("FIYAT") Then
                            clm.Visible = False
                            clm.OptionsColumn.ShowInCustomizationForm = False
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#Region "GRIDVİEWSIpKALLIST Selection colors"
    ''' <summary>
    ''' Paints the rows of orders whose SIPFISKESINFLAG is not 1 with a salmon-to-white gradient.
    ''' The query labels those rows 'İptal Sipariş'.
    ''' </summary>
    Private Sub GridViewSipKalList_RowStyle(sender As Object, e As RowStyleEventArgs) Handles GridViewSipKalList.RowStyle
        Try

            ' Negative handles are the grid's special rows, such as group rows, and they have no
            ' data cells.
            If e.RowHandle >= 0 Then
                ' The query casts SIPFISKESINFLAG2 to BIT, so its text is "True" or "False", and
                ' that text converts back to Boolean here.
                Dim dr As Boolean = GridViewSipKalList.GetRowCellValue(e.RowHandle, "SIPFISKESINFLAG2").ToString.Trim
                If dr = False Then
                    e.Appearance.BackColor = Color.Salmon
                    e.Appearance.BackColor2 = Color.White
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

    Public Sub Liste()
        Try
            ' The result is stored before the early return, so other code can read whether the
            ' last listing was allowed.
            ListeYetkisiOnaylandi = ListeYetkisiKontrol(True)

            If Not ListeYetkisiOnaylandi Then
                Return
            End If

            Dim tablo As DataTable = SiparisKalemListesiTablosunuGetir()
            SiparisKalemTablosunuUygula(tablo)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the sales flag uses the sales-order permission. Purchase, and any other GcFlag value
    ''' including 0, falls through to the purchase-order permission.
    ''' </summary>
    Private Function ListeYetkisiKontrol(mesajGoster As Boolean) As Boolean
        If GcFlag = GC.Satis Then
            Return Yetki.Siparis(Obredex.Yetki.Siparis.Siparis_Satis_Listeleme_Yetkisi, mesajGoster)
        End If

        Return Yetki.Satinalma(Obredex.Yetki.Satinalma.SA_SiparisListeleme, mesajGoster)
    End Function

    Private Sub SiparisKalemTablosunuUygula(tablo As DataTable)
        ' Set before binding so the grid's checkbox selector is tied to the Boolean column added
        ' by the query function. Checked rows are then stored in the DataTable itself.
        GridViewSipKalList.OptionsSelection.CheckBoxSelectorField = SecimAlanAdi
        GridControl2.DataSource = tablo
    End Sub

    Private Function SiparisKalemListesiTablosunuGetir() As DataTable
        ' Opens a separate connection from the shared command's connection string, so the shared
        ' command's own connection is left untouched.
        Using ConTemp As New SqlConnection(Islemler.Command.Connection.ConnectionString)
            ConTemp.Open()
            Dim CmdTemp = New SqlCommand With {.Connection = ConTemp}
            Using CmdTemp
                ' When AkFlg is 0 the query compares SIPHARAKFLAG with itself and no filter
                ' applies. Any other value is matched through @AkFlag.
                Dim AkFlg As Integer = SiparisAcmaKapamaFlag()

                CmdTemp.Parameters.Add("@AkFlag", SqlDbType.Int).Value = AkFlg

                ' The parameters are always added, but the filter text is used only when the code
                ' is non-empty. In VB, Nothing = "" is True, so a Nothing code also skips its
                ' filter.
                Dim CarKod1 As String = " and SIPFISCARKOD=@CarKod"
                Dim StkKod1 As String = " and T2.SIPHARSTKKOD=@StkKod"
                CmdTemp.Parameters.Add("@CarKod", SqlDbType.NVarChar).Value = If(CarKod, "")
                CmdTemp.Parameters.Add("@StkKod", SqlDbType.NVarChar).Value = If(StkKod, "")

                Dim plasiyerKisit As String = ""
                ' Plasiyer kısıtlaması ekleme
                If Islemler.KulInfo.KULYONETICI <> 1 Then
                    If Obredex.Params.ParamList.Teklif.GPlasiyerErisimKisitlama = 1 Then
                        plasiyerKisit = $" AND SIPFISSATKOD IN (
                    SELECT T1.KULKOD COLLATE Turkish_CI_AS
                    FROM {Islemler.MasterName}..TKULDETAY T1 WITH(NOLOCK)
                    WHERE T1.KULDEPARTMAN = @KulDepartman
                    AND T1.KULDEPARTMAN <> ''
                    AND (
                        T1.KULKOD = @KulKod
                        OR T1.KULSEVNO > {Islemler.KulSevNo}
                        OR (
                            ISNULL((SELECT TOP 1 DEPESSEVGORFLAG FROM {Islemler.MasterName}..TKULDEPARTMAN WITH(NOLOCK)
                                    WHERE DEPADI = T1.KULDEPARTMAN), 0) = 1
                            AND T1.KULSEVNO = {Islemler.KulSevNo}
                        )
                    ))"
                        CmdTemp.Parameters.Add("@KulDepartman", SqlDbType.NVarChar).Value = If(Islemler.KulDepartman, "")
                        CmdTemp.Parameters.Add("@KulKod", SqlDbType.NVarChar).Value = If(Islemler.KulKod, "")
                    End If
                End If

                Dim bildirim_sorgu As String = ""
                ' Adds the latest quantity, status and date per tracking number from TSIPHARDURUM.
                ' If TARIH is a datetime, ISNULL with '' turns a missing date into 1900-01-01,
                ' which is why the display handler blanks year 1900. The trailing comma is needed
                ' because more columns follow.
                If Islemler.Config(0).MdlSiparisBildirim Then
                    bildirim_sorgu = "ISNULL((Select TOP 1  MIKTAR FROM " & Islemler.SirketName & "..TSIPHARDURUM TX WHERE T2.SIPHARTAKIPNO=TX.TAKIPNO ORDER BY TARIH DESC),0) As MIKTAR,
	                        ISNULL((SELECT TOP 1 DURUM FROM " & Islemler.SirketName & "..TSIPHARDURUM TX WHERE T2.SIPHARTAKIPNO=TX.TAKIPNO ORDER BY TARIH DESC),'') AS DURUM,
	                    ISNULL((SELECT TOP 1 TARIH FROM " & Islemler.SirketName & "..TSIPHARDURUM TX WHERE T2.SIPHARTAKIPNO=TX.TAKIPNO ORDER BY TARIH DESC),'') AS TARIH,"
                End If

                Dim SatinAlmaTalepSorgu As String = ""       ' Satınalma modulu var ise
                Dim SatinAlmaTalepAlani As String = ""       ' Satınalma modulu var ise
                ' Joins purchase requests on the tracking number. The field text keeps its
                ' trailing comma for the same reason as above.
                If Islemler.Config(0).MdlSatinAlmaTalep Then
                    SatinAlmaTalepSorgu = "LEFT JOIN " & Islemler.SirketName & "..SATTALEP T3 WITH(NOLOCK) ON(T3.TALTAKIPNO=T2.SIPHARTAKIPNO)"
                    SatinAlmaTalepAlani = "T3.TALACIKLAMA,"
                End If

                ' GcFlag 0 compares SIPFISGCFLAG with itself, so both directions are listed.
                ' TesFlag 0 keeps only rows with SIPFISKESINFLAG=1 and SIPHARTESFLAG=0. The EXISTS
                ' clause limits rows to accounts allowed by OrderCariKisit.Sorgu(). The
                ' TSIPHARTOPLAM subqueries for SHTKONU 1, 2 and 4 supply the packaging text, the
                ' packaging quantity and the sample-approval flag. The BIT casts turn the flags
                ' into Boolean columns.
                CmdTemp.CommandText = "select T1.*,  T2.*, " & bildirim_sorgu & "  " & SatinAlmaTalepAlani & "
CASE SIPHARKODTIP 
WHEN 1 THEN 'Stok Kartı'
WHEN 2 THEN 'Hizmet Kartı'
WHEN 3 THEN 'Açıklama' else 'Diğer' end SIPHARKODTIPI,
" & SiparisMarka.SorguAlani() & ",
ISNULL((SELECT TOP 1 SHTACIKLAMA1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND SHTEVRAKNO2=SIPHARTAKIPNO  AND SHTKONU='" & 1 & "'),'') AS SIPHARAMBALAJ,
ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO AND SHTKONU='" & 2 & "'),0) AS SIPHARAMBALAJMIK,
CAST(ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & Islemler.SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO AND SHTKONU='" & 4 & "'),0) AS BIT) AS SIPHARNUMUNEONAY,
CASE WHEN SIPFISKESINFLAG=1 THEN CASE WHEN SIPHARGCFLAG=1 THEN 'Alış' ELSE 'Satış' END + CASE WHEN SIPHARAKFLAG=1 THEN ' Açma' ELSE ' Kapama' END ELSE 'İptal Sipariş' END  TIP,
CAST(T1.SIPFISIRSFLAG AS BIT) AS SIPFISIRSFLAG2,
CAST(T1.SIPFISFATFLAG AS BIT) AS SIPFISFATFLAG2,
CAST(T1.SIPFISKESINFLAG AS BIT) AS SIPFISKESINFLAG2,
CAST(T2.SIPHARTESFLAG AS BIT) AS SIPHARTESFLAG2
from " & Islemler.SirketName & "..SIPFIS T1 WITH(NOLOCK)
LEFT JOIN " & Islemler.SirketName & "..SIPHAR T2 WITH(NOLOCK) ON(T2.SIPHARREFNO=T1.SIPFISREFNO)
" & SatinAlmaTalepSorgu & "
WHERE   
SIPFISGCFLAG=" & If(GcFlag = 0, "SIPFISGCFLAG", GcFlag) & " " & If(CarKod = "", "", CarKod1) & "
and " & If(AkFlg = 0, "SIPHARAKFLAG=SIPHARAKFLAG", "SIPHARAKFLAG=@AkFlag") & "
and " & If(TesFlag = 0, "SIPFISKESINFLAG=1", "1=1") & "
and " & If(TesFlag = 0, "SIPHARTESFLAG=0", "1=1") & "
AND EXISTS (SELECT 1 FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=T1.SIPFISCARKOD)
" & If(StkKod = "", "", StkKod1) & " " & plasiyerKisit & "
ORDER BY SIPHARTAR DESC,SIPHARREFNO,SIPHARSIRANO"

                Dim dt As New DataTable

                Using da As New SqlDataAdapter(CmdTemp)
                    da.Fill(dt)
                End Using

                Dim dtClmn As DataColumn
                ' Added after Fill with DefaultValue False, so every loaded row starts unchecked.
                ' Its name must equal CheckBoxSelectorField.
                dtClmn = New DataColumn(SecimAlanAdi, GetType(Boolean))
                dtClmn.DefaultValue = False
                dt.Columns.Add(dtClmn)

                Return dt
            End Using
        End Using
    End Function

#Region "GridViewSipKalList Event"
    Private Sub GridViewSipKalList_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridViewSipKalList.CustomColumnDisplayText
        Try

            If Islemler.Config(0).MdlSiparisBildirim Then

                ' Shows TARIH as blank when the value is null or its year is 1900, and only when
                ' the notification module is active.
                If e.Column.FieldName = "TARIH" Then e.DisplayText = If(IsDBNull(e.Value) Or e.Value Is Nothing, "", If(CDate(e.Value).Year = 1900, "", e.Value))

            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "ComboBox Fonklerı"
    Public Sub FisTipDoldur()
        Try
            ' Closes Baglan if it is already open, so Open starts from a known state.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Using Cmb As New SqlCommand With {.Connection = Baglan}
                Cmb.CommandText = "SELECT SIPFTNO,SIPFTACIKLAMA FROM " & Islemler.SirketName & "..SIPFISTIP WITH(NOLOCK)"
                Dim DtFisTip As New DataTable
                Using DaFisTip As New SqlDataAdapter(Cmb)
                    DaFisTip.Fill(DtFisTip)
                End Using
                ' The combo shows SIPFTACIKLAMA text and returns SIPFTNO as its value.
                secFisTip.DataSource = DtFisTip
                secFisTip.ValueMember = "SIPFTNO"
                secFisTip.DisplayMember = "SIPFTACIKLAMA"
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            ' Runs on success and on error alike, so the shared connection is never left open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub
#End Region

#Region "Bar Button Item"
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            ' Runs the same action as double-clicking the grid, passing on this button's sender
            ' and event arguments.
            GridControl2_DoubleClick(sender, e)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
#End Region

End Class
