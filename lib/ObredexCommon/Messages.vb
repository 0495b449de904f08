Namespace Obredex.Editors
    ''' <summary>The program's message boxes, captioned with the application name, and their standard texts.</summary>
    Public Class Messages
        Private ReadOnly _baslik As String
        Private ReadOnly _sahip As IWin32Window

        ''' <summary>
        ''' Shows a message and returns the answer; MessageBox.Show unless replaced (tests replace it
        ''' to answer without a dialog).
        ''' </summary>
        Public Shared Goster As Func(Of IWin32Window, String, String, MessageBoxButtons, MessageBoxIcon, DialogResult) =
            Function(sahip, metin, baslik, tus, ikon) MessageBox.Show(sahip, metin, baslik, tus, ikon)

        ''' <summary>The kinds of a notification.</summary>
        Public Enum BildirimTipi
            Bilgi
            Uyari
            Hata
        End Enum

        Public Sub New(baslik As String, Optional sahip As IWin32Window = Nothing)
            _baslik = baslik
            _sahip = sahip
        End Sub

        Public Sub Hata(ex As Exception)
            Goster(_sahip, ex.Message, _baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>Shows an error text (a failed check).</summary>
        Public Sub Hata(metin As String)
            Goster(_sahip, metin, _baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>Shows an information message, or a warning where uyari.</summary>
        Public Sub Mesaj(metin As String, uyari As Boolean)
            Goster(_sahip, metin, _baslik, MessageBoxButtons.OK, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub

        ''' <summary>Asks a yes/no question (with a warning sign where uyari); DialogResult.OK for a yes, Cancel otherwise.</summary>
        Public Function Sor(metin As String, uyari As Boolean) As DialogResult
            Dim cevap = Goster(_sahip, metin, _baslik, MessageBoxButtons.YesNo, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Question))
            Return If(cevap = DialogResult.Yes OrElse cevap = DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        End Function

        ''' <summary>
        ''' Shows a notification under its own title. The record it concerns (module, reference,
        ''' user, link texts) is added below the text where given.
        ''' </summary>
        Public Sub BildirimAlert(baslik As String, metin As String, tip As BildirimTipi, kayitNo As String, modul As Integer, refNo As Integer,
                                 siraNo As Integer, kullaniciNo As Integer, sure As Integer, kulKod As String, kulAdi As String, baglanti As String, ek As String)
            Dim ayrinti As New List(Of String)
            If kayitNo <> "" AndAlso kayitNo <> "0" Then ayrinti.Add("Kayıt: " & kayitNo)
            If refNo <> 0 Then ayrinti.Add("Ref: " & refNo & If(siraNo <> 0, "/" & siraNo, ""))
            If kulAdi <> "" OrElse kulKod <> "" Then ayrinti.Add("Kullanıcı: " & If(kulAdi <> "", kulAdi, kulKod))
            If baglanti <> "" Then ayrinti.Add(baglanti)
            If ek <> "" Then ayrinti.Add(ek)
            Dim ikon = If(tip = BildirimTipi.Hata, MessageBoxIcon.Error, If(tip = BildirimTipi.Uyari, MessageBoxIcon.Warning, MessageBoxIcon.Information))
            Goster(_sahip, metin & If(ayrinti.Count > 0, vbCrLf & vbCrLf & String.Join(vbCrLf, ayrinti), ""), If(baslik <> "", baslik, _baslik), MessageBoxButtons.OK, ikon)
        End Sub

        Public ReadOnly Property BaslikHata As String = "Hata"
        Public ReadOnly Property BaslikUyari As String = "Uyarı"
        Public ReadOnly Property AskSave As String = "Kaydetmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskSaveAs As String = "Ekrandaki Bilgiler Kaydedilmedi." & vbCrLf & "Yinede Farklı Kaydetmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskCloseSave As String = "Kaydedilmemiş Değişiklikler Var." & vbCrLf & "Kaydetmeden Çıkmak İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskDelete As String = "Silmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskAdd As String = "Ekrandaki Bilgiler Kaydedilmedi." & vbCrLf & "Yinede Devam Etmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskNew As String = "Ekrandaki Bilgiler Kaydedilmedi." & vbCrLf & "Yeni Kayda Geçmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property AskCancel As String = "İptal Etmek İstediğinizden Emin misiniz ..."
        Public ReadOnly Property Saved As String = "Kayıt Başarıyla Kaydedildi ..."
        Public ReadOnly Property Deleted As String = "Kayıt Başarıyla Silindi ..."
        Public ReadOnly Property Canceled As String = "Kayıt İptal Edildi ..."
        Public ReadOnly Property Seviye As String = "Kaydın Seviyesi Sizin Seviyenizin Altında." & vbCrLf & "Bu Kayıt Üzerinde İşlem Yapamazsınız ..."
    End Class
End Namespace
