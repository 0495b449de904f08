Imports System.Data.SqlClient
Imports ObredexCommon

Public Class OrderCariKisitTests
    Public Sub New()
        Hazirla()
    End Sub

    ''' <summary>
    ''' Lists the test customers with OrderCariKisit.Sorgu appended between the LIKE and ORDER BY.
    ''' The query works both with and without a restriction, so the fragment fits there in either
    ''' case.
    ''' </summary>
    Private Shared Function Cariler() As List(Of String)
        Dim liste As New List(Of String)
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString),
              komut As New SqlCommand("SELECT CARKOD FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-KS%' " & OrderCariKisit.Sorgu() & " ORDER BY CARKOD", baglanti)
            baglanti.Open()
            Using dr = komut.ExecuteReader
                While dr.Read
                    liste.Add(dr.GetString(0))
                End While
            End Using
        End Using
        Return liste
    End Function

    <Fact>
    Public Sub KisitliKullaniciYalnizIzinliCarileriGorur()
        ' Leftover rows are cleared before inserting, so the same keys can be reused.
        Sql("DELETE FROM RALROZO..CARKART WHERE CARKOD LIKE 'TST-KS%'")
        Sql("DELETE FROM OBREDEXMASTER..KULKISIT WHERE KISITKOD='TSTKS'")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-KS1', 'Birinci', 'A')")
        Sql("INSERT INTO RALROZO..CARKART (CARKOD, CARUNVAN, CARGRUPKOD) VALUES ('TST-KS2', 'İkinci', 'B')")
        ' The restriction allows only group A, which is TST-KS1's group.
        Sql("INSERT INTO OBREDEXMASTER..KULKISIT (KISITKOD, KISITMODUL, KISITTIP, KISITSIRA, KISITSART) VALUES ('TSTKS', @P0, 1, 1, 'CARGRUPKOD=''A''')", CInt(Obredex.Enums.Moduller.SIPARIS))
        Dim eski = Islemler.KulInfo.KULKISITKOD
        Try
            ' An empty restriction code filters nothing, so both customers are listed. The old
            ' code is restored in Finally.
            Islemler.KulInfo.KULKISITKOD = ""
            Assert.Equal({"TST-KS1", "TST-KS2"}, Cariler())
            Islemler.KulInfo.KULKISITKOD = "TSTKS"
            Assert.Equal({"TST-KS1"}, Cariler())
        Finally
            Islemler.KulInfo.KULKISITKOD = eski
        End Try
    End Sub
End Class
