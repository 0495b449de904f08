Imports ObredexCommon.Obredex.Enums

Namespace Obredex.Params
    ''' <summary>
    ''' The company's parameters: the PARAMETRE rows of the company database, one value (PARDEGER)
    ''' per module (PARMODUL) and name (PARADI). Read at each use, so a changed parameter holds at once;
    ''' a parameter without a row is 0 or empty.
    ''' </summary>
    Public NotInheritable Class Parametreler
        Private Sub New()
        End Sub

        ''' <summary>The parameter's value, trimmed; empty where it has no row.</summary>
        Public Shared Function Metin(modul As String, ad As String) As String
            Dim deger = Data.Eta.VeriErisim.Deger("SELECT PARDEGER FROM " & Islemler.SirketName & "..PARAMETRE WITH(NOLOCK) WHERE PARMODUL=@MODUL AND PARADI=@AD", "@MODUL", modul, "@AD", ad)
            Return If(deger Is Nothing, "", deger.ToString.Trim)
        End Function

        ''' <summary>The parameter's whole-number value (a switch is 1 where on); 0 where it has no row or no number.</summary>
        Public Shared Function Sayi(modul As String, ad As String) As Integer
            Dim sonuc As Integer
            Return If(Integer.TryParse(Metin(modul, ad), sonuc), sonuc, 0)
        End Function

        ''' <summary>All the parameters of a module, by name.</summary>
        Public Shared Function Modul(modulAdi As String) As Dictionary(Of String, String)
            Dim sonuc As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each r As DataRow In Data.Eta.VeriErisim.Tablo("SELECT PARADI, PARDEGER FROM " & Islemler.SirketName & "..PARAMETRE WITH(NOLOCK) WHERE PARMODUL=@MODUL", "@MODUL", modulAdi).Rows
                sonuc(r(0).ToString.Trim) = If(IsDBNull(r(1)), "", r(1).ToString.Trim)
            Next
            Return sonuc
        End Function
    End Class

    ''' <summary>Checks of the company's settings that a save must pass.</summary>
    Public NotInheritable Class Controls
        Private Sub New()
        End Sub

        ''' <summary>
        ''' True when a record of the module may be dated so: the date is a date and lies in no closed
        ''' period of the company's DONEMKILIT rows (DKMODUL = the module, or 0 for every module).
        ''' Otherwise shows why and returns False.
        ''' </summary>
        Public Shared Function DonemKontrol(tarih As Object, modul As Moduller) As Boolean
            Dim msg As New Editors.Messages(Islemler.ApplicationName)
            If tarih Is Nothing OrElse IsDBNull(tarih) OrElse Not IsDate(tarih) Then
                msg.Mesaj("Lütfen geçerli bir tarih giriniz ...", True)
                Return False
            End If
            Dim gun = CDate(tarih).Date
            Dim kapali = Data.Eta.VeriErisim.Tablo("SELECT TOP 1 DKBASTAR, DKBITTAR FROM " & Islemler.SirketName & "..DONEMKILIT WITH(NOLOCK) WHERE DKMODUL IN (0, @MODUL) AND DKBASTAR<=@TARIH AND DKBITTAR>=@TARIH ORDER BY DKBASTAR",
                                                   "@MODUL", CInt(modul), "@TARIH", gun).Rows
            If kapali.Count > 0 Then
                msg.Mesaj(gun.ToString("dd.MM.yyyy") & " tarihi kapalı bir döneme (" & CDate(kapali(0)(0)).ToString("dd.MM.yyyy") & " - " & CDate(kapali(0)(1)).ToString("dd.MM.yyyy") & ") düşüyor." & vbCrLf & "Bu tarihle kayıt yapılamaz ...", True)
                Return False
            End If
            Return True
        End Function
    End Class
End Namespace

' The parameters by module, as the forms name them: ParamList.<module>.<name> (PARMODUL.PARADI).
' Modules, so that a file importing ParamList reaches the names bare.
Namespace Obredex.Params.ParamList
    Public Module Siparis
        Private Function S(ad As String) As Integer
            Return Parametreler.Sayi(NameOf(Siparis), ad)
        End Function

        Private Function M(ad As String) As String
            Return Parametreler.Metin(NameOf(Siparis), ad)
        End Function

        ''' <summary>1: order lines need a sample approval before they go on.</summary>
        Public ReadOnly Property GNumuneOnayZorunlu As Integer
            Get
                Return S(NameOf(GNumuneOnayZorunlu))
            End Get
        End Property
        ''' <summary>1: sales order lines may name a lot.</summary>
        Public ReadOnly Property GSatisSiparisPartiGiriseIzinVer As Integer
            Get
                Return S(NameOf(GSatisSiparisPartiGiriseIzinVer))
            End Get
        End Property
        Public ReadOnly Property GAlisSiparisiTerminTarihiZorunlu As Integer
            Get
                Return S(NameOf(GAlisSiparisiTerminTarihiZorunlu))
            End Get
        End Property
        Public ReadOnly Property GSatisSiparisiTerminTarihiZorunlu As Integer
            Get
                Return S(NameOf(GSatisSiparisiTerminTarihiZorunlu))
            End Get
        End Property
        Public ReadOnly Property GPlasiyerKoduZorunlu As Integer
            Get
                Return S(NameOf(GPlasiyerKoduZorunlu))
            End Get
        End Property
        Public ReadOnly Property GIhracKayitliZorunlu As Integer
            Get
                Return S(NameOf(GIhracKayitliZorunlu))
            End Get
        End Property
        Public ReadOnly Property GFisOzelKodZorunlu1 As Integer
            Get
                Return S(NameOf(GFisOzelKodZorunlu1))
            End Get
        End Property
        Public ReadOnly Property GFisOzelKodZorunlu2 As Integer
            Get
                Return S(NameOf(GFisOzelKodZorunlu2))
            End Get
        End Property
        Public ReadOnly Property GFisOzelKodZorunlu3 As Integer
            Get
                Return S(NameOf(GFisOzelKodZorunlu3))
            End Get
        End Property
        ''' <summary>1: special code 1 must be one of its list.</summary>
        Public ReadOnly Property GFisOzelKodGiriseIzinVerme1 As Integer
            Get
                Return S(NameOf(GFisOzelKodGiriseIzinVerme1))
            End Get
        End Property
        Public ReadOnly Property GFisOzelKodGiriseIzinVerme2 As Integer
            Get
                Return S(NameOf(GFisOzelKodGiriseIzinVerme2))
            End Get
        End Property
        Public ReadOnly Property GFisOzelKodGiriseIzinVerme3 As Integer
            Get
                Return S(NameOf(GFisOzelKodGiriseIzinVerme3))
            End Get
        End Property
        Public ReadOnly Property GSatisSiparisFinansYayinIzinVer As Integer
            Get
                Return S(NameOf(GSatisSiparisFinansYayinIzinVer))
            End Get
        End Property
        Public ReadOnly Property GSatisOdemePlaniZorunlu As Integer
            Get
                Return S(NameOf(GSatisOdemePlaniZorunlu))
            End Get
        End Property
        Public ReadOnly Property GAlisSiparisiMiktarsizGiriseIzinVer As Integer
            Get
                Return S(NameOf(GAlisSiparisiMiktarsizGiriseIzinVer))
            End Get
        End Property
        Public ReadOnly Property GSatisSiparisiMiktarsizGiriseIzinVer As Integer
            Get
                Return S(NameOf(GSatisSiparisiMiktarsizGiriseIzinVer))
            End Get
        End Property
        Public ReadOnly Property GAlisSiparisiBedelsizGiriseIzinVer As Integer
            Get
                Return S(NameOf(GAlisSiparisiBedelsizGiriseIzinVer))
            End Get
        End Property
        Public ReadOnly Property GSatisSiparisiBedelsizGiriseIzinVer As Integer
            Get
                Return S(NameOf(GSatisSiparisiBedelsizGiriseIzinVer))
            End Get
        End Property
        ''' <summary>1: an order may be saved without a warehouse.</summary>
        Public ReadOnly Property KAnaDepoKoduBosOlabilir As Integer
            Get
                Return S(NameOf(KAnaDepoKoduBosOlabilir))
            End Get
        End Property
        ''' <summary>The export-registered option a new order starts with (its index).</summary>
        Public ReadOnly Property KIhracKayitli As Integer
            Get
                Return S(NameOf(KIhracKayitli))
            End Get
        End Property
        ''' <summary>The customer a new purchase order starts with.</summary>
        Public ReadOnly Property KDefaultAlisCari As String
            Get
                Return M(NameOf(KDefaultAlisCari))
            End Get
        End Property
        ''' <summary>The customer a new sales order starts with.</summary>
        Public ReadOnly Property KDefaultSatisCari As String
            Get
                Return M(NameOf(KDefaultSatisCari))
            End Get
        End Property
        Public ReadOnly Property KFisOzelKodOnDegerOzelKod1 As String
            Get
                Return M(NameOf(KFisOzelKodOnDegerOzelKod1))
            End Get
        End Property
        Public ReadOnly Property KFisOzelKodOnDegerOzelKod2 As String
            Get
                Return M(NameOf(KFisOzelKodOnDegerOzelKod2))
            End Get
        End Property
        Public ReadOnly Property KFisOzelKodOnDegerOzelKod3 As String
            Get
                Return M(NameOf(KFisOzelKodOnDegerOzelKod3))
            End Get
        End Property
        ''' <summary>The salesperson a new order starts with.</summary>
        Public ReadOnly Property KPlasiyerKodu As String
            Get
                Return M(NameOf(KPlasiyerKodu))
            End Get
        End Property
    End Module

    Public Module Teklif
        ''' <summary>1: users see only the records of their salespersons (and their level).</summary>
        Public ReadOnly Property GPlasiyerErisimKisitlama As Integer
            Get
                Return Parametreler.Sayi(NameOf(Teklif), NameOf(GPlasiyerErisimKisitlama))
            End Get
        End Property
    End Module

    Public Module Depo
        ''' <summary>The warehouse a new order starts with.</summary>
        Public ReadOnly Property KAnaDepoKodu As String
            Get
                Return Parametreler.Metin(NameOf(Depo), NameOf(KAnaDepoKodu))
            End Get
        End Property
    End Module

    Public Module Satinalma
        ''' <summary>1: the quantities of a purchase order made from requests may still be changed.</summary>
        Public ReadOnly Property SatınalmaMiktarDegisiklikIzinVer As Integer
            Get
                Return Parametreler.Sayi(NameOf(Satinalma), NameOf(SatınalmaMiktarDegisiklikIzinVer))
            End Get
        End Property
    End Module
End Namespace
