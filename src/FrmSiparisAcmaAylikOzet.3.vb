' Shows order rows from SIPHAR in three pivot grids split by currency: EUR or EURO in
' pivotGridControl1, blank or TL in PivotGridControl2, and USD in PivotGridControl3. Listele
' reuses the single shared Islemler.Command, replacing its text before each fill, so the three
' queries run one after another in a fixed order. The toolbar handlers reload the grids, close the
' form, change the number format on the first grid, switch between the two date fields, and export
' whichever grid sits on the selected tab. Only Listele and the export report errors to the user;
' the other handlers catch exceptions and drop them.
Option Strict Off
Option Explicit On

Imports ObredexCommon

Partial Public Class FrmSiparisAcmaAylikOzet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared message helper that reports exceptions from Listele and from the export handler.
    ''' Every other handler here discards its exceptions without showing anything.
    ''' </summary>
    Private ReadOnly Msg As New Obredex.Editors.Messages(Islemler.ApplicationName, Me)

    ''' <summary>
    ''' Fills all three currency views from one shared command. A single Try covers all of them, so
    ''' an exception in one query stops the later ones and shows its message, and grids not yet
    ''' reached keep their previous data.
    ''' </summary>
    Public Sub Listele()
        Try
            Dim dt As New DataTable
            ' Builds the EUR query. TESDOVTUTAR and KALDOVTUTAR divide the net price by the line
            ' rate, fall back to the header rate when the line rate is 0, and fall back to 1 when
            ' both are 0, so a zero rate never divides. For example, net price 350, line rate 0,
            ' header rate 35 and remaining quantity 4 give 4*(350/35) = 40. SIPHARVADETAR2 uses
            ' the order date whenever the due date's year is 1900. The OrderCariKisit.Sorgu() text
            ' goes straight after "WHERE 1=1 ", so it must be empty or a condition that can follow
            ' there.
            Islemler.Command.CommandText = "SELECT SIPHARTAR, SIPHARREFNO, SIPHARTIPI, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARKAYONC, SIPHARKAYNAK, SIPHARCARKOD, SIPHAREVRAKNO, SIPHARSIRANO, SIPHARKODTIP, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARDEPOKOD, SIPHARBARKOD, SIPHAROZDESKOD, SIPHARBENZERKOD, SIPHARMIKTAR, SIPHARMIKTAR2, SIPHARMIKTAR3, SIPHARMIKTAR4, SIPHARMIKTAR5, SIPHARFIYTIP, SIPHARFIYAT, SIPHARTUTAR, SIPHARDOVKOD, SIPHARDOVTUR, SIPHARDOVTUTAR, SIPHAROZKOD, SIPHARACIKLAMA, SIPHARKDVYUZ, SIPHARISKYUZ1, SIPHARISKYUZ2, SIPHARISKYUZ3, SIPHARISKYUZ4, SIPHARISKYUZ5, SIPHARISKYTUT1, SIPHARISKYTUT2, SIPHARISKYTUT3, SIPHARISKYTUT4, SIPHARISKYTUT5, SIPHARISKGTUT1, SIPHARISKGTUT2, SIPHARISKGTUT3, SIPHARISKGTUT4, SIPHARISKGTUT5, SIPHARDIGERIND, SIPHARTOPLAMIND, SIPHARKDVMATRAH, SIPHARKDVTUTAR, SIPHARTOPLAMTUT, SIPHARVADETAR, SIPHARACIKLAMA1, SIPHARACIKLAMA2, SIPHARACIKLAMA3, SIPHARPARTINO, SIPHARMASMER, SIPHARSERINO1, SIPHARSERINO2, SIPHARRB1, SIPHARRB2, SIPHARRB3, SIPHARRB4, SIPHARRB5, SIPHARSATKOD, SIPHARODEMEKOD, SIPHARTOPLAMMAS, SIPHARNETTUTAR, SIPHARNETFIYAT, SIPHARTERMINTAR, SIPHARREZERVFLAG, SIPHARKARSILAFLAG, SIPHARTAKIPNO, SIPHARTESFLAG, SIPHARTESSONTAR, SIPHARTESMIKTAR, SIPHARTESMIKTAR2, SIPHARTESMIKTAR3, SIPHARTESMIKTAR4, SIPHARTESMIKTAR5, SIPHARKALMIKTAR, SIPHARKALMIKTAR2, SIPHARKALMIKTAR3, SIPHARKALMIKTAR4, SIPHARKALMIKTAR5, SIPHAROTVMATRAH, SIPHAROTVORAN, SIPHAROTVFIYAT, SIPHARTOPOTV, SIPHAROTVTUTAR, SIPHARDOVFIYAT, SIPHAREBTEN, SIPHAREBTBOY, SIPHAREBTYUK, SIPHAREBTHCM, SIPHAREBTAGR, SIPHAREKCHAR1, SIPHAREKCHAR2, SIPHAREKINT1, SIPHAREKINT2, SIPHAREKDATE1, SIPHAREKDATE2, SIPHAREKTUT1, SIPHAREKTUT2, SIPHAREKMIK1, SIPHAREKMIK2, SIPHAREKDOVTUT1, SIPHAREKDOVTUT2, SIPHAREKORAN1, SIPHAREKORAN2, SIPHARDOVKUR, SIPHAREFATFLAG, SIPHAROTVVERKOD, SIPHAREKVERGI," & vbNewLine _
            & "SIPFISEVRAKNO2,SIPFISCARUNVAN,SIPFISADRESNO,SIPFISADRES1,SIPFISADRES2,SIPFISADRES3,SIPFISPOSTAKOD,SIPFISULKE,SIPFISIL,SIPFISILCE," & vbNewLine _
            & "SIPHARTESMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'TESDOVTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'KALDOVTUTAR'," & vbNewLine _
            & "SIPHARTESMIKTAR*SIPHARNETFIYAT 'TESTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*SIPHARNETFIYAT 'KALTUTAR'," & vbNewLine _
            & "STKOZKOD1,STKOZKOD2,STKOZKOD3,STKOZKOD4,STKOZKOD5," & vbNewLine _
            & "EBATMIK6,EBATBIR6,SIPHARKALMIKTAR*EBATMIK6 'KALAN_EBATMIK6'," & vbNewLine _
            & "CASE WHEN YEAR(SIPHARVADETAR)=1900 THEN SIPHARTAR ELSE SIPHARVADETAR END SIPHARVADETAR2" & vbNewLine _
            & "FROM SIPHAR" & vbNewLine _
            & "LEFT JOIN SIPFIS ON SIPFISREFNO=SIPHARREFNO" & vbNewLine _
            & "LEFT JOIN STKKART ON STKKOD=SIPHARSTKKOD" & vbNewLine _
            & "LEFT JOIN EBATLAR ON EBATKOD=SIPHARSTKKOD AND EBATMODUL=1 AND EBATKONU=1 AND EBATSIRANO=1" & vbNewLine _
            & "WHERE " & vbLf _
            & "SIPHARGCFLAG=2 AND SIPHARAKFLAG=1 AND SIPHARTESFLAG=0 and SIPHARDOVKOD IN ('EURO','EUR')" & vbLf _
            & "AND EXISTS (SELECT 1 FROM CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=SIPFISCARKOD)" & vbLf _
            & "ORDER BY SIPHARREFNO,SIPHARSIRANO"
            ' Hands the shared command, which now holds the EUR query, to the first pivot grid.
            ' The command text is overwritten immediately afterwards, so this call has to finish
            ' with the text before the next query is assigned.
            Obredex.Data.DataFill.View(Islemler.Command, pivotGridControl1)

            ' Uses the same columns and joins as the EUR query, and only the currency filter
            ' differs: it matches a blank code or 'TL'. Pivot fields such as KALDOVTUTAR are
            ' looked up by name, so any column change has to be made in all three queries. Because
            ' the joins are LEFT JOINs, a line with no SIPFIS header has a NULL account code, the
            ' EXISTS test fails, and the line is dropped.
            Islemler.Command.CommandText = "SELECT SIPHARTAR, SIPHARREFNO, SIPHARTIPI, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARKAYONC, SIPHARKAYNAK, SIPHARCARKOD, SIPHAREVRAKNO, SIPHARSIRANO, SIPHARKODTIP, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARDEPOKOD, SIPHARBARKOD, SIPHAROZDESKOD, SIPHARBENZERKOD, SIPHARMIKTAR, SIPHARMIKTAR2, SIPHARMIKTAR3, SIPHARMIKTAR4, SIPHARMIKTAR5, SIPHARFIYTIP, SIPHARFIYAT, SIPHARTUTAR, SIPHARDOVKOD, SIPHARDOVTUR, SIPHARDOVTUTAR, SIPHAROZKOD, SIPHARACIKLAMA, SIPHARKDVYUZ, SIPHARISKYUZ1, SIPHARISKYUZ2, SIPHARISKYUZ3, SIPHARISKYUZ4, SIPHARISKYUZ5, SIPHARISKYTUT1, SIPHARISKYTUT2, SIPHARISKYTUT3, SIPHARISKYTUT4, SIPHARISKYTUT5, SIPHARISKGTUT1, SIPHARISKGTUT2, SIPHARISKGTUT3, SIPHARISKGTUT4, SIPHARISKGTUT5, SIPHARDIGERIND, SIPHARTOPLAMIND, SIPHARKDVMATRAH, SIPHARKDVTUTAR, SIPHARTOPLAMTUT, SIPHARVADETAR, SIPHARACIKLAMA1, SIPHARACIKLAMA2, SIPHARACIKLAMA3, SIPHARPARTINO, SIPHARMASMER, SIPHARSERINO1, SIPHARSERINO2, SIPHARRB1, SIPHARRB2, SIPHARRB3, SIPHARRB4, SIPHARRB5, SIPHARSATKOD, SIPHARODEMEKOD, SIPHARTOPLAMMAS, SIPHARNETTUTAR, SIPHARNETFIYAT, SIPHARTERMINTAR, SIPHARREZERVFLAG, SIPHARKARSILAFLAG, SIPHARTAKIPNO, SIPHARTESFLAG, SIPHARTESSONTAR, SIPHARTESMIKTAR, SIPHARTESMIKTAR2, SIPHARTESMIKTAR3, SIPHARTESMIKTAR4, SIPHARTESMIKTAR5, SIPHARKALMIKTAR, SIPHARKALMIKTAR2, SIPHARKALMIKTAR3, SIPHARKALMIKTAR4, SIPHARKALMIKTAR5, SIPHAROTVMATRAH, SIPHAROTVORAN, SIPHAROTVFIYAT, SIPHARTOPOTV, SIPHAROTVTUTAR, SIPHARDOVFIYAT, SIPHAREBTEN, SIPHAREBTBOY, SIPHAREBTYUK, SIPHAREBTHCM, SIPHAREBTAGR, SIPHAREKCHAR1, SIPHAREKCHAR2, SIPHAREKINT1, SIPHAREKINT2, SIPHAREKDATE1, SIPHAREKDATE2, SIPHAREKTUT1, SIPHAREKTUT2, SIPHAREKMIK1, SIPHAREKMIK2, SIPHAREKDOVTUT1, SIPHAREKDOVTUT2, SIPHAREKORAN1, SIPHAREKORAN2, SIPHARDOVKUR, SIPHAREFATFLAG, SIPHAROTVVERKOD, SIPHAREKVERGI," & vbNewLine _
            & "SIPFISEVRAKNO2,SIPFISCARUNVAN,SIPFISADRESNO,SIPFISADRES1,SIPFISADRES2,SIPFISADRES3,SIPFISPOSTAKOD,SIPFISULKE,SIPFISIL,SIPFISILCE," & vbNewLine _
            & "SIPHARTESMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'TESDOVTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'KALDOVTUTAR'," & vbNewLine _
            & "SIPHARTESMIKTAR*SIPHARNETFIYAT 'TESTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*SIPHARNETFIYAT 'KALTUTAR'," & vbNewLine _
            & "STKOZKOD1,STKOZKOD2,STKOZKOD3,STKOZKOD4,STKOZKOD5," & vbNewLine _
            & "EBATMIK6,EBATBIR6,SIPHARKALMIKTAR*EBATMIK6 'KALAN_EBATMIK6'," & vbNewLine _
            & "CASE WHEN YEAR(SIPHARVADETAR)=1900 THEN SIPHARTAR ELSE SIPHARVADETAR END SIPHARVADETAR2" & vbNewLine & vbNewLine & vbNewLine _
            & "FROM SIPHAR" & vbNewLine _
            & "LEFT JOIN SIPFIS ON SIPFISREFNO=SIPHARREFNO" & vbNewLine _
            & "LEFT JOIN STKKART ON STKKOD=SIPHARSTKKOD" & vbNewLine _
            & "LEFT JOIN EBATLAR ON EBATKOD=SIPHARSTKKOD AND EBATMODUL=1 AND EBATKONU=1 AND EBATSIRANO=1" & vbNewLine & vbNewLine _
            & "WHERE " & vbLf _
            & "SIPHARGCFLAG=2 AND SIPHARAKFLAG=1 AND SIPHARTESFLAG=0 and (SIPHARDOVKOD='' OR SIPHARDOVKOD='TL')" & vbLf _
            & "AND EXISTS (SELECT 1 FROM CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=SIPFISCARKOD)" & vbLf _
            & "ORDER BY SIPHARREFNO,SIPHARSIRANO"
            ' Fills the second grid, which shows lines in the local currency (blank code or TL).
            Obredex.Data.DataFill.View(Islemler.Command, PivotGridControl2)

            ' USD query. Any currency code other than EURO, EUR, blank, TL or USD, and any NULL
            ' code, matches none of the three filters, so that line appears in no grid.
            Islemler.Command.CommandText = "SELECT SIPHARTAR, SIPHARREFNO, SIPHARTIPI, SIPHARGCFLAG, SIPHARAKFLAG, SIPHARKAYONC, SIPHARKAYNAK, SIPHARCARKOD, SIPHAREVRAKNO, SIPHARSIRANO, SIPHARKODTIP, SIPHARSTKKOD, SIPHARSTKCINS, SIPHARSTKBRM, SIPHARDEPOKOD, SIPHARBARKOD, SIPHAROZDESKOD, SIPHARBENZERKOD, SIPHARMIKTAR, SIPHARMIKTAR2, SIPHARMIKTAR3, SIPHARMIKTAR4, SIPHARMIKTAR5, SIPHARFIYTIP, SIPHARFIYAT, SIPHARTUTAR, SIPHARDOVKOD, SIPHARDOVTUR, SIPHARDOVTUTAR, SIPHAROZKOD, SIPHARACIKLAMA, SIPHARKDVYUZ, SIPHARISKYUZ1, SIPHARISKYUZ2, SIPHARISKYUZ3, SIPHARISKYUZ4, SIPHARISKYUZ5, SIPHARISKYTUT1, SIPHARISKYTUT2, SIPHARISKYTUT3, SIPHARISKYTUT4, SIPHARISKYTUT5, SIPHARISKGTUT1, SIPHARISKGTUT2, SIPHARISKGTUT3, SIPHARISKGTUT4, SIPHARISKGTUT5, SIPHARDIGERIND, SIPHARTOPLAMIND, SIPHARKDVMATRAH, SIPHARKDVTUTAR, SIPHARTOPLAMTUT, SIPHARVADETAR, SIPHARACIKLAMA1, SIPHARACIKLAMA2, SIPHARACIKLAMA3, SIPHARPARTINO, SIPHARMASMER, SIPHARSERINO1, SIPHARSERINO2, SIPHARRB1, SIPHARRB2, SIPHARRB3, SIPHARRB4, SIPHARRB5, SIPHARSATKOD, SIPHARODEMEKOD, SIPHARTOPLAMMAS, SIPHARNETTUTAR, SIPHARNETFIYAT, SIPHARTERMINTAR, SIPHARREZERVFLAG, SIPHARKARSILAFLAG, SIPHARTAKIPNO, SIPHARTESFLAG, SIPHARTESSONTAR, SIPHARTESMIKTAR, SIPHARTESMIKTAR2, SIPHARTESMIKTAR3, SIPHARTESMIKTAR4, SIPHARTESMIKTAR5, SIPHARKALMIKTAR, SIPHARKALMIKTAR2, SIPHARKALMIKTAR3, SIPHARKALMIKTAR4, SIPHARKALMIKTAR5, SIPHAROTVMATRAH, SIPHAROTVORAN, SIPHAROTVFIYAT, SIPHARTOPOTV, SIPHAROTVTUTAR, SIPHARDOVFIYAT, SIPHAREBTEN, SIPHAREBTBOY, SIPHAREBTYUK, SIPHAREBTHCM, SIPHAREBTAGR, SIPHAREKCHAR1, SIPHAREKCHAR2, SIPHAREKINT1, SIPHAREKINT2, SIPHAREKDATE1, SIPHAREKDATE2, SIPHAREKTUT1, SIPHAREKTUT2, SIPHAREKMIK1, SIPHAREKMIK2, SIPHAREKDOVTUT1, SIPHAREKDOVTUT2, SIPHAREKORAN1, SIPHAREKORAN2, SIPHARDOVKUR, SIPHAREFATFLAG, SIPHAROTVVERKOD, SIPHAREKVERGI," & vbNewLine _
            & "SIPFISEVRAKNO2,SIPFISCARUNVAN,SIPFISADRESNO,SIPFISADRES1,SIPFISADRES2,SIPFISADRES3,SIPFISPOSTAKOD,SIPFISULKE,SIPFISIL,SIPFISILCE," & vbNewLine _
            & "SIPHARTESMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'TESDOVTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*(SIPHARNETFIYAT/CASE WHEN SIPHARDOVKUR=0 THEN CASE WHEN SIPFISDOVKUR=0 THEN 1 ELSE SIPFISDOVKUR END ELSE SIPHARDOVKUR END) 'KALDOVTUTAR'," & vbNewLine _
            & "SIPHARTESMIKTAR*SIPHARNETFIYAT 'TESTUTAR'," & vbNewLine _
            & "SIPHARKALMIKTAR*SIPHARNETFIYAT 'KALTUTAR'," & vbNewLine _
            & "STKOZKOD1,STKOZKOD2,STKOZKOD3,STKOZKOD4,STKOZKOD5," & vbNewLine _
            & "EBATMIK6,EBATBIR6,SIPHARKALMIKTAR*EBATMIK6 'KALAN_EBATMIK6'," & vbNewLine _
            & "CASE WHEN YEAR(SIPHARVADETAR)=1900 THEN SIPHARTAR ELSE SIPHARVADETAR END SIPHARVADETAR2" & vbNewLine & vbNewLine & vbNewLine _
            & "FROM SIPHAR" & vbNewLine _
            & "LEFT JOIN SIPFIS ON SIPFISREFNO=SIPHARREFNO" & vbNewLine _
            & "LEFT JOIN STKKART ON STKKOD=SIPHARSTKKOD" & vbNewLine _
            & "LEFT JOIN EBATLAR ON EBATKOD=SIPHARSTKKOD AND EBATMODUL=1 AND EBATKONU=1 AND EBATSIRANO=1" & vbNewLine & vbNewLine _
            & "WHERE " & vbLf _
            & "SIPHARGCFLAG=2 AND SIPHARAKFLAG=1 AND SIPHARTESFLAG=0 and (SIPHARDOVKOD='USD')" & vbLf _
            & "AND EXISTS (SELECT 1 FROM CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=SIPFISCARKOD)" & vbLf _
            & "ORDER BY SIPHARREFNO,SIPHARSIRANO"
            ' Last fill. If either earlier query threw an exception, execution never reaches this
            ' line and the USD grid keeps its previous contents.
            Obredex.Data.DataFill.View(Islemler.Command, PivotGridControl3)
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Changes the display format only for the two remaining-amount fields of pivotGridControl1;
    ''' the other two grids keep their formats. With the item checked, 1234.5 shows as "1,234.5" (up
    ''' to three decimals). With it unchecked, the same value is rounded to "1,235". The stored
    ''' values are not changed.
    ''' </summary>
    Private Sub barCheckItem1_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles barCheckItem1.CheckedChanged
        Try

            If barCheckItem1.Checked = True Then
                ' The fields are looked up by name. If a lookup fails, the Catch below swallows
                ' the error and no message is shown.
                pivotGridControl1.Fields("KALDOVTUTAR").CellFormat.FormatString = "#,##0.###"
                pivotGridControl1.Fields("KALTUTAR").CellFormat.FormatString = "#,##0.###"
            Else
                pivotGridControl1.Fields("KALDOVTUTAR").CellFormat.FormatString = "#,##0"
                pivotGridControl1.Fields("KALTUTAR").CellFormat.FormatString = "#,##0"

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the visible date fields according to the combo's text, which is read from the bar
    ''' manager's active editor while the selection is being edited. Only the exact strings "Plan
    ''' Tarihi" and "Termin Tarihi" have any effect; any other text leaves the fields as they are.
    ''' </summary>
    Private Sub repositoryItemComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles repositoryItemComboBox1.SelectedValueChanged
        Try

            Dim secilen As String
            secilen = barManager1.ActiveEditor.Text
            If secilen = "Plan Tarihi" Then
                fieldSIPHARVADETAR22.Visible = True
                fieldSIPHARVADETAR23.Visible = True
                fieldSIPHARTERMINTAR1.Visible = False
                fieldSIPHARTERMINTAR2.Visible = False
                ' AreaIndex 0 and 1 put the two newly shown fields first in their area, in this
                ' order, so the grouping levels stay consistent after each switch.
                fieldSIPHARVADETAR22.AreaIndex = 0
                fieldSIPHARVADETAR23.AreaIndex = 1
            End If

            If secilen = "Termin Tarihi" Then
                fieldSIPHARVADETAR22.Visible = False
                fieldSIPHARVADETAR23.Visible = False
                fieldSIPHARTERMINTAR1.Visible = True
                fieldSIPHARTERMINTAR2.Visible = True
                fieldSIPHARTERMINTAR1.AreaIndex = 0
                fieldSIPHARTERMINTAR2.AreaIndex = 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes the form. The surrounding Try has an empty Catch, so any error raised while closing
    ''' is not reported.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports the pivot grid on the selected tab to the file chosen by the user. The file type is
    ''' chosen from the typed or selected extension, not from the filter index.
    ''' </summary>
    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            ' DefaultExportType is a static setting, so WYSIWYG stays in effect for every later
            ' export in the process, including exports from other forms.
            DevExpress.Export.ExportSettings.DefaultExportType = DevExpress.Export.ExportType.WYSIWYG

            Using od As New SaveFileDialog
            End Using

            Using fileDialog As New SaveFileDialog

                fileDialog.Filter = "Excel (2010)(.xlsx)|*.xlsx|Excel (2003) (.xls)|*.xls |RichText File (.rtf)|*.rtf |Pdf File (.pdf)|*.pdf |Html File (.html)|*.html"
                Dim dialogSonuc As DialogResult = fileDialog.ShowDialog()

                ' Any result other than Cancel continues with the export, so only Cancel stops it.
                If dialogSonuc <> System.Windows.Forms.DialogResult.Cancel Then
                    Dim fileName As String = fileDialog.FileName
                    Dim finfo = New IO.FileInfo(fileName)
                    ' FileInfo.Extension includes the leading dot, for example ".xlsx". The Select
                    ' Case comparisons below are exact string matches, so an extension in upper
                    ' case matches no branch.
                    Dim fileExt As String = finfo.Extension

                    ' Tab names decide which grid is exported: XtraTabPage1 exports the EUR grid,
                    ' XtraTabPage3 exports the USD grid, and any other tab falls through to the TL
                    ' grid.
                    If XtraTabControl1.SelectedTabPage.Name = "XtraTabPage1" Then
                        Select Case fileExt
                            Case ".xlsx" : pivotGridControl1.ExportToXlsx(fileName)
                            Case ".xls" : pivotGridControl1.ExportToXls(fileName)
                            Case ".rtf" : pivotGridControl1.ExportToRtf(fileName)
                            Case ".pdf" : pivotGridControl1.ExportToPdf(fileName)
                            Case ".html" : pivotGridControl1.ExportToHtml(fileName)
                            Case ".mht" : pivotGridControl1.ExportToMht(fileName)
                        End Select
                    ElseIf XtraTabControl1.SelectedTabPage.Name = "XtraTabPage3" Then
                        Select Case fileExt
                            Case ".xlsx" : PivotGridControl3.ExportToXlsx(fileName)
                            Case ".xls" : PivotGridControl3.ExportToXls(fileName)
                            Case ".rtf" : PivotGridControl3.ExportToRtf(fileName)
                            Case ".pdf" : PivotGridControl3.ExportToPdf(fileName)
                            Case ".html" : PivotGridControl3.ExportToHtml(fileName)
                            Case ".mht" : PivotGridControl3.ExportToMht(fileName)
                        End Select
                    Else
                        Select Case fileExt
                            Case ".xlsx" : PivotGridControl2.ExportToXlsx(fileName)
                            Case ".xls" : PivotGridControl2.ExportToXls(fileName)
                            Case ".rtf" : PivotGridControl2.ExportToRtf(fileName)
                            Case ".pdf" : PivotGridControl2.ExportToPdf(fileName)
                            Case ".html" : PivotGridControl2.ExportToHtml(fileName)
                            Case ".mht" : PivotGridControl2.ExportToMht(fileName)
                        End Select


                    End If
                    ' Opens the file with its associated program. If no branch wrote the file,
                    ' this throws and the outer Catch shows the error message.
                    Process.Start(fileName)

                End If

            End Using

        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Reloads all three grids. Listele catches and reports its own exceptions, so this outer Catch
    ''' handles only failures outside Listele.
    ''' </summary>
    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            Listele()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pivotGridControl1_CustomColumnWidth(sender As Object, e As DevExpress.XtraPivotGrid.PivotCustomColumnWidthEventArgs) Handles pivotGridControl1.CustomColumnWidth
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub pivotGridControl1_FieldWidthChanged(sender As Object, e As DevExpress.XtraPivotGrid.PivotFieldEventArgs) Handles pivotGridControl1.FieldWidthChanged
        Try

        Catch ex As Exception

        End Try
    End Sub
End Class
