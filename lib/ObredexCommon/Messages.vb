Namespace Obredex.Editors
    ''' <summary>The program's message boxes, captioned with the application name.</summary>
    Public Class Messages
        Private ReadOnly _baslik As String
        Private ReadOnly _sahip As IWin32Window

        ''' <summary>
        ''' Shows a message and returns the answer; MessageBox.Show unless replaced (tests replace it
        ''' to answer without a dialog).
        ''' </summary>
        Public Shared Goster As Func(Of IWin32Window, String, String, MessageBoxButtons, MessageBoxIcon, DialogResult) =
            Function(sahip, metin, baslik, tus, ikon) MessageBox.Show(sahip, metin, baslik, tus, ikon)

        Public Sub New(baslik As String, Optional sahip As IWin32Window = Nothing)
            _baslik = baslik
            _sahip = sahip
        End Sub

        Public Sub Hata(ex As Exception)
            Goster(_sahip, ex.Message, _baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>Shows an information message.</summary>
        Public Sub Mesaj(metin As String, uyari As Boolean)
            Goster(_sahip, metin, _baslik, MessageBoxButtons.OK, If(uyari, MessageBoxIcon.Warning, MessageBoxIcon.Information))
        End Sub
    End Class
End Namespace
