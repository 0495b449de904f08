' Shows a grid of distinct account codes and titles taken from SIPFIS orders that match the two
' flags given to the constructor, and hands the user's pick back to the caller. The load handler
' restores the grid layout, calls Liste to fill the grid, then picks a title from the flag pair.
' Liste opens the shared Baglan connection for each query and closes it in Finally. Double-click
' or Enter appends the focused row's SIPFISCARKOD to IResult and sets DialogResult to OK, and
' Escape closes the form.
Imports System.Data
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Views
Imports DevExpress.XtraGrid.Views

Public Class FrmListSipCar
    ''' <summary>
    ''' Both flags are set once in the constructor and feed both the SQL filter and the window
    ''' title.
    ''' </summary>
    Private GCFLAG As ObredexCommon.Obredex.Enums.Eta.Gcflag
    Private AKFLAG As ObredexCommon.Obredex.Enums.Eta.AkFlag

    Sub New(ByVal _GCFLAG As ObredexCommon.Obredex.Enums.Eta.Gcflag, ByVal _AKFLAG As ObredexCommon.Obredex.Enums.Eta.AkFlag)
        InitializeComponent()
        GCFLAG = _GCFLAG
        AKFLAG = _AKFLAG
    End Sub

    ''' <summary>
    ''' The caller reads the chosen code from here after the dialog returns, and each accepted row
    ''' appends one trimmed code.
    ''' </summary>
    Public IResult As List(Of String) = New List(Of String)
    Public Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Public Msg As ObredexCommon.Obredex.Editors.Messages = New Messages(ApplicationName, Me)

    Public Sub Liste()
        Try
            ' Closing first lets the Open below succeed even if an earlier call left the
            ' connection open.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If

            Baglan.Open()
            Dim CMD As SqlCommand
            CMD = New SqlCommand
            CMD.Connection = Baglan

            ' Rows must match both flags, have TESLIMFLAG 0 and KESINFLAG and KARSILAFLAG 1, and
            ' have a CARKART row that meets the extra condition in OrderCariKisit.Sorgu. GROUP BY
            ' collapses the orders, so three orders for one code show as one row.
            CMD.CommandText = "select SIPFISCARKOD,SIPFISCARUNVAN from " & SirketName & _
                              "..SIPFIS WITH(NOLOCK) WHERE SIPFISAKFLAG='" & AKFLAG & _
                              "' AND SIPFISGCFLAG='" & GCFLAG & "' AND SIPFISTESLIMFLAG=0 AND SIPFISKESINFLAG=1 AND SIPFISKARSILAFLAG=1" & vbLf & _
                              "AND EXISTS (SELECT 1 FROM " & SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & _
                              OrderCariKisit.Sorgu & " AND CARKOD=SIPFISCARKOD)" & vbLf & _
                              "GROUP BY SIPFISCARKOD,SIPFISCARUNVAN" & vbLf & _
                              "ORDER BY SIPFISCARUNVAN"

            Dim DataSource = New SqlDataAdapter(CMD)
            Dim DTSource = New DataTable
            DataSource.Fill(DTSource)
            GridControl1.DataSource = DTSource
        Catch ex As Exception
            ' After an error the grid keeps whatever DataSource it had before.
            Msg.Hata(ex)
        Finally
            ' This close runs on success and after an error alike.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
        End Try
    End Sub

    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example when the grid is empty,
            ' so nothing is returned.
            If GridViewTedSipList.FocusedRowHandle >= 0 Then
                IResult.Add(GridViewTedSipList.GetFocusedRowCellValue("SIPFISCARKOD").ToString.Trim)
                ' On a form shown with ShowDialog, setting this closes it and returns OK.
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub FrmListSipCar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim ResTore As SaveRestore = New SaveRestore(LayoutPath, KulKod)
            ' The layout is hooked up before Liste fills the grid.
            ResTore.EventObject(GridViewTedSipList, Me.Name)
            Liste()

            Dim ListeAyar As ObredexCommon.Obredex.Views.Grid = New ObredexCommon.Obredex.Views.Grid(GridViewTedSipList)
            ListeAyar.ListeAyar(50, False)
            ' The filter is cleared after the layout is restored, so a saved filter cannot hide
            ' accounts.
            GridViewTedSipList.ClearColumnsFilter() 'Liste Filtrelenmemeli

            If GCFLAG = ObredexCommon.Obredex.Enums.Eta.Gcflag.GIDEN Then
                If AKFLAG = ObredexCommon.Obredex.Enums.Eta.AkFlag.ALACAK Then
                    Me.Text = "Bekleyen Alış Siparişleri - Tedarikçi Listesi"
                Else
                    Me.Text = "Teslim Alınan Sipariş - Tedarikçi Listesi"
                End If
            Else
                If AKFLAG = ObredexCommon.Obredex.Enums.Eta.AkFlag.ALACAK Then
                    Me.Text = "Bekleyen Satış Siparişleri - Tedarikçi Listesi"
                Else
                    Me.Text = "Teslim Edilen Sipariş - Tedarikçi Listesi"
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GroupControl1_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles GroupControl1.CustomButtonClick
        Try
            Using Frm As ObredexForms.FrmExport = New ObredexForms.FrmExport(GridViewTedSipList, Me.Text)
                Frm.ShowDialog()
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridControl1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridControl1.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter reuses the double-click path, so the same focused-row check applies.
                GridControl1_DoubleClick(sender, e)
            End If

            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
