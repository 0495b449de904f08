Namespace Ortak
    ''' <summary>
    ''' Database helpers shared by the components and the document forms: a new connection on the
    ''' program's database, queries with name/value parameter pairs, and null-safe reading.
    ''' </summary>
    Public NotInheritable Class Veri
        Private Sub New()
        End Sub

        ''' <summary>A table of the company database, as SirketName..TABLE.</summary>
        Public Shared Function Db(tablo As String) As String
            Return Obredex.Data.Eta.VeriErisim.Sirket(tablo)
        End Function

        ''' <summary>A new (closed) connection on the program's database.</summary>
        Public Shared Function YeniBaglanti() As SqlConnection
            Return New SqlConnection(Islemler.Command.Connection.ConnectionString)
        End Function

        ''' <summary>Runs a query on a new connection and returns its rows.</summary>
        Public Shared Function Tablo(sql As String, ParamArray prm As Object()) As DataTable
            Return Obredex.Data.Eta.VeriErisim.Tablo(sql, prm)
        End Function

        ''' <summary>Runs a query on the command's connection and transaction and returns its rows.</summary>
        Public Shared Function Tablo(kmt As SqlCommand, sql As String, ParamArray prm As Object()) As DataTable
            Return Obredex.Data.Eta.VeriErisim.Tablo(kmt, sql, prm)
        End Function

        ''' <summary>Runs a statement on the command's connection and transaction and returns the first value of its result (Nothing for none or NULL).</summary>
        Public Shared Function Deger(kmt As SqlCommand, sql As String, ParamArray prm As Object()) As Object
            Return Obredex.Data.Eta.VeriErisim.Deger(kmt, sql, prm)
        End Function

        ''' <summary>Runs a statement on the command's connection and transaction and returns the rows it changed.</summary>
        Public Shared Function Calistir(kmt As SqlCommand, sql As String, ParamArray prm As Object()) As Integer
            Return Obredex.Data.Eta.VeriErisim.Calistir(kmt, sql, prm)
        End Function

        ''' <summary>A number from a cell or editor value: empty, NULL or text that is no number give 0.</summary>
        Public Shared Function Sayi(v As Object) As Decimal
            If v Is Nothing OrElse IsDBNull(v) Then Return 0D
            Dim d As Decimal
            If TypeOf v Is String Then Return If(Decimal.TryParse(CStr(v), d), d, 0D)
            Try
                Return System.Convert.ToDecimal(v)
            Catch ex As Exception
                Return 0D
            End Try
        End Function

        ''' <summary>Text from a cell or editor value, trimmed; NULL gives "".</summary>
        Public Shared Function Metin(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return v.ToString.Trim
        End Function

        ''' <summary>A date from a cell or editor value; Nothing when empty or the 1900 placeholder.</summary>
        Public Shared Function Tarih(v As Object) As Date?
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Dim t As Date
            If TypeOf v Is Date Then
                t = CDate(v)
            ElseIf Not Date.TryParse(v.ToString, t) Then
                Return Nothing
            End If
            If t.Year <= 1900 Then Return Nothing
            Return t
        End Function
    End Class
End Namespace
