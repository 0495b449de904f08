' Shows one order's header and its line items, lets the user record a status entry for the
' selected lines, and lists the status history of the focused line. Yeni fills the header fields
' from SIPFIS and binds the SIPHAR lines to GridControl1. When the focused row of
' GridViewListDurum changes, that line is joined with TSIPHARDURUM and shown in GridControl2. The
' status buttons insert one TSIPHARDURUM row per selected line inside a single transaction and
' then call Yeni again to reload. All database work shares the one Baglan connection, which each
' method closes if open, then opens, then closes again.
Imports DevExpress.XtraGrid.Views
Imports System.Data.SqlClient
Imports System.Linq
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports System.Data

Public Class FrmSiparisKalemDurum
    Dim siprefno As Integer
    ''' <summary>
    ''' Single connection shared by every method here; closing it first whenever it is still open
    ''' keeps a later Open from failing.
    ''' </summary>
    Dim Baglan As New SqlClient.SqlConnection(Command.Connection.ConnectionString)
    Dim Msg As New ObredexCommon.Obredex.Editors.Messages(ApplicationName)
    ''' <summary>
    ''' Colours only DURUM cells: "Hazır" or "HAZIR" gets green, "Bekliyor" gets orange with white
    ''' text, and any other value gets grey. A DBNull status turns into an empty string and falls
    ''' into the grey branch.
    ''' </summary>
    Private Sub GridViewListDurumBilgi_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewListDurumBilgi.RowCellStyle
        Try
            ' Negative handles are not data rows, so they are skipped.
            If e.RowHandle >= 0 Then
                Dim _durum As String = GridViewListDurumBilgi.GetRowCellValue(e.RowHandle, "DURUM").ToString.Trim
                If e.Column.FieldName = "DURUM" Then
                    If _durum.ToString.Trim = "Hazır" Or _durum.ToString.Trim = "HAZIR" Then
                        e.Appearance.BackColor = Color.LimeGreen
                        e.Appearance.BackColor2 = Color.White
                        e.Appearance.ForeColor = Color.Black
                    ElseIf _durum.ToString.Trim = "Bekliyor" Then
                        e.Appearance.BackColor = Color.Orange
                        e.Appearance.BackColor2 = Color.White
                        e.Appearance.ForeColor = Color.White
                    Else
                        e.Appearance.BackColor = Color.Gainsboro
                        e.Appearance.BackColor2 = Color.White
                        e.Appearance.ForeColor = Color.Black
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex.Message.ToString.Trim)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the order with this reference number: first the header through a reader, then the
    ''' lines into GridControl1.
    ''' </summary>
    Public Sub Yeni(refno As Integer)
        Try
            txtRefNo.Text = refno
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = Baglan
            cmd.CommandText = "select TOP 1 * FROM " & SirketName & "..SIPFIS WITH(NOLOCK) WHERE SIPFISREFNO='" & refno & "'"
            Dim dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                txtcarkod.Text = dr("SIPFISCARKOD").ToString.Trim
                txtcarunvan.Text = dr("SIPFISCARUNVAN").ToString.Trim
                txtevrakno1.Text = dr("SIPFISEVRAKNO1").ToString.Trim
                txtRefNo.Text = dr("SIPFISREFNO").ToString.Trim
                ' A stored year of 1900 is treated as "no date". For example, a SIPFISTERMINTAR of
                ' 1900-01-01 leaves the field blank instead of showing that date.
                txttarih.EditValue = CType(dr("SIPFISTAR").ToString, Date)
                txttermintar.EditValue = If(CType(dr("SIPFISTERMINTAR").ToString.Trim, Date).Year = 1900, "", CType(dr("SIPFISTERMINTAR").ToString.Trim, Date))
                txtvadetar.EditValue = If(CType(dr("SIPFISVADETAR").ToString.Trim, Date).Year = 1900, "", CType(dr("SIPFISVADETAR").ToString.Trim, Date))
                txtodemesekli.Text = dr("SIPFISACIKLAMA1").ToString.Trim
                ' Resets the quantity entered for status rows, so every load starts at 0.
                txtMiktar.EditValue = 0
                txtteslimatsekli.EditValue = dr("SIPFISACIKLAMA2").ToString.Trim
                btnDigerDurum.Text = ""
                txtOzkod1.Text = dr("SIPFISOZKOD1").ToString.Trim
                txtOzkod2.Text = dr("SIPFISOZKOD2").ToString.Trim
                txtOzkod3.Text = dr("SIPFISOZKOD3").ToString.Trim
                ' The reader must be closed before the same command and connection run the
                ' adapter's query.
                dr.Close()
                ' The adapter wraps cmd itself, so changing CommandText on the next line changes
                ' what Fill runs.
                Dim adp As New SqlDataAdapter(cmd)
                ' Rows are ordered by SIPHARSIRANO so the lines keep their order within the order.
                ' The expression from SiparisMarka.SorguAlani is added to the selected columns.
                cmd.CommandText = "SELECT *, " + SiparisMarka.SorguAlani() + " FROM " & SirketName & "..SIPHAR WHERE SIPHARREFNO='" & refno & "' ORDER BY SIPHARSIRANO ASC"
                Dim dt As New DataTable
                adp.Fill(dt)
                GridControl1.DataSource = dt
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Else
                dr.Close()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Gets the captions for the three özkod labels from the Titles lookup, using the
    ''' AlisSatisIrsaliye module.
    ''' </summary>
    Public Sub BaslikGetir()
        Try
            Dim baslik As ObredexCommon.Obredex.Data.Eta.Titles = New ObredexCommon.Obredex.Data.Eta.Titles(Command, ObredexCommon.Obredex.Enums.Moduller.AlisSatisIrsaliye)
            Dim bas As ObredexCommon.Obredex.Data.Eta.Titles.IResult = baslik.Islem(ObredexCommon.Obredex.Data.Eta.Titles.Type.Veri)
            lblOzkod1.Text = bas.Saha1
            lblOzkod2.Text = bas.Saha2
            lblOzkod3.Text = bas.Saha3
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the order form modally for the current reference number through Eski. Any exception is
    ''' ignored.
    ''' </summary>
    Private Sub BarButtonItem8_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Try
            Dim Form As New FrmSiparis
            Form.Eski(txtRefNo.Text.Trim)
            Form.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by three controls. The status that gets saved is the Text of whichever control raised
    ''' the event.
    ''' </summary>
    Private Sub btnHazir_Click(sender As Object, e As EventArgs) Handles btnHazir.Click, btnBekliyor.Click, btnDigerDurum.ButtonClick
        Try
            ' Clearing the find and column filters makes DataRowCount and the row handles below
            ' cover every loaded line, not just the filtered ones.
            GridViewListDurum.FocusedRowHandle = -1
            GridViewListDurum.ClearFindFilter()
            GridViewListDurum.ClearColumnsFilter()
            GridViewListDurum.FocusedColumn = GridViewListDurum.VisibleColumns(0)
            GridViewListDurum.Focus()
            Dim Sec As Integer = 0
            For i As Integer = 0 To GridViewListDurum.DataRowCount - 1
                If GridViewListDurum.IsRowSelected(i) Then
                    Sec += 1
                End If
            Next
            ' With nothing selected, the user is told to pick a product and nothing is written.
            If Sec = 0 Then
                Msg.Mesaj("Lütfen Ürün Seçiniz ...", True)
                Exit Sub
            End If
            ' Only an OK answer continues. Any other answer leaves the method without touching the
            ' database.
            If Msg.Sor("Durum Değiştirmek İstediğinizden Emin misiniz ...", False) = DialogResult.OK Then

            Else
                Exit Sub
            End If
            Dim cvr As New ObredexCommon.Obredex.Convert
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            ' All inserts share one transaction, so a failure on any line rolls back every line
            ' and no partial status set is left behind.
            Dim Tran As SqlTransaction = Baglan.BeginTransaction
            cmd.Transaction = Tran
            Try
                For i As Integer = 0 To GridViewListDurum.DataRowCount - 1
                    If GridViewListDurum.IsRowSelected(i) Then
                        ' For the ButtonEdit, the text typed into it is used. For either
                        ' SimpleButton, its caption is used.
                        Dim _durum As String = If(sender.GetType() Is GetType(DevExpress.XtraEditors.ButtonEdit), TryCast(sender, DevExpress.XtraEditors.ButtonEdit).Text.Trim, TryCast(sender, DevExpress.XtraEditors.SimpleButton).Text.Trim)
                        Dim _siptakipno As String = GridViewListDurum.GetRowCellValue(i, "SIPHARTAKIPNO").ToString.Trim
                        Dim _tarih As String = Now.ToString
                        ' The same txtMiktar quantity is written for every selected line.
                        Dim _miktar As Decimal = txtMiktar.EditValue
                        ' Each selected line gets a new TSIPHARDURUM row tied to the order
                        ' reference and the line's SIPHARTAKIPNO, stamped with the current user
                        ' and time.
                        cmd.CommandText = "INSERT INTO " & SirketName & "..TSIPHARDURUM(REFNO,TAKIPNO,KULKOD,KULADI,TARIH,DURUM,MIKTAR) " & vbCrLf & "VALUES(@REFNO,@TAKIPNO,@KULKOD,@KULADI,@TARIH,@DURUM,@MIKTAR)"
                        ' The command is reused for each line, so the previous line's parameters
                        ' must be removed first.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@REFNO", txtRefNo.Text.Trim)
                        cmd.Parameters.AddWithValue("@TAKIPNO", _siptakipno)
                        cmd.Parameters.AddWithValue("@KULKOD", CStr(KulKod))
                        cmd.Parameters.AddWithValue("@KULADI", CStr(KulAdi))
                        ' The time is sent as text in yyyyMMdd HH:mm:ss form, not as a date value.
                        cmd.Parameters.AddWithValue("@TARIH", CType(_tarih, Date).ToString("yyyyMMdd HH:mm:ss"))
                        cmd.Parameters.AddWithValue("@DURUM", _durum)
                        ' The quantity is sent as text through DecimalToSting.
                        cmd.Parameters.AddWithValue("@MIKTAR", CStr(cvr.DecimalToSting(_miktar)))
                        cmd.ExecuteNonQuery()
                    End If
                Next
                Tran.Commit()
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                ' Reloading after commit refreshes the line grid and also resets txtMiktar to 0
                ' and clears btnDigerDurum.
                Yeni(txtRefNo.Text.Trim)
                Msg.Mesaj(Msg.Saved, False)
            Catch ex As Exception
                Try
                    ' A rollback error is ignored, so the message shows the exception that caused
                    ' the rollback.
                    Tran.Rollback()
                Catch ex2 As Exception
                End Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Msg.Hata(ex)
            End Try
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Constructs TeslimatTip with the delivery-type editor and binds secKulkod to DtKullanicilar,
    ''' showing KULADI while its value is KULKOD. It then loads the özkod captions.
    ''' </summary>
    Private Sub FrmSiparisKalemDurum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Teslimat As New ObredexCommon.Obredex.Data.PrileZo.Repository.TeslimatTip(Command, txtteslimatsekli)

            secKulkod.DataSource = DtKullanicilar
            secKulkod.ValueMember = "KULKOD"
            secKulkod.DisplayMember = "KULADI"
            BaslikGetir()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridViewListDurum_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles GridViewListDurum.FocusedRowObjectChanged
        Try
            ' Runs only when a real data row has focus.
            If GridViewListDurum.FocusedRowHandle >= 0 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim cmd As New SqlCommand
                cmd.Connection = Baglan
                Dim _takipno As String = GridViewListDurum.GetFocusedRowCellValue("SIPHARTAKIPNO").ToString.Trim
                ' The LEFT JOIN returns one row per status entry for this tracking number. A line
                ' with no entries still comes back as one row whose status columns are empty.
                cmd.CommandText = "SELECT *, " + SiparisMarka.SorguAlani() + " FROM " & SirketName & "..SIPHAR LEFT JOIN " & SirketName & "..TSIPHARDURUM ON(TAKIPNO=SIPHARTAKIPNO) WHERE SIPHARREFNO=@REFNO AND SIPHARTAKIPNO=@TAKIPNO ORDER BY SIPHARSIRANO ASC"
                cmd.Parameters.AddWithValue("@REFNO", txtRefNo.Text.Trim)
                cmd.Parameters.AddWithValue("@TAKIPNO", _takipno)
                Dim dt As New DataTable
                Dim adp As New SqlDataAdapter(cmd)
                adp.Fill(dt)
                GridControl2.DataSource = dt
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            End If
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            ' Lets the user pick an order line from the list and loads the order of the first
            ' returned result. Any exception, including an empty result, is ignored.
            Dim Form As New FrmSiparisKalemList(FrmSiparisKalemList.GC.Satis, FrmSiparisKalemList.TeslimTipi.Tumu, True)
            If Form.ShowDialog() = DialogResult.OK Then
                Yeni(Form.IResult(0).RefNo)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GridViewListDurum_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridViewListDurum.CustomColumnDisplayText
        ' Hides 1900 due dates in the grid, the same way Yeni does for the header. Values that
        ' cannot be parsed are shown as they are.
        If e.Column.FieldName = "SIPHARVADETAR" AndAlso e.Value IsNot Nothing AndAlso e.Value IsNot DBNull.Value Then
            Dim tmp As DateTime
            If DateTime.TryParse(e.Value.ToString(), tmp) AndAlso tmp.Year = 1900 Then
                e.DisplayText = String.Empty
            End If
        End If
    End Sub

End Class
