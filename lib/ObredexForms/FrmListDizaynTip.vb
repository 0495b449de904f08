Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Forms

''' <summary>
''' Print design picker: the designs of a module (OBREDEX_DESIGN, DESMODUL). The chosen design's
''' query (DESQUERY, @PARAM1 = the record's reference, @PARAM2 = the extra value, @YAZIYLA = the
''' amount in words) is run and its rows go to the report (the layout file DESNAME in the design
''' folder), which is previewed (Enter, double-click, "Önizle"), printed ("Yazdır") or saved as PDF
''' ("PDF"). The form closes with OK once the report has gone out.
''' </summary>
Public Class FrmListDizaynTip
    Inherits ListeFormu(Of FrmListDizaynTip.DizaynSonuc)

    Public Class DizaynSonuc
        Public Property DESID As Integer
        Public Property DESNAME As String = ""
        Public Property DESTIP As String = ""
    End Class

    ''' <summary>What the chosen design is used for.</summary>
    Public Enum Islem
        Onizle
        Yazdir
        Pdf
    End Enum

    Private ReadOnly Msg As New Messages(Islemler.ApplicationName, Me)
    Private ReadOnly _refNo As String
    Private ReadOnly _param2 As String
    Private ReadOnly _yaziyla As String
    Private _islem As Islem = Islem.Onizle

    Public ReadOnly btnOnizle As New Button With {.Text = "Önizle", .Width = 90}
    Public ReadOnly btnYazdir As New Button With {.Text = "Yazdır", .Width = 90}
    Public ReadOnly btnPdf As New Button With {.Text = "PDF", .Width = 90}

    ''' <summary>The file the last PDF went to (the print or the "PDF" choice).</summary>
    Public Property PdfDosyasi As String = ""

    Public Sub New(modul As Integer, refNo As String, param2 As String, yaziyla As String)
        MyBase.New("Dizaynlar", "SELECT DESID, DESNAME, DESTIP FROM " & Islemler.SirketName & "..OBREDEX_DESIGN WITH(NOLOCK) WHERE DESMODUL=@DESMODUL",
                   {"DESNAME", "DESTIP"}, "DESNAME", False)
        Parametre("@DESMODUL", modul)
        _refNo = If(refNo, "")
        _param2 = If(param2, "")
        _yaziyla = If(yaziyla, "")
        Dim alt As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        alt.Controls.AddRange({btnPdf, btnYazdir, btnOnizle})
        Controls.Add(alt)
        AddHandler btnOnizle.Click, Sub() Sec(Islem.Onizle)
        AddHandler btnYazdir.Click, Sub() Sec(Islem.Yazdir)
        AddHandler btnPdf.Click, Sub() Sec(Islem.Pdf)
        AddHandler Liste.CellDoubleClick, Sub() Kapat()
    End Sub

    ''' <summary>Enter chooses the focused design for a preview; Esc closes.</summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then _islem = Islem.Onizle
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter Then Kapat()
        If e.KeyCode = Keys.Escape AndAlso Not Modal Then Close()
    End Sub

    ''' <summary>Shown without ShowDialog, the form closes itself once a design is chosen.</summary>
    Private Sub Kapat()
        If DialogResult = DialogResult.OK AndAlso Not Modal Then Close()
    End Sub

    ''' <summary>Chooses the focused design for the given use.</summary>
    Public Overloads Sub Sec(islem As Islem)
        _islem = islem
        Sec()
        Kapat()
    End Sub

    ''' <summary>A choice (OK) sends the report out before the form closes; a failure keeps the form open.</summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If DialogResult = DialogResult.OK AndAlso Result.Count > 0 Then
            Try
                Bas(Result(0).DesId, _islem)
            Catch ex As Exception
                Msg.Hata(ex)
                DialogResult = DialogResult.None
                e.Cancel = True
            End Try
        End If
        MyBase.OnFormClosing(e)
    End Sub

    ''' <summary>The design's rows: its query run with the reference; the amount in words in each row (YAZIYLA).</summary>
    Public Function Veri(desId As Integer, ByRef desName As String) As DataTable
        Dim dizayn = Obredex.Data.Eta.VeriErisim.Tablo("SELECT DESNAME, DESQUERY FROM " & Islemler.SirketName & "..OBREDEX_DESIGN WITH(NOLOCK) WHERE DESID=@DESID", "@DESID", desId).Rows
        If dizayn.Count = 0 Then Throw New InvalidOperationException("Dizayn bulunamadı.")
        desName = dizayn(0)("DESNAME").ToString.Trim
        Dim sorgu = dizayn(0)("DESQUERY").ToString
        If sorgu.Trim = "" Then Throw New InvalidOperationException("Dizaynın sorgusu boş: " & desName)
        ' a numeric reference goes as a number, as the reference columns are
        Dim refSayi As Integer
        Dim prm As New List(Of Object)
        For Each p In {Tuple.Create("@PARAM1", If(Integer.TryParse(_refNo, refSayi), CObj(refSayi), CObj(_refNo))), Tuple.Create("@PARAM2", CObj(_param2)), Tuple.Create("@YAZIYLA", CObj(_yaziyla))}
            If sorgu.IndexOf(p.Item1, StringComparison.OrdinalIgnoreCase) >= 0 Then prm.AddRange({p.Item1, p.Item2})
        Next
        Dim dt = Obredex.Data.Eta.VeriErisim.Tablo(sorgu, prm.ToArray)
        If Not dt.Columns.Contains("YAZIYLA") Then
            dt.Columns.Add("YAZIYLA", GetType(String))
            For Each r As DataRow In dt.Rows
                r("YAZIYLA") = _yaziyla
            Next
        End If
        Return dt
    End Function

    ''' <summary>Runs the design for the reference and previews, prints or saves the report.</summary>
    Public Sub Bas(desId As Integer, islem As Islem)
        Dim desName As String = ""
        Dim dt = Veri(desId, desName)
        Dim yerlesim = IO.Path.Combine(Islemler.Path.DizaynPath, desName)
        Dim pdf As String = ""
        If islem = Islem.Pdf Then
            Using dlg As New SaveFileDialog With {.Filter = "PDF (*.pdf)|*.pdf", .FileName = IO.Path.GetFileNameWithoutExtension(desName) & "_" & _refNo & ".pdf"}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Throw New OperationCanceledException("PDF kaydı iptal edildi.")
                pdf = dlg.FileName
            End Using
        End If
        Raporla(dt, yerlesim, islem, pdf)
        PdfDosyasi = pdf
    End Sub

    ''' <summary>The report: the layout file (its bound fields; all columns where it is missing) over the rows.</summary>
    Private Sub Raporla(dt As DataTable, yerlesim As String, islem As Islem, ByRef pdf As String)
        Using rp As New XtraReport
            rp.LoadLayout(yerlesim)
            rp.DataSource = dt
            Select Case islem
                Case Islem.Onizle
                    rp.ShowPreviewDialog()
                Case Islem.Yazdir
                    pdf = rp.Print()
                Case Islem.Pdf
                    rp.ExportToPdf(pdf)
            End Select
        End Using
    End Sub
End Class
