Imports ObredexCommon

''' <summary>Service card: a HIZMET row shown, added or changed.</summary>
Public Class FrmHizmetKarti
    Inherits KartFormu

    Public Sub New()
        MyBase.New("Hizmet Kartı", Islemler.SirketName & "..HIZMET", "HIZKOD",
                   {{"HIZKOD", "Hizmet Kodu"}, {"HIZADI", "Hizmet Adı"}, {"HIZBIRIM", "Birim"}, {"HIZBRMFIYAT", "Birim Fiyat"},
                    {"HIZFIYDOVKOD", "Döviz Kodu"}, {"HIZFIYDOVTUR", "Döviz Türü"}, {"HIZGENKDVNO", "KDV No"}, {"HIZGENISK1", "İskonto %"}})
    End Sub

    ''' <summary>Shows the saved service card of the code.</summary>
    Public Sub eski_hizmet(kod As String)
        EskiKart(kod)
    End Sub

    ''' <summary>Starts a new service card.</summary>
    Public Sub yeni()
        YeniKart()
    End Sub
End Class
