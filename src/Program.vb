Imports System.Data.SqlClient
Imports ObredexCommon

''' <summary>The program's start: sets up the session, then runs the main window.</summary>
Public Module Program
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        OturumAc()
        Application.Run(New frmPanel)
    End Sub

    ''' <summary>Fills the Islemler session from the settings (app.config).</summary>
    Public Sub OturumAc()
        Islemler.ApplicationName = My.Settings.UygulamaAdi
        Islemler.SirketName = My.Settings.SirketName
        Islemler.MasterName = My.Settings.MasterName
        Islemler.KulKod = My.Settings.KulKod
        Islemler.Command = New SqlCommand With {.Connection = New SqlConnection(My.Settings.Baglanti)}
    End Sub
End Module
