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
End Module
