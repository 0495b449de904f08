' Recalculates the order lines shown in FrmSipFisGridView1 and then the order's footer totals.
' YanTopla runs once per data row: it converts a foreign-currency price to local currency, applies
' up to five cascading line discounts, and writes the discount, VAT base, VAT and amount cells
' back into the row. AltToplam then reads those row cells, applies the header's general discount
' percentage to each line, recomputes each line's VAT and fills the footer text boxes. AltToplam
' reads the SIPHARTUTAR and SIPHARTOPLAMIND values that YanTopla writes, so the footer matches the
' lines only after YanTopla has run. YanBekle is set True around every programmatic cell write and
' set back to False right after it.
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.Printing
Imports DevExpress.Snap.Core.API
Imports DevExpress.Snap.Native.API
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports ObredexCariForms
Imports ObredexComponents
Imports ObredexCommon
Imports ObredexCommon.Obredex.UI.Grid
Imports ObredexCrmForms
Imports ObredexEntity
Imports ObredexFaturaForms
Imports ObredexIrsaliyeForms
Imports ObredexLisans
Imports ObredexResources
Imports ObredexStokForms
Imports ObredexTeklif

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Recomputes every data row in place. Each row is handled on its own, and the only outside
    ''' input is the header exchange rate in txtDovKur.
    ''' </summary>
    Sub YanTopla()
        Try

            Dim selectedHandles As Integer = 0

            ' The loop index is used directly as the row handle for every GetRowCellValue and
            ' SetRowCellValue call, covering data rows 0 to DataRowCount - 1.
            For selectedHandles = 0 To FrmSipFisGridView1.DataRowCount - 1

                ' A blank cell counts as zero. A DBNull cell converts to an empty string through
                ' ToString, so it also becomes 0. Any other text goes through CDec and is parsed
                ' with the current culture, so a non-numeric entry throws and is caught below.
                Dim w_Miktar As Decimal =
                If(FrmSipFisGridView1.
                GetRowCellValue(selectedHandles,
                                "SIPHARMIKTAR").
                ToString.Trim = "" Or
                FrmSipFisGridView1.
                GetRowCellValue(selectedHandles,
                                "SIPHARMIKTAR").
                ToString.Trim Is Nothing,
                    0,
                    CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARMIKTAR").
                    ToString.Trim))

                Dim w_Fiyat As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARFIYAT").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARFIYAT").
                    ToString.Trim))

                Dim w_DovFiyat As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVFIYAT").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVFIYAT").
                    ToString.Trim))

                Dim w_DovKur As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVKUR").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVKUR").
                    ToString.Trim))

                ' A row with no exchange rate of its own takes the header rate from txtDovKur and
                ' stores it in the row. If the header rate is blank too, w_DovKur stays 0 and the
                ' currency conversion further down is skipped for this row.
                If w_DovKur = 0 Then
                    If IsNothing(txtDovKur.EditValue) OrElse
                    txtDovKur.EditValue.ToString.Trim = "" Then

                    Else
                        YanBekle = True
                        w_DovKur = CDec(txtDovKur.EditValue)
                        FrmSipFisGridView1.
            SetRowCellValue(selectedHandles,
                                        "SIPHARDOVKUR",
                                        CDec(txtDovKur.EditValue))
                        YanBekle = False
                    End If
                End If

                ' SATIR TUTARI
                Dim w_Tutar As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARTUTAR").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARTUTAR").
                    ToString.Trim))

                Dim w_DovTutar As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVTUTAR").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARDOVTUTAR").
                    ToString.Trim))

                Dim w_KDVYuzde As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARKDVYUZ").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARKDVYUZ").
                    ToString.Trim))

                Dim w_Iskonto1 As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ1").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ1").
                    ToString.Trim))

                Dim w_Iskonto2 As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ2").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ2").
                    ToString.Trim))

                Dim w_Iskonto3 As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ3").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ3").
                    ToString.Trim))


                Dim w_Iskonto4 As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ4").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ4").
                    ToString.Trim))

                Dim w_Iskonto5 As Decimal =
                    If(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ5").
                    ToString.Trim = "", 0,
                       CDec(FrmSipFisGridView1.
                    GetRowCellValue(selectedHandles,
                                    "SIPHARISKYUZ5").
                    ToString.Trim))

                Dim w_Stok As String =
                    FrmSipFisGridView1.GetRowCellValue(selectedHandles,
                                                       "SIPHARSTKKOD").
                    ToString.Trim

                Dim w_Doviz As String =
                    FrmSipFisGridView1.GetRowCellValue(selectedHandles,
                                                       "SIPHARDOVKOD").
                    ToString.Trim
                Dim w_Iskonto1Tutar As Decimal = 0
                Dim w_Iskonto2Tutar As Decimal = 0
                Dim w_Iskonto3Tutar As Decimal = 0
                Dim w_Iskonto4Tutar As Decimal = 0
                Dim w_Iskonto5Tutar As Decimal = 0

                ' The conversion runs only when the row has a currency code, a non-zero rate and a
                ' non-zero foreign price. The local price is then derived from the foreign price.
                ' For example, a foreign price of 10 at rate 30 gives a local price of 300. With
                ' quantity 2, the foreign amount is 20. Otherwise the local price already in the
                ' row is kept.
                If w_Doviz <> "" And w_DovKur <> 0 And w_DovFiyat <> 0 Then

                    w_Fiyat = w_DovFiyat * w_DovKur

                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles,
                                    "SIPHARFIYAT",
                                    w_Fiyat)

                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles,
                                    "SIPHARDOVTUTAR",
                                    w_DovFiyat * w_Miktar)
                End If
                ' The gross line amount is quantity times local price. Every discount below is
                ' taken from this figure.
                w_Tutar = w_Miktar * w_Fiyat

                ' The discounts cascade. Each percentage applies to what remains after the earlier
                ' discounts, and each result is rounded to 2 decimals with midpoints away from
                ' zero. For example, on a gross of 1000: 10% gives 100.00, then 5% of 900 gives
                ' 45.00, then 2% of 855 gives 17.10.
                If w_Iskonto1 <> 0 Then
                    w_Iskonto1Tutar = Math.Round((w_Tutar * w_Iskonto1) /
                            CDec(100), 2, MidpointRounding.AwayFromZero)
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARISKYTUT1",
                       w_Iskonto1Tutar)
                    YanBekle = False
                End If

                If w_Iskonto2 <> 0 Then
                    ' Discount 2 is taken from the gross minus discount 1's rounded amount. A zero
                    ' first percentage leaves discount 1 at 0, so discount 2 then applies to the
                    ' full gross.
                    w_Iskonto2Tutar = Math.Round(((w_Tutar - w_Iskonto1Tutar) * w_Iskonto2) /
                            CDec(100), 2, MidpointRounding.AwayFromZero)
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARISKYTUT2",
                       w_Iskonto2Tutar)
                    YanBekle = False
                End If

                If w_Iskonto3 <> 0 Then
                    w_Iskonto3Tutar = Math.Round(((w_Tutar - (w_Iskonto1Tutar + w_Iskonto2Tutar)) * w_Iskonto3) /
                            CDec(100), 2, MidpointRounding.AwayFromZero)
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARISKYTUT3",
                       w_Iskonto3Tutar)
                    YanBekle = False
                End If

                If w_Iskonto4 <> 0 Then
                    w_Iskonto4Tutar = Math.Round(((w_Tutar - (w_Iskonto1Tutar + w_Iskonto2Tutar + w_Iskonto3Tutar)) * w_Iskonto4) /
                            CDec(100), 2, MidpointRounding.AwayFromZero)
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARISKYTUT4",
                       w_Iskonto4Tutar)
                    YanBekle = False
                End If

                If w_Iskonto5 <> 0 Then
                    ' Discount 5 applies to what is left after the four earlier rounded amounts.
                    w_Iskonto5Tutar = Math.Round(((w_Tutar - (w_Iskonto1Tutar + w_Iskonto2Tutar + w_Iskonto3Tutar + w_Iskonto4Tutar)) * w_Iskonto5) /
                            CDec(100), 2, MidpointRounding.AwayFromZero)
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARISKYTUT5",
                       w_Iskonto5Tutar)
                    YanBekle = False
                End If

                ' This is the line's total discount. In the example above it is 100 + 45 + 17.10 =
                ' 162.10, which leaves a net of 837.90.
                Dim w_ToplamInd As Decimal = w_Iskonto1Tutar + w_Iskonto2Tutar + w_Iskonto3Tutar + w_Iskonto4Tutar + w_Iskonto5Tutar

                w_Tutar = w_Miktar * w_Fiyat
                w_DovTutar = w_Miktar * w_DovFiyat
                ' All five discount amounts are written again, zeros included. The conditional
                ' writes above skip zero percentages, so without this step a percentage cleared to
                ' 0 would leave its old amount in the row.
                YanBekle = True
                FrmSipFisGridView1.SetRowCellValue(selectedHandles, "SIPHARISKYTUT1", w_Iskonto1Tutar)
                FrmSipFisGridView1.SetRowCellValue(selectedHandles, "SIPHARISKYTUT2", w_Iskonto2Tutar)
                FrmSipFisGridView1.SetRowCellValue(selectedHandles, "SIPHARISKYTUT3", w_Iskonto3Tutar)
                FrmSipFisGridView1.SetRowCellValue(selectedHandles, "SIPHARISKYTUT4", w_Iskonto4Tutar)
                FrmSipFisGridView1.SetRowCellValue(selectedHandles, "SIPHARISKYTUT5", w_Iskonto5Tutar)
                FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARTOPLAMIND",
                         w_ToplamInd)
                ' VAT is charged on the net after line discounts and is not rounded. For example,
                ' a net of 837.90 at 20% gives 167.58. AltToplam later overwrites this cell and
                ' the VAT base cell when it applies the general discount.
                FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARKDVTUTAR",
                         (((w_Tutar - w_ToplamInd) * w_KDVYuzde) / 100))
                FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARKDVMATRAH",
                         (w_Tutar - w_ToplamInd))

                ' SIPHARTUTAR keeps the gross amount before discounts. AltToplam relies on this
                ' and subtracts SIPHARTOPLAMIND itself.
                FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARTUTAR",
                         w_Tutar)
                FrmSipFisGridView1.
            SetRowCellValue(selectedHandles, "SIPHARDOVTUTAR",
                         w_DovTutar)
                YanBekle = False
            Next

        Catch ex As Exception
            ' The flag is cleared here because an exception can leave the loop between a True and
            ' its matching False. The error ends the loop, so rows after the failing one are not
            ' recalculated.
            YanBekle = False
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the footer totals from the row cells and pushes the header's general discount
    ''' percentage down into each line. Rows without a stock code are ignored.
    ''' </summary>
    Sub AltToplam()

        Try

            Dim w_IskontoToplam As Decimal = 0
            Dim w_KDVToplam As Decimal = 0
            Dim w_IndirimToplam As Decimal = 0
            Dim w_UrunToplam As Decimal = 0
            Dim w_YuvarlamaToplam As Decimal = 0
            Dim w_ToplamindirimlerDahil As Decimal = 0

            ' The general discount percentage comes from the header. A blank or empty box means no
            ' general discount.
            Dim w_IskontoYuzde As Decimal =
                If(IsNothing(txtIskontoYuzde.EditValue) OrElse
                txtIskontoYuzde.EditValue.ToString.Trim = "", 0,
                   CDec(txtIskontoYuzde.EditValue))

            Dim w_IskontoTutar As Decimal =
                If(IsNothing(txtIskontoTutar.EditValue) OrElse
                txtIskontoTutar.EditValue.ToString.Trim = "", 0,
                   CDec(txtIskontoTutar.EditValue))

            For j = 0 To FrmSipFisGridView1.DataRowCount - 1
                Dim j1 As String =
                    FrmSipFisGridView1.GetRowCellValue(j, "SIPHARSTKKOD").
                ToString.Trim

                ' A line without a stock code adds nothing to the totals, and none of its cells
                ' are written.
                If j1.Length = 0 Then Continue For

                ' w_IndirimToplam starts with the line discounts. The general discount amounts are
                ' added to it further down, so it ends up holding all discounts.
                w_IndirimToplam += If(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim = "", 0,
                                  CDec(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim))

                ' This total collects only the line discounts, because w_IndirimToplam also
                ' receives the general discount. It becomes txtKalamIndirimiDahilToplam.
                w_ToplamindirimlerDahil += If(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim = "", 0,
                                  CDec(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim))

                w_UrunToplam += If(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTUTAR").
                                ToString.Trim = "", 0,
                                  CDec(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTUTAR").
                                ToString.Trim))

                Dim w_Miktar As Decimal =
                If(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARMIKTAR").
                ToString.Trim = "", 0,
                   CDec(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARMIKTAR").
                ToString.Trim))

                ' The line net starts as the gross amount. The line discount total is subtracted
                ' only when it is positive.
                Dim w_UrunTutar As Decimal =
                If(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARTUTAR").
                ToString.Trim = "", 0,
                   CDec(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARTUTAR").
                ToString.Trim))

                Dim w_UrunTutarIskontoDahil As Decimal =
                If(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARTOPLAMIND").
                ToString.Trim = "", 0,
                   CDec(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARTOPLAMIND").
                ToString.Trim))

                If w_UrunTutarIskontoDahil > 0 Then
                    w_UrunTutar = w_UrunTutar - w_UrunTutarIskontoDahil
                End If

                ' The general discount is a percentage of each line's net after line discounts and
                ' is not rounded. For example, 10% of a 837.90 net is 83.79, which leaves 754.11.
                ' It is added to the discount total and lowers that line's VAT base. The
                ' percentage and the line's share are both stored in the row.
                If w_IskontoYuzde <> 0 Then
                    Dim w_IskontoTutar1 As Decimal =
                    (w_UrunTutar * w_IskontoYuzde) /
                    CDec(100)
                    w_IndirimToplam += w_IskontoTutar1
                    w_UrunTutar = w_UrunTutar - w_IskontoTutar1
                    YanBekle = True
                    FrmSipFisGridView1.
            SetRowCellValue(j,
                             "SIPFISGENINDYUZ",
                            w_IskontoYuzde)

                    FrmSipFisGridView1.
            SetRowCellValue(j,
                             "SIPFISGENINDTOP",
                            w_IskontoTutar1)

                    FrmSipFisGridView1.
            SetRowCellValue(j, "SIPHARDIGERIND",
                            w_IskontoTutar1)

                    YanBekle = False
                Else
                    YanBekle = True
                    FrmSipFisGridView1.SetRowCellValue(j, "SIPHARDIGERIND", 0D)
                    YanBekle = False
                End If

                Dim w_KDVYuzde As Decimal =
                If(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARKDVYUZ").
                ToString.Trim = "", 0,
                   CDec(FrmSipFisGridView1.
                GetRowCellValue(j,
                                "SIPHARKDVYUZ").
                ToString.Trim))

                ' VAT is recomputed on the net after both line and general discounts. It replaces
                ' the value YanTopla wrote. For example, 754.11 at 20% gives 150.822, unrounded.
                Dim w_KDVTutar As Decimal =
                    (w_UrunTutar * w_KDVYuzde) / CDec(100)
                YanBekle = True
                FrmSipFisGridView1.
            SetRowCellValue(j, "SIPHARKDVMATRAH",
                       w_UrunTutar)
                FrmSipFisGridView1.
            SetRowCellValue(j, "SIPHARKDVTUTAR",
                       w_KDVTutar)
                w_KDVToplam += w_KDVTutar
                YanBekle = False

                w_YuvarlamaToplam += If(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTUTAR").
                                ToString.Trim = "", 0,
                                  CDec(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTUTAR").
                                ToString.Trim)) - If(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim = "", 0,
                                  CDec(FrmSipFisGridView1.
                                GetRowCellValue(j,
                                                "SIPHARTOPLAMIND").
                                ToString.Trim))
            Next
            ' The product total is the sum of the gross line amounts, before any discount.
            txtUrunToplami.EditValue =
                w_UrunToplam
            txtIndirimToplami.EditValue = w_IndirimToplam
            ' The subtotal is the gross total minus all discounts, both line and general.
            txtAraToplam.EditValue = w_UrunToplam - w_IndirimToplam

            txtKdvTutari.EditValue =
                w_KDVToplam

            ' The grand total is the subtotal plus the VAT summed over the lines. Continuing the
            ' example: 1000 - 245.89 + 150.822 = 904.932.
            txtGenelToplam.EditValue = w_KDVToplam +
                (w_UrunToplam - w_IndirimToplam)

            txtKalamIndirimiDahilToplam.EditValue = w_ToplamindirimlerDahil

            ' AltToplamDoviz is reached only after the local-currency footer fields are set and
            ' only when nothing above has thrown.
            AltToplamDoviz()
        Catch ex As Exception
            ' If an exception occurs inside the loop, the footer boxes keep their previous values.
            ' Rows processed before the failure keep the cells already written to them.
            Msg.Hata(ex)
        End Try
    End Sub

End Class
