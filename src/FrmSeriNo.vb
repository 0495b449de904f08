' Builds and decodes product serial numbers in a form, showing the result as text and as a
' barcode. In generate mode (no number passed in), the stock code is looked up in the company
' database to get a model name, and any edit to the inputs rebuilds the serial from a two-letter
' model code, the date, a fixed "173" block, a three-digit machine number and a computed check
' character. When a number is passed to the constructor, it is parsed back into the model, date
' and machine-number fields and never regenerated. Double-clicking the serial returns it to the
' caller through IResult.
Imports DevExpress.Utils
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports DevExpress.Utils.Frames
Imports DevExpress.Data.ChartRange
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Public Class FrmSeriNo
    ''' <summary>
    ''' Placeholder shown in the serial box whenever the inputs are incomplete or invalid.
    ''' </summary>
    Dim SeriStr As String = "S E R I  N O"
    Dim Qrstr As String = ""
    ''' <summary>
    ''' PartiNo is assigned before any field is filled, so the TextChanged handlers see a non-empty
    ''' value and do not overwrite the given number with a regenerated one.
    ''' </summary>
    Public Sub New(_PartiNo As String)
        InitializeComponent()
        PartiNo = _PartiNo
        If Not String.IsNullOrEmpty(PartiNo) Then
            txtSeriNo.Text = PartiNo
            BarCodeControl1.Text = PartiNo
            PartiNumarasiniParcala(PartiNo)
        Else
            txtSeriNo.Text = PartiNo
            BarCodeControl1.Text = txtSeriNo.Text
        End If


    End Sub
    ''' <summary>
    ''' Expected layout: "TF", a model code at 2-3, yyMMdd at 4-9, three characters at 10-12, the
    ''' machine number at 13-15 and the check character at 16. Input shorter than 16 characters, or
    ''' not starting with "TF", leaves the fields untouched.
    ''' </summary>
    Public Sub PartiNumarasiniParcala(partiNo As String)
        Try
            If String.IsNullOrEmpty(partiNo) Then
                Exit Sub
            End If
            If partiNo.Length >= 16 Then
                If partiNo.Substring(0, 2) = "TF" Then
                    Dim kisaKod = partiNo.Substring(2, 2)
                    Dim tarih = partiNo.Substring(4, 6)
                    Dim siraNo = partiNo.Substring(10, 3)
                    Dim seriNo = partiNo.Substring(13, 3)
                    Dim kontrolHane = partiNo.Substring(16, 1)

                    Dim makTip = KisaKodunuMakTipeeCevir(kisaKod)
                    txtMakTip.Text = makTip
                    If tarih.Length = 6 Then
                        Try
                            ' Two-digit years are taken as 20yy. An impossible date such as month
                            ' 13 throws, and the field falls back to today.
                            Dim yil = 2000 + CInt(tarih.Substring(0, 2))
                            Dim ay = CInt(tarih.Substring(2, 2))
                            Dim gun = CInt(tarih.Substring(4, 2))
                            Dim dateTime As New DateTime(yil, ay, gun)
                            txtTarih.EditValue = dateTime
                        Catch ex As Exception
                            txtTarih.EditValue = Now
                        End Try
                    End If
                    If seriNo.Length = 3 Then
                        Try
                            ' A machine number of "007" becomes 7. Non-numeric text falls back to
                            ' 1.
                            Dim ss = CInt(seriNo)
                            txtMakNo.EditValue = ss
                        Catch ex As Exception
                            txtMakNo.EditValue = 1
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
            txtTarih.EditValue = Now
            txtMakNo.EditValue = 1
            txtMakTip.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Inverse of KisaKod: it returns the registered-mark form of the model name, which KisaKod
    ''' accepts back. An unknown code gives an empty string.
    ''' </summary>
    Public Function KisaKodunuMakTipeeCevir(kisaKod As String) As String
        Try
            Dim makTip As String = ""
            Select Case kisaKod.ToUpper()
                Case "SF"
                    makTip = "SURFACER®"
                Case "LS"
                    makTip = "LITE SURFACER®"
                Case "LT"
                    makTip = "LEVELTECH®"
                Case "AW"
                    makTip = "AIRWET®"
                Case "BW"
                    makTip = "BEVEL WIZARD®"
                Case "IM"
                    makTip = "IMAGENER®"
            End Select

            Return makTip
        Catch ex As Exception
            Msg.Hata(ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Every guard resets both the text and the barcode to the placeholders, so a stale serial is
    ''' never left visible after an input becomes invalid.
    ''' </summary>
    Sub Olustur()
        Try
            If txtStkKod.Text.Trim = "" Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            If KisaKod(txtMakTip.Text.Trim()) = "" Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            If txtMakNo.EditValue Is Nothing Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            If CInt(txtMakNo.EditValue) <= 0 Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr
                Exit Sub
            End If
            If txtTarih.EditValue Is Nothing Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            Dim seri As String = "TF" + KisaKod(txtMakTip.Text.Trim())
            ' Pads the number to three digits, so 7 gives "007" and 42 gives "042". This keeps the
            ' date at positions 4-9 and the machine number at 13-15, where PartiNumarasiniParcala
            ' reads them.
            Dim _MAKNO As String = CInt(txtMakNo.EditValue).ToString.Trim()
            If _MAKNO.Length = 2 Then
                _MAKNO = "0" & _MAKNO
            ElseIf _MAKNO.Length = 1 Then
                _MAKNO = "00" & _MAKNO
            End If
            seri += CDate(txtTarih.EditValue).ToString("yyMMdd") & "173" & _MAKNO
            ' t sums the digits at even positions 4-14 and tekt sums those at odd positions 5-15.
            ' This is why positions 4-15 must all be digits.
            Dim t As Integer = CInt(seri(4).ToString()) + CInt(seri(6).ToString()) + CInt(seri(8).ToString()) + CInt(seri(10).ToString()) + CInt(seri(12).ToString()) + CInt(seri(14).ToString())
            Dim tekt As Integer = CInt(seri(5).ToString()) + CInt(seri(7).ToString()) + CInt(seri(9).ToString()) + CInt(seri(11).ToString()) + CInt(seri(13).ToString()) + CInt(seri(15).ToString())
            ' The check character is the first character of tekt/t rounded to two places. For
            ' example, t=12 and tekt=18 give 1.5, so the check character is "1". A ratio below
            ' one, such as 0.75, gives "0".
            Dim y As String = CStr(Math.Round(CDec(tekt / t), 2))
            txtSeriNo.Text = seri.ToString() + y(0).ToString()

            BarCodeControl1.Text = txtSeriNo.Text
        Catch ex As Exception
            Msg.Hata(ex)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Setting the stock code and date here fires TextChanged, which may build a serial from the
    ''' old model before Getir loads the new one. The explicit build below then runs with the
    ''' looked-up model.
    ''' </summary>
    Sub Olustur(Stkkod As String, tarih As Date)
        Try
            txtStkKod.Text = Stkkod
            txtTarih.EditValue = tarih
            Getir()
            If txtStkKod.Text.Trim = "" Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr
                Exit Sub
            End If
            If KisaKod(txtMakTip.Text.Trim()) = "" Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr
                Exit Sub
            End If
            If txtMakNo.EditValue Is Nothing Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            If CInt(txtMakNo.EditValue) <= 0 Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr
                Exit Sub
            End If
            If txtTarih.EditValue Is Nothing Then
                txtSeriNo.Text = SeriStr
                BarCodeControl1.Text = Qrstr

                Exit Sub
            End If
            Dim seri As String = "TF" + KisaKod(txtMakTip.Text.Trim())
            Dim _MAKNO As String = CInt(txtMakNo.EditValue).ToString.Trim()
            If _MAKNO.Length = 2 Then
                _MAKNO = "0" & _MAKNO
            ElseIf _MAKNO.Length = 1 Then
                _MAKNO = "00" & _MAKNO
            End If
            seri += CDate(txtTarih.EditValue).ToString("yyMMdd") & "173" & _MAKNO
            Dim t As Integer = CInt(seri(4).ToString()) + CInt(seri(6).ToString()) + CInt(seri(8).ToString()) + CInt(seri(10).ToString()) + CInt(seri(12).ToString()) + CInt(seri(14).ToString())
            Dim tekt As Integer = CInt(seri(5).ToString()) + CInt(seri(7).ToString()) + CInt(seri(9).ToString()) + CInt(seri(11).ToString()) + CInt(seri(13).ToString()) + CInt(seri(15).ToString())
            Dim y As String = CStr(Math.Round(CDec(tekt / t), 2))
            txtSeriNo.Text = seri.ToString() + y(0).ToString()

            BarCodeControl1.Text = txtSeriNo.Text
        Catch ex As Exception
            Msg.Hata(ex)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Matching ignores case through ToUpper and accepts names with or without the registered mark.
    ''' Any other name gives an empty string, which the builders treat as an invalid model.
    ''' </summary>
    Function KisaKod(Model As String) As String
        Try
            Dim kisa As String = ""
            Select Case Model.ToUpper()
                Case "SURFACER®", "SURFACER"
                    kisa = "SF"
                Case "LITE SURFACER®", "LITE SURFACER"
                    kisa = "LS"
                Case "LEVELTECH®", "LEVELTECH"
                    kisa = "LT"
                Case "AIRWET®", "AIRWET"
                    kisa = "AW"
                Case "BEVEL WIZARD", "BEVEL WIZARD®"
                    kisa = "BW"
                Case "IMAGENER®", "IMAGENER"
                    kisa = "IM"
            End Select
            Return kisa
        Catch ex As Exception
            Msg.Hata(ex)

            Throw
        End Try
    End Function

    ''' <summary>
    ''' One handler serves all four inputs. Regeneration happens only in generate mode, so a serial
    ''' passed to the constructor stays as given.
    ''' </summary>
    Private Sub txtMakTip_TextChanged(sender As Object, e As EventArgs) Handles txtMakNo.TextChanged, txtMakTip.TextChanged, txtTarih.TextChanged, txtStkKod.TextChanged
        Try
            If PartiNo = "" Then Olustur()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub chkYurtIci_Toggled(sender As Object, e As EventArgs)
        Try
            If PartiNo = "" Then Olustur()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Enter triggers the lookup. Getir sets the model text, and that change then rebuilds the
    ''' serial through TextChanged.
    ''' </summary>
    Private Sub txtStkKod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStkKod.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Getir()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing any open connection first lets a lookup start cleanly even if an earlier call failed
    ''' before reaching its own Close.
    ''' </summary>
    Public Sub Getir()
        Try
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            Dim Komut As New Data.SqlClient.SqlCommand
            Komut.Connection = Baglan
            ' The database name is concatenated into the SQL, while the stock code goes in as a
            ' parameter. The model name comes from the STKOZKOD5 column of the first matching
            ' stock card.
            Komut.CommandText = "select TOP 1 STKOZKOD5 FROM " & ObredexCommon.Islemler.SirketName & "..STKKART WHERE STKKOD=@STKKOD"
            Komut.Parameters.AddWithValue("@STKKOD", txtStkKod.Text.Trim)
            Dim dr As SqlDataReader = Komut.ExecuteReader
            ' The reader is closed in both branches before the connection is closed. When no stock
            ' card matches, the model is cleared, which makes the build fall back to the
            ' placeholders.
            If dr.Read Then
                txtMakTip.Text = dr.Item("STKOZKOD5").ToString.Trim
                dr.Close()
            Else
                dr.Close()
                txtMakTip.Text = ""
            End If

            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the first selected item from the stock picker dialog and immediately looks up its
    ''' model.
    ''' </summary>
    Private Sub txtStkKod_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtStkKod.ButtonClick
        Try
            Dim x As New ObredexStokForms.FrmListStk(True)
            If x.ShowDialog = DialogResult.OK Then
                txtStkKod.Text = x.Result(0).StkKod
                Getir()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Shared error display, bound to this form, used by every handler's catch block.
    ''' </summary>
    Public Msg As New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName, Me)
    ''' <summary>
    ''' In decode mode the parsed date is kept. Otherwise the date defaults to now, and that change
    ''' also triggers a first build attempt through TextChanged.
    ''' </summary>
    Private Sub FrmSeriNo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Not String.IsNullOrEmpty(PartiNo) Then Exit Sub
            txtTarih.EditValue = Now
            Qrstr = ""
            BarCodeControl1.Text = Qrstr

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Single connection reused by every lookup. Getir opens and closes it around each query.
    ''' </summary>
    Public Baglan As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    ''' <summary>
    ''' Collects the serials chosen by double-click, for the caller to read after the dialog closes
    ''' with OK.
    ''' </summary>
    Public IResult As New List(Of Result)
    Public Class Result
        Public Property SERINO As String
    End Class


    ''' <summary>
    ''' An empty value means generate mode. A non-empty value, set only by the constructor, switches
    ''' the form to decode-only display.
    ''' </summary>
    Dim PartiNo As String = ""
    ''' <summary>
    ''' Each double-click appends the current serial, placeholder text included, and closes the
    ''' dialog with OK. Any exception is ignored silently.
    ''' </summary>
    Private Sub txtSeriNo_DoubleClick(sender As Object, e As EventArgs) Handles txtSeriNo.DoubleClick
        Try
            IResult.Add(New Result With {.SERINO = txtSeriNo.Text.ToString.Trim})
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception

        End Try
    End Sub
End Class
