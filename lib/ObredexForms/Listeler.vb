Imports ObredexCommon
Imports ObredexCommon.Obredex.Forms

' The pickers of the order slip's header and lines. Each one is its table's query, search columns
' and order on the one picker base ListeFormu; Result carries the fields the callers read (a
' property takes the column of the same name, spelt as the column so that it matches under any
' culture).

''' <summary>Warehouse picker: DEPO of the company database.</summary>
Public Class FrmListDepo
    Inherits ListeFormu(Of FrmListDepo.DepoSonuc)

    Public Class DepoSonuc
        Public Property DEPKOD As String = ""
        Public Property DEPADI As String = ""
    End Class

    Public Sub New()
        MyBase.New("Depolar", "SELECT DEPKOD, DEPADI FROM " & Islemler.SirketName & "..DEPO WITH(NOLOCK) WHERE 1=1",
                   {"DEPKOD", "DEPADI"}, "DEPKOD", False)
    End Sub
End Class

''' <summary>Salesperson picker: the working cards of SATKART.</summary>
Public Class FrmListSatici
    Inherits ListeFormu(Of FrmListSatici.SaticiSonuc)

    Public Class SaticiSonuc
        Public Property SATKOD As String = ""
        Public Property SATUNVAN As String = ""
    End Class

    Public Sub New()
        MyBase.New("Satıcılar", "SELECT SATKOD, SATUNVAN FROM " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATCALFLAG=1",
                   {"SATKOD", "SATUNVAN"}, "SATKOD", False)
    End Sub
End Class

''' <summary>Currency code picker: DOVKART of the master database (the codes of DOVHAR).</summary>
Public Class FrmListDovizKod
    Inherits ListeFormu(Of FrmListDovizKod.DovizSonuc)

    Public Class DovizSonuc
        Public Property DOVKOD As String = ""
        Public Property DOVADI As String = ""
    End Class

    Public Sub New()
        MyBase.New("Döviz Kodları", "SELECT DOVKOD, DOVADI FROM " & Islemler.MasterName & "..DOVKART WITH(NOLOCK) WHERE 1=1",
                   {"DOVKOD", "DOVADI"}, "DOVKOD", False)
    End Sub
End Class

''' <summary>Rate type picker: DOVTUR of the master database (the types of DOVHAR).</summary>
Public Class FrmListDovizTur
    Inherits ListeFormu(Of FrmListDovizTur.DovizTurSonuc)

    Public Class DovizTurSonuc
        Public Property DOVTURKOD As String = ""
        Public Property DOVTURADI As String = ""
    End Class

    Public Sub New()
        MyBase.New("Döviz Türleri", "SELECT DOVTURKOD, DOVTURADI FROM " & Islemler.MasterName & "..DOVTUR WITH(NOLOCK) WHERE 1=1",
                   {"DOVTURKOD", "DOVTURADI"}, "DOVTURKOD", False)
    End Sub
End Class

''' <summary>Special code picker: the OZELKOD rows of a module at a position (1-3 header codes, 9 line code).</summary>
Public Class FrmListOzkod
    Inherits ListeFormu(Of FrmListOzkod.OzkodSonuc)

    Public Class OzkodSonuc
        Public Property OZKOD As String = ""
        Public Property OZKACIKLAMA As String = ""
    End Class

    ''' <param name="sira">The code's position (OZKSIRA).</param>
    ''' <param name="modul">The module (any Moduller enum; its number is OZKMODUL).</param>
    Public Sub New(sira As Integer, modul As Integer)
        MyBase.New("Özel Kod " & sira, "SELECT OZKKOD AS OZKOD, OZKACIKLAMA FROM " & Islemler.SirketName & "..OZELKOD WITH(NOLOCK) WHERE OZKMODUL=@MODUL AND OZKSIRA=@SIRA",
                   {"OZKKOD", "OZKACIKLAMA"}, "OZKKOD", False)
        Parametre("@MODUL", modul)
        Parametre("@SIRA", sira)
    End Sub
End Class

''' <summary>Workplace picker: ISYERI.</summary>
Public Class FrmListIsyeri
    Inherits ListeFormu(Of FrmListIsyeri.IsyeriSonuc)

    Public Class IsyeriSonuc
        Public Property ISYKOD As String = ""
        Public Property ISYADI As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("İşyerleri", "SELECT ISYKOD, ISYADI FROM " & Islemler.SirketName & "..ISYERI WITH(NOLOCK) WHERE 1=1",
                   {"ISYKOD", "ISYADI"}, "ISYKOD", coklu)
    End Sub
End Class

''' <summary>Exchange rate history: the master DOVHAR rates up to the given day, newest first.</summary>
Public Class FrmListDovKurGecmis
    Inherits ListeFormu(Of FrmListDovKurGecmis.KurSonuc)

    Public Class KurSonuc
        Public Property DOVTAR As Date
        Public Property DOVKOD As String = ""
        Public Property DOVTUR As String = ""
        Public Property DOVKUR As Decimal
    End Class

    Public Sub New(tarih As Date)
        MyBase.New("Döviz Kurları", "SELECT DOVHARTAR AS DOVTAR, DOVHARKOD AS DOVKOD, DOVHARTUR AS DOVTUR, DOVHARTUT AS DOVKUR FROM " & Islemler.MasterName & "..DOVHAR WITH(NOLOCK) WHERE DOVHARTAR<=@TAR",
                   {"DOVHARKOD", "DOVHARTUR"}, "DOVHARTAR DESC, DOVHARKOD, DOVHARTUR", False)
        Parametre("@TAR", tarih.Date)
    End Sub
End Class

''' <summary>Carrier picker: TASIYICI (TASEKCHAR1 is the carrier's vehicle plate).</summary>
Public Class FrmListTasiyici
    Inherits ListeFormu(Of FrmListTasiyici.TasiyiciSonuc)

    Public Class TasiyiciSonuc
        Public Property TASKOD As String = ""
        Public Property TASUNVAN As String = ""
        Public Property TASVERHESNO As String = ""
        Public Property TASTCKIMLIKNO As String = ""
        Public Property TASEKCHAR1 As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Taşıyıcılar", "SELECT TASKOD, TASUNVAN, TASVERHESNO, TASTCKIMLIKNO, TASEKCHAR1 FROM " & Islemler.SirketName & "..TASIYICI WITH(NOLOCK) WHERE 1=1",
                   {"TASKOD", "TASUNVAN"}, "TASKOD", coklu)
    End Sub
End Class

''' <summary>Driver picker: SURUCU.</summary>
Public Class FrmListSurucu
    Inherits ListeFormu(Of FrmListSurucu.SurucuSonuc)

    Public Class SurucuSonuc
        Public Property SURUCUKOD As String = ""
        Public Property SURUCUADI As String = ""
        Public Property SURUCUSOYADI As String = ""
        Public Property SURUCUKIMLIKNO As String = ""
        Public Property SURUCUARACPLAKA As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Sürücüler", "SELECT SURUCUKOD, SURUCUADI, SURUCUSOYADI, SURUCUKIMLIKNO, SURUCUARACPLAKA FROM " & Islemler.SirketName & "..SURUCU WITH(NOLOCK) WHERE 1=1",
                   {"SURUCUKOD", "SURUCUADI", "SURUCUSOYADI"}, "SURUCUKOD", coklu)
    End Sub
End Class

''' <summary>Vehicle plate picker: ARAC.</summary>
Public Class FrmListAracPlaka
    Inherits ListeFormu(Of FrmListAracPlaka.AracSonuc)

    Public Class AracSonuc
        Public Property ARACPLAKA As String = ""
        Public Property ARACACIKLAMA As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Araç Plakaları", "SELECT ARACPLAKA, ARACACIKLAMA FROM " & Islemler.SirketName & "..ARAC WITH(NOLOCK) WHERE 1=1",
                   {"ARACPLAKA", "ARACACIKLAMA"}, "ARACPLAKA", coklu)
    End Sub
End Class

''' <summary>Service card picker: HIZMET.</summary>
Public Class FrmListHizmet
    Inherits ListeFormu(Of FrmListHizmet.HizmetSonuc)

    Public Class HizmetSonuc
        Public Property HIZKOD As String = ""
        Public Property HIZADI As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        MyBase.New("Hizmet Kartları", "SELECT HIZKOD, HIZADI, HIZBIRIM, HIZBRMFIYAT, HIZFIYDOVKOD FROM " & Islemler.SirketName & "..HIZMET WITH(NOLOCK) WHERE 1=1",
                   {"HIZKOD", "HIZADI"}, "HIZKOD", coklu)
    End Sub
End Class

''' <summary>Price list picker: the STKFIYAT lists of one stock card.</summary>
Public Class FrmListStkFiyat
    Inherits ListeFormu(Of FrmListStkFiyat.FiyatSonuc)

    Public Class FiyatSonuc
        Public Property STKFIYNO As Integer
        Public Property STKFIYTUTAR As Decimal
        Public Property STKFIYDOVKOD As String = ""
    End Class

    Public Sub New(stkKod As String)
        MyBase.New("Fiyat Listeleri - " & stkKod, "SELECT STKFIYNO, STKFIYTUTAR, STKFIYDOVKOD, STKFIYDOVTUR, STKFIYISKYUZ1, STKFIYISKYUZ2, STKFIYISKYUZ3, STKFIYISKYUZ4, STKFIYISKYUZ5 FROM " &
                   Islemler.SirketName & "..STKFIYAT WITH(NOLOCK) WHERE STKFIYSTKKOD=@STKKOD",
                   {"STKFIYDOVKOD", "STKFIYDOVTUR"}, "STKFIYNO", False)
        Parametre("@STKKOD", If(stkKod, ""))
    End Sub
End Class
