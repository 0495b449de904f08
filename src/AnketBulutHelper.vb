' Reads customer rows from the current ERP database and creates, addresses and lists survey rows
' in a separate cloud database. The cloud connection, database name and public URL all come from a
' TicariConfig. GetTicariConfig finds that config by trying several candidate folders, and
' BuildBulutConnectionString and SurveySirketName turn it into a connection string and a database
' name. Table references are then built as bracketed [db]..[table] names. EnsureSurveyForCustomer
' ties these together: it loads the customer over the current connection, closes that connection,
' then inserts the survey and stores its URL over the cloud connection.
Imports System.Data
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler

Public Class AnketBulutHelper

    ''' <summary>
    ''' Each read rebuilds the cloud connection string from configuration and throws
    ''' InvalidOperationException when the cloud server or database is blank.
    ''' </summary>
    Public Shared ReadOnly Property ConnectionString As String
        Get
            Return SurveyConnectionString
        End Get
    End Property

    ''' <summary>
    ''' Connection string of the shared Command's connection, used here for the ERP-side customer
    ''' lookups.
    ''' </summary>
    Private Shared ReadOnly Property CurrentConnectionString As String
        Get
            Return Command.Connection.ConnectionString
        End Get
    End Property

    Private Shared ReadOnly Property SurveyConnectionString As String
        Get
            Dim config As TicariConfig = GetTicariConfig()
            Return BuildBulutConnectionString(config)
        End Get
    End Property

    ''' <summary>
    ''' Database name used to qualify ERP tables such as CARKART.
    ''' </summary>
    Private Shared ReadOnly Property CurrentSirketName As String
        Get
            Return ObredexCommon.Islemler.SirketName
        End Get
    End Property

    ''' <summary>
    ''' BulutSirketName wins when non-blank, otherwise BulutInitialCatalog, so a blank
    ''' BulutSirketName with catalog X gives X. A missing config or two blank values throws instead
    ''' of falling back to the current company.
    ''' </summary>
    Private Shared ReadOnly Property SurveySirketName As String
        Get
            Dim config As TicariConfig = GetTicariConfig()

            If config IsNot Nothing Then
                Dim bulutSirket As String = (If(config.BulutSirketName, "")).Trim()
                If Not String.IsNullOrWhiteSpace(bulutSirket) Then Return bulutSirket

                Dim bulutCatalog As String = (If(config.BulutInitialCatalog, "")).Trim()
                If Not String.IsNullOrWhiteSpace(bulutCatalog) Then Return bulutCatalog
            End If

            Throw New InvalidOperationException("BulutSirketName veya BulutInitialCatalog bos. Anket tablosu icin bulut sirket bilgisi okunamadi.")
        End Get
    End Property

    ''' <summary>
    ''' Returns the first config that has both BulutDataSource and BulutInitialCatalog filled. If
    ''' none qualifies, it returns the last non-null config seen, or Nothing when every path yields
    ''' Nothing.
    ''' </summary>
    Private Shared Function GetTicariConfig() As TicariConfig
        ' Candidate folders in priority order: the empty string, then the application and server
        ' paths (null mapped to empty), then the executable's startup folder.
        Dim paths As String() = New String() {
            "",
            If(ApplicationPath, ""),
            If(ApplicationServerPath, ""),
            Application.StartupPath
        }

        Dim fallbackConfig As TicariConfig = Nothing

        ' Distinct drops repeated paths, so the empty string is tried once even when
        ' ApplicationPath or ApplicationServerPath is null.
        For Each configPath As String In paths.Distinct()
            Dim currentConfig As TicariConfig = ObredexLisans.Araclar.Islemler.GetObredexTicariConfig(configPath)
            If currentConfig Is Nothing Then
                Continue For
            End If

            ' Kept even when incomplete, so a later incomplete config replaces an earlier one as
            ' the fallback.
            fallbackConfig = currentConfig

            If Not String.IsNullOrWhiteSpace(If(currentConfig.BulutDataSource, "")) _
                AndAlso Not String.IsNullOrWhiteSpace(If(currentConfig.BulutInitialCatalog, "")) Then
                Return currentConfig
            End If
        Next

        Return fallbackConfig
    End Function

    ''' <summary>
    ''' Refuses a blank server or database with an exception rather than producing a connection
    ''' string that would reach the ERP database.
    ''' </summary>
    Private Shared Function BuildBulutConnectionString(config As TicariConfig) As String
        If config Is Nothing Then
            Throw New InvalidOperationException("TicariConfig okunamadi. Bulut anket baglantisi olusturulamadi.")
        End If

        Dim dataSource As String = (If(config.BulutDataSource, "")).Trim()
        Dim initialCatalog As String = (If(config.BulutInitialCatalog, "")).Trim()
        Dim bulutKullanici As String = (If(config.BulutUserId, "")).Trim()
        ' The password is not trimmed, so any spaces in it are kept as entered.
        Dim bulutSifre As String = If(config.BulutUserPassword, "")
        ' A zero or negative timeout falls back to 15 seconds, so BulutTimeOut 0 gives
        ' ConnectTimeout 15 while 30 stays 30.
        Dim bulutTimeout As Integer = If(config.BulutTimeOut > 0, config.BulutTimeOut, 15)

        If String.IsNullOrWhiteSpace(dataSource) Then
            Throw New InvalidOperationException("BulutDataSource bos. Anket baglantisi mevcut ERP connection'a dusurulmedi.")
        End If

        If String.IsNullOrWhiteSpace(initialCatalog) Then
            Throw New InvalidOperationException("BulutInitialCatalog bos. Anket baglantisi mevcut ERP connection'a dusurulmedi.")
        End If

        Dim builder As New SqlConnectionStringBuilder()
        builder.DataSource = dataSource
        builder.InitialCatalog = initialCatalog
        builder.PersistSecurityInfo = True
        builder.TrustServerCertificate = True
        builder.ApplicationName = "ObredexOrder"
        builder.ConnectTimeout = bulutTimeout

        ' A blank user name selects Windows integrated authentication; otherwise an SQL login with
        ' the configured user and password is used.
        If String.IsNullOrWhiteSpace(bulutKullanici) Then
            builder.IntegratedSecurity = True
        Else
            builder.UserID = bulutKullanici
            builder.Password = bulutSifre
        End If

        Return builder.ConnectionString
    End Function

    ''' <summary>
    ''' Doubles any closing bracket inside the name, so a]b becomes [a]]b].
    ''' </summary>
    Private Shared Function SqlIdentifier(value As String) As String
        Return "[" & value.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Leaves the schema part empty, so database D and table T give [D]..[T], resolved against the
    ''' connecting user's default schema.
    ''' </summary>
    Private Shared Function TableName(databaseName As String, name As String) As String
        Return SqlIdentifier(databaseName) & ".." & SqlIdentifier(name)
    End Function

    Private Shared Function CurrentTableName(name As String) As String
        Return TableName(CurrentSirketName, name)
    End Function

    Private Shared Function SurveyTableName(name As String) As String
        Return TableName(SurveySirketName, name)
    End Function

    ''' <summary>
    ''' Trailing slashes are trimmed from BulutUrl so a base ending in / does not produce a double
    ''' slash. The culture value is appended as given, without URL encoding.
    ''' </summary>
    Public Shared Function SurveyUrl(guid As Guid, Optional ByVal culture As String = "tr") As String
        ' This reads the config through the same path search used for the connection.
        Dim ticariConfig As TicariConfig = GetTicariConfig()
        Dim bulutUrl As String = If(ticariConfig IsNot Nothing, If(ticariConfig.BulutUrl, ""), "")
        If String.IsNullOrWhiteSpace(bulutUrl) Then
            Throw New InvalidOperationException("BulutUrl bos. Anket adresi olusturulamadi.")
        End If
        Return bulutUrl.TrimEnd("/"c) & "/anket/" & guid.ToString() & "?culture=" & culture
    End Function

    ''' <summary>
    ''' Each call creates a new survey with a fresh GUID, so calling twice for the same customer
    ''' adds two rows. The ERP connection is closed before the cloud connection opens, so the two
    ''' are never held open together.
    ''' </summary>
    Public Shared Function EnsureSurveyForCustomer(cariKod As String, Optional ByVal culture As String = "tr", Optional ByVal category As String = "satis") As String
        Dim cari As Dictionary(Of String, Object)
        Using connection As New SqlConnection(CurrentConnectionString)
            connection.Open()
            cari = LoadCustomer(connection, cariKod)
        End Using
        ' An unknown customer code, or one excluded by the OrderCariKisit filter, stops here
        ' before anything is written to the survey database.
        If cari Is Nothing Then Throw New Exception("Cari bulunamadi.")

        Using connection As New SqlConnection(SurveyConnectionString)
            connection.Open()
            Dim surveyGuid As Guid = Guid.NewGuid()
            InsertSurvey(connection, surveyGuid, cari, culture, category)
            Dim url As String = SurveyUrl(surveyGuid, culture)
            ' Runs after the insert because it locates the row by the GUID that the insert stored.
            UpdateSurveyUrl(connection, surveyGuid, url)
            Return url
        End Using
    End Function

    ''' <summary>
    ''' Runs the same query as LoadCustomer but returns a DataTable with zero or one row.
    ''' </summary>
    Public Shared Function GetCustomerInfo(cariKod As String) As DataTable
        Using connection As New SqlConnection(CurrentConnectionString)
            connection.Open()
            ' OrderCariKisit.Sorgu() supplies extra filter text after WHERE 1=1, so a customer
            ' excluded by that filter is treated as not found.
            Dim selectQuery As String = "SELECT TOP 1 CARKOD, CARUNVAN FROM " & CurrentTableName("CARKART") & " WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=@CARKOD"

            Using command As New SqlCommand(selectQuery, connection)
                command.Parameters.AddWithValue("@CARKOD", cariKod.Trim())
                Dim table As New DataTable()
                Using adapter As New SqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads only the first matching row on the caller's open connection and returns Nothing when
    ''' no row matches. Values go into a dictionary so they remain usable after the reader and
    ''' connection close.
    ''' </summary>
    Private Shared Function LoadCustomer(connection As SqlConnection, cariKod As String) As Dictionary(Of String, Object)
        Dim selectQuery As String = "SELECT TOP 1 CARKOD, CARUNVAN FROM " & CurrentTableName("CARKART") & " WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & " AND CARKOD=@CARKOD"

        Using command As New SqlCommand(selectQuery, connection)
            command.Parameters.AddWithValue("@CARKOD", cariKod.Trim())
            Using reader As SqlDataReader = command.ExecuteReader()
                If Not reader.Read() Then Return Nothing

                Return New Dictionary(Of String, Object) From {
                    {"CARKOD", reader("CARKOD")},
                    {"CARUNVAN", reader("CARUNVAN")}
                }
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Normalises the category to one of two values: ' Servis ' becomes servis, while 'iade', null
    ''' or blank becomes satis.
    ''' </summary>
    Private Shared Sub InsertSurvey(connection As SqlConnection, surveyGuid As Guid, cari As Dictionary(Of String, Object), culture As String, category As String)
        category = (If(category, "")).Trim().ToLowerInvariant()
        If category <> "servis" Then category = "satis"
        Dim url As String = SurveyUrl(surveyGuid, culture)
        ' Form code and form version are fixed literals, and the send time comes from the database
        ' server clock through GETDATE().
        Dim sql As String = "INSERT INTO " & SurveyTableName("SIPMEMANKET") & " (SIPMEMANKETGUID, SIPMEMANKETCARKOD, SIPMEMANKETCARUNVAN, SIPMEMANKETURL, SIPMEMANKETKULTUR, SIPMEMANKETKATEGORI, SIPMEMANKETFORMKOD, SIPMEMANKETFORMVERS, SIPMEMANKETGONTRH) VALUES (@GUID, @CARKOD, @CARUNVAN, @URL, @KULTUR, @KATEGORI, 'F_SP_002', '2026.06', GETDATE())"

        Using command As New SqlCommand(sql, connection)
            command.Parameters.AddWithValue("@GUID", surveyGuid)
            ' ToString on a DBNull value yields an empty string, so a null code or title is stored
            ' as empty text.
            command.Parameters.AddWithValue("@CARKOD", cari("CARKOD").ToString().Trim())
            command.Parameters.AddWithValue("@CARUNVAN", cari("CARUNVAN").ToString().Trim())
            command.Parameters.AddWithValue("@URL", url)
            command.Parameters.AddWithValue("@KULTUR", culture)
            command.Parameters.AddWithValue("@KATEGORI", category)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Matching on the GUID limits the update to the row just inserted with that GUID.
    ''' </summary>
    Private Shared Sub UpdateSurveyUrl(connection As SqlConnection, surveyGuid As Guid, url As String)
        Dim sql As String = "UPDATE " & SurveyTableName("SIPMEMANKET") & " SET SIPMEMANKETURL=@URL WHERE SIPMEMANKETGUID=@GUID"
        Using command As New SqlCommand(sql, connection)
            command.Parameters.AddWithValue("@GUID", surveyGuid)
            command.Parameters.AddWithValue("@URL", url)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Lists active surveys, newest reference number first. A null showCompleted returns both
    ''' completed and open surveys, while a value filters on SIPMEMANKETTAMAM.
    ''' </summary>
    Public Shared Function ListSurveys(searchText As String, showCompleted As Boolean?) As DataTable
        Using connection As New SqlConnection(SurveyConnectionString)
            connection.Open()
            Dim selectQuery As String =
                "SELECT SIPMEMANKETREFNO, SIPMEMANKETCARKOD, SIPMEMANKETCARUNVAN, SIPMEMANKETURL, SIPMEMANKETKULTUR, SIPMEMANKETGONTRH, " &
                "SIPMEMANKETCVPTRH, SIPMEMANKETTAMAM, SIPMEMANKETYETADI, SIPMEMANKETYETTEL, SIPMEMANKETYETMAIL " &
                "FROM " & SurveyTableName("SIPMEMANKET") & " WITH(NOLOCK) " &
                "WHERE SIPMEMANKETAKTIF=1 AND (@TAMAM IS NULL OR SIPMEMANKETTAMAM=@TAMAM) AND (@ARA='' OR SIPMEMANKETCARKOD LIKE @LIKE OR SIPMEMANKETCARUNVAN LIKE @LIKE) " &
                "ORDER BY SIPMEMANKETREFNO DESC"

            Using command As New SqlCommand(selectQuery, connection)
                ' An empty searchText disables the text filter through @ARA=''. Otherwise the code
                ' or title must contain it, and % or _ inside it act as LIKE wildcards because
                ' they are not escaped.
                command.Parameters.AddWithValue("@ARA", searchText)
                command.Parameters.AddWithValue("@LIKE", "%" & searchText & "%")
                ' CObj gives both branches the type Object. DBNull makes @TAMAM IS NULL true,
                ' which switches the completion filter off.
                command.Parameters.AddWithValue("@TAMAM", If(showCompleted.HasValue, CObj(showCompleted.Value), DBNull.Value))
                Dim table As New DataTable()
                Using adapter As New SqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
                Return table
            End Using
        End Using
    End Function

End Class
