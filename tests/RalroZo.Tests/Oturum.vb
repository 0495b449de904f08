Imports System.Data.SqlClient
Imports System.Reflection
Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors

''' <summary>
''' The session as the program's start sets it up, and the messages the forms show, kept instead
''' of shown so that no dialog waits for a click.
''' </summary>
Public Module Oturum
    Public ReadOnly Mesajlar As New List(Of String)
    Private _hazir As Boolean

    ''' <summary>Sets the session up once; each test class calls it from its constructor.</summary>
    Public Sub Hazirla()
        If _hazir Then Return
        _hazir = True
        Program.OturumAc()
        Messages.Goster = Function(sahip, metin, baslik, tus, ikon)
                              Mesajlar.Add(metin)
                              Return DialogResult.OK
                          End Function
    End Sub

    ''' <summary>Shows a form as the program does and empties the kept messages.</summary>
    Public Function Ac(Of T As Form)(frm As T) As T
        Mesajlar.Clear()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Runs SQL on the program's connection string, with @P0, @P1… for the values.</summary>
    Public Function Sql(metin As String, ParamArray degerler As Object()) As Integer
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString), komut As New SqlCommand(metin, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@P" & i, degerler(i))
            Next
            baglanti.Open()
            Return komut.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The first column of the first row a query returns (Nothing where none), with @P0, @P1… for the values.</summary>
    Public Function Deger(metin As String, ParamArray degerler As Object()) As Object
        Using baglanti As New SqlConnection(Islemler.Command.Connection.ConnectionString), komut As New SqlCommand(metin, baglanti)
            For i = 0 To degerler.Length - 1
                komut.Parameters.AddWithValue("@P" & i, degerler(i))
            Next
            baglanti.Open()
            Return komut.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Presses a key on a control, as the keyboard does.</summary>
    Public Sub TusBas(c As Control, tus As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(tus)})
    End Sub

    ''' <summary>Once a form of type T is shown (a dialog the code opens), does what a user would there.</summary>
    Public Sub AcilincaYap(Of T As Form)(islem As Action(Of T))
        Dim bekle As EventHandler = Nothing
        bekle = Sub()
                    Dim frm = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) Not f.IsDisposed AndAlso f.Visible)
                    If frm Is Nothing Then Return
                    RemoveHandler Application.Idle, bekle
                    islem(frm)
                End Sub
        AddHandler Application.Idle, bekle
    End Sub
End Module
