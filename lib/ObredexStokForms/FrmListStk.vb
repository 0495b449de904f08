Imports ObredexCommon
Imports ObredexCommon.Obredex.Forms

''' <summary>Stock card picker: lists STKKART of the company database.</summary>
Public Class FrmListStk
    Inherits ListeFormu(Of FrmListStk.StkSonuc)

    Public Class StkSonuc
        Public Property STKKOD As String
        Public Property STKCINSI As String
    End Class

    Public Sub New(coklu As Boolean)
        ' A pick yields StkSonuc, whose two properties carry the STKKOD and STKCINSI columns of
        ' the same names; coklu is passed to the base unchanged.
        MyBase.New("Stok Kartları", "SELECT STKKOD, STKCINSI, STKOZKOD5 FROM " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE 1=1",
                   {"STKKOD", "STKCINSI"}, "STKKOD", coklu)
    End Sub
End Class
