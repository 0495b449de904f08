Imports System.Data.SqlClient

Namespace Obredex.Yetki
    ''' <summary>
    ''' The user's rights, from the master database's KULYETKI rows of the user's permission code:
    ''' a row names the right's group (YETKIMODUL = the enum's name) and the right (YETKIISLEM = the
    ''' member's name, '*' for every right of the group). Read once, at the first check.
    ''' </summary>
    Public Class Controls
        Private ReadOnly _yetkiKod As String
        Private ReadOnly _command As SqlCommand
        Private _haklar As HashSet(Of String)

        Public Sub New(yetkiKod As String, command As SqlCommand)
            _yetkiKod = If(yetkiKod, "").Trim
            _command = command
        End Sub

        ''' <summary>A sales-order right; with mesaj, a refusal is shown to the user.</summary>
        Public Function Siparis(islem As Yetki.Siparis, Optional mesaj As Boolean = False) As Boolean
            Return Var(islem, mesaj, "Sipariş")
        End Function

        ''' <summary>A purchasing right; with mesaj, a refusal is shown to the user.</summary>
        Public Function Satinalma(islem As Yetki.Satinalma, Optional mesaj As Boolean = False) As Boolean
            Return Var(islem, mesaj, "Satınalma")
        End Function

        ''' <summary>A customer-card right; with mesaj, a refusal is shown to the user.</summary>
        Public Function Cari(islem As Yetki.Cari, Optional mesaj As Boolean = False) As Boolean
            Return Var(islem, mesaj, "Cari")
        End Function

        Private Function Var(islem As [Enum], mesaj As Boolean, grupAdi As String) As Boolean
            Dim grup = islem.GetType.Name
            Dim ad = [Enum].GetName(islem.GetType, islem)
            Dim haklar = Yukle()
            If haklar.Contains(grup & "|*") OrElse haklar.Contains(grup & "|" & ad) Then Return True
            If mesaj Then Call New Editors.Messages(Islemler.ApplicationName).Mesaj("Bu işlem için yetkiniz bulunmamaktadır ..." & vbCrLf & "(" & grupAdi & ": " & ad.Replace("_", " ") & ")", True)
            Return False
        End Function

        Private Function Yukle() As HashSet(Of String)
            If _haklar IsNot Nothing Then Return _haklar
            Dim haklar As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            If _yetkiKod <> "" Then
                Using baglanti As New SqlConnection(_command.Connection.ConnectionString),
                      komut As New SqlCommand("SELECT YETKIMODUL, YETKIISLEM FROM " & Islemler.MasterName & "..KULYETKI WITH(NOLOCK) WHERE YETKIKOD=@KOD", baglanti)
                    komut.Parameters.AddWithValue("@KOD", _yetkiKod)
                    baglanti.Open()
                    Using dr = komut.ExecuteReader
                        While dr.Read
                            haklar.Add(dr.GetString(0).Trim & "|" & dr.GetString(1).Trim)
                        End While
                    End Using
                End Using
            End If
            _haklar = haklar
            Return haklar
        End Function
    End Class

    ''' <summary>The sales-order rights (KULYETKI.YETKIMODUL 'Siparis').</summary>
    Public Enum Siparis
        ''' <summary>Open a new order.</summary>
        ALMA = 1
        ''' <summary>Add (save) an order.</summary>
        Ekle = 2
        ''' <summary>Save changes to an order.</summary>
        Duzelt = 3
        ''' <summary>Open an order to change it.</summary>
        Düzeltme = 4
        Sil = 5
        Yazdir = 6
        ''' <summary>Open the order list from the order form.</summary>
        LISTE = 7
        ''' <summary>Mark an order final.</summary>
        KesinSiparis = 8
        ''' <summary>See and enter unit prices and amounts in the order form.</summary>
        SatSSiparisTutar = 9
        ''' <summary>See and enter discount rates in the order form.</summary>
        SatSSiparisIskOran = 10
        ''' <summary>See prices in the order list's lines.</summary>
        SiparisListOku = 11
        ''' <summary>See prices in the order list.</summary>
        SiparisListYaz = 12
        ''' <summary>Open the order list.</summary>
        SiparisListesi = 13
        ''' <summary>Print from the order list.</summary>
        SatisSipYazdir = 14
        ''' <summary>See prices in the order line list.</summary>
        Siparis_Satis_Tutarlari_Goruntuleme_Yetkisi = 15
        ''' <summary>Open the order line list.</summary>
        Siparis_Satis_Listeleme_Yetkisi = 16
    End Enum

    ''' <summary>The purchasing rights (KULYETKI.YETKIMODUL 'Satinalma').</summary>
    Public Enum Satinalma
        ''' <summary>Open a new purchase order.</summary>
        Yeni = 1
        Ekle = 2
        Düzeltme = 4
        SiparisSil = 5
        Yazdir = 6
        Liste = 7
        KesinSiparis = 8
        AlSSiparisTutar = 9
        AlSSiparisIskOran = 10
        SiparisListOku = 11
        SiparisListYaz = 12
        SiparisListesi = 13
        SipListesiYazdir = 14
        SA_FiyatTutarlariGoruntuleme = 15
        SA_SiparisListeleme = 16
    End Enum

    ''' <summary>The customer-card rights (KULYETKI.YETKIMODUL 'Cari').</summary>
    Public Enum Cari
        KartListele = 1
    End Enum
End Namespace
