' Drives a record-entry form. Every constructor runs Yeni, and some then fill the form from an
' order line (KalemdenDoldur) or a stored record number (KaydiYukle). Ribbon buttons start a new
' record, save, pick a delivered order line, or pick a stored record from a list. The stock and
' account code boxes run lookups on button click, Enter, or leaving the box. GcFlag is fixed at
' construction and passed to both list dialogs.
Imports DevExpress.Utils.Behaviors.Common
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Tooltips
Imports DevExpress.Utils.Paint
Imports DevExpress.Utils.Behaviors
Imports DevExpress.Utils.Svg
Imports DevExpress.Utils.Printing.Native
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Islemler
Imports System.ComponentModel
Imports ObredexCariForms
Imports ObredexStokForms

Partial Public Class FrmMusteriSikayet
    Inherits DevExpress.XtraEditors.XtraForm

    Dim Baglan As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    ''' <summary>
    ''' Every Try block in this class reports caught exceptions through this one Messages instance.
    ''' </summary>
    Dim Msg As New Messages(ObredexCommon.Islemler.ApplicationName)

#Region " Constructors "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Yeni()
    End Sub

    ''' <summary>
    ''' Defaults to Satis when a constructor does not pass a flag. The flag is then passed to both
    ''' selection dialogs.
    ''' </summary>
    Dim GcFlag As FrmSiparisKalemList.GC = FrmSiparisKalemList.GC.Satis

    Public Sub New(ByVal _GcFlag As FrmSiparisKalemList.GC)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        GcFlag = _GcFlag
        ' GcFlag is set before Yeni, so the flag is already in place when Yeni runs.
        Yeni()
    End Sub

    Public Sub New(ByVal kalem As DataRow)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Yeni()
        KalemdenDoldur(kalem)
    End Sub

    Public Sub New(ByVal refNo As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Yeni()
        KaydiYukle(refNo)
    End Sub

    Public Sub New(ByVal refNo As Integer, ByVal _GcFlag As FrmSiparisKalemList.GC)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        GcFlag = _GcFlag
        Yeni()
        ' Yeni runs first, as in every constructor, and KaydiYukle then fills the form from refNo.
        KaydiYukle(refNo)
    End Sub
#End Region

#Region "Ribbon"
    Private Sub BtnYeni_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnYeni.ItemClick
        Yeni()
    End Sub

    Private Sub BtnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        ' Saving is passed on to Kaydet_Click with empty event args, so the ribbon button and that
        ' handler share one save path.
        Kaydet_Click(sender, System.EventArgs.Empty)
    End Sub

    Private Sub btnSiparisKalemiSec_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSiparisKalemiSec.ItemClick
        Try
            Using FrmSipList As New FrmSiparisKalemList(GcFlag, FrmSiparisKalemList.TeslimTipi.TeslimEdildi, True)
                ' The Count check keeps an OK with no selection from indexing an empty result.
                ' Only the first selected row is used.
                If FrmSipList.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso FrmSipList.IResult.Count > 0 Then
                    KalemdenDoldur(FrmSipList.IResult(0))
                End If
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BtnKapat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKapat.ItemClick
        Me.Close()
    End Sub
#End Region

    Private Sub btnListe_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnListe.ItemClick
        Try
            Using FrmSikList As New FrmMusteriSikayetList(GcFlag, True)
                ' SecilenRefNo is read only after OK. A cancelled dialog leaves the current form
                ' contents as they are.
                If FrmSikList.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    KaydiYukle(FrmSikList.SecilenRefNo)
                End If
            End Using
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#Region "Tanımlar"
    Private Sub txtStkKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtStkKod.ButtonClick
        Try
            StokKartListesiAc(txtStkKod.Text.Trim)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtStkKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStkKod.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled keeps Enter from reaching the editor after the search
            ' starts.
            e.SuppressKeyPress = True
            StokKartAra(txtStkKod.Text.Trim)
        End If
    End Sub
    Private Sub txtStkKod_Leave(sender As System.Object, e As System.EventArgs) Handles txtStkKod.Leave
        ' Leaving the box searches only when a code was typed and the name box is still empty.
        ' Once txtStkCins holds text, leaving the box does not search again.
        If txtStkKod.Text.Trim = "" OrElse txtStkCins.Text.Trim <> "" Then Exit Sub
        StokKartAra(txtStkKod.Text.Trim)
    End Sub

    Private Sub txtCariKod_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtCariKod.ButtonClick
        Try
            CariKartListesiAc(txtCariKod.Text.Trim)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub txtCariKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCariKod.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            CariKartAra(txtCariKod.Text.Trim)
        End If
    End Sub
    Private Sub txtCariKod_Leave(sender As System.Object, e As System.EventArgs) Handles txtCariKod.Leave
        ' Same guard as the stock code box: an empty code or a filled txtCariUnvan skips the
        ' lookup.
        If txtCariKod.Text.Trim = "" OrElse txtCariUnvan.Text.Trim <> "" Then Exit Sub
        CariKartAra(txtCariKod.Text.Trim)
    End Sub
#End Region

End Class
