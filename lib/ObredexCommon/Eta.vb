Namespace Obredex.Enums.Eta
    ''' <summary>The direction of an order, as stored in SIPFISGCFLAG / SIPHARGCFLAG.</summary>
    Public Enum Gcflag
        ''' <summary>1: an order we place with a supplier (purchase).</summary>
        GIDEN = 1
        ''' <summary>2: an order a customer places with us (sales).</summary>
        GELEN = 2
    End Enum

    ''' <summary>The kind of an order, as stored in SIPFISAKFLAG / SIPHARAKFLAG.</summary>
    Public Enum AkFlag
        ''' <summary>1: an opening order (açma), pending until delivered.</summary>
        ALACAK = 1
        ''' <summary>2: a closing order (kapama).</summary>
        BORC = 2
    End Enum
End Namespace

Namespace Obredex.Enums.Eta
    ''' <summary>What an order line's code names (SIPHARKODTIP); a blank type counts as a stock line.</summary>
    Public Enum KodTipi
        ''' <summary>1: a stock card (product).</summary>
        Stok = 1
        Stok_Kod = 1
        Urun = 1
        Kod = 1
        ''' <summary>2: a service card.</summary>
        Hizmet = 2
        Hizmet_Kod = 2
        ''' <summary>3: a variant line, which carries no quantity or tracking of its own.</summary>
        Varyant_Kod = 3
    End Enum

    ''' <summary>The kinds of a stock card's detail codes (STKDETTIP).</summary>
    Public Enum StokDetayTip
        ''' <summary>1: special (özel destek) codes.</summary>
        OzelDestek = 1
        OzDes = 1
        ''' <summary>2: similar-product codes.</summary>
        Benzer = 2
    End Enum

    ''' <summary>The same kinds as StokDetayTip, as the stock-neighbour queries name them (STKDETTIP).</summary>
    Public Enum StokYakinTipi
        OZELKOD = 1
        BENZERKOD = 2
    End Enum

    ''' <summary>The keys of an order line's TSIPHARTOPLAM rows (SHTKONU).</summary>
    Public Enum SipHarTopKonu
        ''' <summary>1: packaging.</summary>
        Ambalaj = 1
        ''' <summary>2: packaging quantity.</summary>
        AmbalajMiktar = 2
        ''' <summary>3: the line's properties text.</summary>
        Ozellik = 3
        ''' <summary>4: sample approval, 0/1.</summary>
        NumuneOnayi = 4
        ''' <summary>5: brand.</summary>
        Marka = 5
    End Enum
End Namespace
