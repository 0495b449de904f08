Imports System.Data.SqlClient
Imports ObredexCommon.Obredex.Enums

Namespace Obredex.Kisit
    ''' <summary>
    ''' A user's data restriction: the conditions kept for the restriction code in the master
    ''' database's KULKISIT table, joined into a WHERE fragment.
    ''' </summary>
    Public Class Controls
        Private ReadOnly _kisitKod As String
        Private ReadOnly _command As SqlCommand

        Public Sub New(kisitKod As String, command As SqlCommand)
            _kisitKod = If(kisitKod, "").Trim
            _command = command
        End Sub

        ''' <summary>
        ''' The restriction of a module on one kind of record (1 = customer cards, CARKART) as
        ''' " AND (condition)..." to append after a WHERE; empty where the user has none.
        ''' </summary>
        Public Function ModulKontrol(modul As Moduller, tip As Integer) As String
            If _kisitKod = "" Then Return ""
            Dim sonuc As New Text.StringBuilder
            Using baglanti As New SqlConnection(_command.Connection.ConnectionString)
                baglanti.Open()
                Using komut As New SqlCommand("SELECT KISITSART FROM " & Islemler.MasterName & "..KULKISIT WHERE KISITKOD=@KOD AND KISITMODUL=@MODUL AND KISITTIP=@TIP ORDER BY KISITSIRA", baglanti)
                    komut.Parameters.AddWithValue("@KOD", _kisitKod)
                    komut.Parameters.AddWithValue("@MODUL", CInt(modul))
                    komut.Parameters.AddWithValue("@TIP", tip)
                    Using dr = komut.ExecuteReader
                        While dr.Read
                            sonuc.Append(" AND (").Append(dr.GetString(0)).Append(")")
                        End While
                    End Using
                End Using
            End Using
            Return sonuc.ToString
        End Function
    End Class
End Namespace
