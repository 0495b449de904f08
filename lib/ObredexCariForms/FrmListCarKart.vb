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

''' <summary>
''' Address picker: the addresses (ADRESLER, ADRKONU 1) of a card, with their type's name
''' (BASLIKTAN 2/41); IResult hands the chosen row back as the ADRESLER model.
''' </summary>
Public Class FrmListCarAdres
    Inherits ListeFormu(Of Obredex.Data.Eta.Models.ModelCariGrup.ADRESLER)

    ''' <param name="modul">The module the list is opened from.</param>
    Public Sub New(carKod As String, modul As Integer)
        MyBase.New("Adresler - " & carKod, "SELECT A.ADRITEMNO, A.ADRTIP, ISNULL(T.BASKOD,'') AS ADRTIPADI, A.ADRADRES1, A.ADRADRES2, A.ADRADRES3, A.ADRILCE, A.ADRIL, A.ADRULKE, A.ADRPOSTAKOD," &
                   " A.ADRYETKILI, A.ADRTEL1, A.ADRMODUL, A.ADRKONU, A.ADRKOD1 FROM " & Islemler.SirketName & "..ADRESLER A WITH(NOLOCK) LEFT JOIN " & Islemler.SirketName &
                   "..BASLIKTAN T WITH(NOLOCK) ON T.BASMODUL=2 AND T.BASKONU=41 AND T.BASITEMNO=A.ADRTIP WHERE A.ADRKONU=1 AND A.ADRKOD1=@KOD",
                   {"A.ADRADRES1", "A.ADRIL", "A.ADRILCE", "A.ADRYETKILI"}, "A.ADRTIP, A.ADRITEMNO", False)
        Parametre("@KOD", If(carKod, ""))
    End Sub

    ''' <summary>The chosen address (ModelCariGrup.ADRESLER), Nothing before a choice.</summary>
    Public ReadOnly Property IResult As Object
        Get
            Return If(Result.Count > 0, Result(0), Nothing)
        End Get
    End Property
End Class
