' Lists order line items and lets the caller fix the purchase/sales side, the delivery type, an
' account code, a stock code and an open/close flag through the constructors. The Load handler
' reads those fields to set the title, the selection mode, which buttons and columns show, and the
' layout key. It then loads the data and lookups and, outside dialog mode, starts a periodic
' refresh manager. Quantity, price and amount columns get custom summaries that
' SeciliSatirSummaryAyarla attaches, CustomSummaryCalculate sums into a shared dictionary, and
' SelectionChanged recalculates, so the totals follow the current selection.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.WinExplorer
Imports System.Data.SqlClient
Imports ObredexCommon
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Params
Imports ObredexCommon.Obredex.Views
Imports ObredexCommon.Obredex.Yetki
Imports ObredexCrmForms
Imports ObredexResources

Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Built from the shared command's connection string; PlasiyerGetir closes it if it was left
    ''' open.
    ''' </summary>
    Private ReadOnly Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Private ReadOnly Msg As New Messages(ApplicationName, Me)
    ''' <summary>
    ''' Changed only through AcmaKapamaTipiniAyarla, which rejects anything outside 0 to 2; a
    ''' nonzero value also suffixes the layout and refresh keys.
    ''' </summary>
    Private AkFlag As Integer = 0 ' 0 = all, 1 = opens, 2 = closes
    ''' <summary>
    ''' When True, Load hides Bar1 and skips creating the refresh manager.
    ''' </summary>
    Private FormDialog As Boolean = False

    ' ---- Summary Fields
    Private ReadOnly SeciliSummaryToplamlari As New Dictionary(Of String, Decimal)
    Public IResult As New List(Of Result)
    Private ReadOnly Yetki As New Obredex.Yetki.Controls(KulInfo.KULYETKIKOD, Command)

    ''' <summary>
    ''' CarKod and StkKod are left untouched here, and both flags default to their Tumu values, so
    ''' nothing is narrowed.
    ''' </summary>
    Public Sub New(ByVal _formdialog As Boolean)

        InitializeComponent()
        FormDialog = _formdialog
        GcFlag = GC.Tumu
        TesFlag = TeslimTipi.Tumu
    End Sub

    Public Sub New(ByVal _Gcflag As GC, ByVal _TesFlag As TeslimTipi, ByVal _formdialog As Boolean)

        InitializeComponent()
        GcFlag = _Gcflag
        TesFlag = _TesFlag
        FormDialog = _formdialog
    End Sub

    Public Sub New(ByVal _Gcflag As GC, ByVal _TesFlag As TeslimTipi, ByVal _CarKod As String, ByVal _formdialog As Boolean)

        InitializeComponent()
        GcFlag = _Gcflag
        TesFlag = _TesFlag
        FormDialog = _formdialog
        CarKod = _CarKod
    End Sub

    Public Sub New(ByVal _Gcflag As GC, ByVal _TesFlag As TeslimTipi, ByVal _CarKod As String, ByVal _StkKod As String, ByVal _formdialog As Boolean)

        InitializeComponent()
        GcFlag = _Gcflag
        TesFlag = _TesFlag
        FormDialog = _formdialog
        CarKod = _CarKod
        StkKod = _StkKod
    End Sub

    ''' <summary>
    ''' The chained constructor runs first, so an invalid open/close value throws only after the
    ''' component is initialized.
    ''' </summary>
    Public Sub New(ByVal _Gcflag As GC, ByVal _AkFlag As Integer, ByVal _TesFlag As TeslimTipi, ByVal _formdialog As Boolean)
        Me.New(_Gcflag, _TesFlag, _formdialog)
        AcmaKapamaTipiniAyarla(_AkFlag)
    End Sub

    Public Sub New(ByVal _Gcflag As GC, ByVal _AkFlag As Integer, ByVal _TesFlag As TeslimTipi, ByVal _CarKod As String, ByVal _formdialog As Boolean)
        Me.New(_Gcflag, _TesFlag, _CarKod, _formdialog)
        AcmaKapamaTipiniAyarla(_AkFlag)
    End Sub

    Public Sub New(ByVal _Gcflag As GC, ByVal _AkFlag As Integer, ByVal _TesFlag As TeslimTipi, ByVal _CarKod As String, ByVal _StkKod As String, ByVal _formdialog As Boolean)
        Me.New(_Gcflag, _TesFlag, _CarKod, _StkKod, _formdialog)
        AcmaKapamaTipiniAyarla(_AkFlag)
    End Sub

    ''' <summary>
    ''' Validates before assigning, so AkFlag never holds a value outside 0 to 2.
    ''' </summary>
    Private Sub AcmaKapamaTipiniAyarla(ByVal _AkFlag As Integer)
        If _AkFlag < 0 OrElse _AkFlag > 2 Then
            Throw New ArgumentOutOfRangeException("_AkFlag", "Açma/kapama tipi 0, 1 veya 2 olmalıdır.")
        End If
        AkFlag = _AkFlag
    End Sub

    ''' <summary>
    ''' An explicit AkFlag wins; otherwise it is derived from TesFlag. For example, AkFlag 0 with
    ''' TesFlag Bekliyor gives 1, and with TesFlag Tumu gives 0.
    ''' </summary>
    Private Function SiparisAcmaKapamaFlag() As Integer
        If AkFlag <> 0 Then Return AkFlag
        If TesFlag = TeslimTipi.Bekliyor Then Return 1
        If TesFlag = TeslimTipi.TeslimEdildi Then Return 2
        Return 0
    End Function

    Private Sub FrmSiparisKalemList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try

            If FormDialog Then
                Bar1.Visible = False
            Else
                Bar1.Visible = True
            End If

            If GcFlag = GC.Alis Then
                Text = "Alış "
            ElseIf GcFlag = GC.Satis Then
                Text = "Satış "
            Else
                Text = "Alış/Satış "
            End If

            ' Only the Bekliyor view allows multi-select, which CustomSummaryCalculate relies on
            ' to total just the selected rows.
            If TesFlag = TeslimTipi.Bekliyor Then
                GridViewSipKalList.OptionsSelection.MultiSelect = True
                btnSiparisKapama.Visibility = BarItemVisibility.Always
                btnDepoTalep.Visibility = BarItemVisibility.Always
                Text += "Açma - Bekleyen Sipariş Kalem Listesi"
            ElseIf TesFlag = TeslimTipi.TeslimEdildi Then
                GridViewSipKalList.OptionsSelection.MultiSelect = False
                btnSiparisKapama.Visibility = BarItemVisibility.Never
                btnDepoTalep.Visibility = BarItemVisibility.Never
                Text += "Kapama - Teslim Edilen Sipariş Kalem Listesi"
            Else
                btnSiparisKapama.Visibility = BarItemVisibility.Never
                btnDepoTalep.Visibility = BarItemVisibility.Never
                GridViewSipKalList.OptionsSelection.MultiSelect = False
                ' With TesFlag not Bekliyor or TeslimEdildi, the title comes from AkFlag; for
                ' example, GC.Alis with AkFlag 2 gives "Alış Kapama Sipariş Kalem Listesi".
                Text += If(AkFlag = 1, "Açma Sipariş Kalem Listesi",
                           If(AkFlag = 2, "Kapama Sipariş Kalem Listesi", " Kalem Listesi"))
            End If

            ' Data and lookups are loaded before the saved grid layout is attached.
            Liste()
            FisTipDoldur()
            BaslikGetir()
            PlasiyerGetir()

            Dim SaveR As New SaveRestore(LayoutPath, KulKod)
            ' AkFlag 0 adds no suffix, while 2 appends ".AK2", so open and close variants of the
            ' same side store separate layouts.
            SaveR.EventObject(GridViewSipKalList, Name & GcFlag.ToString().Trim() & If(AkFlag = 0, "", ".AK" & AkFlag.ToString()))

            Dim GridSet As New ObredexCommon.Obredex.Views.Grid(GridViewSipKalList, BarManager1)
            GridSet.ListeAyar(50, True)

            GridViewSipKalList.OptionsView.EnableAppearanceEvenRow = False
            colSIPFISACIKLAMA2.ColumnEdit = New Obredex.Data.TTech.Repository.TeslimatTipGrid(Command)

            colDURUM.Visible = False      'Sipariş Listesi Durumu kalktığından dolayı,
            colMIKTAR.Visible = False    'Satış sipariş kalem listesinde, kolonların
            colTARIH.Visible = False     ' görünüş ve özelleştirme listesi
            colDURUM.OptionsColumn.ShowInCustomizationForm = False     'eklentisinden kaldırılıyor.
            colMIKTAR.OptionsColumn.ShowInCustomizationForm = False    'Özelleştirme listesine, program açılışında
            colTARIH.OptionsColumn.ShowInCustomizationForm = False     'Bar'a eklenen seçeneklerle yeniden eklenebilecek



            ' The sample-approval column appears, and can be customized, only when the order
            ' parameter equals 1.
            colSIPHARNUMUNEONAY.Visible = ParamList.Siparis.GNumuneOnayZorunlu = 1
            colSIPHARNUMUNEONAY.OptionsColumn.ShowInCustomizationForm = ParamList.Siparis.GNumuneOnayZorunlu = 1

            btnDurumBildir.Visibility = BarItemVisibility.Never
            btnDurumBildir.VisibleInSearchMenu = False
            ' Only sales lists with the notification module re-show the three columns hidden
            ' above; every other case keeps them hidden.
            If Config(0).MdlSiparisBildirim Then
                If GcFlag = GC.Satis Then

                    btnDurumBildir.Visibility = BarItemVisibility.Always
                    btnDurumBildir.VisibleInSearchMenu = True


                    ' Sadece satış kalem listesi için kolonlar açılıyor
                    colDURUM.Visible = True
                    colMIKTAR.Visible = True
                    colTARIH.Visible = True
                    colDURUM.OptionsColumn.ShowInCustomizationForm = True
                    colMIKTAR.OptionsColumn.ShowInCustomizationForm = True
                    colTARIH.OptionsColumn.ShowInCustomizationForm = True

                End If
            End If

            ' This overrides the depot button visibility set from TesFlag above, so the module
            ' setting decides in every case.
            If Config(0).MdlDepo Then
                btnDepoTalep.Visibility = BarItemVisibility.Always
            Else
                btnDepoTalep.Visibility = BarItemVisibility.Never
            End If

            YetkiKontol()

            ' Columns whose Tag mentions FIYAT get price decimal formatting; a column with no Tag
            ' is skipped.
            For Each col As GridColumn In GridViewSipKalList.Columns
                If col.Tag Is Nothing OrElse Not col.Tag.ToString().Contains("FIYAT") Then Continue For
                Obredex.Editors.HaneBoy.Column(col, Islemler.HaneBoy.Fiyat, Obredex.Editors.HaneBoy.ButtonType.None)
            Next

            SeciliSatirSummaryAyarla()

            Dim talepmodulu As Boolean = Config(0).MdlSatinAlmaTalep
            colTALACIKLAMA.Visible = talepmodulu
            colTALACIKLAMA.OptionsColumn.ShowInCustomizationForm = talepmodulu

            ' The refresh key combines the side, delivery type and AkFlag suffix, so each list
            ' variant registers under its own key.
            If Not FormDialog AndAlso ListeYetkisiOnaylandi Then
                YenilemeYoneticisi = New ListeYenilemeYoneticisi(
                    Me, BarManager1, Bar1, GridViewSipKalList,
                    Name & "." & CStr(GcFlag) & "." & CStr(TesFlag) &
                    If(AkFlag = 0, "", ".AK" & AkFlag.ToString()),
                    AddressOf SiparisKalemListesiniYenileAsync,
                    300, False)
            End If

        Catch ex As Exception
            ' Any failure during setup is reported through Msg instead of propagating out of Load.
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Without this call the totals would stay at their previous values after the selection
    ''' changes.
    ''' </summary>
    Private Sub GridViewSipKalList_SelectionChanged(ByVal sender As Object, ByVal e As DevExpress.Data.SelectionChangedEventArgs) Handles GridViewSipKalList.SelectionChanged
        Try

            GridViewSipKalList.UpdateTotalSummary()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Totals cover only the selected rows, or every row when none is selected or multi-select is
    ''' off. Null, DBNull and
    ''' blank cells are skipped, so an empty quantity adds nothing instead of failing the
    ''' conversion.
    ''' </summary>
    Private Sub GridViewSipKalList_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridViewSipKalList.CustomSummaryCalculate
        Try
            Dim gridSummaryItem = TryCast(e.Item, GridColumnSummaryItem)
            If gridSummaryItem Is Nothing OrElse Not SeciliSummaryKolonuMu(gridSummaryItem.FieldName) Then Return
            ' Start resets this field's entry, Calculate adds one row at a time, and Finalize
            ' publishes the sum. Keying the dictionary by field name keeps several summed columns
            ' apart in one pass.
            Select Case e.SummaryProcess
                Case CustomSummaryProcess.Start
                    SeciliSummaryToplamlari(gridSummaryItem.FieldName) = 0D
                Case CustomSummaryProcess.Calculate
                    ' For example, with multi-select on and rows holding 5, 3 and 7, selecting the
                    ' first two gives 8, and selecting none gives 15.
                    If Not GridViewSipKalList.OptionsSelection.MultiSelect OrElse GridViewSipKalList.SelectedRowsCount = 0 OrElse GridViewSipKalList.IsRowSelected(e.RowHandle) Then
                        Dim value = GridViewSipKalList.GetRowCellValue(e.RowHandle, gridSummaryItem.FieldName)
                        If value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso value.ToString().Trim() <> "" Then
                            ' Text that is not numeric makes the conversion throw, which is caught
                            ' below and reported.
                            SeciliSummaryToplamlari(gridSummaryItem.FieldName) += Convert.ToDecimal(value)
                        End If
                    End If
                Case CustomSummaryProcess.Finalize
                    e.TotalValue = SeciliSummaryToplamlari(gridSummaryItem.FieldName)
            End Select
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first ensures each matching column ends with exactly one custom summary formatted
    ''' to two decimals; the final update triggers CustomSummaryCalculate.
    ''' </summary>
    Private Sub SeciliSatirSummaryAyarla()
        For Each col As GridColumn In GridViewSipKalList.Columns
            If Not SeciliSummaryKolonuMu(col.FieldName) Then Continue For
            col.Summary.Clear()
            col.Summary.Add(SummaryItemType.Custom, col.FieldName, "{0:n2}")
        Next
        GridViewSipKalList.UpdateTotalSummary()
    End Sub

    ''' <summary>
    ''' Matching is case-insensitive because the name is upper-cased first. A name containing
    ''' MIKTAR, FIYAT or TUTAR qualifies, as does one ending in MIK, so "xmik" matches but "mikx"
    ''' does not.
    ''' </summary>
    Private Function SeciliSummaryKolonuMu(ByVal fieldName As String) As Boolean
        If String.IsNullOrWhiteSpace(fieldName) Then Return False
        Dim fieldNameUpper = fieldName.ToUpperInvariant()
        Return fieldNameUpper.Contains("MIKTAR") OrElse
               fieldNameUpper.EndsWith("MIK") OrElse
               fieldNameUpper.Contains("FIYAT") OrElse
               fieldNameUpper.Contains("TUTAR")
    End Function

    ''' <summary>
    ''' Binds the sales-rep lookup with SATPLSKOD as the stored value and SATPLSUNVAN as the shown
    ''' text.
    ''' </summary>
    Public Sub PlasiyerGetir()
        Try
            secPlasiyer.DataSource = DtPlasiyerler

            secPlasiyer.ValueMember = "SATPLSKOD"
            secPlasiyer.DisplayMember = "SATPLSUNVAN"

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub
End Class
