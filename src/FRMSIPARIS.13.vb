' Fills cells of the focused row of FrmSipFisGridView1 from SQL lookups and picker dialogs.
' FiyatGetir takes a lookup code and a stock code and either aggregates STKHAR rows or reads a
' numbered STKFIYAT row, optionally overlaid by CARFIYAT. It writes into SIPHARFIYAT or
' SIPHARDOVFIYAT depending on the row's SIPHARDOVKOD, which secDovKod_ButtonClick sets. The button
' handlers each open a list form and copy the first selected item into one cell, or pass it to
' Carigetir_teklif. FiyatGetir and AmbalajGetir share the form's Baglan connection, closing it if
' open, reopening it, and closing it again when done.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Controls
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.Eta
Imports ObredexForms

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fiyno picks the lookup: eight fixed codes aggregate or pick from STKHAR for Stkkod, any
    ''' numeric text reads that number from STKFIYAT, and any other text does nothing. The eight
    ''' fixed cases differ only in the aggregate (AVG, MIN, MAX, or latest row by STKHARTAR then
    ''' STKHARREFNO) and in whether STKHARGCFLAG is 1 or 2.
    ''' </summary>
    Sub FiyatGetir(ByVal [Fiyno] As String, ByVal [Stkkod] As String)
        Try
            Dim _Fiyat As Decimal = 0
            ' If either argument is empty, all lookups are skipped; the connection is still closed
            ' at the end.
            If [Fiyno] <> "" And [Stkkod] <> "" Then
                ' Closing first lets Open succeed even if an earlier call left Baglan open.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim SorguC As SqlCommand = New SqlCommand
                SorguC.Connection = Baglan
                ' @PSTKKOD stays bound for every query this command runs, including the later
                ' CARFIYAT query.
                SorguC.Parameters.AddWithValue("@PSTKKOD", [Stkkod])
                Select Case [Fiyno]
                    Case "YOA"
                        ' The row's trimmed SIPHARDOVKOD decides both which STKHAR column is
                        ' aggregated and which grid cell receives the result.
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        ' STKHAR rows must match the currency code exactly; with an empty code the
                        ' plain STKHARFIYAT column is averaged, otherwise STKHARDOVFIYAT. Example:
                        ' matching rows 10 and 14 give 12. When no row matches, AVG is NULL and
                        ' ISNULL turns it into 0, so a single non-null number always comes back.
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL((select AVG(CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END) from STKHAR" & vbCrLf &
                        "WHERE STKHARSTKKOD=@PSTKKOD AND STKHARGCFLAG=1 AND STKHARDOVKOD=@DOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        ' ExecuteScalar returns an Object that is converted to Decimal on
                        ' assignment; the ISNULL above keeps DBNull out of this conversion.
                        _Fiyat = SorguC.ExecuteScalar
                        ' An empty currency code sends the result to SIPHARFIYAT, otherwise to
                        ' SIPHARDOVFIYAT; the other column is left unchanged.
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    ' Same as YOA but over rows with STKHARGCFLAG 2.
                    Case "YOS"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL((select AVG(CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END) from STKHAR" & vbCrLf &
                        "WHERE STKHARSTKKOD=@PSTKKOD AND STKHARGCFLAG=2 AND STKHARDOVKOD=@DOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    Case "EUA"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        ' MIN over the matching STKHARGCFLAG 1 rows, so rows 10 and 14 give 10.
                        ' TOP 1 changes nothing here because the aggregate already yields one row.
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MIN(STKHARFIYAT) ELSE MIN(STKHARDOVFIYAT) END  --EN UCUZ ALIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    ' Minimum over STKHARGCFLAG 2 rows.
                    Case "EUS"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MIN(STKHARFIYAT) ELSE MIN(STKHARDOVFIYAT) END  --EN UCUZ SATIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    Case "EPA"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        ' MAX instead of MIN, so rows 10 and 14 give 14.
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MAX(STKHARFIYAT) ELSE MAX(STKHARDOVFIYAT) END  --EN PAHALI ALIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    ' Maximum over STKHARGCFLAG 2 rows.
                    Case "EPS"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN MAX(STKHARFIYAT) ELSE MAX(STKHARDOVFIYAT) END  --EN PAHALI SATIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    Case "SA"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        ' Takes the single newest matching row rather than an aggregate: STKHARTAR
                        ' descending, with ties broken by the higher STKHARREFNO. If no row
                        ' matches, the subquery is NULL and 0 is written.
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END  --SON ALIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=1  AND @DOVKOD=STKHARDOVKOD ORDER BY STKHARTAR DESC,STKHARREFNO DESC),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    ' Same latest-row pick, over STKHARGCFLAG 2 rows.
                    Case "SS"
                        SorguC.Parameters.AddWithValue("@PDOVKOD", FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim)
                        SorguC.CommandText = "DECLARE @STKKOD VARCHAR(40),@GCFLAG AS INT,@FIYAT NUMERIC(28,9)," & vbCrLf &
                        "@DOVKOD AS VARCHAR(40)" & vbCrLf &
                        "SET @DOVKOD=@PDOVKOD" & vbCrLf &
                        "SET @FIYAT= ISNULL(( SELECT TOP 1 CASE WHEN @DOVKOD='' THEN STKHARFIYAT ELSE STKHARDOVFIYAT END  --SON SATIŞ" & vbCrLf &
                        "FROM STKHAR WHERE STKHARSTKKOD =@PSTKKOD AND STKHARGCFLAG=2  AND @DOVKOD=STKHARDOVKOD ORDER BY STKHARTAR DESC,STKHARREFNO DESC),0)" & vbCrLf &
                        "SELECT @FIYAT"
                        _Fiyat = SorguC.ExecuteScalar
                        If FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARDOVKOD").ToString.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", _Fiyat)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", _Fiyat)
                        End If
                    Case Else
                        ' Codes other than the eight above are used only when IsNumeric accepts
                        ' them, and then as a STKFIYNO; otherwise nothing is looked up.
                        If IsNumeric([Fiyno]) Then
                            SorguC.Parameters.AddWithValue("@PFIYNO", [Fiyno])
                            ' Reads one STKFIYAT row for the stock code and number from the
                            ' database named by Islemler.SirketName. It also returns STKGRUPKOD
                            ' from STKKART through a subquery, which this method does not read.
                            SorguC.CommandText = "select TOP 1 STKFIYTUTAR,STKFIYDOVKOD,STKFIYDOVTUR,STKFIYISKYUZ1,STKFIYISKYUZ2,STKFIYISKYUZ3,STKFIYISKYUZ4,STKFIYISKYUZ5," & vbCrLf &
                      "(SELECT TOP 1 STKGRUPKOD FROM  " & Islemler.SirketName & "..STKKART WHERE STKKOD=@PSTKKOD) AS STKGRUPKOD" & vbCrLf &
                      "from  " & Islemler.SirketName & "..STKFIYAT WITH(NOLOCK) WHERE STKFIYSTKKOD=@PSTKKOD AND STKFIYNO=@PFIYNO"
                            Dim rs As SqlDataReader = SorguC.ExecuteReader
                            If rs.Read() Then
                                Dim _DovKod As String = rs("STKFIYDOVKOD").ToString.Trim
                                Dim _DovTur As String = rs("STKFIYDOVTUR").ToString.Trim
                                ' The five SIPHARISKYUZ cells are filled from this row first; a
                                ' CARFIYAT match below overwrites them.
                                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ1", rs("STKFIYISKYUZ1").ToString.Trim)
                                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ2", rs("STKFIYISKYUZ2").ToString.Trim)
                                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ3", rs("STKFIYISKYUZ3").ToString.Trim)
                                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ4", rs("STKFIYISKYUZ4").ToString.Trim)
                                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ5", rs("STKFIYISKYUZ5").ToString.Trim)
                                ' A non-empty STKFIYDOVKOD sends STKFIYTUTAR to SIPHARDOVFIYAT,
                                ' otherwise to SIPHARFIYAT. In both branches the row's
                                ' SIPHARDOVKOD and SIPHARDOVTUR are replaced by the record's
                                ' values, so an empty record code clears the row's code.
                                If _DovKod <> "" Then
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", rs("STKFIYTUTAR").ToString.Trim)
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVKOD", _DovKod)
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVTUR", _DovTur)
                                Else
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", rs("STKFIYTUTAR").ToString.Trim)
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVKOD", _DovKod)
                                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVTUR", _DovTur)
                                End If
                                ' The reader is closed before the command runs again, because a
                                ' connection holds one open reader at a time unless multiple
                                ' active result sets are enabled.
                                rs.Close()
                                ' CARFIYAT is consulted only when txtCarFiyList has text,
                                ' restricted to CARFIYSTKTIP 2 and the same stock code; with no
                                ' match, the STKFIYAT values stay in place.
                                If txtCarFiyList.Text.Trim <> "" Then
                                    SorguC.Parameters.AddWithValue("@PCARFIYKOD", txtCarFiyList.Text.Trim)
                                    SorguC.CommandText = "select TOP 1 CARFIYISKYUZ1,CARFIYISKYUZ2,CARFIYISKYUZ3,CARFIYISKYUZ4,CARFIYISKYUZ5 from  " & Islemler.SirketName & "..CARFIYAT WITH(NOLOCK)" & vbCrLf &
                                          "where CARFIYKOD=@PCARFIYKOD AND CARFIYSTKTIP=2 AND CARFIYSTKKOD=@PSTKKOD"
                                    rs = SorguC.ExecuteReader
                                    If rs.Read Then
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ1", rs("CARFIYISKYUZ1").ToString.Trim)
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ2", rs("CARFIYISKYUZ2").ToString.Trim)
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ3", rs("CARFIYISKYUZ3").ToString.Trim)
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ4", rs("CARFIYISKYUZ4").ToString.Trim)
                                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ5", rs("CARFIYISKYUZ5").ToString.Trim)
                                        rs.Close()
                                    Else
                                        rs.Close()
                                    End If
                                End If
                            Else
                                ' With no STKFIYAT row, nothing is written to the grid and the
                                ' missing number is reported through Msg.Mesaj.
                                rs.Close()
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Msg.Mesaj([Fiyno].ToString + " Nolu Fiyat Bulunamadı ...", True)
                            End If
                        End If
                End Select
            End If
            ' Reached after every case that raises no exception, so the connection is closed
            ' whether or not a lookup ran.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            ' Errors are reported through Msg.Hata rather than rethrown, so the caller continues.
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only on a data row (FocusedRowHandle 0 or above) that has a stock code. It sets
    ''' SIPHARFIYTIP to the StkFiyNo of the first selected entry and does not write a price itself.
    ''' </summary>
    Private Sub secFiyTip_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secFiyTip.ButtonClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                Dim _StkKod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                Dim _StkCins As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKCINS").ToString.Trim
                If _StkKod = "" Then
                    Msg.Mesaj("Lütfen Ürün Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                ' The stock code is passed to FrmListStkFiyat; any result other than OK leaves
                ' SIPHARFIYTIP as it was.
                Dim Fyt As FrmListStkFiyat = New FrmListStkFiyat([_StkKod])
                If Fyt.ShowDialog = Windows.Forms.DialogResult.OK Then
                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYTIP", Fyt.Result(0).StkFiyNo)
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub secHarOzkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secHarOzkod.ButtonClick
        Try
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                ' An empty SIPHARKODTIP counts as KodTipi.Kod; otherwise the cell value is
                ' converted to KodTipi.
                Dim _OzKodTip As KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString.Trim = "", KodTipi.Kod, FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP"))
                Dim _StkKod As String = FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARSTKKOD").ToString.Trim
                If _StkKod = "" Then
                    Msg.Mesaj("Lütfen Ürün Seçimi Yapınız ...", True)
                    Exit Sub
                End If
                ' The picker opens only for KodTipi.Kod and only from the editor's first button
                ' (index 0); other types or buttons do nothing.
                If _OzKodTip = KodTipi.Kod Then
                    If e.Button.Index = 0 Then
                        Dim Oz As FrmListOzkod = New FrmListOzkod(9, Moduller.Siparisler)
                        If Oz.ShowDialog = Windows.Forms.DialogResult.OK Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAROZKOD", Oz.Result(0).OzKod)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtcarkod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtcarkod.ButtonClick
        Try
            ' When Yetki.Cari returns False, the handler ends before any dialog opens.
            If Not Yetki.Cari(ObredexCommon.Obredex.Yetki.Cari.KartListele, True) Then Exit Sub
            ' Islemler.Uygulama selects which customer list form is shown. Each form exposes the
            ' selected code under a different member (CARI_KOD or CarKod), and both paths pass it
            ' to Carigetir_teklif with the same second argument.
            If Islemler.Uygulama = Uygulama.Eticaret Then
                Dim rapor As New ObredexCariForms.FrmListNCarKart(True)
                If rapor.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Carigetir_teklif(rapor.Result(0).CARI_KOD, "Kayıtlı")
                End If
            Else
                Dim rapor As New ObredexCariForms.FrmListCarKart(True)
                If rapor.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Carigetir_teklif(rapor.Result(0).CarKod, "Kayıtlı")
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets only SIPHARDOVKOD on the focused row; a later FiyatGetir call uses that code to choose
    ''' the STKHAR column and the target cell.
    ''' </summary>
    Private Sub secDovKod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles secDovKod.ButtonClick
        Try
            Dim _Dv As FrmListDovizKod = New FrmListDovizKod()
            If _Dv.ShowDialog = Windows.Forms.DialogResult.OK Then
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVKOD", _Dv.Result(0).DovKod)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When AmbalajKod matches a STKKART row, the trimmed STKKOD stored there is written into
    ''' SIPHARAMBALAJ. Otherwise FrmListStk is shown and the method calls itself with the chosen
    ''' code, repeating until a match is written or the dialog is cancelled.
    ''' </summary>
    Public Sub AmbalajGetir(ByVal AmbalajKod As String)
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim SorguC As SqlCommand = New SqlCommand
            SorguC.Connection = Baglan
            ' A Nothing argument is sent as an empty string, so the parameter always has a value.
            SorguC.Parameters.AddWithValue("@PSTKKOD", If(AmbalajKod, ""))
            SorguC.CommandText = "select TOP 1 * from " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@PSTKKOD"
            Dim rs As SqlDataReader = SorguC.ExecuteReader
            If rs.Read Then
                ' YanBekle is True only while SIPHARAMBALAJ is written; the Catch block resets it
                ' too, so an exception does not leave it set.
                YanBekle = True
                AmbalajKod = rs("STKKOD").ToString.Trim
                FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARAMBALAJ", AmbalajKod)
                YanBekle = False
                rs.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else
                rs.Close()
                ' The connection is closed before the dialog opens, so the recursive call can open
                ' it again.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Dim Stk As New ObredexStokForms.FrmListStk(True)
                If Stk.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Example: an unknown typed code shows the list, and choosing an item reruns
                    ' the lookup with its StkKod, which then matches and fills the cell.
                    AmbalajGetir(Stk.Result(0).StkKod)
                End If
            End If
        Catch ex As Exception
            YanBekle = False
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

End Class
