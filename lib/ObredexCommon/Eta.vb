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
