Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Loads T-SQL scripts through SQL Server (here its stand-in): each batch between GO lines in turn.
''' Usage: Yukleyici.exe "connection string" file.sql…
''' </summary>
Module Yukleyici
    Function Main(args As String()) As Integer
        Using baglanti As New SqlConnection(args(0))
            baglanti.Open()
            For Each dosya In args.Skip(1)
                For Each parca In Regex.Split(File.ReadAllText(dosya), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    If parca.Trim = "" Then Continue For
                    Try
                        Using komut As New SqlCommand(parca, baglanti)
                            komut.ExecuteNonQuery()
                        End Using
                    Catch ex As SqlException
                        Console.Error.WriteLine(dosya & ": " & ex.Errors(0).Message & vbLf & parca.Trim)
                        Return 1
                    End Try
                Next
            Next
        End Using
        Return 0
    End Function
End Module
