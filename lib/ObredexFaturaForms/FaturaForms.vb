''' <summary>The invoice slip types for an order direction; Result(0).FisTipNo is the one picked.</summary>
Public Class FrmFatFisTipList
    Inherits FisTipListesi

    ''' <param name="secili">The type selected when the list opens (0: the first).</param>
    Public Sub New(gcFlag As Obredex.Enums.Eta.Gcflag, secili As Integer)
        MyBase.New(EvrakTanim.Fatura, gcFlag, secili)
    End Sub
End Class

''' <summary>Makes invoices from orders (see FrmEvrakOlustur); lines not delivered yet are delivered by the invoice.</summary>
Public Class FrmFaturalastirma
    Inherits FrmEvrakOlustur

    ''' <summary>SiparisTam: the whole open rest of the order(s); Siparisler: lines and quantities chosen.</summary>
    Public Enum FatModul
        SiparisTam = 1
        Siparisler = 2
    End Enum

    Public Sub New(sipRefNolar As List(Of Integer), baglan As SqlConnection, modul As FatModul, sirket As String, fisTipi As Integer)
        MyBase.New(EvrakTanim.Fatura, sipRefNolar, baglan, modul = FatModul.SiparisTam, sirket, fisTipi)
    End Sub
End Class

''' <summary>An invoice with its lines.</summary>
Public Class FrmFatura
    Inherits FrmEvrakGoster

    Public Sub New()
        MyBase.New(EvrakTanim.Fatura)
    End Sub

    ''' <summary>Shows the invoice with the reference.</summary>
    Public Sub EskiFatura(refNo As Integer)
        Getir(refNo)
    End Sub
End Class
