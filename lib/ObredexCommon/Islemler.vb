Imports System.Data.SqlClient

''' <summary>
''' The program's session: the open connection and its shared Command, the company and master
''' database names and the logged-in user. Sub Main fills it before any form opens.
''' </summary>
Public Class Islemler
    Public Shared Property ApplicationName As String = "RalroZo"
    ''' <summary>The program's folder.</summary>
    Public Shared Property ApplicationPath As String = ""
    ''' <summary>The program's shared folder on a server; empty where there is none.</summary>
    Public Shared Property ApplicationServerPath As String = ""
    ''' <summary>Company database, used as SirketName..TABLE.</summary>
    Public Shared Property SirketName As String = ""
    ''' <summary>Master database with users, rights and restrictions.</summary>
    Public Shared Property MasterName As String = ""
    ''' <summary>The shared command on the program's connection.</summary>
    Public Shared Property Command As SqlCommand
    Public Shared Property KulKod As String = ""
    ''' <summary>Folder of the users' saved grid layouts.</summary>
    Public Shared Property LayoutPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "RalroZo", "Layout")
    Public Shared Property KulAdi As String = ""
    Public Shared Property KulInfo As New KullaniciBilgi
    ''' <summary>The program's users (master KULLANICI).</summary>
    Public Shared Property DtKullanicilar As New DataTable
    ''' <summary>The salespersons (company SATKART).</summary>
    Public Shared Property DtPlasiyerler As New DataTable
    ''' <summary>The product edition this company runs.</summary>
    Public Shared Property Uygulama As Obredex.Enums.Uygulama
    ''' <summary>The company's module switches (master SIRKET); one row.</summary>
    Public Shared Property Config As New List(Of SirketConfig)
End Class

''' <summary>A company's row of the master SIRKET table: its module switches, 1 where on.</summary>
Public Class SirketConfig
    Public Property MdlCari As Integer
    Public Property MdlCrm As Integer
    Public Property MdlDepo As Integer
    Public Property MdlFatura As Integer
    Public Property MdlHizmet As Integer
    Public Property MdlIrsaliye As Integer
    Public Property MdlSatinAlmaTalep As Integer
    Public Property MdlSevk As Integer
    Public Property MdlSiparisBildirim As Integer
    Public Property MdlUrun As Integer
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
End Class
