' Holds the row type, flag enums and refresh logic for a DevExpress form that lists order lines.
' SiparisKalemListesiniYenileAsync builds the table on a worker thread and applies it back on the
' form only when ListeYetkisiOnaylandi is set and the form is still alive. The toolbar button
' refreshes through YenilemeYoneticisi when one exists, otherwise through Liste, and reports any
' failure with Msg.Hata.
Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One order line together with its header fields (FisOzkod1–3 and the Fis currency values);
    ''' GcFlag carries the GC value for the line.
    ''' </summary>
    Public Class Result
        Public Property RefNo As Integer

        Public Property GcFlag As GC

        Public Property TakipNo As String

        Public Property [StkKod] As String

        Public Property [Birim] As String

        Public Property [PartiNo] As String

        Public Property [SeriNo1] As String

        Public Property Depo As String

        Public Property HarDepo As String

        Public Property [StkCinsi] As String


        ''' <summary>
        ''' Siparis Miktari   
        ''' </summary>
        Public Property Miktar As Decimal
        Public Property Miktar2 As Decimal
        Public Property Miktar3 As Decimal
        Public Property Miktar4 As Decimal
        Public Property Miktar5 As Decimal

        ''' <summary>
        ''' Kalan Miktar
        ''' </summary>
        Public Property KalMiktar As Decimal


        ''' <summary>
        ''' Teslim Edilen Miktar
        ''' </summary>
        Public Property TesMiktar As Decimal

        Public Property Fiyat As Decimal

        Public Property Tutar As Decimal

        Public Property KDV As Decimal

        Public Property DovizFiyati As Decimal

        Public Property DovizKodu As String

        Public Property DovizKuru As Decimal

        Public Property DovizTutari As Decimal

        Public Property CarKod As String

        Public Property CarUnvan As String

        Public Property FisOzkod1 As String

        Public Property FisOzkod2 As String

        Public Property FisOzkod3 As String

        Public Property FisDovtar As String

        Public Property FisDovkur As Decimal

        Public Property FisDovkod As String

        Public Property FisDovtur As String

    End Class
    ''' <summary>
    ''' Tumu sits beside Alis and Satis as a separate value, so code reading GcFlag must handle all
    ''' three.
    ''' </summary>
    Public Enum GC
        Tumu
        Alis
        Satis
    End Enum

    Public Enum TeslimTipi
        Bekliyor
        TeslimEdildi
        [Tumu]
    End Enum


    ''' <summary>
    ''' Returns without doing anything when ListeYetkisiOnaylandi is False, so no table is fetched
    ''' or applied.
    ''' </summary>
    Private Async Function SiparisKalemListesiniYenileAsync() As Task
        If ListeYetkisiOnaylandi Then
            ' Task.Run keeps the table fetch off the UI thread; the Await resumes on the caller's
            ' context before SiparisKalemTablosunuUygula touches the form.
            Dim result = Await Task.Run(AddressOf SiparisKalemListesiTablosunuGetir)
            ' The form can be closed while the fetch runs; applying the result to a disposed form
            ' would fail, so the result is dropped.
            If Me.IsDisposed OrElse Me.Disposing Then
                Exit Function
            End If
            Me.SiparisKalemTablosunuUygula(result)
        End If
    End Function


    Private Async Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            ' With no YenilemeYoneticisi, the synchronous Liste path is used instead and the async
            ' refresh is skipped.
            If YenilemeYoneticisi Is Nothing Then
                Me.Liste()
                Exit Sub
            End If
            Await YenilemeYoneticisi.YenileAsync(True)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
