Imports System.Data.SqlClient
Imports ObredexCommon

''' <summary>The program's start: sets up the session, then runs the main window.</summary>
Public Module Program
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for its dialogs and
    ''' clipboard.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' If the session cannot be set up, the error is shown and the program ends without opening
        ' the main window.
        Try
            OturumAc()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.UygulamaAdi, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Application.Run(New frmPanel)
    End Sub

    ''' <summary>
    ''' Fills the Islemler session: names and connection from the settings (app.config), the
    ''' user, the edition and module switches, the user and salesperson lists from the master and company databases.
    ''' </summary>
    Public Sub OturumAc()
        Islemler.ApplicationName = My.Settings.UygulamaAdi
        Islemler.ApplicationPath = Application.StartupPath
        Islemler.SirketName = My.Settings.SirketName
        Islemler.MasterName = My.Settings.MasterName
        Islemler.KulKod = My.Settings.KulKod
        ' One connection, opened here and left open on Islemler.Command, serves Tablo below and
        ' the queries of the main window.
        Islemler.Command = New SqlCommand With {.Connection = New SqlConnection(My.Settings.Baglanti)}
        Islemler.Command.Connection.Open()
        Dim kullanicilar = Tablo("SELECT * FROM " & Islemler.MasterName & "..KULLANICI WITH(NOLOCK) WHERE KULAKTIF=1 ORDER BY KULKOD")
        ' Quotes in the code are doubled for the Select filter, so AB'C becomes KULKOD='AB''C'.
        ' Only active users are in the list, so an inactive code fails below.
        Dim kullanici = kullanicilar.Select("KULKOD='" & Islemler.KulKod.Replace("'", "''") & "'")
        If kullanici.Length = 0 Then Throw New ApplicationException("Kullanıcı bulunamadı: " & Islemler.KulKod)
        Obredex.Data.DataFill.Nesne(Islemler.KulInfo, kullanici(0))
        Islemler.KulAdi = Islemler.KulInfo.KULADI
        Islemler.DtKullanicilar = kullanicilar
        Islemler.DtPlasiyerler = Tablo("SELECT SATKOD AS SATPLSKOD, SATUNVAN AS SATPLSUNVAN FROM " & Islemler.SirketName & "..SATKART WITH(NOLOCK) ORDER BY SATKOD")
        ' The company name goes in as @SIRKET through Tablo's second argument.
        Dim sirket = Tablo("SELECT * FROM " & Islemler.MasterName & "..SIRKET WITH(NOLOCK) WHERE SIRKETKOD=@SIRKET", Islemler.SirketName)
        If sirket.Rows.Count = 0 Then Throw New ApplicationException("Şirket bulunamadı: " & Islemler.SirketName)
        ' The UYGULAMA column is cast straight to the edition enum, so its stored number must be
        ' one of that enum's values.
        Islemler.Uygulama = CType(sirket.Rows(0)("UYGULAMA"), Obredex.Enums.Uygulama)
        Dim config As New SirketConfig
        Obredex.Data.DataFill.Nesne(config, sirket.Rows(0))
        Islemler.Config = New List(Of SirketConfig) From {config}
    End Sub

    Private Function Tablo(sql As String, Optional sirket As String = Nothing) As DataTable
        Dim dt As New DataTable
        Using adp As New SqlDataAdapter(sql, Islemler.Command.Connection)
            If sirket IsNot Nothing Then adp.SelectCommand.Parameters.AddWithValue("@SIRKET", sirket)
            adp.Fill(dt)
        End Using
        Return dt
    End Function
End Module
