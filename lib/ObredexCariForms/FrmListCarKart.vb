Imports ObredexCommon
Imports ObredexCommon.Obredex.Forms

''' <summary>Customer card picker: CARKART of the company database, within the user's restriction.</summary>
Public Class FrmListCarKart
    Inherits ListeFormu(Of FrmListCarKart.CarSonuc)

    Public Class CarSonuc
        Public Property CarKod As String
        Public Property CarUnvan As String
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Cari Kartlar", "SELECT CARKOD, CARUNVAN, CARGRUPKOD FROM " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1" &
                   New Obredex.Kisit.Controls(Islemler.KulInfo.KULKISITKOD, Islemler.Command).ModulKontrol(Obredex.Enums.Moduller.SIPARIS, 1),
                   {"CARKOD", "CARUNVAN"}, "CARKOD", coklu)
    End Sub
End Class

''' <summary>Customer picker of the VELRODEX edition: the Netsis customer table TBLCASABIT.</summary>
Public Class FrmListNCarKart
    Inherits ListeFormu(Of FrmListNCarKart.NCarSonuc)

    Public Class NCarSonuc
        Public Property CARI_KOD As String
        Public Property CARI_ISIM As String
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Cari Kartlar", "SELECT CARI_KOD, CARI_ISIM FROM " & Islemler.SirketName & "..TBLCASABIT WITH(NOLOCK) WHERE 1=1",
                   {"CARI_KOD", "CARI_ISIM"}, "CARI_KOD", coklu)
    End Sub
End Class
