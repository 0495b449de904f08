Imports System.ComponentModel
Imports System.Globalization

Namespace Obredex
    ''' <summary>Conversions the forms share: enums to lists, amounts to words, numbers to SQL text.</summary>
    Public Class Convert
        Private Shared ReadOnly Birler As String() = {"", "bir", "iki", "üç", "dört", "beş", "altı", "yedi", "sekiz", "dokuz"}
        Private Shared ReadOnly Onlar As String() = {"", "on", "yirmi", "otuz", "kırk", "elli", "altmış", "yetmiş", "seksen", "doksan"}
        Private Shared ReadOnly Binler As String() = {"", "bin", "milyon", "milyar", "trilyon", "katrilyon"}

        ''' <summary>
        ''' An enum's members as a lookup source: ID (the number) and NAME (its Description, or the
        ''' name with spaces for underscores); one row per number, named by its first member.
        ''' </summary>
        Public Function EnumToDatatable(tip As Type) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("NAME", GetType(String))
            Dim gorulen As New HashSet(Of Integer)
            For Each alan In tip.GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).OrderBy(Function(f) f.MetadataToken)
                Dim deger = System.Convert.ToInt32(alan.GetValue(Nothing))
                If Not gorulen.Add(deger) Then Continue For
                Dim aciklama = alan.GetCustomAttributes(GetType(DescriptionAttribute), False).Cast(Of DescriptionAttribute).FirstOrDefault
                dt.Rows.Add(deger, If(aciklama IsNot Nothing, aciklama.Description, alan.Name.Replace("_", " ").Trim))
            Next
            Return dt
        End Function

        ''' <summary>
        ''' An amount in Turkish words, as a printed document writes it: 1234.5 gives
        ''' "bin iki yüz otuz dört TL elli kuruş". Rounded to kuruş; a negative amount starts with "eksi".
        ''' </summary>
        Public Function TrYaziyaCevir(tutar As Decimal) As String
            tutar = Math.Round(tutar, 2, MidpointRounding.AwayFromZero)
            Dim eksi = tutar < 0
            tutar = Math.Abs(tutar)
            Dim lira = Decimal.Truncate(tutar)
            Dim kurus = CInt((tutar - lira) * 100)
            Dim parcalar As New List(Of String)
            If eksi Then parcalar.Add("eksi")
            parcalar.Add(If(lira = 0, "sıfır", Yazi(lira)))
            parcalar.Add("TL")
            If kurus > 0 Then
                parcalar.Add(Yazi(kurus))
                parcalar.Add("kuruş")
            End If
            Return String.Join(" ", parcalar)
        End Function

        ''' <summary>A positive whole number in words, by groups of three digits.</summary>
        Private Shared Function Yazi(sayi As Decimal) As String
            Dim gruplar As New List(Of Integer)
            While sayi > 0
                gruplar.Add(CInt(sayi Mod 1000))
                sayi = Decimal.Truncate(sayi / 1000)
            End While
            Dim kelimeler As New List(Of String)
            For i = gruplar.Count - 1 To 0 Step -1
                Dim g = gruplar(i)
                If g = 0 Then Continue For
                ' "bin", not "bir bin"
                If Not (i = 1 AndAlso g = 1) Then kelimeler.Add(UcHane(g))
                If Binler(i) <> "" Then kelimeler.Add(Binler(i))
            Next
            Return String.Join(" ", kelimeler)
        End Function

        ''' <summary>A number below a thousand in words ("yüz", not "bir yüz").</summary>
        Private Shared Function UcHane(sayi As Integer) As String
            Dim kelimeler As New List(Of String)
            Dim yuz = sayi \ 100
            If yuz > 0 Then
                If yuz > 1 Then kelimeler.Add(Birler(yuz))
                kelimeler.Add("yüz")
            End If
            If Onlar((sayi Mod 100) \ 10) <> "" Then kelimeler.Add(Onlar((sayi Mod 100) \ 10))
            If Birler(sayi Mod 10) <> "" Then kelimeler.Add(Birler(sayi Mod 10))
            Return String.Join(" ", kelimeler)
        End Function

        ''' <summary>A number as SQL and the databases write it: a dot for decimals, no grouping.</summary>
        Public Function DecimalToSting(deger As Decimal) As String
            Return deger.ToString(CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
