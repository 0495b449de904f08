Imports System.Data.SqlClient

Namespace Obredex.Calculate
    ''' <summary>
    ''' Line totals of the document forms: amount, five cascading discounts (each a percentage or an
    ''' amount), special consumption tax (ÖTV), VAT with prices including or excluding it, VAT
    ''' withholding; and the per-currency totals of a document.
    ''' </summary>
    Public Class Toplamlar
        ''' <summary>A line's input.</summary>
        Public Class Values
            Public Property Miktar As Decimal
            ''' <summary>Unit price; when 0, DovFiyat × DovKur is used.</summary>
            Public Property Fiyat As Decimal
            Public Property DovFiyat As Decimal
            Public Property DovKur As Decimal
            ''' <summary>Discount percentages, applied one after the other. A level with 0 % takes its amount below.</summary>
            Public Property IskYuz1 As Decimal
            Public Property IskYuz2 As Decimal
            Public Property IskYuz3 As Decimal
            Public Property IskYuz4 As Decimal
            Public Property IskYuz5 As Decimal
            Public Property IskTut1 As Decimal
            Public Property IskTut2 As Decimal
            Public Property IskTut3 As Decimal
            Public Property IskTut4 As Decimal
            Public Property IskTut5 As Decimal
            Public Property KdvYuz As Decimal
            ''' <summary>True when the price already includes VAT (and ÖTV); False when they come on top.</summary>
            Public Property KdvDahil As Boolean
            Public Property OtvYuz As Decimal
            ''' <summary>Part of the VAT that the buyer withholds, percent.</summary>
            Public Property TevkifatYuz As Decimal
        End Class

        ''' <summary>A line's totals.</summary>
        Public Class Results
            ''' <summary>Quantity × price, before discounts.</summary>
            Public Property Tutar As Decimal
            Public Property IskontoYuz1 As Decimal
            Public Property IskontoYuz2 As Decimal
            Public Property IskontoYuz3 As Decimal
            Public Property IskontoYuz4 As Decimal
            Public Property IskontoYuz5 As Decimal
            Public Property IskontoTutari1 As Decimal
            Public Property IskontoTutari2 As Decimal
            Public Property IskontoTutari3 As Decimal
            Public Property IskontoTutari4 As Decimal
            Public Property IskontoTutari5 As Decimal
            ''' <summary>The five discounts together.</summary>
            Public Property ToplamIskonto As Decimal
            ''' <summary>Amount after the discounts, and per unit.</summary>
            Public Property NetTutar As Decimal
            Public Property NetFiyat As Decimal
            Public Property OtvMatrahi As Decimal
            Public Property OtvTutari As Decimal
            Public Property KdvMatrahi As Decimal
            Public Property KdvTutari As Decimal
            Public Property TevkifatTutari As Decimal
            ''' <summary>What the line costs the buyer: VAT base + VAT - withheld VAT.</summary>
            Public Property GenelTutar As Decimal
        End Class

        ''' <summary>A line's foreign-currency input.</summary>
        Public Class DovValues
            Public Property Miktar As Decimal
            Public Property DovFiyat As Decimal
            Public Property DovKur As Decimal
            Public Property DovKod As String = ""
        End Class

        ''' <summary>Column names of the per-currency table.</summary>
        Public Class DovFieldName
            Public Property DovKodFielName As String = "DOVKOD"
            Public Property DovKurFielName As String = "DOVKUR"
            Public Property DovTutarFielName As String = "DOVTUTAR"
        End Class

        Public Function Calculate(v As Values) As Results
            Dim r As New Results
            Dim fiyat = If(v.Fiyat = 0 AndAlso v.DovFiyat <> 0, v.DovFiyat * v.DovKur, v.Fiyat)
            r.Tutar = v.Miktar * fiyat

            Dim yuzler = {v.IskYuz1, v.IskYuz2, v.IskYuz3, v.IskYuz4, v.IskYuz5}
            Dim tutarlar = {v.IskTut1, v.IskTut2, v.IskTut3, v.IskTut4, v.IskTut5}
            Dim kalan = r.Tutar
            For i = 0 To 4
                If yuzler(i) <> 0 Then
                    tutarlar(i) = kalan * yuzler(i) / 100D
                ElseIf tutarlar(i) <> 0 Then
                    yuzler(i) = If(kalan = 0, 0D, tutarlar(i) / kalan * 100D)
                End If
                kalan -= tutarlar(i)
            Next
            r.IskontoYuz1 = yuzler(0) : r.IskontoYuz2 = yuzler(1) : r.IskontoYuz3 = yuzler(2) : r.IskontoYuz4 = yuzler(3) : r.IskontoYuz5 = yuzler(4)
            r.IskontoTutari1 = tutarlar(0) : r.IskontoTutari2 = tutarlar(1) : r.IskontoTutari3 = tutarlar(2) : r.IskontoTutari4 = tutarlar(3) : r.IskontoTutari5 = tutarlar(4)
            r.ToplamIskonto = r.Tutar - kalan
            r.NetTutar = kalan
            r.NetFiyat = If(v.Miktar = 0, 0D, kalan / v.Miktar)

            If v.KdvDahil Then
                r.KdvMatrahi = kalan / (1D + v.KdvYuz / 100D)
                r.KdvTutari = kalan - r.KdvMatrahi
                r.OtvMatrahi = r.KdvMatrahi / (1D + v.OtvYuz / 100D)
                r.OtvTutari = r.KdvMatrahi - r.OtvMatrahi
            Else
                r.OtvMatrahi = kalan
                r.OtvTutari = kalan * v.OtvYuz / 100D
                r.KdvMatrahi = kalan + r.OtvTutari
                r.KdvTutari = r.KdvMatrahi * v.KdvYuz / 100D
            End If
            r.TevkifatTutari = r.KdvTutari * v.TevkifatYuz / 100D
            r.GenelTutar = r.KdvMatrahi + r.KdvTutari - r.TevkifatTutari
            Return r
        End Function

        ''' <summary>
        ''' One row per currency code (blank codes left out, in code order): the sum of quantity ×
        ''' foreign price, and the rate weighted by those amounts (the last rate given where the
        ''' amounts are 0).
        ''' </summary>
        Public Function CalculateDoviz(satirlar As List(Of DovValues), adlar As DovFieldName) As DataTable
            If adlar Is Nothing Then adlar = New DovFieldName
            Dim dt As New DataTable
            dt.Columns.Add(adlar.DovKodFielName, GetType(String))
            dt.Columns.Add(adlar.DovKurFielName, GetType(Decimal))
            dt.Columns.Add(adlar.DovTutarFielName, GetType(Decimal))
            Dim gruplar = satirlar.Where(Function(s) Not String.IsNullOrWhiteSpace(s.DovKod)).
                GroupBy(Function(s) s.DovKod.Trim.ToUpperInvariant).OrderBy(Function(g) g.Key)
            For Each grup In gruplar
                Dim tutar = grup.Sum(Function(s) s.Miktar * s.DovFiyat)
                Dim kur As Decimal
                If tutar <> 0 Then
                    kur = grup.Sum(Function(s) s.Miktar * s.DovFiyat * s.DovKur) / tutar
                Else
                    kur = grup.Select(Function(s) s.DovKur).LastOrDefault(Function(k) k <> 0)
                End If
                dt.Rows.Add(grup.First.DovKod.Trim, kur, tutar)
            Next
            Return dt
        End Function
    End Class

    ''' <summary>Quantity conversions between a stock card's first and second unit.</summary>
    Public Class Hesapla
        ''' <summary>Which unit the given quantity is in.</summary>
        Public Enum MiktarType
            Miktar = 1
            Miktar1 = 1
            Miktar2 = 2
        End Enum

        ''' <summary>A quantity in both units.</summary>
        Public Class Miktars
            Public Property Miktar As Decimal
            Public Property Miktar2 As Decimal
        End Class

        ''' <summary>
        ''' Converts with the card's factor (STKKART): second = first × STKBRM2CAR ÷ STKBRM2BOL, a 0
        ''' factor counting as 1. A card without a second unit gives 0 in the second unit.
        ''' </summary>
        Public Function MiktarConvert(tip As MiktarType, miktar As Decimal, stkKod As String, komut As SqlCommand) As Miktars
            Dim dt = Data.Eta.VeriErisim.Tablo(komut, "SELECT TOP 1 ISNULL(STKBIRIM2,'') STKBIRIM2, ISNULL(STKBRM2CAR,0) STKBRM2CAR, ISNULL(STKBRM2BOL,0) STKBRM2BOL FROM " &
                                               Data.Eta.VeriErisim.Sirket("STKKART") & " WITH(NOLOCK) WHERE STKKOD=@STKKOD", "@STKKOD", If(stkKod, "").Trim)
            Dim sonuc As New Miktars
            If tip = MiktarType.Miktar2 Then sonuc.Miktar2 = miktar Else sonuc.Miktar = miktar
            If dt.Rows.Count = 0 OrElse dt.Rows(0)("STKBIRIM2").ToString.Trim = "" Then Return sonuc
            Dim carpan = Data.Eta.VeriErisim.Sayi(dt.Rows(0)("STKBRM2CAR"))
            Dim bolen = Data.Eta.VeriErisim.Sayi(dt.Rows(0)("STKBRM2BOL"))
            If carpan = 0 Then carpan = 1
            If bolen = 0 Then bolen = 1
            If tip = MiktarType.Miktar2 Then
                sonuc.Miktar = miktar * bolen / carpan
            Else
                sonuc.Miktar2 = miktar * carpan / bolen
            End If
            Return sonuc
        End Function
    End Class
End Namespace
