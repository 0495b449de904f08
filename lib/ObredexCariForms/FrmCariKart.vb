Imports ObredexCommon
Imports ObredexForms

''' <summary>
''' Customer card. A registered customer (module Cari) is a CARKART row; a prospect or an
''' unregistered order customer (other modules) is a SATKART row, where the order slip reads such
''' cards. The same fields, with the table's prefix.
''' </summary>
Public Class FrmCariKart
    Inherits KartFormu

    ''' <summary>The side the card is opened for.</summary>
    Public Enum PotType
        Verici = 1
        Alici = 2
        Ted = 3
        Tal = 4
    End Enum

    Private Shared ReadOnly Basliklar As New Dictionary(Of PotType, String) From {
        {PotType.Verici, "Verici"}, {PotType.Alici, "Alıcı"}, {PotType.Ted, "Tedarikçi"}, {PotType.Tal, "Talep Eden"}}

    Public Sub New(modul As Integer, tip As PotType)
        MyBase.New(If(modul = Obredex.Enums.Moduller.Cari, "Cari Kart", "Potansiyel Cari Kart") & " - " & Basliklar(tip),
                   Islemler.SirketName & If(modul = Obredex.Enums.Moduller.Cari, "..CARKART", "..SATKART"), Onek(modul) & "KOD", Alanlar(Onek(modul)),
                   {{Onek(modul) & "CALFLAG", 1}})
    End Sub

    Private Shared Function Onek(modul As Integer) As String
        Return If(modul = Obredex.Enums.Moduller.Cari, "CAR", "SAT")
    End Function

    Private Shared Function Alanlar(o As String) As String(,)
        Return {{o & "KOD", "Kod"}, {o & "UNVAN", "Ünvan"}, {o & "YETKILI", "Yetkili"}, {o & "VERDAIRE", "Vergi Dairesi"},
                {o & "VERHESNO", "Vergi No"}, {o & "STKSATISFIYNO", "Satış Fiyat No"}, {o & "LISFIYNO", "Fiyat Listesi"},
                {o & "MUAFGUN", "Vade Günü"}, {o & "ISKYUZ", "İskonto %"}, {o & "UYARI", "Uyarı"},
                {o & "CALFLAG", "Çalışıyor"}, {o & "KARALISTEFLAG", "Kara Liste"}}
    End Function

    ''' <summary>Shows the saved card of the code.</summary>
    Public Sub Eski_carkart(kod As String)
        EskiKart(kod)
    End Sub

    ''' <summary>Starts a new card.</summary>
    Public Sub Yeni_carkart()
        YeniKart()
    End Sub
End Class
