' Computes the foreign-currency totals of the order grid and fills a grid row with item details
' read from the database. AltToplamDoviz walks every data row of FrmSipFisGridView1. It adds up
' currency amounts, compounded line discounts, the header discount percentage and VAT, writes five
' summary editors, and passes a per-row currency list to Calculate.Toplamlar for GridControl2.
' StokGetir looks up the code in the focused row, in TBLSTSABIT when the application mode is
' Uretim, otherwise in the company's STKKART or HIZMET table chosen by the row's code type. It
' writes name, unit, VAT rate, discounts, prices and dimensions back into that row through the
' form-level connection Baglan. Both methods raise the form flag YanBekle around some of their
' work and reset it afterwards, and a failed lookup may open a picker that calls StokGetir again.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports DevExpress.Snap.Core.Native.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports ObredexCommon.Obredex.Strings
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors.Mask

Partial Public Class FrmSiparis
    Inherits XtraForm

    ''' <summary>
    ''' Sums the currency side of every grid row that has both a currency code and a stock code,
    ''' then writes product total, discount total, subtotal, VAT and grand total into the txtDov*
    ''' editors. Rows with a blank currency code add nothing, so an order in local currency only
    ''' shows zeros. An exception inside the loop, such as non-numeric cell text given to CDec,
    ''' jumps to the Catch before any editor is written.
    ''' </summary>
    Public Sub AltToplamDoviz()
        Try
            Dim lToplamTutar As Decimal = 0.0
            Dim lToplamIskonto As Decimal = 0.0
            Dim lToplamKdv As Decimal = 0.0
            Dim lGenelToplam As Decimal
            Dim Kur As Decimal
            Dim TutarToplam As Decimal
            Dim IskToplam As Decimal
            Dim KdvToplam As Decimal
            Dim GenToplam As Decimal
            Dim tp As New Calculate.Toplamlar()
            Dim frmDovList As New List(Of Calculate.Toplamlar.DovValues)
            Dim cDovkod As String = ""
            Dim cDovkur As String = ""
            Dim cDovToplami As Decimal = 0.0
            Dim GenelToplam As Decimal = 0.0

            ' Header discount percentage; a missing or blank editor value counts as 0. It is
            ' applied to every row's VAT base inside the loop.
            Dim Iskontoyuzde As Decimal = If(txtIskontoYuzde.EditValue Is Nothing OrElse txtIskontoYuzde.EditValue.ToString.Trim = "", 0D, CDec(txtIskontoYuzde.EditValue))
            Dim IskontoTutar As Decimal = If(txtIskontoTutar.EditValue Is Nothing OrElse txtIskontoTutar.EditValue.ToString.Trim = "", 0D, CDec(txtIskontoTutar.EditValue))
            Dim ChartValues As Decimal = 0.0
            Dim ChartKdv As Decimal = 0.0
            Dim ChartTotal As Decimal = 0.0
            Dim HesapliVade As String = ""


            ' swGCFlag collects the total currency discount (line discounts plus header discount)
            ' and swTLFlag the total currency VAT; both start at the Decimal default 0.
            Dim swGCFlag, swTLFlag As Decimal
            For i = 0 To FrmSipFisGridView1.DataRowCount - 1
                ' cDovkod receives the trimmed code's length as text rather than the code, so it
                ' only feeds the emptiness test below; the actual code is read again when the
                ' DovValues entry is built.
                cDovkod = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim.Length = 0, "", FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim.Length)
                'Doviz kodu boşsa atla
                If cDovkod.Length = 0D Then
                    Continue For
                End If
                If FrmSipFisGridView1.GetRowCellValue(i, "SIPHARSTKKOD").ToString.Trim.Length = 0 Then Continue For
                Dim TempKdvTutar As Decimal
                lToplamTutar += If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))
                GenelToplam += If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))
                ' Kur is the row's exchange rate; a blank rate is kept as 0 here but replaced by 1
                ' when the local discount is converted further down.
                Kur = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKUR").ToString.Trim))
                ' TutarToplam is the sum of raw SIPHARDOVTUTAR values before any discount, shown
                ' as the product total.
                TutarToplam += If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim))
                Dim Miktar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARMIKTAR").ToString.Trim))
                Dim DovFiyat As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVFIYAT").ToString.Trim))
                Dim DovTutar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim))
#Region "Uygulama Doviz Toplam/Kdv"
                Dim Skont1 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ1").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ1").ToString.Trim))
                Dim Skont2 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ2").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ2").ToString.Trim))
                Dim Skont3 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ3").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ3").ToString.Trim))
                Dim Skont4 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ4").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ4").ToString.Trim))
                Dim Skont5 As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ5").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARISKYUZ5").ToString.Trim))
                ' Line discounts compound rather than add: DovTutar 100 with SIPHARISKYUZ1 = 10
                ' and SIPHARISKYUZ2 = 5 gives 100 × 0.90 × 0.95 = 85.5, so 14.5 (not 15) is added
                ' to swGCFlag on the next line.
                TempKdvTutar = DovTutar * ((100 - Skont1) / 100) * ((100 - Skont2) / 100) * ((100 - Skont3) / 100) * ((100 - Skont4) / 100) * ((100 - Skont5) / 100)
                swGCFlag += DovTutar - TempKdvTutar

                ' The VAT base starts again from the full currency amount and is reduced by the
                ' row's stored local discount SIPHARTOPLAMIND, not by the compounded amount
                ' computed above.
                Dim tempTutar As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim))
                Dim tempInd As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))


                ' Converts the local discount into the row currency by dividing by the rate, using
                ' 1 when the rate is 0 so nothing divides by zero; SIPHARTOPLAMIND 300 at Kur 30
                ' gives 10, so a base of 100 becomes 90. Only a positive result is subtracted.
                tempInd = tempInd / If(Kur = 0, 1, Kur)
                If tempInd > 0 Then
                    tempTutar -= tempInd
                End If
                ' The header discount applies to the already reduced base and is also counted in
                ' swGCFlag: 10% of 90 adds 9 and leaves a base of 81.
                If Iskontoyuzde <> 0 Then
                    Dim tsw = ((tempTutar * Iskontoyuzde) / 100)
                    swGCFlag += tsw
                    tempTutar = tempTutar - tsw
                End If

                'Doviz Toplam kdv hesaplama
                Dim HarKDVYuzde As Decimal = If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARKDVYUZ").ToString.Trim))

                ' VAT on the final base, e.g. 81 at SIPHARKDVYUZ 18 gives 14.58, which is added to
                ' swTLFlag below.
                Dim kdvTutar As Decimal = tempTutar * (HarKDVYuzde / 100)
                Dim genelTutar As Decimal = tempTutar

                Dim RaporVade As Boolean = False
                YanBekle = True
                swTLFlag += kdvTutar
                YanBekle = False
                ' One DovValues entry per counted row carries quantity, currency price, rate and
                ' the real currency code for the per-currency breakdown.
                frmDovList.Add(New Calculate.Toplamlar.DovValues With {.Miktar = Miktar, .DovFiyat = DovFiyat, .DovKur = Kur, .DovKod = FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVKOD").ToString.Trim})
                GenToplam += If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARDOVTUTAR").ToString.Trim)) - If(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim = "", 0D, CDec(FrmSipFisGridView1.GetRowCellValue(i, "SIPHARTOPLAMIND").ToString.Trim))
#End Region
            Next


            txtDovUrunToplami.EditValue = TutarToplam
            txtDovIndirimToplami.EditValue = swGCFlag
            ' Subtotal is the product total minus everything in swGCFlag, and the grand total adds
            ' the VAT sum; for the single row traced above, 100 − (14.5 + 9) = 76.5 and 76.5 +
            ' 14.58 = 91.08.
            txtDovAraToplam.EditValue = TutarToplam - swGCFlag
            txtDovKdvTutari.EditValue = swTLFlag
            txtDovGenelToplam.EditValue = swTLFlag + (TutarToplam - swGCFlag)

            ' The field names passed in come from GridControl2's columns colDovKod, colDovkur and
            ' colDovTutar, so changing a column's FieldName changes what CalculateDoviz receives.
            GridControl2.DataSource = tp.CalculateDoviz(frmDovList, New Calculate.Toplamlar.DovFieldName With {
                               .DovKodFielName = colDovKod.FieldName,
                               .DovKurFielName = colDovkur.FieldName,
                               .DovTutarFielName = colDovTutar.FieldName
                               })
            frmDovList.Clear()
        Catch ex As Exception
            ' Errors are shown through Msg.Hata instead of reaching the caller.
            Msg.Hata(ex)
        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Fills the focused grid row from the item whose code is Stkkod. In Uretim mode only
    ''' TBLSTSABIT is read. Otherwise the row's SIPHARKODTIP (blank counts as 1) selects the STKKART
    ''' stock lookup or the HIZMET service lookup, and any other type queries nothing. Afterwards
    ''' UserStokBakiye1 is refreshed with Stkkod, which a stock hit replaces with the code stored in
    ''' the database.
    ''' </summary>
    Public Sub StokGetir(Stkkod As String)
        Try
            If Islemler.Uygulama = Obredex.Enums.Uygulama.Uretim Then
                ' Baglan is shared by the whole form; closing it first when open lets each call,
                ' including a re-entry from the picker, open it from a known state.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                Dim Tip As Obredex.Enums.Eta.KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString.Trim = "", 1, CInt(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP")))
                ' The TBLSTSABIT columns go through DBO.TRK and are aliased to the STK* names, so
                ' the reading code below uses the same names as the STKKART branch.
                cmd.CommandText = "select TOP 1
                                        DBO.TRK(STOK_KODU) AS  STKKOD,
                                        DBO.TRK(GRUP_KODU) AS  STKGRUPKOD,
                                        DBO.TRK(STOK_ADI) AS  STKCINSI,
                                        DBO.TRK(OLCU_BR1) AS  STKBIRIM,
                                        DBO.TRK(SATIS_FIAT1) AS  STKOTOCIKFIY,
                                        DBO.TRK(SATIS_FIAT2) AS  STKOTOCIKFIY2,
                                        DBO.TRK(SATIS_FIAT3) AS  STKOTOCIKFIY3,
                                        DBO.TRK(SATIS_FIAT4) AS  STKOTOCIKFIY4,
                                        DBO.TRK(ALIS_FIAT1) AS  STKOTOGIRFIY,
                                        DBO.TRK(ALIS_FIAT2) AS  STKOTOGIRFIY2,
                                        DBO.TRK(ALIS_FIAT3) AS  STKOTOGIRFIY3,
                                        DBO.TRK(ALIS_FIAT4) AS  STKOTOGIRFIY4,
                                        DBO.TRK(ALIS_KDV_KODU) AS  STKGENKDVNO,
                                        DBO.TRK(ALIS_FIAT1) AS  STKOTOGIRFIY
 from TBLSTSABIT WITH(NOLOCK)  WHERE DBO.TRK(STOK_KODU)=@Stkkod"
                ' A Nothing code is sent as an empty string, so the parameter always has a value.
                cmd.Parameters.AddWithValue("@Stkkod", If(Stkkod, ""))
                Dim Reader As SqlDataReader
                Reader = cmd.ExecuteReader
                If Reader.Read Then
                    ' YanBekle stays True while the focused row's cells are written and is reset
                    ' only after the reader is closed.
                    YanBekle = True
                    Stkkod = Reader("STKKOD").ToString.Trim
                    Dim StkGrupKod As String = Reader("STKGRUPKOD").ToString.Trim
                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKKOD", Stkkod)
                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKCINS", Reader("STKCINSI").ToString)
                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKBRM", Reader("STKBIRIM").ToString)
                    FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARKODTIP", Obredex.Enums.Eta.KodTipi.Stok)

                    Dim dGeneral As New Obredex.Data.Eta.Genel(cmd)

                    Dim OtoCikFiyat As String = Reader("STKOTOCIKFIY").ToString.Trim
                    Dim OtoGirFiyat As String = Reader("STKOTOGIRFIY").ToString.Trim
                    ' CInt throws on a DBNull value, which sends control to the Catch with the
                    ' reader still open.
                    Dim GrupKdvNo As Integer = CInt(Reader("STKGENKDVNO"))
                    Reader.Close()
                    YanBekle = False
                    ' When the customer's txtCarOtoCikFiyNo is blank, txtgcflag "1" picks the
                    ' STKOTOGIRFIY value and anything else the STKOTOCIKFIY value; otherwise the
                    ' customer's own value is written for every item.
                    If txtCarOtoCikFiyNo.Text.Trim = "" Then
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYTIP", If(txtgcflag.Text.Trim = "1", OtoGirFiyat, OtoCikFiyat))
                    Else
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYTIP", txtCarOtoCikFiyNo.Text.Trim)
                    End If
                Else
                    ' A miss in Uretim mode closes the connection and changes nothing in the row;
                    ' this branch has no picker.
                    Reader.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                End If
            Else

                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                Dim Tip As Obredex.Enums.Eta.KodTipi = If(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString.Trim = "", 1, CInt(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP")))
                If Tip = Obredex.Enums.Eta.KodTipi.Stok Then
                    ' Only the code is a parameter; the database prefix comes from
                    ' Islemler.SirketName and is concatenated into the SQL text.
                    cmd.CommandText = "select TOP 1 * from " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@Stkkod"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Stkkod", If(Stkkod, ""))

                    Dim Reader As SqlDataReader
                    Reader = cmd.ExecuteReader
                    If Reader.Read Then
                        YanBekle = True
                        Stkkod = Reader("STKKOD").ToString.Trim
                        Dim StkGrupKod As String = Reader("STKGRUPKOD").ToString.Trim
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKKOD", Stkkod)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKCINS", Reader("STKCINSI").ToString)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKBRM", Reader("STKBIRIM").ToString)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARKODTIP", Obredex.Enums.Eta.KodTipi.Stok)

                        Dim dGeneral As New Obredex.Data.Eta.Genel(cmd)

                        Dim OtoCikFiyat As String = Reader("STKOTOCIKFIY").ToString.Trim
                        Dim OtoGirFiyat As String = Reader("STKOTOGIRFIY").ToString.Trim
                        Dim GrupKdvNo As Integer = CInt(Reader("STKGENKDVNO"))
                        ' The reader must be closed before GetKdvOran, since dGeneral was built on
                        ' the same command and connection, and a SqlConnection allows only one
                        ' open reader unless MARS is enabled.
                        Reader.Close()
                        Dim HarKDVYuzde As Decimal = dGeneral.GetKdvOran(GrupKdvNo, Islemler.MasterName)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARKDVYUZ", HarKDVYuzde)
                        YanBekle = False
                        If txtCarOtoCikFiyNo.Text.Trim = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYTIP", If(txtgcflag.Text.Trim = "1", OtoGirFiyat, OtoCikFiyat))
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYTIP", txtCarOtoCikFiyNo.Text.Trim)
                        End If

                    Else

                        Reader.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        ' On a miss the stock picker opens with the connection closed. On OK the
                        ' method recurses with the first selected code, and Exit Sub leaves
                        ' dimensions and balance to the inner call. On Cancel execution continues
                        ' with the unmatched code into the dimension lookup and the balance
                        ' refresh.
                        Dim xFrm As New ObredexStokForms.FrmListStk(True)
                        If xFrm.ShowDialog = DialogResult.OK Then
                            StokGetir(xFrm.Result(0).StkKod)
                            Exit Sub
                        End If
                    End If
                    ' This is reopened because a miss may have closed the connection.
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()

                    Baglan.Open()
                    ' Reads the EBATLAR entry with EBATSIRANO 1, EBATMODUL '1' and EBATKONU 1 for
                    ' the code; only EBATMIK1 to EBATMIK5 are copied into the row.
                    cmd.CommandText = "SELECT EBATMIK1,EBATMIK2,EBATMIK3,EBATMIK4,EBATMIK5,EBATMIK6,EBATMIK7 FROM EBATLAR WITH(NOLOCK) WHERE EBATMODUL='" & 1 & "' AND EBATKONU=1 AND EBATKOD=@Stkkod AND EBATSIRANO=1"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Stkkod", If(Stkkod, ""))
                    Reader = cmd.ExecuteReader
                    If Reader.Read Then
                        YanBekle = True
                        ' CDec fails on a DBNull measure, which aborts through the Catch and
                        ' closes the connection there.
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTEN", CDec(Reader("EBATMIK1")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTBOY", CDec(Reader("EBATMIK2")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTYUK", CDec(Reader("EBATMIK3")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTHCM", CDec(Reader("EBATMIK4")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTAGR", CDec(Reader("EBATMIK5")))
                        YanBekle = False
                        Reader.Close()
                    Else
                        ' Without a dimension row, the five dimension cells are set to 0, so
                        ' values from an item chosen earlier in this row are overwritten.
                        Reader.Close()
                        YanBekle = True
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTEN", 0D)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTBOY", 0D)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTYUK", 0D)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTHCM", 0D)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHAREBTAGR", 0D)
                        YanBekle = False
                    End If

                ElseIf Tip = Obredex.Enums.Eta.KodTipi.Hizmet Then
                    ' The service branch uses the connection opened above; SirketName is again
                    ' concatenated into the table name.
                    cmd.CommandText = "select TOP 1 * " & " FROM " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE HIZKOD=@Stkkod"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Stkkod", If(Stkkod, ""))
                    Dim Reader As SqlDataReader = cmd.ExecuteReader
                    If Reader.Read Then
                        YanBekle = True
                        Dim HizDovKod As String = Reader("HIZFIYDOVKOD").ToString.Trim
                        Dim HizDovTur As String = Reader("HIZFIYDOVTUR").ToString.Trim

                        ' The row keeps the code as passed in rather than one read back from
                        ' HIZMET, and SIPHARKODTIP is not rewritten here.
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKKOD", Stkkod)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKCINS", Reader("HIZADI").ToString)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARSTKBRM", Reader("HIZBIRIM").ToString)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVKOD", HizDovKod)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVTUR", HizDovTur)

                        ' The five service discount percentages fill the row's line-discount
                        ' cells, which AltToplamDoviz compounds.
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ1", CDec(Reader("HIZGENISK1")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ2", CDec(Reader("HIZGENISK2")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ3", CDec(Reader("HIZGENISK3")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ4", CDec(Reader("HIZGENISK4")))
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARISKYUZ5", CDec(Reader("HIZGENISK5")))

                        Dim GrupKdvNo As Integer = CInt(Reader("HIZGENKDVNO"))
                        ' These values pass through ToString before CDec, so a DBNull becomes ""
                        ' and CDec throws, ending in the Catch.
                        Dim HizBrmFiyat As Decimal = CDec(Reader("HIZBRMFIYAT").ToString)
                        Dim HizFiyatTutar As Decimal = CDec(Reader("HIZFIYTUTAR").ToString)
                        Dim HizKatSayi As Decimal = CDec(Reader("HIZKATSAYI").ToString)

                        Reader.Close()
                        Dim dGeneral As New Obredex.Data.Eta.Genel(cmd)
                        Dim HarKDVYuzde As Decimal = dGeneral.GetKdvOran(GrupKdvNo, Islemler.MasterName)
                        FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARKDVYUZ", HarKDVYuzde)
                        YanBekle = False
                        Reader.Close()
                        ' The connection is closed before the row's quantity and prices are
                        ' written.
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()

                        ' A nonzero HIZKATSAYI becomes the row quantity; 0 leaves the quantity
                        ' already in the row.
                        If HizKatSayi <> 0 Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARMIKTAR", HizKatSayi)
                        End If
                        ' A service with no currency code fills the local price and amount cells;
                        ' one with a code fills the currency price and amount cells, and the other
                        ' pair stays untouched.
                        If HizDovKod = "" Then
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARFIYAT", HizBrmFiyat)
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARTUTAR", HizFiyatTutar)
                        Else
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVFIYAT", HizBrmFiyat)
                            FrmSipFisGridView1.SetFocusedRowCellValue("SIPHARDOVTUTAR", HizFiyatTutar)
                        End If
                    Else
                        Reader.Close()

                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        ' Same picker pattern as for stock, using the service list and HizKod.
                        Dim xFrm As New ObredexForms.FrmListHizmet(True)
                        If xFrm.ShowDialog = DialogResult.OK Then
                            StokGetir(xFrm.Result(0).HizKod)
                            Exit Sub
                        End If
                    End If

                End If
            End If
            ' Runs on every path that did not recurse, including misses and cancelled pickers;
            ' after a stock hit or a dimension lookup Baglan is still open here.
            UserStokBakiye1.Getir(Stkkod)
        Catch ex As Exception
            ' Any failure closes the shared connection before the message, so the next call starts
            ' from a closed connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        Finally

        End Try

    End Sub


End Class
