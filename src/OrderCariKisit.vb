' Returns, as text, the ModulKontrol result for the SIPARIS module, using a Controls object built
' from KulInfo.KULKISITKOD and Islemler.Command.
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Kisit
Imports ObredexCommon.Obredex.Enums

Public Class OrderCariKisit
  Public Shared Function Sorgu() As String
    Dim kisit As New Controls(KulInfo.KULKISITKOD, Islemler.Command)
    Return kisit.ModulKontrol(Moduller.SIPARIS, 1).ToString
  End Function

End Class
