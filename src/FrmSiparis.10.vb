' Checks whether a customer and stock pair has earlier orders and whether the customer is flagged
' for sample-approval mail, then offers to open a bulk-mail form filled with HTML-escaped order
' details. NumuneOnayMailSor drives the flow: it calls NumuneOnayMailCariMi, asks the user, builds
' the mail model and shows the form. Both query helpers clear command parameters on every path, so
' a caller's SqlCommand can be reused afterwards.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tanımlamalar"
#End Region

    ''' <summary>
    ''' Returns True only when no SIPHAR row for this customer and stock exists under another RefNo,
    ''' so rows of the order being saved are ignored. For example, two rows both with RefNo 5,
    ''' queried with RefNo 5, give a count of 0 and so True. Any error returns False.
    ''' </summary>
    Private Function CariStokIlkSiparisMi(ByVal komut As SqlCommand, ByVal CariKod As String, ByVal StkKod As String, ByVal RefNo As Integer) As Boolean
        Try
            komut.Parameters.Clear()
            komut.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..SIPHAR WITH(NOLOCK) WHERE SIPHARCARKOD=@CARKOD AND SIPHARSTKKOD=@STKKOD AND SIPHARREFNO<>@REFNO"
            komut.Parameters.AddWithValue("@CARKOD", CariKod)
            komut.Parameters.AddWithValue("@STKKOD", StkKod)
            komut.Parameters.AddWithValue("@REFNO", RefNo)
            Dim Adet As Integer = CInt(komut.ExecuteScalar())
            komut.Parameters.Clear()
            Return Adet = 0
        Catch ex As Exception
            komut.Parameters.Clear()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A passed command uses its connection as is and leaves it open; without one, Baglan is closed
    ''' if open, reopened, then closed after the count. Returns True only when the sample-approval
    ''' parameter is 1, a customer code is filled and a TCARGENEL row with module 2, subject 1 and
    ''' GENINT 1 exists for that customer.
    ''' </summary>
    Private Function NumuneOnayMailCariMi(Optional ByVal komut As SqlCommand = Nothing) As Boolean
        Dim AcikBaglanti As Boolean = komut IsNot Nothing
        Try
            If Obredex.Params.ParamList.Siparis.GNumuneOnayZorunlu <> 1 Then
                Return False
            End If
            If txtcarkod.Text.Trim = "" Then
                Return False
            End If
            If Not AcikBaglanti Then
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
                Baglan.Open()
                komut = New SqlCommand
                komut.Connection = Baglan
            End If
            komut.Parameters.Clear()
            komut.CommandText = "SELECT COUNT(*) FROM " & Islemler.SirketName & "..TCARGENEL WITH(NOLOCK) " & vbCrLf & "WHERE GENCARKOD=@GENCARKOD AND GENMODUL=@GENMODUL AND GENKONU=@GENKONU AND ISNULL(GENINT,0)=1"
            komut.Parameters.AddWithValue("@GENCARKOD", txtcarkod.Text.Trim)
            komut.Parameters.AddWithValue("@GENMODUL", 2)
            komut.Parameters.AddWithValue("@GENKONU", 1)
            Dim Adet As Integer = CInt(komut.ExecuteScalar())
            komut.Parameters.Clear()
            If Not AcikBaglanti Then
                If Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
            End If
            Return Adet > 0
        Catch ex As Exception
            ' Cleanup has its own Try so a failure while closing cannot escape; the result stays
            ' False.
            Try
                If komut IsNot Nothing Then
                    komut.Parameters.Clear()
                End If
                If Not AcikBaglanti AndAlso Baglan.State = ConnectionState.Open Then
                    Baglan.Close()
                End If
            Catch ex2 As Exception
            End Try
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns silently unless the customer qualifies, Kalemler has items and the user confirms.
    ''' Kalemler entries are joined with &lt;br/&gt; without escaping, so they must already be
    ''' HTML-safe.
    ''' </summary>
    Private Sub NumuneOnayMailSor(ByVal RefNo As Integer, ByVal Kalemler As List(Of String))
        Try
            If Not NumuneOnayMailCariMi() Then
                Return
            End If
            If Kalemler Is Nothing OrElse Kalemler.Count = 0 Then
                Return
            End If
            If Msg.Sor("İlk kez sipariş girilen ve numune onayı verilen stok bulundu." & vbCrLf & "Mail atmak ister misiniz ?", True) <> DialogResult.OK Then
                Return
            End If
            Dim TopluModel As New List(Of FrmTopluMail.TopluMailModel)
            TopluModel.Add(New FrmTopluMail.TopluMailModel With {
                .MusteriKodu = txtcarkod.Text.Trim,
                .MusteriUnvani = txtcarunvan.Text.Trim,
                .Adres = "",
                .TekRefNo = RefNo,
                .KOD1 = MailHtml(txtevrakno.Text.Trim),
                .KOD2 = MailHtml(txtcarkod.Text.Trim & " - " & txtcarunvan.Text.Trim),
                .KOD3 = MailHtml(Islemler.KulKod),
                .KOD4 = String.Join("<br/>", Kalemler)
            })
            Dim Konu As String = "İlk Numune Onayı - " & txtevrakno.Text.Trim
            ' The same escaped values go into the model's KOD1 to KOD4 and into the constructor.
            ' Show is non-modal, so this method returns at once.
            Dim FrmMail As New FrmTopluMail(TopluModel, Obredex.Enums.Design.Moduller.SiparisGiris, Obredex.Enums.Moduller.Siparis, False, False, Konu, "", False, True, MailHtml(txtevrakno.Text.Trim), MailHtml(txtcarkod.Text.Trim & " - " & txtcarunvan.Text.Trim), MailHtml(Islemler.KulKod), String.Join("<br/>", Kalemler))
            FrmMail.Show()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes &amp; first so the entities added later are not escaped again; for example
    ''' "A&amp;B&lt;1&gt;" becomes "A&amp;amp;B&amp;lt;1&amp;gt;". Nothing gives an empty string.
    ''' </summary>
    Private Function MailHtml(value As String) As String
        If value Is Nothing Then Return ""
        Return value _
            .Replace("&", "&amp;") _
            .Replace("<", "&lt;") _
            .Replace(">", "&gt;") _
            .Replace("""", "&quot;")
    End Function
End Class
