''' <summary>
''' Holds shared SQL fragments, each starting with AND, that filter rows by GRUP_KODU.
''' </summary>
Public Class NetsisStokGrup
  Public Shared SartHammadde As String = " AND GRUP_KODU NOT IN ('HIZMET')"
  Public Shared SartHizmet As String = " AND GRUP_KODU='HIZMET'"
  Public Shared SartSarf As String = " AND GRUP_KODU='S'"
End Class
