' Handles events on a form with a line-item grid. Picker buttons fill in a stock or service code.
' Toolbar items insert, delete, fit and export grid rows. Edit handlers raise the shared Bekle
' flag, and FormClosing reads it to ask before closing. Customer accounting defaults are loaded
' into two fields. Two checks run against SIPHAR inside a caller's open connection and
' transaction: one for repeated lot numbers, one that locks item quantities. A gate function
' decides when that quantity lock applies and, when it does, makes three quantity columns
' read-only.
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub secstkkod_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles secstkkod.ButtonClick
        Try
            ' Stok is the default, and it also stays in force when no data row is focused.
            Dim KodTipi As Obredex.Enums.Eta.KodTipi = Obredex.Enums.Eta.KodTipi.Stok
            If FrmSipFisGridView1.FocusedRowHandle >= 0 Then
                ' A blank SIPHARKODTIP, including DBNull, which reads as an empty string, falls
                ' back to Stok; otherwise the cell value is cast to the enum.
                KodTipi = If(
                        FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP").ToString.Trim = "",
                        Obredex.Enums.Eta.KodTipi.Stok,
                        CType(FrmSipFisGridView1.GetFocusedRowCellValue("SIPHARKODTIP"), Obredex.Enums.Eta.KodTipi)
                    )
                If KodTipi = Obredex.Enums.Eta.KodTipi.Stok Then
                    Dim FrmGetir As New ObredexStokForms.FrmListStk(True)
                    If FrmGetir.ShowDialog = DialogResult.OK Then
                        ' Only the first selected entry is passed to StokGetir, even if the list
                        ' returns more than one.
                        StokGetir(FrmGetir.Result(0).StkKod)
                    End If
                ElseIf KodTipi = Obredex.Enums.Eta.KodTipi.Hizmet Then
                    Dim FrmGetir As New ObredexForms.FrmListHizmet(True)
                    If FrmGetir.ShowDialog = DialogResult.OK Then
                        StokGetir(FrmGetir.Result(0).HizKod)
                    End If
                End If
            Else
                ' With no focused data row, KodTipi still holds its Stok default.
                If KodTipi = Obredex.Enums.Eta.KodTipi.Stok Then
                    Dim FrmGetir As New ObredexStokForms.FrmListStk(True)
                    If FrmGetir.ShowDialog = DialogResult.OK Then
                        StokGetir(FrmGetir.Result(0).StkKod)
                    End If
                ElseIf KodTipi = Obredex.Enums.Eta.KodTipi.Hizmet Then
                    Dim FrmGetir As New ObredexForms.FrmListHizmet(True)
                    If FrmGetir.ShowDialog = DialogResult.OK Then
                        StokGetir(FrmGetir.Result(0).HizKod)
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        Try
            ' An empty grid uses the view's own new-row mechanism; otherwise a blank DataRow is
            ' inserted straight into the bound table.
            If FrmSipFisGridView1.DataRowCount = 0 Then
                FrmSipFisGridView1.AddNewRow()
            Else
                Dim Tablo As New DataTable
                Tablo = CType(GridControl1.DataSource, DataTable)
                Dim Satir As DataRow = Tablo.NewRow()
                ' The new row goes at the focused row's data source index, pushing the focused row down,
                ' or at the end when no data row is focused. The
                ' grid's DataSource must be a DataTable, or CType throws.
                Dim Indeks As Integer = FrmSipFisGridView1.GetDataSourceRowIndex(FrmSipFisGridView1.FocusedRowHandle)
                If Indeks < 0 Then Indeks = Tablo.Rows.Count
                Tablo.Rows.InsertAt(Satir, Indeks)
                ' Assigns the same table back as the grid's data source after the insert.
                GridControl1.DataSource = Tablo
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Try
            ' Any exception from deleting the focused row is reported through Msg.Hata, not
            ' rethrown.
            FrmSipFisGridView1.DeleteRow(FrmSipFisGridView1.FocusedRowHandle)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem9_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        Try
            FrmSipFisGridView1.BestFitColumns()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        Try
            FrmSipFisGridView1.ColumnsCustomization()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExport.ItemClick
        Try
            ' The export form receives the grid view and this form's caption.
            Dim FrmXport As New ObredexForms.FrmExport(FrmSipFisGridView1, Text)
            FrmXport.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtcarunvan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarunvan.TextChanged
        Try
            ' Marks the form as having unsaved edits; FormClosing reads this flag.
            Bekle = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txttarih_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSevkIlce.TextChanged, txtSevkAdres3.TextChanged, txtSevkAdres2.TextChanged, txtSevkAdres.TextChanged, txtSevkUlke.TextChanged, txtSevkIl.TextChanged, txtDepo.TextChanged, txtSaticiKodu.TextChanged, txtgecerliliksuresi.TextChanged, txtSevkPostaKodu.TextChanged, txtFatPostaKodu.TextChanged, txtSevkYetkili.TextChanged, txtvadetar.TextChanged, txtodemesekli.TextChanged, txtOzkod3.TextChanged, txtOzkod2.TextChanged, txtOzkod1.TextChanged, txtOnayAciklama.TextChanged, txtKontrolAciklama.TextChanged, txtHazAciklama.TextChanged, txtHazTar.TextChanged, txtKontrolTar.TextChanged, txtOnayTar.TextChanged, txtOnayKod.TextChanged, txtKontrolKod.TextChanged, txtHazKod.TextChanged, txtSurucuSoyadı.TextChanged, txtSurucuTcNo.TextChanged, txtSurucuAdi.TextChanged, txtSurucuKodu.TextChanged, txtTeslimEden.TextChanged, txtVergiKimlikNo.TextChanged, txtTasiyiciUnvan.TextChanged, txtTasiyiciKod.TextChanged, txtVergiKimlikTipi.TextChanged, txtAracPlaka.TextChanged, txtNot.TextChanged, txtteslimatsekli.TextChanged, txttermintar.TextChanged
        Try
            ' Shared handler for many header fields: any text change marks the form as having
            ' unsaved edits.
            Bekle = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub FrmSiparis_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' With pending edits, the close goes ahead only when Msg.Sor returns OK; any other
            ' answer cancels it. Without pending edits, the form closes without asking.
            If Bekle Then
                If Msg.Sor(Msg.AskCloseSave, True) = Windows.Forms.DialogResult.OK Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                e.Cancel = False
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub CariMuhasebeBilgiGetir(_Carkod As String, _Modul As Enums.Moduller)
        Try
            ' Closes the shared connection if it is open, then opens it again, so the query always
            ' starts on a freshly opened Baglan.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            ' The module enum goes into the SQL text as its numeric value through CStr. The
            ' account code is passed as a parameter, and Nothing becomes an empty string.
            Komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..MUHKONTROL WITH(NOLOCK) WHERE MUHKONTMODUL='" & CStr(_Modul) & "' AND MUHKONTKOD=@Carkod AND MUHKONTISLEM='7'"
            Komut.Parameters.AddWithValue("@Carkod", If(_Carkod, ""))
            Dim Adp As New SqlClient.SqlDataAdapter(Komut)
            Dim Tablo As New DataTable
            ' Both fields are reset before the fill, so an account with no matching rows is left
            ' showing 0 and an empty string.
            txtteslimatsekli.EditValue = 0
            txtodemesekli.Text = ""
            Adp.Fill(Tablo)
            If Tablo.Rows.Count <> 0 Then
                For I As Integer = 0 To Tablo.Rows.Count - 1
                    ' Item number 3 sets the delivery field from MUHKONTINT, and 2 sets the
                    ' payment field from MUHKONTSTR. A later row with the same item number
                    ' overwrites an earlier one. A non-numeric item number throws, and rows
                    ' already applied stay in place.
                    Select Case CInt(Tablo.Rows(I)("MUHKONTITEMNO").ToString())
                        Case 3
                            txtteslimatsekli.EditValue = Tablo.Rows(I)("MUHKONTINT").ToString.Trim
                        Case 2
                            txtodemesekli.Text = Tablo.Rows(I)("MUHKONTSTR").ToString.Trim
                        Case Else
                    End Select
                Next
            Else
                txtteslimatsekli.EditValue = 0
                txtodemesekli.Text = ""
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Function TekrarKapananPartiNo(komut As SqlClient.SqlCommand, refNo As Integer, kalemler As List(Of ModelSiparisGrup.SIPHAR)) As String
        ' Returns the first lot number found repeated, either within the given lines or on a
        ' closed row (SIPHARAKFLAG = 2) of a different ref number. Returns "" when there is none.
        ' Comparison is trimmed and case-insensitive.
        Dim partiNolari As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each Kalem In kalemler
            Dim partiNo As String = If(Kalem.SIPHARPARTINO, "").Trim()
            If partiNo = "" Then Continue For
            ' A repeat within the lines returns at once. The database is not queried, and lines
            ' after the repeat keep their untrimmed lot numbers.
            If Not partiNolari.Add(partiNo) Then Return partiNo
            ' Writes the trimmed lot number back onto the line as a side effect.
            Kalem.SIPHARPARTINO = partiNo
        Next
        If partiNolari.Count = 0 Then Return ""
        Dim partiDizisi = partiNolari.ToArray()
        ' Lot numbers are checked in batches of 2000 parameters; with @Kapama and @RefNo that
        ' makes 2002, under SQL Server's limit of 2100 per request. For example, 4500 lot numbers
        ' run as batches starting at 0, 2000 and 4000, with 2000, 2000 and 500 items.
        For baslangic = 0 To partiDizisi.Length - 1 Step 2000
            Dim adet = Math.Min(2000, partiDizisi.Length - baslangic)
            ' Reuses the caller's connection and transaction. UPDLOCK and HOLDLOCK keep the
            ' matched rows locked until that transaction ends, so the caller must have opened
            ' both.
            Using partiKomut = New SqlClient.SqlCommand("", komut.Connection, komut.Transaction)
                Dim parametreAdlari = New List(Of String)(adet)
                For i = 0 To adet - 1
                    Dim parametreAdi = "@Parti" & i
                    Dim partiNo = partiDizisi(baslangic + i)
                    parametreAdlari.Add(parametreAdi)
                    ' Each parameter is a VarChar sized exactly to its lot number's length.
                    partiKomut.Parameters.Add(parametreAdi, SqlDbType.VarChar, partiNo.Length).Value = partiNo
                Next
                partiKomut.CommandText = "SELECT TOP (1) SIPHARPARTINO" & vbCrLf &
                                        "FROM " & Islemler.SirketName & "..SIPHAR WITH (UPDLOCK, HOLDLOCK)" & vbCrLf &
                                        "WHERE SIPHARAKFLAG = @Kapama" & vbCrLf &
                                        "  AND SIPHARREFNO <> @RefNo" & vbCrLf &
                                        "  AND SIPHARPARTINO IN (" & String.Join(", ", parametreAdlari) & ")"
                partiKomut.Parameters.Add("@Kapama", SqlDbType.Int).Value = 2
                partiKomut.Parameters.Add("@RefNo", SqlDbType.Int).Value = refNo

                ' ExecuteScalar returns Nothing when no row matches, and Convert.ToString turns
                ' that, or DBNull, into "", so the batch counts as clean.
                Dim tekrarEdenPartiNo As String = System.Convert.ToString(partiKomut.ExecuteScalar()).Trim()
                If tekrarEdenPartiNo <> "" Then Return tekrarEdenPartiNo
            End Using
        Next
        Return ""
    End Function

    Private Function SatinAlmaSiparisMiktariKilitli() As Boolean
        Dim refNo As Integer
        Dim kaynak As Object = txtKaynak.EditValue
        ' True only when the ref number parses to a value above 0, txtKaynak holds a value equal
        ' to 43, and the SatınalmaMiktarDegisiklikIzinVer parameter is not 1. For example, ref
        ' "15", source 43 and parameter 0 give True; ref "0" gives False. A non-numeric txtKaynak
        ' value makes Convert.ToInt32 throw.
        Return Integer.TryParse(txtrefno.Text, refNo) AndAlso refNo > 0 AndAlso kaynak IsNot Nothing AndAlso Not IsDBNull(kaynak) AndAlso
               CInt(System.Convert.ToInt32(kaynak)) = 43 AndAlso
               Not (Params.ParamList.Satinalma.SatınalmaMiktarDegisiklikIzinVer = 1)
    End Function

    Private Sub SiparisMiktarKilitDurumuDegisti(sender As Object, e As EventArgs) Handles txtKaynak.EditValueChanged, txtrefno.TextChanged
        ' Runs on changes to both the source and the ref number, so the lock follows whichever
        ' changes last.
        Dim miktarKilitli = SatinAlmaSiparisMiktariKilitli()
        For Each miktarKolonu In {colSIPHARMIKTAR, colSIPHARMIKTAR2, colSIPHARMIKTAR3}
            ' AllowEdit and ReadOnly are set as a pair on all three quantity columns.
            miktarKolonu.OptionsColumn.AllowEdit = Not miktarKilitli
            miktarKolonu.OptionsColumn.ReadOnly = miktarKilitli
        Next
    End Sub

    Private Sub SatinAlmaSiparisMiktarlariniDogrula(komut As SqlClient.SqlCommand, refNo As Integer, kalemler As List(Of ModelSiparisGrup.SIPHAR))
        ' Compares the lines as a multiset, counting how many lines share each key built from
        ' stock code, tracking number and the three quantities.
        Dim mevcutKalemler = kalemler.GroupBy(Function(kalem) MiktarAnahtari(kalem.SIPHARSTKKOD, kalem.SIPHARTAKIPNO, kalem.SIPHARMIKTAR,
                                                                              kalem.SIPHARMIKTAR2, kalem.SIPHARMIKTAR3)).
            ToDictionary(Function(grup) grup.Key, Function(grup) grup.Count)
        ' Reads the stored lines of this ref number under lock, inside the caller's transaction.
        ' ISNULL maps stored null quantities to 0 before comparison.
        Using veritabaniKomutu = New SqlClient.SqlCommand("SELECT SIPHARSTKKOD, SIPHARTAKIPNO," & vbCrLf &
                                  "    ISNULL(SIPHARMIKTAR, 0), ISNULL(SIPHARMIKTAR2, 0), ISNULL(SIPHARMIKTAR3, 0)" & vbCrLf &
                                  "FROM " & Islemler.SirketName & "..SIPHAR WITH (UPDLOCK, HOLDLOCK)" & vbCrLf &
                                  "WHERE SIPHARREFNO = @RefNo", komut.Connection, komut.Transaction)
            veritabaniKomutu.Parameters.Add("@RefNo", SqlDbType.Int).Value = refNo
            Using okuyucu = veritabaniKomutu.ExecuteReader()
                While okuyucu.Read()
                    Dim veritabaniKalemi = MiktarAnahtari(System.Convert.ToString(okuyucu(0)), System.Convert.ToString(okuyucu(1)),
                                                          CDec(okuyucu(2)), CDec(okuyucu(3)), CDec(okuyucu(4)))
                    Dim adet As Integer
                    ' Every stored line must use up one matching line from the form. A stored line
                    ' with no match means a line was changed or removed, and it throws.
                    If Not mevcutKalemler.TryGetValue(veritabaniKalemi, adet) Then Throw New InvalidOperationException("Satınalma kaynaklı kayıtlı siparişin kalem miktarları değiştirilemez.")
                    If adet = 1 Then
                        mevcutKalemler.Remove(veritabaniKalemi)
                    Else
                        mevcutKalemler(veritabaniKalemi) = adet - 1
                    End If
                End While
            End Using
        End Using
        ' Leftover keys mean lines were added or changed, which also throws. Reordering passes.
        ' For example, form lines A, A, B against stored A, B leave one A and throw.
        If mevcutKalemler.Count > 0 Then Throw New InvalidOperationException("Satınalma kaynaklı kayıtlı siparişin kalem miktarları değiştirilemez.")
    End Sub

    Private Shared Function MiktarAnahtari(stokKodu As String, takipNo As String, miktar As Decimal, miktar2 As Decimal,
                                           miktar3 As Decimal) As Tuple(Of String, String, Decimal, Decimal, Decimal)
        ' Codes are trimmed and upper-cased with invariant rules, and Nothing becomes "". So " ab1
        ' " and "AB1" give the same key, while quantities must match exactly.
        Return Tuple.Create((If(stokKodu, "")).Trim().ToUpperInvariant(), (If(takipNo, "")).Trim().ToUpperInvariant(),
                            miktar, miktar2, miktar3)
    End Function

    Private Sub GridView1_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles FrmSipFisGridView1.ShowingEditor
        Dim gv = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView) : If gv Is Nothing Then Exit Sub
        Dim rHandle As Integer = gv.FocusedRowHandle
        ' A Nothing or DBNull SIPHARTESFLAG2 counts as False, which leaves every cell open to the
        ' editor.
        Dim tesflag2 As Object = gv.GetRowCellValue(rHandle, "SIPHARTESFLAG2") : Dim tesflag2Bool As Boolean = False
        If tesflag2 IsNot Nothing AndAlso Not IsDBNull(tesflag2) Then tesflag2Bool = CBool(tesflag2)
        ' When the flag is True, only the listed price, currency and flag fields can open an
        ' editor; the editor is cancelled on every other column of that row.
        If tesflag2Bool Then
            Dim allowedFields() As String = {"SIPHARFIYAT", "SIPHARDOVFIYAT", "SIPHARDOVKUR", "SIPHARTESFLAG2", "SIPHARDOVKOD", "SIPHARDOVTUR", "SIPHARDOVKUR"}
            If Not allowedFields.Contains(gv.FocusedColumn.FieldName) Then e.Cancel = True
        End If
    End Sub
End Class
