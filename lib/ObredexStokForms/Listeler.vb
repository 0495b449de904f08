Imports ObredexCommon
Imports ObredexCommon.Obredex.Forms

' The stock pickers of the order lines, on the one picker base ListeFormu (Result properties spelt
' as their columns).

''' <summary>Barcode picker: STKBARKOD, of one stock card or (empty code) of all.</summary>
Public Class FrmListStkBarkod
    Inherits ListeFormu(Of FrmListStkBarkod.BarkodSonuc)

    Public Class BarkodSonuc
        Public Property BARKODKOD As String = ""
        Public Property STKKOD As String = ""
        Public Property STKCINSI As String = ""
    End Class

    Public Sub New(coklu As Boolean)
        Me.New("", coklu)
    End Sub

    Public Sub New(stkKod As String, coklu As Boolean)
        MyBase.New("Barkodlar" & If(stkKod <> "", " - " & stkKod, ""),
                   "SELECT B.STKBARKOD AS BARKODKOD, B.STKBARSTKKOD AS STKKOD, ISNULL(K.STKCINSI,'') AS STKCINSI FROM " & Islemler.SirketName & "..STKBARKOD B WITH(NOLOCK) LEFT JOIN " &
                   Islemler.SirketName & "..STKKART K WITH(NOLOCK) ON K.STKKOD=B.STKBARSTKKOD WHERE " & If(If(stkKod, "") = "", "1=1", "B.STKBARSTKKOD=@STKKOD"),
                   {"B.STKBARKOD", "B.STKBARSTKKOD", "K.STKCINSI"}, "B.STKBARKOD", coklu)
        If If(stkKod, "") <> "" Then Parametre("@STKKOD", stkKod)
    End Sub
End Class

''' <summary>Detail code picker: the STKDETAY codes of a kind (Enums.Eta.StokDetayTip = STKDETTIP), of one stock card or of all.</summary>
Public Class FrmListStkDet
    Inherits ListeFormu(Of FrmListStkDet.DetaySonuc)

    Public Class DetaySonuc
        Public Property DETAYKOD As String = ""
        Public Property STKKOD As String = ""
        Public Property STKCINSI As String = ""
    End Class

    Public Sub New(tip As Integer, coklu As Boolean)
        Me.New("", tip, coklu)
    End Sub

    Public Sub New(stkKod As String, tip As Integer, coklu As Boolean)
        MyBase.New(If(tip = 2, "Benzer Kodlar", "Özel Kodlar") & If(stkKod <> "", " - " & stkKod, ""),
                   "SELECT D.STKDETBKOD AS DETAYKOD, D.STKDETSKOD AS STKKOD, ISNULL(K.STKCINSI,'') AS STKCINSI FROM " & Islemler.SirketName & "..STKDETAY D WITH(NOLOCK) LEFT JOIN " &
                   Islemler.SirketName & "..STKKART K WITH(NOLOCK) ON K.STKKOD=D.STKDETSKOD WHERE D.STKDETTIP=@TIP" & If(If(stkKod, "") = "", "", " AND D.STKDETSKOD=@STKKOD"),
                   {"D.STKDETBKOD", "D.STKDETSKOD", "K.STKCINSI"}, "D.STKDETBKOD", coklu)
        Parametre("@TIP", tip)
        If If(stkKod, "") <> "" Then Parametre("@STKKOD", stkKod)
    End Sub
End Class

''' <summary>Lot picker: the PARTI rows of a stock card (PARTIKAYPROG 1).</summary>
Public Class FrmListParti
    Inherits ListeFormu(Of FrmListParti.PartiSonuc)

    Public Class PartiSonuc
        Public Property PARTIKOD As String = ""
    End Class

    Public Sub New(stkKod As String, coklu As Boolean)
        MyBase.New("Partiler - " & stkKod, "SELECT PARTIKOD, PARTIKAYKOD AS STKKOD FROM " & Islemler.SirketName & "..PARTI WITH(NOLOCK) WHERE PARTIKAYPROG=1" &
                   If(If(stkKod, "") = "", "", " AND PARTIKAYKOD=@STKKOD"), {"PARTIKOD"}, "PARTIKOD", coklu)
        If If(stkKod, "") <> "" Then Parametre("@STKKOD", stkKod)
    End Sub
End Class

''' <summary>Order slip type picker: SIPGENFISTIP rows of a direction (1 purchase, 2 sales) and kind (1 opening, 2 closing).</summary>
Public Class FrmSipFisTipList
    Inherits ListeFormu(Of FrmSipFisTipList.FisTipSonuc)

    Public Class FisTipSonuc
        Public Property FISTIPNO As Integer
        Public Property ACIKLAMA As String = ""
    End Class

    Public Sub New(gcFlag As Integer, acKapa As Integer)
        MyBase.New("Sipariş Fiş Tipleri", "SELECT G.SIPGENFTNO AS FISTIPNO, ISNULL(T.SIPFTACIKLAMA,'') AS ACIKLAMA FROM " & Islemler.SirketName & "..SIPGENFISTIP G WITH(NOLOCK) LEFT JOIN " &
                   Islemler.SirketName & "..SIPFISTIP T WITH(NOLOCK) ON T.SIPFTNO=G.SIPGENFTNO WHERE G.SIPGENFTTIP=@GC AND G.SIPGENFTACKAPA=@AK",
                   {"T.SIPFTACIKLAMA"}, "G.SIPGENFTNO", False)
        Parametre("@GC", gcFlag)
        Parametre("@AK", acKapa)
    End Sub
End Class
