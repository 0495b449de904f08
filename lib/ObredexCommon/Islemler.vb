Imports System.Data.SqlClient

''' <summary>
''' The program's session: the open connection and its shared Command, the company and master
''' database names and the logged-in user. Sub Main fills it before any form opens. A Module, so
''' the forms reach its members both as Islemler.X and bare (Imports ObredexCommon).
''' </summary>
Public Module Islemler
    Public Property ApplicationName As String = "RalroZo"
    ''' <summary>The program's folder.</summary>
    Public Property ApplicationPath As String = ""
    ''' <summary>The program's shared folder on a server; empty where there is none.</summary>
    Public Property ApplicationServerPath As String = ""
    ''' <summary>Company database, used as SirketName..TABLE.</summary>
    Public Property SirketName As String = ""
    ''' <summary>Master database with users, rights and restrictions.</summary>
    Public Property MasterName As String = ""
    ''' <summary>The shared command on the program's connection.</summary>
    Public Property Command As SqlCommand
    Public Property KulKod As String = ""
    ''' <summary>Folder of the users' saved grid layouts.</summary>
    Public Property LayoutPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RalroZo", "Layout")
    Public Property KulAdi As String = ""
    Public Property KulInfo As New KullaniciBilgi
    ''' <summary>The program's users (master KULLANICI).</summary>
    Public Property DtKullanicilar As New DataTable
    ''' <summary>The salespersons (company SATKART).</summary>
    Public Property DtPlasiyerler As New DataTable
    ''' <summary>The product edition this company runs.</summary>
    Public Property Uygulama As Obredex.Enums.Uygulama
    ''' <summary>The company's module switches (master SIRKET); one row.</summary>
    Public Property Config As New List(Of SirketConfig)
    ''' <summary>The working date new records take; today unless the user picks another.</summary>
    Public Property CalismaTarihi As Date = Date.Today

    ''' <summary>The user's level (KULLANICI.KULSEVNO): a record whose level is below it is closed to the user.</summary>
    Public ReadOnly Property KulSevNo As Integer
        Get
            Return KulInfo.KULSEVNO
        End Get
    End Property

    ''' <summary>The user's department (KULLANICI.KULDEPARTMAN = TKULDEPARTMAN.DEPADI).</summary>
    Public ReadOnly Property KulDepartman As String
        Get
            Return KulInfo.KULDEPARTMAN
        End Get
    End Property

    ''' <summary>The session's folders. Unset ones lie under the server folder (or the program's folder where there is none).</summary>
    Public Class Path
        Private Shared _siparis, _siparisSikayet, _dizayn As String

        Private Shared Function Klasor(ParamArray parcalar As String()) As String
            Dim kok = If(ApplicationServerPath <> "", ApplicationServerPath, If(ApplicationPath <> "", ApplicationPath, AppDomain.CurrentDomain.BaseDirectory))
            Return IO.Path.Combine({kok}.Concat(parcalar).ToArray)
        End Function

        ''' <summary>Folder of the orders' documents, one subfolder per order reference; ends with a separator (callers append the reference).</summary>
        Public Shared Property SiparisPath As String
            Get
                Dim yol = If(_siparis, Klasor("Dokumanlar", "Siparis"))
                Return If(yol.EndsWith(IO.Path.DirectorySeparatorChar) OrElse yol.EndsWith("\"), yol, yol & IO.Path.DirectorySeparatorChar)
            End Get
            Set(value As String)
                _siparis = value
            End Set
        End Property

        ''' <summary>Folder of the customer complaints' documents, one subfolder per complaint.</summary>
        Public Shared Property SiparisSikayetPath As String
            Get
                Return If(_siparisSikayet, Klasor("Dokumanlar", "SiparisSikayet"))
            End Get
            Set(value As String)
                _siparisSikayet = value
            End Set
        End Property

        ''' <summary>Folder of the print designs; mail templates lie in its MailSablonlari subfolder.</summary>
        Public Shared Property DizaynPath As String
            Get
                Return If(_dizayn, Klasor("Dizayn"))
            End Get
            Set(value As String)
                _dizayn = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Decimal places the number columns show, by kind. Read once from the company's PARAMETRE rows
    ''' of module HaneBoy (PARADI = the kind's name); a kind without a row keeps its default.
    ''' </summary>
    Public Class HaneBoy
        Private Shared _degerler As Dictionary(Of String, Integer)

        Private Shared Function Deger(ad As String, varsayilan As Integer) As Integer
            If _degerler Is Nothing Then
                Dim okunan As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                If Command IsNot Nothing Then
                    For Each p In Obredex.Params.Parametreler.Modul("HaneBoy")
                        Dim n As Integer
                        If Integer.TryParse(p.Value, n) Then okunan(p.Key) = n
                    Next
                End If
                _degerler = okunan
            End If
            Dim d As Integer
            Return If(_degerler.TryGetValue(ad, d), d, varsayilan)
        End Function

        Public Shared ReadOnly Property Miktar As Integer
            Get
                Return Deger(NameOf(Miktar), 2)
            End Get
        End Property
        Public Shared ReadOnly Property Fiyat As Integer
            Get
                Return Deger(NameOf(Fiyat), 2)
            End Get
        End Property
        Public Shared ReadOnly Property Tutar As Integer
            Get
                Return Deger(NameOf(Tutar), 2)
            End Get
        End Property
        Public Shared ReadOnly Property DovizFiyat As Integer
            Get
                Return Deger(NameOf(DovizFiyat), 4)
            End Get
        End Property
        Public Shared ReadOnly Property DovizKur As Integer
            Get
                Return Deger(NameOf(DovizKur), 4)
            End Get
        End Property
        Public Shared ReadOnly Property DovizTutar As Integer
            Get
                Return Deger(NameOf(DovizTutar), 2)
            End Get
        End Property
    End Class

    ''' <summary>Properties of the company the records carry (PARAMETRE rows of module Genel).</summary>
    Public Class Ozellikler
        ''' <summary>The workplace code new orders take (SIPFISISYERI).</summary>
        Public Shared ReadOnly Property IsyeriKodu As String
            Get
                Return Obredex.Params.Parametreler.Metin("Genel", "IsyeriKodu")
            End Get
        End Property
    End Class
End Module

''' <summary>A company's row of the master SIRKET table: its module switches, on where the column holds 1.</summary>
Public Class SirketConfig
    Public Property MdlCari As Boolean
    Public Property MdlCrm As Boolean
    Public Property MdlDepo As Boolean
    Public Property MdlFatura As Boolean
    Public Property MdlHizliSatis As Boolean
    Public Property MdlHizmet As Boolean
    Public Property MdlIrsaliye As Boolean
    Public Property MdlObredexTeklif As Boolean
    Public Property MdlSatinAlmaTalep As Boolean
    Public Property MdlSevk As Boolean
    Public Property MdlSiparisBildirim As Boolean
    Public Property MdlUrun As Boolean
End Class

''' <summary>The logged-in user's row of the master database's user table.</summary>
Public Class KullaniciBilgi
    Public Property KULKOD As String = ""
    Public Property KULADI As String = ""
    ''' <summary>Permission code, the key of the user's rows in KULYETKI.</summary>
    Public Property KULYETKIKOD As String = ""
    ''' <summary>Restriction code, the key of the user's rows in KULKISIT; empty means none.</summary>
    Public Property KULKISITKOD As String = ""
    ''' <summary>1 for an administrator.</summary>
    Public Property KULYONETICI As Integer
    ''' <summary>The user's level; records whose level is below it are closed to the user.</summary>
    Public Property KULSEVNO As Integer
    Public Property KULDEPARTMAN As String = ""
    ''' <summary>The user's mail account: address, sender name, password, SMTP host and port, 1 for SSL.</summary>
    Public Property KULMAIL As String = ""
    Public Property KULMAILADI As String = ""
    Public Property KULMAILSIFRE As String = ""
    Public Property KULMAILHOST As String = ""
    Public Property KULMAILPORT As String = ""
    Public Property KULMAILSSL As Integer
End Class
