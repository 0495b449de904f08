Imports System.IO

''' <summary>The cloud database's connection settings and the web address of the surveys.</summary>
Public Class TicariConfig
    Public Property BulutDataSource As String
    Public Property BulutInitialCatalog As String
    Public Property BulutUserId As String
    Public Property BulutUserPassword As String
    Public Property BulutTimeOut As Integer
    Public Property BulutSirketName As String
    Public Property BulutUrl As String
End Class

Namespace Araclar
    Public Class Islemler
        ''' <summary>The settings file's name in a folder.</summary>
        Public Const TicariConfigDosyasi As String = "ObredexTicari.config"

        ''' <summary>
        ''' Reads the settings file (one "Name=Value" line per property of TicariConfig) in the given
        ''' folder, the program's folder for ""; Nothing where there is none.
        ''' </summary>
        Public Shared Function GetObredexTicariConfig(path As String) As TicariConfig
            Dim klasor = If(String.IsNullOrWhiteSpace(path), AppDomain.CurrentDomain.BaseDirectory, path)
            Dim dosya = IO.Path.Combine(klasor, TicariConfigDosyasi)
            If Not File.Exists(dosya) Then Return Nothing
            Dim config As New TicariConfig
            For Each satir In File.ReadAllLines(dosya)
                Dim i = satir.IndexOf("="c)
                If i <= 0 OrElse satir.TrimStart.StartsWith("#") Then Continue For
                Dim ozellik = GetType(TicariConfig).GetProperty(satir.Substring(0, i).Trim)
                If ozellik IsNot Nothing Then ozellik.SetValue(config, Convert.ChangeType(satir.Substring(i + 1).Trim, ozellik.PropertyType))
            Next
            Return config
        End Function
    End Class
End Namespace
