''' <summary>The delivery-note slip types for an order direction; Result(0).FisTipNo is the one picked.</summary>
Public Class FrmIrsFisTipList
    Inherits FisTipListesi

    ''' <param name="secili">The type selected when the list opens (0: the first).</param>
    Public Sub New(gcFlag As Obredex.Enums.Eta.Gcflag, secili As Integer)
        MyBase.New(EvrakTanim.Irsaliye, gcFlag, secili)
    End Sub
End Class

''' <summary>Makes delivery notes from orders (see FrmEvrakOlustur).</summary>
Public Class FrmIrsaliyestir
    Inherits FrmEvrakOlustur

    ''' <summary>SiparisTam: the whole open rest of the order(s); Siparisler: lines and quantities chosen.</summary>
    Public Enum IrsModul
        SiparisTam = 1
        Siparisler = 2
    End Enum

    Public Sub New(sipRefNolar As List(Of Integer), baglan As SqlConnection, modul As IrsModul, sirket As String, fisTipi As Integer)
        MyBase.New(EvrakTanim.Irsaliye, sipRefNolar, baglan, modul = IrsModul.SiparisTam, sirket, fisTipi)
    End Sub
End Class

''' <summary>A delivery note with its lines.</summary>
Public Class FrmIrsaliye
    Inherits FrmEvrakGoster

    Public Sub New()
        MyBase.New(EvrakTanim.Irsaliye)
    End Sub

    ''' <summary>Shows the delivery note with the reference.</summary>
    Public Sub eski_irsaliye(refNo As Integer)
        Getir(refNo)
    End Sub
End Class
