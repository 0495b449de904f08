Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace Obredex.Data.Eta.Repository
    ''' <summary>Lookup lists shared by the editors below: a key column ID and a caption column ADI.</summary>
    Friend NotInheritable Class Liste
        Private Sub New()
        End Sub

        Friend Shared Function Yeni(Of T)() As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(T))
            dt.Columns.Add("ADI", GetType(String))
            Return dt
        End Function

        ''' <summary>Binds a lookup's settings to the list, showing the caption only.</summary>
        Friend Shared Sub Bagla(ayar As RepositoryItemLookUpEdit, dt As DataTable, baslik As String)
            ayar.DataSource = dt
            ayar.ValueMember = "ID"
            ayar.DisplayMember = "ADI"
            ayar.Columns.Clear()
            ayar.Columns.Add(New LookUpColumnInfo("ADI", baslik))
            ayar.ShowHeader = False
            ayar.ShowFooter = False
            ayar.NullText = ""
        End Sub
    End Class

    ''' <summary>A grid cell editor that shows a line's code type (SIPHARKODTIP) by name.</summary>
    Public Class KodTipGrid
        Inherits RepositoryItemLookUpEdit

        ''' <summary>The names the order lists give the code types (every value of Enums.Eta.KodTipi).</summary>
        Private Shared ReadOnly Adlar As New Dictionary(Of Integer, String) From {{1, "Stok Kartı"}, {2, "Hizmet Kartı"}, {3, "Açıklama"}}

        Public Sub New()
            Dim dt = Liste.Yeni(Of Integer)()
            For Each a In Adlar
                dt.Rows.Add(a.Key, a.Value)
            Next
            Liste.Bagla(Me, dt, "Kod Tipi")
        End Sub
    End Class
End Namespace

Namespace Obredex.Data.PrileZo.Repository
    ''' <summary>
    ''' The delivery types (BASLIKTAN, order module, subject 3: the number and its name). Creating one
    ''' reads the list again and binds the editor to it, keeping the editor's value; an order stores
    ''' the number (SIPFISACIKLAMA2, as text).
    ''' </summary>
    Public Class TeslimatTip
        Friend Const Konu As Integer = 3

        Public Sub New(komut As SqlCommand, editor As LookUpEdit)
            Dim deger = editor.EditValue
            Eta.Repository.Liste.Bagla(editor.Properties, Liste(komut), "Teslimat Şekli")
            editor.EditValue = deger
        End Sub

        ''' <summary>The delivery types in number order; the number as text, as the orders keep it.</summary>
        Public Shared Function Liste(komut As SqlCommand) As DataTable
            Dim dt = Eta.Repository.Liste.Yeni(Of String)()
            For Each satir As DataRow In Eta.VeriErisim.Tablo(komut, "SELECT BASITEMNO, BASKOD FROM " & Eta.VeriErisim.Sirket("BASLIKTAN") & " WITH(NOLOCK) " &
                                                               "WHERE BASMODUL=@MODUL AND BASKONU=@KONU ORDER BY BASITEMNO",
                                                               "@MODUL", CInt(Enums.Moduller.Tum_Siparisler), "@KONU", Konu).Rows
                dt.Rows.Add(satir("BASITEMNO").ToString.Trim, satir("BASKOD").ToString.Trim)
            Next
            Return dt
        End Function
    End Class
End Namespace

Namespace Obredex.Data.TTech.Repository
    ''' <summary>The delivery types of an order form's editor (see PrileZo.Repository.TeslimatTip).</summary>
    Public Class TeslimatTip
        Inherits PrileZo.Repository.TeslimatTip

        Public Sub New(komut As SqlCommand, editor As LookUpEdit)
            MyBase.New(komut, editor)
        End Sub
    End Class

    ''' <summary>A grid cell editor that shows an order's delivery type (SIPFISACIKLAMA2) by name.</summary>
    Public Class TeslimatTipGrid
        Inherits RepositoryItemLookUpEdit

        Public Sub New(komut As SqlCommand)
            Eta.Repository.Liste.Bagla(Me, PrileZo.Repository.TeslimatTip.Liste(komut), "Teslimat Şekli")
        End Sub
    End Class
End Namespace
