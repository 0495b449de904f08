Namespace Obredex.Enums
    ''' <summary>The program's modules, as stored in the module columns of the databases.</summary>
    Public Enum Moduller
        SIPARIS = 3
    End Enum

    ''' <summary>The product editions (master SIRKET.UYGULAMA).</summary>
    Public Enum Uygulama
        ETA = 0
        VELRODEX = 1
    End Enum
End Namespace
