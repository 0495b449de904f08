' Recalculates one order-line row of the FrmSipFisGridView1 grid after one of its cells changes,
' and resolves codes typed into lookup cells against the company database. YanTopla first reads
' the row's numeric cells into Decimal locals, then branches on the changed column. Code, barcode
' and lot cells query tables in the SirketName database over the shared Baglan connection, then
' pass a found code to StokGetir or open a picker dialog. Quantity and currency cells derive their
' companion values, and a tracking number copies an existing order line into the row. Afterwards
' empty currency, depot and due-date cells are filled from the header controls, the row is fed
' into Toplamlar.Calculate, the net, tax and discount figures are written back, and AltToplam
' runs. The form-level flag YanBekle is raised around programmatic cell writes, and the fields
' IskYuz and IskTutar keep their values between calls to remember whether discount percentages or
' discount amounts drive the calculation.
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Islemler

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Fields and Properties"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Tüm miktar fiyat tutar işlemleri
    ''' </summary>
    Sub YanTopla(ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        ' Every step of the method sits inside this Try, so any conversion, database or dialog
        ' error ends in the Catch at the bottom. In that case the row keeps whatever cells were
        ' already written before the failure, and the remaining steps, including AltToplam, do not
        ' run for this change.
        Try
            ' In a DevExpress grid, negative row handles mark group rows and the new-item row,
            ' which have no data row of their own. Changes on them are ignored entirely: no
            ' lookup, no defaulting and no recalculation happens.
            If e.RowHandle >= 0 Then

                ' Each cell is read as trimmed text, and an empty string becomes 0; any other text
                ' is converted implicitly to Decimal using the current culture. Text that is not a
                ' number throws InvalidCastException, and a cell that yields Nothing throws on
                ' ToString; both end in the outer Catch.
                Dim Miktar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim() = "" Or FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim() Is Nothing, 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim())
                Dim Miktar2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR2").ToString.Trim() = "" Or FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR2").ToString.Trim() Is Nothing, 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR2").ToString.Trim())
                Dim Fiyat As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim())
                Dim DovFiyat As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVFIYAT").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVFIYAT").ToString.Trim())
                Dim DovKur As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKUR").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKUR").ToString.Trim())
                Dim Tutar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARTUTAR").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARTUTAR").ToString.Trim())
                Dim DovTutar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR").ToString.Trim())
                ' These locals are snapshots taken before the changed column is handled. Several
                ' cases below write cells of the same row, so quantity, prices and discount
                ' percentages are read again just before the final calculation.
                Dim KdvYuz As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARKDVYUZ").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARKDVYUZ").ToString.Trim())

                ' The five discount percentages and the five discount amounts describe the same
                ' discounts in two ways. Which of the two families is actually passed to the
                ' calculation is decided later by the IskYuz and IskTutar flags.
                Dim IskYuz1 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ1").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ1").ToString.Trim())
                Dim IskYuz2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ2").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ2").ToString.Trim())
                Dim IskYuz3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ3").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ3").ToString.Trim())
                Dim IskYuz4 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ4").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ4").ToString.Trim())
                Dim IskYuz5 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ5").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ5").ToString.Trim())

                Dim IskTut1 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT1").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT1").ToString.Trim())
                Dim IskTut2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT2").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT2").ToString.Trim())
                Dim IskTut3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT3").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT3").ToString.Trim())
                Dim IskTut4 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT4").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT4").ToString.Trim())
                Dim IskTut5 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT5").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYTUT5").ToString.Trim())

                ' Kod holds the row's stock or service code. Lookup cases replace this local when
                ' they resolve a code from other input, and later tests in the same case read the
                ' local, not the cell.
                Dim Kod As String = FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARSTKKOD").ToString.Trim()
                Dim DovKod As String = FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKOD").ToString.Trim()
                Dim Kalmiktar As Decimal = 0
                Dim Kalmiktar2 As Decimal = 0
                Dim Kalmiktar3 As Decimal = 0
                Dim Kalmiktar4 As Decimal = 0
                Dim Kalmiktar5 As Decimal = 0
                ' An empty code type defaults to 1. Otherwise the stored text is converted to the
                ' KodTipi enum, which the cases below compare with Stok and Hizmet.
                Dim KodTip As Obredex.Enums.Eta.KodTipi = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARKODTIP").ToString.Trim() = "", 1, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARKODTIP").ToString.Trim())
                Dim FieldName As String = e.Column.FieldName.ToString()
                ' DovTur and DovDepo start from the row's own values. The header controls replace
                ' them only when they are empty, in the defaulting steps after the Select.
                Dim DovTur As String = FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVTUR").ToString.Trim()
                Dim DovDepo As String = FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDEPOKOD").ToString.Trim()
                ' Each branch handles one changed column. Every branch, including a column with no
                ' matching case, then falls through to the shared defaulting and recalculation
                ' steps below.
                Select Case FieldName
                    Case "SIPHARFIYTIP"
                        ' In STA mode a change of price type does nothing. In the other mode a
                        ' price is fetched only when the new type is non-empty, the row has a code
                        ' and it is a stock line. And evaluates all three operands, so every test
                        ' runs even when an earlier one is already False.
                        If Uygulama = Enums.Uygulama.STA Then

                        Else
                            If e.Value.ToString() <> "" And Kod <> "" And KodTip = Enums.Eta.KodTipi.Stok Then
                                FiyatGetir(e.Value.ToString().Trim(), Kod.ToString())
                                ' Fiyat is read again from the cell so that the later calculation
                                ' uses whatever price FiyatGetir placed into SIPHARFIYAT, rather
                                ' than the snapshot taken at the top.
                                Fiyat = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim())
                            End If

                        End If

                    ' A typed barcode is matched in STKBARKOD. When a row is found, the first
                    ' matching stock code is loaded with StokGetir; otherwise the barcode list
                    ' opens so the user can pick an existing barcode.
                    Case "SIPHARBARKOD"
                        ' An emptied cell looks nothing up.
                        If e.Value.ToString().Trim() = "" Then Exit Select
                        ' Baglan is a connection shared by the form. Closing it first when it is
                        ' open means Open does not fail because an earlier path left it open.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim komt As New SqlClient.SqlCommand
                        komt.Connection = Baglan
                        Dim dr As SqlClient.SqlDataReader = Nothing
                        ' SirketName is concatenated in front of the table as a database name; the
                        ' two dots mean that database's default schema. Only the typed value is
                        ' sent as a parameter.
                        komt.CommandText = "select TOP 1 STKBARSTKKOD from  " & SirketName & "..STKBARKOD WHERE STKBARKOD=@Deger"
                        komt.Parameters.AddWithValue("@Deger", e.Value.ToString().Trim())
                        dr = komt.ExecuteReader
                        If dr.Read Then
                            Kod = dr.Item("STKBARSTKKOD").ToString().Trim()
                            ' The reader is closed before StokGetir runs, because a SqlConnection
                            ' cannot execute another command while one of its readers is open
                            ' unless multiple active result sets are enabled.
                            dr.Close()
                            StokGetir(Kod)
                        Else
                            dr.Close()
                            Dim FRM As New ObredexStokForms.FrmListStkBarkod(True)
                            If FRM.ShowDialog = DialogResult.OK Then
                                ' The picked barcode is written into the same cell.
                                ' SetRowCellValue raises the grid's value-changed event for that
                                ' cell again, this time with a barcode that exists in STKBARKOD.
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).BarkodKod)
                            End If
                            FRM.Dispose()
                        End If
                    ' SIPHAROZDESKOD is resolved through STKDETAY rows with STKDETTIP 1. The typed
                    ' value is looked up in STKDETBKOD and STKDETSKOD is taken as the stock code.
                    ' When nothing matches, the detail picker opens for StokDetayTip.OzelDestek.
                    Case "SIPHAROZDESKOD"
                        If e.Value.ToString().Trim() = "" Then Exit Select
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim komt As New SqlClient.SqlCommand
                        komt.Connection = Baglan
                        Dim dr As SqlClient.SqlDataReader = Nothing
                        ' The detail type is concatenated into the SQL as a quoted literal, so the
                        ' text sent contains STKDETTIP='1'. Only the typed value travels as the
                        ' @Deger parameter.
                        komt.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & 1 & "' and STKDETBKOD=@Deger"
                        komt.Parameters.AddWithValue("@Deger", e.Value.ToString().Trim())
                        dr = komt.ExecuteReader
                        If dr.Read Then
                            Kod = dr.Item("STKDETSKOD").ToString().Trim()
                            dr.Close()
                            StokGetir(Kod)
                        Else
                            dr.Close()
                            Dim FRM As New ObredexStokForms.FrmListStkDet(Enums.Eta.StokDetayTip.OzelDestek, True)
                            If FRM.ShowDialog = DialogResult.OK Then
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod)
                            End If
                        End If
                    ' This is the same lookup as SIPHAROZDESKOD but for STKDETTIP 2. It is paired
                    ' with the StokDetayTip.Benzer picker when no detail row matches.
                    Case "SIPHARBENZERKOD"
                        If e.Value.ToString().Trim() = "" Then Exit Select
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim komt As New SqlClient.SqlCommand
                        komt.Connection = Baglan
                        Dim dr As SqlClient.SqlDataReader = Nothing
                        komt.CommandText = "select TOP 1 STKDETSKOD from  " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & 2 & "' and STKDETBKOD=@Deger"
                        komt.Parameters.AddWithValue("@Deger", e.Value.ToString().Trim())
                        dr = komt.ExecuteReader
                        If dr.Read Then
                            Kod = dr.Item("STKDETSKOD").ToString().Trim()
                            dr.Close()
                            StokGetir(Kod)
                        Else
                            dr.Close()
                            Dim FRM As New ObredexStokForms.FrmListStkDet(Enums.Eta.StokDetayTip.Benzer, True)
                            If FRM.ShowDialog = DialogResult.OK Then
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod)
                            End If
                        End If
                    ' A primary quantity fills the second-unit quantity only when that quantity is
                    ' still 0, the line is a stock item with a code, and StokBirim2DonusumVar
                    ' reports a conversion for it. AndAlso stops at the first False, so
                    ' StokBirim2DonusumVar is called only after the other tests pass.
                    Case "SIPHARMIKTAR"
                        Miktar = If(e.Value.ToString() = "", 0, e.Value.ToString().ToString())
                        If Miktar <> 0 AndAlso Miktar2 = 0 AndAlso Kod <> "" AndAlso KodTip = Enums.Eta.KodTipi.Stok AndAlso StokBirim2DonusumVar(Kod) Then
                            Dim Hsp As New Obredex.Calculate.Hesapla
                            ' MiktarConvert is told which unit the given number is in, and it
                            ' receives the code and the form's Command. Only the Miktar2 of its
                            ' result is used here.
                            Dim Carpan = Hsp.MiktarConvert(Obredex.Calculate.Hesapla.MiktarType.Miktar1, Miktar, Kod, Command)

                            ' The Try/Finally lowers YanBekle even if the cell write throws, so
                            ' the flag does not stay raised after this branch.
                            Try
                                YanBekle = True
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR2", Carpan.Miktar2)
                                Miktar2 = Carpan.Miktar2
                            Finally
                                YanBekle = False
                            End Try
                        End If
                    ' This mirrors the previous case. A second-unit quantity fills the primary
                    ' quantity when the primary one is still 0, converting in the other direction
                    ' with MiktarType.Miktar2.
                    Case "SIPHARMIKTAR2"
                        Miktar2 = If(e.Value.ToString() = "", 0, e.Value.ToString().ToString())
                        If Miktar2 <> 0 AndAlso Miktar = 0 AndAlso Kod <> "" AndAlso KodTip = Enums.Eta.KodTipi.Stok AndAlso StokBirim2DonusumVar(Kod) Then
                            Dim Hsp As New Obredex.Calculate.Hesapla
                            Dim Carpan = Hsp.MiktarConvert(Obredex.Calculate.Hesapla.MiktarType.Miktar2, Miktar2, Kod, Command)
                            Try
                                YanBekle = True
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR", Carpan.Miktar)
                                Miktar = Carpan.Miktar
                            Finally
                                YanBekle = False
                            End Try
                        End If
                    ' Price and rate edits only refresh the locals here. The values take effect in
                    ' the shared calculation after the Select, where Fiyat is read again from the
                    ' cell anyway.
                    Case "SIPHARFIYAT"
                        If e.Value.ToString() <> "" Then
                            Fiyat = If(e.Value.ToString() = "", 0, e.Value.ToString().ToString())
                        End If
                    Case "SIPHARKDVYUZ"
                        If e.Value.ToString() <> "" Then
                            KdvYuz = If(e.Value.ToString() = "", 0, e.Value.ToString().ToString())
                        End If
                    ' A code cell accepts free search text. For a stock line, each * is turned
                    ' into the SQL wildcard % and the pattern is matched against code and name
                    ' joined together. For example, AB*12 becomes %AB%12% and matches any record
                    ' whose joined code and name contain AB followed later by 12.
                    Case "SIPHARSTKKOD"

                        If e.Value.ToString() <> "" Then
                            If KodTip = Enums.Eta.KodTipi.Stok Then
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Baglan.Open()
                                Dim komt As New SqlClient.SqlCommand
                                komt.Connection = Baglan
                                Dim dr As SqlClient.SqlDataReader = Nothing
                                If Uygulama = Enums.Uygulama.STA Then
                                    ' In STA mode the search runs against TBLSTSABIT through
                                    ' dbo.TRK. In the other mode STKKART is searched, and the text
                                    ' is upper-cased so that it compares with the UPPER() applied
                                    ' to both columns.
                                    komt.CommandText = "SELECT COUNT(*) FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @Ara + '%'"
                                    komt.Parameters.AddWithValue("@Ara", Replace(e.Value.ToString().Trim(), "*", "%"))
                                Else
                                    komt.CommandText = "select COUNT(*) from  " & SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD) + UPPER(STKCINSI) LIKE '%' + @Ara + '%'"
                                    komt.Parameters.AddWithValue("@Ara", Replace(e.Value.ToString().ToUpper().Trim(), "*", "%"))
                                End If

                                ' Exactly one match is loaded directly. Zero or several matches go
                                ' to the fallback lookups further down. The count and the fetch
                                ' use the same WHERE clause and the same @Ara value, so the single
                                ' row counted is the row fetched.
                                Dim Ktpy As Integer = komt.ExecuteScalar()
                                If Ktpy = 1 Then

                                    If Uygulama = Enums.Uygulama.STA Then
                                        komt.CommandText = "SELECT TOP 1  dbo.TRK(STOK_KODU) AS STKKOD FROM TBLSTSABIT WITH(NOLOCK) WHERE dbo.TRK(STOK_KODU) + DBO.TRK(STOK_ADI)  LIKE '%' + @Ara + '%'"
                                    Else
                                        komt.CommandText = "select top 1 STKKOD from  " & SirketName & "..STKKART WITH(NOLOCK) WHERE UPPER(STKKOD) + UPPER(STKCINSI) LIKE '%' + @Ara + '%'"
                                    End If

                                    dr = komt.ExecuteReader
                                    If dr.Read Then
                                        Dim Kod1 As String = dr.Item("STKKOD").ToString().Trim()
                                        dr.Close()
                                        ' The connection is closed before StokGetir here as well,
                                        ' so StokGetir starts with Baglan closed.
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                        StokGetir(Kod1)
                                    Else
                                        dr.Close()
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    End If
                                Else
                                    ' In STA mode, text that matches zero or several records is
                                    ' left in the cell as typed. The fallbacks below run only in
                                    ' the other mode.
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                    If Uygulama = Enums.Uygulama.STA Then

                                    Else
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                        Baglan.Open()
                                        komt.Connection = Baglan
                                        ' The typed text is tried in turn as a barcode, as a
                                        ' detail code of type 1 and as a detail code of type 2. A
                                        ' hit is only moved into the matching cell, SIPHARBARKOD,
                                        ' SIPHAROZDESKOD or SIPHARBENZERKOD. That write raises the
                                        ' grid's value-changed event for the matching column, and
                                        ' the stock code is resolved there.
                                        komt.CommandText = "SELECT top 1 STKBARSTKKOD FROM " & SirketName & "..STKBARKOD WITH(NOLOCK) WHERE STKBARKOD=@Deger"
                                        komt.Parameters.AddWithValue("@Deger", e.Value.ToString().Trim())
                                        dr = komt.ExecuteReader
                                        If dr.Read Then
                                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARBARKOD", e.Value.ToString())
                                            dr.Close()
                                        Else
                                            dr.Close()
                                            ' komt still carries the @Deger parameter added for
                                            ' the barcode query. Each follow-up query reuses the
                                            ' same typed value without adding the parameter again.
                                            komt.CommandText = "select TOP 1 STKDETSKOD from " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & 1 & "' and STKDETBKOD=@Deger"
                                            dr = komt.ExecuteReader
                                            If dr.Read Then
                                                dr.Close()
                                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHAROZDESKOD", e.Value.ToString())
                                            Else
                                                dr.Close()
                                                komt.CommandText = "select TOP 1 STKDETSKOD from " & SirketName & "..STKDETAY WITH(NOLOCK) WHERE STKDETTIP='" & 2 & "' and STKDETBKOD=@Deger"
                                                dr = komt.ExecuteReader
                                                If dr.Read Then
                                                    dr.Close()
                                                    FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARBENZERKOD", e.Value.ToString())
                                                Else
                                                    ' When no barcode or detail code matches either, the
                                                    ' stock list opens with the typed text as its
                                                    ' search. The first chosen code is loaded into the
                                                    ' row through StokGetir.
                                                    Dim Frm As New ObredexStokForms.FrmListStk(True)
                                                    Frm.txtAra.Text = e.Value.ToString().Trim()
                                                    If Frm.ShowDialog = DialogResult.OK Then
                                                        Kod = Frm.Result.Item(0).StkKod
                                                        StokGetir(Kod)

                                                    End If

                                                End If
                                            End If
                                        End If

                                    End If

                                End If



                            ElseIf KodTip = Enums.Eta.KodTipi.Hizmet Then

                                ' Service lines search HIZMET by code and name joined together,
                                ' using the same wildcard rule. Replace runs before ToUpper here,
                                ' which yields the same pattern. One match is loaded through
                                ' StokGetir; zero or several matches open the stock list without a
                                ' preset search text.
                                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                Baglan.Open()
                                Dim komt As New SqlClient.SqlCommand
                                komt.Connection = Baglan
                                komt.CommandText = "select COUNT(*) from " & SirketName & "..HIZMET WITH(NOLOCK) WHERE UPPER(HIZKOD) + UPPER(HIZADI) LIKE '%' + @Ara + '%'"
                                komt.Parameters.AddWithValue("@Ara", Replace(e.Value.ToString().Trim(), "*", "%").ToUpper())
                                Dim Ktpy As Integer = komt.ExecuteScalar()
                                If Ktpy = 1 Then
                                    komt.CommandText = "select top 1 HIZKOD from " & SirketName & "..HIZMET WITH(NOLOCK) WHERE UPPER(HIZKOD) + UPPER(HIZADI) LIKE '%' + @Ara + '%'"
                                    Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                    If dr.Read Then
                                        Dim Kod1 As String = dr.Item("HIZKOD").ToString().Trim()
                                        dr.Close()
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                        StokGetir(Kod1)
                                    Else
                                        dr.Close()
                                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    End If
                                Else
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    Dim Frm As New ObredexStokForms.FrmListStk(True)
                                    If Frm.ShowDialog = DialogResult.OK Then
                                        Kod = Frm.Result.Item(0).StkKod
                                        StokGetir(Kod)
                                    End If

                                End If

                            End If

                        End If
                    ' Changing the currency code converts the foreign price into the local price
                    ' using the row's current rate. For example, DovFiyat 10 at DovKur 32.5 gives
                    ' Fiyat 325, and with Miktar 4 SIPHARDOVTUTAR becomes 40. Nothing is written
                    ' when the code is empty or the rate or foreign price is 0. The rate for the
                    ' new code is looked up after the Select.
                    Case "SIPHARDOVKOD"
                        DovKod = e.Value.ToString()
                        If DovKod <> "" And DovKur <> 0 And DovFiyat <> 0 Then
                            Fiyat = DovFiyat * DovKur
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARFIYAT", Fiyat)
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVFIYAT", DovFiyat)
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR", DovFiyat * Miktar)
                        End If
                    ' An empty cell keeps the rate from the snapshot. In every other case the line
                    ' is repriced with Fiyat = DovFiyat × DovKur and SIPHARDOVTUTAR = DovFiyat ×
                    ' Miktar, so a row with DovFiyat 0 gets a local price of 0.
                    Case "SIPHARDOVKUR"
                        If e.Value.ToString() <> "" Then
                            If e.Value Is Nothing Or IsDBNull(e.Value) Then
                                DovKur = 0
                            Else
                                DovKur = e.Value
                            End If
                        End If
                        YanBekle = True
                        Fiyat = DovFiyat * DovKur
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARFIYAT", Fiyat)
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR", DovFiyat * Miktar)
                        YanBekle = False
                    ' A new foreign price reprices the line in the same way. For example, DovFiyat
                    ' 4 at DovKur 30 gives Fiyat 120, and with Miktar 5 SIPHARDOVTUTAR becomes 20.
                    ' An emptied cell changes nothing.
                    Case "SIPHARDOVFIYAT"
                        If e.Value.ToString() <> "" Then
                            DovFiyat = e.Value.ToString()
                            YanBekle = True
                            Fiyat = DovFiyat * DovKur
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARFIYAT", Fiyat)
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR", DovFiyat * Miktar)
                            YanBekle = False
                        End If
                    Case "SIPHARBENZERKOD"
                        Dim Kod3 As String = e.Value.ToString().Trim()
                        If Kod3 <> "" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Baglan.Open()
                            Dim komt As New SqlClient.SqlCommand
                            komt.Connection = Baglan
                            If Kod = "" Then
                                komt.CommandText = "select STKDETSKOD FROM " & SirketName & "..STKDETAY WHERE STKDETTIP=2 AND STKDETBKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    Kod = dr.Item("STKDETSKOD").ToString().Trim()
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    YanBekle = True
                                    FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, e.Value.ToString().Replace(" ", ""))
                                    YanBekle = False
                                    StokGetir(Kod)
                                Else
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    Dim FRM As New ObredexStokForms.FrmListStkDet("", Enums.Eta.StokDetayTip.Benzer, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod.ToString())
                                    End If
                                End If
                            Else
                                komt.CommandText = "select STKDETSKOD FROM " & SirketName & "..STKDETAY WHERE STKDETTIP=2 and STKDETSKOD=@Kod AND STKDETBKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod", Kod)
                                komt.Parameters.AddWithValue("@Kod3", Kod3.Replace(" ", ""))
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                Else
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                    Dim FRM As New ObredexStokForms.FrmListStkDet(Kod, Enums.Eta.StokDetayTip.Benzer, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        YanBekle = True
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod.ToString())
                                        YanBekle = False
                                    End If
                                End If
                            End If


                        End If
                    Case "SIPHARBARKOD"

                        Dim Kod3 As String = e.Value.ToString().Trim()
                        If Kod3 <> "" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Baglan.Open()
                            Dim komt As New SqlClient.SqlCommand
                            komt.Connection = Baglan
                            If Kod = "" Then
                                komt.CommandText = "select STKBARSTKKOD FROM " & SirketName & "..STKBARKOD WHERE STKBARKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    Kod = dr.Item("STKBARSTKKOD").ToString().Trim()
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    YanBekle = True
                                    FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, e.Value.ToString())
                                    YanBekle = False
                                    StokGetir(Kod)
                                Else
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    Dim FRM As New ObredexStokForms.FrmListStkBarkod("", True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).BarkodKod.ToString())
                                    End If
                                End If
                            Else
                                komt.CommandText = "select STKBARSTKKOD FROM " & SirketName & "..STKBARKOD WHERE STKDETTIP=1 and STKBARSTKKOD=@Kod AND STKBARKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod", Kod)
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                Else
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                    Dim FRM As New ObredexStokForms.FrmListStkBarkod(Kod, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        YanBekle = True
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).BarkodKod.ToString())
                                        YanBekle = False
                                    End If
                                End If
                            End If


                        End If
                    Case "SIPHAROZDESKOD"
                        Dim Kod3 As String = e.Value.ToString().Trim()
                        If Kod3 <> "" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Baglan.Open()
                            Dim komt As New SqlClient.SqlCommand
                            komt.Connection = Baglan
                            If Kod = "" Then
                                komt.CommandText = "select STKDETSKOD FROM " & SirketName & "..STKDETAY WHERE STKDETTIP=1 AND STKDETBKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    Kod = dr.Item("STKDETSKOD").ToString().Trim()
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    YanBekle = True
                                    FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, e.Value.ToString().Replace(" ", ""))
                                    YanBekle = False
                                    StokGetir(Kod)
                                Else
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    Dim FRM As New ObredexStokForms.FrmListStkDet("", Enums.Eta.StokDetayTip.OzelDestek, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod.ToString())
                                    End If
                                End If
                            Else
                                komt.CommandText = "select STKDETSKOD FROM " & SirketName & "..STKDETAY WHERE STKDETTIP=1 and STKDETSKOD=@Kod AND STKDETBKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod", Kod)
                                komt.Parameters.AddWithValue("@Kod3", Kod3.Replace(" ", ""))
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                Else
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                    Dim FRM As New ObredexStokForms.FrmListStkDet(Kod, Enums.Eta.StokDetayTip.OzelDestek, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        YanBekle = True
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).DetayKod.ToString())
                                        YanBekle = False
                                    End If
                                End If
                            End If
                        End If
                    ' A lot number is checked against PARTI rows with PARTIKAYPROG 1. Without a
                    ' stock code, the lot's PARTIKAYKOD becomes the code and is loaded. With a
                    ' code, the lot must belong to that code; otherwise the lot list for the code
                    ' opens, and the picked lot replaces the cell.
                    Case "SIPHARPARTINO"
                        Dim Kod3 As String = e.Value.ToString().Trim()

                        If Kod3 <> "" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Baglan.Open()
                            Dim komt As New SqlClient.SqlCommand
                            komt.Connection = Baglan
                            If Kod = "" Then
                                komt.CommandText = "select PARTIKAYKOD FROM " & SirketName & "..PARTI WHERE  PARTIKAYPROG='" & 1 & "' AND  PARTIKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    Kod = dr.Item("PARTIKAYKOD").ToString().Trim()
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                    YanBekle = True
                                    FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, e.Value.ToString())
                                    YanBekle = False
                                    StokGetir(Kod)
                                Else
                                    ' A lot that matches nothing on a line without a code stays in
                                    ' the cell as typed, and no dialog opens.
                                    dr.Close()
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                                End If

                            Else

                                komt.CommandText = "select PARTIKAYKOD FROM " & SirketName & "..PARTI WHERE PARTIKAYPROG='" & 1 & "' and PARTIKAYKOD=@Kod AND PARTIKOD=@Kod3"
                                komt.Parameters.AddWithValue("@Kod", Kod)
                                komt.Parameters.AddWithValue("@Kod3", Kod3)
                                Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader
                                If dr.Read Then
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                Else
                                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                                    Dim FRM As New ObredexStokForms.FrmListParti(Kod, True)
                                    If FRM.ShowDialog = DialogResult.OK Then
                                        YanBekle = True
                                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, e.Column, FRM.Result(0).PartiKod.ToString())
                                        YanBekle = False
                                    End If
                                End If
                            End If

                        End If
                    ' A tracking number pulls the first line with SIPHARAKFLAG 1 and that
                    ' SIPHARTAKIPNO from SIPHAR. It also brings the SiparisMarka.SorguAlani
                    ' columns and four values from TSIPHARTOPLAM, chosen by SHTKONU 1 to 4 and
                    ' matched on the line's reference and tracking number. Missing values default
                    ' to an empty string or 0.
                    Case "SIPHARTAKIPNO"
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Baglan.Open()
                        Dim komt As New SqlClient.SqlCommand
                        komt.Connection = Baglan

                        komt.CommandText = "SELECT TOP 1 *, CAST(SIPHARTESFLAG AS BIT) AS SIPHARTESFLAG2," & vbCrLf &
                            SiparisMarka.SorguAlani & "," & vbCrLf &
                            "ISNULL((SELECT TOP 1 SHTACIKLAMA1 FROM " & SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO  AND SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='" & 1 & "'),'') AS SIPHARAMBALAJ," & vbCrLf &
                            "ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='" & 2 & "'),0) AS SIPHARAMBALAJMIK," & vbCrLf &
                            "CAST(ISNULL((SELECT TOP 1 SHTSAYI1 FROM " & SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO AND  SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='" & 4 & "'),0) AS BIT) AS SIPHARNUMUNEONAY," & vbCrLf &
                            "ISNULL((SELECT TOP 1 SHTACIKLAMA1 FROM " & SirketName & "..TSIPHARTOPLAM WHERE SHTREFNO=SIPHARREFNO  AND SHTEVRAKNO2=SIPHARTAKIPNO   AND SHTKONU='" & 3 & "'),'') AS SIPHARSTKOZELLIK" & vbCrLf &
                            "FROM " & SirketName & "..SIPHAR WHERE SIPHARAKFLAG=1 AND SIPHARTAKIPNO=@TakipNo"
                        komt.Parameters.AddWithValue("@TakipNo", FrmSipFisGridView1.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString().Trim())
                        Dim dr As SqlClient.SqlDataReader = komt.ExecuteReader


                        Dim SipRefNo As Integer = 0
                        If dr.Read Then
                            SipRefNo = If(dr.Item("SIPHARREFNO").ToString().Trim() = "", 0, dr.Item("SIPHARREFNO").ToString().Trim())
                            YanBekle = True

                            ' Every grid column is copied from the reader by its field name. Each
                            ' FieldName in the view must therefore exist in the result set; a
                            ' missing one makes dr.Item throw, and the method ends in the Catch
                            ' with the row partly copied.
                            For Each column As DevExpress.XtraGrid.Columns.GridColumn In FrmSipFisGridView1.Columns
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, column.FieldName, dr.Item(column.FieldName))
                            Next

                            ' The quantities just copied are then overwritten with the
                            ' SIPHARKALMIKTAR to SIPHARKALMIKTAR5 values of the fetched line.
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR", dr.Item("SIPHARKALMIKTAR").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR2", dr.Item("SIPHARKALMIKTAR2").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR3", dr.Item("SIPHARKALMIKTAR3").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR4", dr.Item("SIPHARKALMIKTAR4").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARMIKTAR5", dr.Item("SIPHARKALMIKTAR5").ToString())
                            ' KdvYuz is taken from the fetched line so that the calculation below
                            ' uses the line's own SIPHARKDVYUZ rather than the snapshot.
                            KdvYuz = If(dr.Item("SIPHARKDVYUZ").ToString().Trim() = "", 0, dr.Item("SIPHARKDVYUZ").ToString().Trim())
                            YanBekle = False

                            ' The discount percentages are written back as text. The percentage
                            ' locals are read again from these cells after the Select, so the
                            ' copied percentages feed the recalculation.
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ1", dr.Item("SIPHARISKYUZ1").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ2", dr.Item("SIPHARISKYUZ2").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ3", dr.Item("SIPHARISKYUZ3").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ4", dr.Item("SIPHARISKYUZ4").ToString())
                            FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ5", dr.Item("SIPHARISKYUZ5").ToString())

                            dr.Close()
                        Else
                            dr.Close()
                        End If
                        ' SiparisKapamaGetir runs only when a line was found and its SIPHARREFNO
                        ' is positive. It is called after the reader is closed.
                        If SipRefNo > 0 Then
                            SiparisKapamaGetir(SipRefNo)
                        End If

                    ' Editing any discount percentage makes the percentages drive the calculation,
                    ' and editing any discount amount makes the amounts drive it. These flags keep
                    ' their value across calls, so the choice holds until the other family is
                    ' edited. The range labels compare strings, and the five numbered columns fall
                    ' inside each range.
                    Case "SIPHARISKYUZ1" To "SIPHARISKYUZ5"
                        IskYuz = True
                        IskTutar = False
                    Case "SIPHARISKYTUT1" To "SIPHARISKYTUT5"
                        IskTutar = True
                        IskYuz = False

                End Select
                ' If neither family has been chosen yet, nonzero percentages win over nonzero
                ' amounts. When all ten values are 0, both flags stay False and no discount is
                ' passed to the calculation.
                If IskYuz = False And IskTutar = False Then
                    If IskYuz1 <> 0 Or IskYuz2 <> 0 Or IskYuz3 <> 0 Or IskYuz4 <> 0 Or IskYuz5 <> 0 Then
                        IskYuz = True
                        IskTutar = False
                    ElseIf IskTut1 <> 0 Or IskTut2 <> 0 Or IskTut3 <> 0 Or IskTut4 <> 0 Or IskTut5 <> 0 Then
                        IskTutar = True
                        IskYuz = False
                    End If
                End If

                ' After a currency code change the rate is refreshed. USD and EURO take the
                ' selling rates from DovizKurlari, and any other code gets 0. DovKur is then read
                ' back from the cell, so the defaulting below sees the new rate.
                If e.Column.FieldName = "SIPHARDOVKOD" Then
                    DovKod = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKOD").ToString() = "" Or FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKOD") Is Nothing, "", FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKOD").ToString())
                    If DovKod <> "" Then
                        Dim Kur As New Obredex.Views.DovizKurlari
                        Select Case DovKod
                            Case "USD"
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVKUR", Kur.Detay.UsdSatis)
                            Case "EURO"
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVKUR", Kur.Detay.EuroSatis)
                            Case Else
                                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVKUR", 0D)
                        End Select
                        DovKur = CDec(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVKUR"))
                    End If

                End If
                ' A zero row rate falls back to the header rate in txtDovKur when that is nonzero.
                ' Otherwise the row keeps 0.
                If DovKur = 0 Then
                    If txtDovKur.EditValue = 0 Then

                    Else
                        YanBekle = True
                        DovKur = txtDovKur.EditValue
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVKUR", CDec(txtDovKur.EditValue))
                        YanBekle = False
                    End If
                End If
                ' An empty currency code is filled from txtDovKod. This runs for every changed
                ' column, not only for currency edits.
                If DovKod = "" Then
                    If txtDovKod.Text = "" Then

                    Else
                        YanBekle = True
                        DovKod = txtDovKod.Text
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVKOD", txtDovKod.Text)
                        YanBekle = False
                    End If
                End If


                ' An empty currency type is filled from txtDovTur in the same way.
                If DovTur = "" Then
                    If txtDovTur.Text = "" Then

                    Else
                        YanBekle = True
                        DovTur = txtDovTur.Text
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVTUR", txtDovTur.Text)
                        YanBekle = False
                    End If
                End If


                ' An empty depot code is filled from the trimmed txtDepo text.
                If DovDepo = "" Then
                    If txtDepo.Text = "" Then

                    Else
                        YanBekle = True
                        DovDepo = txtDepo.Text.Trim()
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDEPOKOD", txtDepo.Text.Trim())
                    End If
                End If

                ' Only an empty due date is filled from txttermintar, so a date already on the row
                ' is kept.
                If FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARTERMINTAR").ToString.Trim() = "" Then
                    If txttermintar.EditValue Is Nothing Then

                    Else
                        YanBekle = True
                        FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARTERMINTAR", txttermintar.EditValue)
                    End If
                End If
                ' The percentages are read again because the tracking-number case and the steps
                ' above may have written cells after the snapshot at the top.
                YanBekle = True
                IskYuz1 = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ1").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ1").ToString.Trim())
                IskYuz2 = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ2").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ2").ToString.Trim())
                IskYuz3 = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ3").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ3").ToString.Trim())
                IskYuz4 = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ4").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ4").ToString.Trim())
                IskYuz5 = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ5").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARISKYUZ5").ToString.Trim())
                YanBekle = False
                ' Quantity and both prices are read again for the same reason: the cases above
                ' write these cells through the unit conversion, the currency branches, FiyatGetir
                ' and StokGetir.
                Miktar = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim() = "" Or FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim() Is Nothing, 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARMIKTAR").ToString.Trim())
                Fiyat = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARFIYAT").ToString.Trim())
                DovFiyat = If(FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVFIYAT").ToString.Trim() = "", 0, FrmSipFisGridView1.GetRowCellValue(e.RowHandle, "SIPHARDOVFIYAT").ToString.Trim())

                Tutar = Miktar * Fiyat
                Tutar = Miktar * Fiyat
                ' DovTutar = Miktar × DovFiyat. For example, 3 × 0.40 gives 1.20, which is written
                ' to SIPHARDOVTUTAR below.
                DovTutar = Miktar * DovFiyat

                Dim Tplm As New Obredex.Calculate.Toplamlar
                ' Only the active discount family is passed, and the other is sent as zeros, so
                ' percentages and amounts are never applied together. KdvDahil is always True
                ' here, and OtvYuz and TevkifatYuz are always 0.
                Dim Result = Tplm.Calculate(New Obredex.Calculate.Toplamlar.Values With {.Fiyat = Fiyat, .IskYuz1 = If(IskYuz, IskYuz1, 0), .IskYuz2 = If(IskYuz, IskYuz2, 0), .IskYuz3 = If(IskYuz, IskYuz3, 0), .KdvYuz = KdvYuz, .Miktar = Miktar, .KdvDahil = True, .IskYuz4 = If(IskYuz, IskYuz4, 0), .IskYuz5 = If(IskYuz, IskYuz5, 0), .IskTut1 = If(IskTutar, IskTut1, 0), .IskTut2 = If(IskTutar, IskTut2, 0), .IskTut3 = If(IskTutar, IskTut3, 0), .IskTut4 = If(IskTutar, IskTut4, 0), .IskTut5 = If(IskTutar, IskTut5, 0), .DovKur = DovKur, .OtvYuz = 0, .TevkifatYuz = 0, .DovFiyat = DovFiyat})
                YanBekle = True
                ' All results are written while YanBekle is raised. Both discount families are
                ' overwritten with what Calculate returns, so the family that was not passed in is
                ' replaced as well.
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARNETFIYAT", Result.NetFiyat)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARNETTUTAR", Result.NetTutar)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARTUTAR", Result.Tutar)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARKDVTUTAR", Result.KdvTutari)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARKDVMATRAH", Result.KdvMatrahi)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHAROTVMATRAH", Result.OtvMatrahi)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHAROTVTUTAR", Result.OtvTutari)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ1", Result.IskontoYuz1)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ2", Result.IskontoYuz2)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ3", Result.IskontoYuz3)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ4", Result.IskontoYuz4)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYUZ5", Result.IskontoYuz5)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYTUT1", Result.IskontoTutari1)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYTUT2", Result.IskontoTutari2)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYTUT3", Result.IskontoTutari3)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYTUT4", Result.IskontoTutari4)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARISKYTUT5", Result.IskontoTutari5)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARDOVTUTAR", DovTutar)
                FrmSipFisGridView1.SetRowCellValue(e.RowHandle, "SIPHARTOPLAMIND", Result.ToplamIskonto)
                YanBekle = False
                ' AltToplam runs only after the row holds its final values and YanBekle has been
                ' lowered again.
                AltToplam()
            End If
        Catch ex As Exception
            ' The flag is lowered here because an exception thrown during a write can leave it
            ' raised. Msg.Hata then reports the exception.
            YanBekle = False
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

End Class
