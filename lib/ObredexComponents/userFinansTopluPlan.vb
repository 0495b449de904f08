Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The payment plan of a record (the order's "Ödeme Planı" tab): a grid of instalments with the
''' FINPLN* fields, kept in the FINPLAN table under the record's module and reference. The grid
''' always has blank rows below the plan, so a calculated plan can be written row by row.
''' </summary>
Public Class userFinansTopluPlan
    Inherits UserControl
    ''' <summary>Blank rows a new plan starts with (and a loaded plan is padded to).</summary>
    Public Const BosSatirSayisi As Integer = 60
    Public ReadOnly GridControlFinansOdemePlan As New GridControl With {.Dock = DockStyle.Fill}
    Public ReadOnly GridViewFinansOdemePlan As New GridView
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)
    ''' <summary>Raised when a new or saved plan is put in the grid.</summary>
    Public Event PlanDegisti As EventHandler

    Public Sub New()
        GridControlFinansOdemePlan.MainView = GridViewFinansOdemePlan
        GridViewFinansOdemePlan.OptionsView.ShowGroupPanel = False
        GridViewFinansOdemePlan.OptionsView.ShowFooter = True
        For Each k In {({"FINPLNISLEM", "İşlem"}), ({"FINPLNKATEGORI", "Ödeme Şekli"}), ({"FINPLNDDOVIZKODU", "Döviz"}),
                       ({"FINPLNVADETAR", "Vade Tarihi"}), ({"FINPLNTUTAR", "Tutar"}), ({"FINPLNACIKLAMA", "Açıklama"})}
            GridViewFinansOdemePlan.Columns.AddVisible(k(0), k(1))
        Next
        GridViewFinansOdemePlan.Columns("FINPLNVADETAR").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridViewFinansOdemePlan.Columns("FINPLNVADETAR").DisplayFormat.FormatString = "dd.MM.yyyy"
        GridViewFinansOdemePlan.Columns("FINPLNTUTAR").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        GridViewFinansOdemePlan.Columns("FINPLNTUTAR").DisplayFormat.FormatString = "N2"
        GridViewFinansOdemePlan.Columns("FINPLNTUTAR").Summary.Add(New GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "FINPLNTUTAR", "{0:N2}"))
        Controls.Add(GridControlFinansOdemePlan)
        yenitopluplan()
    End Sub

    ''' <summary>The plan's rows (blank rows included).</summary>
    Public ReadOnly Property Plan As DataTable
        Get
            Return TryCast(GridControlFinansOdemePlan.DataSource, DataTable)
        End Get
    End Property

    ''' <summary>Starts an empty plan: only blank rows.</summary>
    Public Sub yenitopluplan()
        Goster(BosPlan(), BosSatirSayisi)
    End Sub

    ''' <summary>Shows the plan saved for the record, with blank rows below it.</summary>
    Public Sub eskitopluplan(refNo As Integer, modul As Moduller)
        Try
            Dim dt = BosPlan()
            Dim okunan = Veri.Tablo("SELECT FINPLNISLEM, FINPLNKATEGORI, FINPLNDDOVIZKODU, FINPLNVADETAR, FINPLNTUTAR, FINPLNACIKLAMA FROM " & Veri.Db("FINPLAN") &
                                    " WITH(NOLOCK) WHERE FINPLNMODUL=@MODUL AND FINPLNREFNO=@REFNO ORDER BY FINPLNSIRANO", "@MODUL", CInt(modul), "@REFNO", refNo)
            For Each r As DataRow In okunan.Rows
                Dim vade = Veri.Tarih(r("FINPLNVADETAR"))
                dt.Rows.Add(Veri.Metin(r("FINPLNISLEM")), Veri.Metin(r("FINPLNKATEGORI")), Veri.Metin(r("FINPLNDDOVIZKODU")),
                            If(vade.HasValue, CObj(vade.Value), DBNull.Value), Veri.Sayi(r("FINPLNTUTAR")), Veri.Metin(r("FINPLNACIKLAMA")))
            Next
            Goster(dt, Math.Max(BosSatirSayisi - dt.Rows.Count, 10))
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the grid's plan as the record's plan: the saved rows are replaced by every row that has a
    ''' due date or an amount, numbered in grid order, with the customer written on each.
    ''' </summary>
    Public Sub Kaydet(refNo As Integer, modul As Moduller, carKod As String, carUnvan As String)
        GridViewFinansOdemePlan.CloseEditor()
        GridViewFinansOdemePlan.UpdateCurrentRow()
        Using bag = Veri.YeniBaglanti()
            bag.Open()
            Using tr = bag.BeginTransaction, kmt As New SqlCommand With {.Connection = bag, .Transaction = tr}
                Try
                    Veri.Calistir(kmt, "DELETE FROM " & Veri.Db("FINPLAN") & " WHERE FINPLNMODUL=@MODUL AND FINPLNREFNO=@REFNO", "@MODUL", CInt(modul), "@REFNO", refNo)
                    Dim sira = 0
                    For i = 0 To GridViewFinansOdemePlan.RowCount - 1
                        Dim vade = Veri.Tarih(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNVADETAR"))
                        Dim tutar = Veri.Sayi(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNTUTAR"))
                        If Not vade.HasValue AndAlso tutar = 0 Then Continue For
                        sira += 1
                        Veri.Calistir(kmt, "INSERT INTO " & Veri.Db("FINPLAN") & " (FINPLNMODUL, FINPLNREFNO, FINPLNSIRANO, FINPLNCARKOD, FINPLNCARUNVAN, FINPLNISLEM," &
                                      " FINPLNKATEGORI, FINPLNDDOVIZKODU, FINPLNVADETAR, FINPLNTUTAR, FINPLNACIKLAMA, FINPLNEKLEYEN, FINPLNEKLEMETAR)" &
                                      " VALUES (@MODUL, @REFNO, @SIRA, @CARKOD, @CARUNVAN, @ISLEM, @KATEGORI, @DOVIZ, @VADE, @TUTAR, @ACIKLAMA, @KULKOD, GETDATE())",
                                      "@MODUL", CInt(modul), "@REFNO", refNo, "@SIRA", sira, "@CARKOD", If(carKod, ""), "@CARUNVAN", If(carUnvan, ""),
                                      "@ISLEM", Veri.Metin(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNISLEM")),
                                      "@KATEGORI", Veri.Metin(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNKATEGORI")),
                                      "@DOVIZ", Veri.Metin(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNDDOVIZKODU")),
                                      "@VADE", If(vade.HasValue, vade.Value, Obredex.Data.Eta.Tarih.Bos), "@TUTAR", tutar,
                                      "@ACIKLAMA", Veri.Metin(GridViewFinansOdemePlan.GetRowCellValue(i, "FINPLNACIKLAMA")), "@KULKOD", Islemler.KulKod)
                    Next
                    tr.Commit()
                Catch
                    tr.Rollback()
                    Throw
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>Adds blank rows at the end of the plan.</summary>
    Public Sub BosSatirEkle(adet As Integer)
        Dim dt = Plan
        If dt Is Nothing Then Return
        For i = 1 To adet
            dt.Rows.Add(dt.NewRow)
        Next
        GridControlFinansOdemePlan.RefreshDataSource()
    End Sub

    Private Sub Goster(dt As DataTable, bosSatir As Integer)
        For i = 1 To bosSatir
            dt.Rows.Add(dt.NewRow)
        Next
        GridControlFinansOdemePlan.DataSource = dt
        RaiseEvent PlanDegisti(Me, EventArgs.Empty)
    End Sub

    Private Shared Function BosPlan() As DataTable
        Dim dt As New DataTable("FINPLAN")
        dt.Columns.Add("FINPLNISLEM", GetType(String))
        dt.Columns.Add("FINPLNKATEGORI", GetType(String))
        dt.Columns.Add("FINPLNDDOVIZKODU", GetType(String))
        dt.Columns.Add("FINPLNVADETAR", GetType(Date))
        dt.Columns.Add("FINPLNTUTAR", GetType(Decimal))
        dt.Columns.Add("FINPLNACIKLAMA", GetType(String))
        Return dt
    End Function
End Class

''' <summary>
''' The bar above the payment plan: the plan's total and instalment count, and buttons that add a
''' blank row, delete the focused row and clear the plan. Parameters ties it to the plan's grid.
''' </summary>
Public Class XtraUserControl1
    Inherits UserControl
    Public ReadOnly lblToplam As New Label With {.AutoSize = True, .Padding = New Padding(6, 8, 12, 0)}
    Public ReadOnly btnSatirEkle As New Button With {.Text = "Satır Ekle", .AutoSize = True}
    Public ReadOnly btnSatirSil As New Button With {.Text = "Satır Sil", .AutoSize = True}
    Public ReadOnly btnTemizle As New Button With {.Text = "Temizle", .AutoSize = True}
    Private WithEvents _view As GridView
    Private WithEvents _plan As userFinansTopluPlan
    Private ReadOnly Msg As New Messages(Islemler.ApplicationName)

    Public Sub New()
        Dim arac As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        arac.Controls.AddRange({btnSatirEkle, btnSatirSil, btnTemizle, lblToplam})
        Controls.Add(arac)
        AddHandler btnSatirEkle.Click, Sub() Calistir(Sub() _plan?.BosSatirEkle(1))
        AddHandler btnSatirSil.Click, Sub() Calistir(AddressOf SatirSil)
        AddHandler btnTemizle.Click, Sub() Calistir(Sub() _plan?.yenitopluplan())
        Guncelle()
    End Sub

    ''' <summary>Ties the bar to the plan grid's view (and to its plan control, when it sits in one).</summary>
    Public Sub Parameters(view As GridView)
        _view = view
        _plan = Nothing
        Dim ust = view?.GridControl?.Parent
        While ust IsNot Nothing AndAlso _plan Is Nothing
            _plan = TryCast(ust, userFinansTopluPlan)
            ust = ust.Parent
        End While
        Guncelle()
    End Sub

    ''' <summary>The plan's total amount over its rows.</summary>
    Public ReadOnly Property Toplam As Decimal
        Get
            Dim t = 0D
            If _view IsNot Nothing Then
                For i = 0 To _view.RowCount - 1
                    t += Veri.Sayi(_view.GetRowCellValue(i, "FINPLNTUTAR"))
                Next
            End If
            Return t
        End Get
    End Property

    ''' <summary>The rows that have an amount.</summary>
    Public ReadOnly Property TaksitSayisi As Integer
        Get
            Dim n = 0
            If _view IsNot Nothing Then
                For i = 0 To _view.RowCount - 1
                    If Veri.Sayi(_view.GetRowCellValue(i, "FINPLNTUTAR")) <> 0 Then n += 1
                Next
            End If
            Return n
        End Get
    End Property

    Private Sub Guncelle()
        lblToplam.Text = "Taksit: " & TaksitSayisi & "    Toplam: " & Toplam.ToString("N2")
        btnSatirEkle.Enabled = _plan IsNot Nothing
        btnTemizle.Enabled = _plan IsNot Nothing
        btnSatirSil.Enabled = _view IsNot Nothing
    End Sub

    Private Sub SatirSil()
        Dim satir = _view?.GetDataRow(_view.FocusedRowHandle)
        If satir Is Nothing Then Return
        satir.Table.Rows.Remove(satir)
        _view.GridControl?.RefreshDataSource()
        Guncelle()
    End Sub

    Private Sub _view_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles _view.CellValueChanged
        Guncelle()
    End Sub

    Private Sub _plan_PlanDegisti(sender As Object, e As EventArgs) Handles _plan.PlanDegisti
        Guncelle()
    End Sub

    Private Sub Calistir(islem As Action)
        Try
            islem()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
