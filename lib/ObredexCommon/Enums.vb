Namespace Obredex.Enums
    ''' <summary>
    ''' The program's modules, as stored in the module columns of the databases (KISITMODUL,
    ''' STKMODUL, ACIKMODUL, ADRMODUL, TEKAKTMODUL, EBATMODUL, SABITMODUL ...). Names that the forms
    ''' use for the same records share one number; the first name of a number is its display name.
    ''' </summary>
    Public Enum Moduller
        ''' <summary>Stock cards (EBATMODUL 1, PARTIKAYPROG 1).</summary>
        Stok = 1
        ''' <summary>Customer cards: their addresses (ADRMODUL), pictures, accounting defaults (MUHKONTMODUL).</summary>
        Cari = 2
        Kartlar = 2
        CariKart = 2
        Ticari_Fatura = 2
        ''' <summary>Orders: one number for the slip, its lines, lists, special codes, counters (SABITMODUL 17), properties (STKMODUL 17) and logs.</summary>
        Siparis = 17
        Tum_Siparisler = 17
        Siparisler = 17
        SiparisFisi = 17
        SipSat = 17
        SatSip = 17
        ''' <summary>Customer addresses picked for a stock delivery.</summary>
        CariStok = 5
        ''' <summary>Prospective customers (salesperson-side cards): their addresses, pictures, accounting defaults.</summary>
        PotMusteri = 6
        FiyatTalep = 6
        ''' <summary>A customer card opened from an order for an unregistered customer.</summary>
        SipFaturasız = 7
        ''' <summary>Jobs: captions of the order list's special codes.</summary>
        Is_ = 20
        ''' <summary>Purchase and sales delivery notes.</summary>
        AlisSatisIrsaliye = 22
        ''' <summary>Sales quotes: the source of an order made from a quote.</summary>
        SatTek = 40
        ''' <summary>Purchase requests: the source of a purchase order made from requests (SIPFISKAYNAK 43).</summary>
        SatinAlmaTalep = 43
    End Enum

    ''' <summary>The product editions (master SIRKET.UYGULAMA).</summary>
    Public Enum Uygulama
        ETA = 0
        VELRODEX = 1
        STA = 2
        Siemens = 3
        Uretim = 4
        TFONONLINE = 5
        TFKO = 6
        UOM = 7
        Eticaret = 8
        eTransfer = 9
        ''' <summary>The standard edition: the company tables (CARKART, STKKART ...), no Netsis tables.</summary>
        Standart = 10
    End Enum

    ''' <summary>The keys of an order's SIPFISTOPLAM rows (SPTKONU): the header fields kept one row each.</summary>
    Public Enum FSKYeni
        FatIskYuzde = 31
        IhracKaydiDurumu = 63
        AdrFatAdrNo = 80
        AdrSevkYet = 81
        AdrSevkTelNo = 82
        AdrFatYet = 83
        AdrFatTelNo = 84
        AdrFatBir = 85
        AdrFatAdr2 = 86
        AdrFatAdr3 = 87
        AdrFatUlk = 88
        AdrFatIl = 89
        AdrFatIlc = 90
        AdrFatPosKodu = 91
        TasiyiciAdi = 6417
        VergiKimlikTipi = 6418
        VergiKimlikNumarasiVkn = 6419
        SurucuAdi = 6421
        SurucuSoyadi = 6422
        SurucuTcKimlikNosu = 6423
        AracPlakasi = 6424
        TeslimEdenAdiSoyadi = 6753
        TasiyiciKod = 6757
        SurucuKodu = 6758
        ''' <summary>The deposit's currency code (SPTACIKLAMA1) and amount (SPTTUTAR).</summary>
        KaporaDovizKodu = 6759
    End Enum

    ''' <summary>The states of a purchase request, as its activities record them.</summary>
    Public Enum SatinAlmaTalepleri
        ''' <summary>3: an order was placed for the request.</summary>
        Siparişte = 3
    End Enum
End Namespace

Namespace Obredex.Enums.Design
    ''' <summary>The modules of the print designs (OBREDEX_DESIGN.DESMODUL).</summary>
    Public Enum Moduller
        Siparis = 1
        Siparisler = 2
        SiparisGiris = 3
        Irsaliye = 4
        Fatura = 5
        SiparisMail = 6
    End Enum
End Namespace
