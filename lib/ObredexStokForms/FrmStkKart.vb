Imports ObredexCommon
Imports ObredexForms

''' <summary>Stock card: a STKKART row shown, added or changed.</summary>
Public Class FrmStkKart
    Inherits KartFormu

    Public Sub New()
        MyBase.New("Stok Kartı", Islemler.SirketName & "..STKKART", "STKKOD",
                   {{"STKKOD", "Stok Kodu"}, {"STKCINSI", "Stok Cinsi"}, {"STKCINSI2", "Stok Cinsi 2"}, {"STKGRUPKOD", "Grup Kodu"},
                    {"STKBIRIM", "Birim"}, {"STKBIRIM2", "2. Birim"}, {"STKBRM2CAR", "2. Birim Çarpan"}, {"STKBRM2BOL", "2. Birim Bölen"},
                    {"STKGENKDVNO", "KDV No"}, {"STKOZKOD1", "Özel Kod 1"}, {"STKOZKOD2", "Özel Kod 2"}, {"STKOZKOD3", "Özel Kod 3"},
                    {"STKCALFLAG", "Çalışıyor"}},
                   {{"STKCALFLAG", 1}})
    End Sub

    ''' <summary>Shows the saved stock card of the code.</summary>
    Public Sub Eski_stok(kod As String)
        EskiKart(kod)
    End Sub

    ''' <summary>Starts a new stock card.</summary>
    Public Sub Yeni_stok()
        YeniKart()
    End Sub
End Class
