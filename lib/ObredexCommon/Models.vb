' The data layer's save and pick models: one property per column, named as the column. Strings start
' as "" and dates as 1900-01-01 (the databases' "no date"), so an unset field is stored as the
' column's own default.

Namespace Obredex.Data.Eta.Models.ModelSiparisGrup
    ''' <summary>
    ''' An order header as ManageSiparis.CreateSiparis saves it: the SIPFIS columns, the extras that
    ''' go to SIPFISTOPLAM rows (invoice address, delivery contact, export, discount, carrier, driver,
    ''' deposit) and to ACIKLAMALAR (contact), its lines and the lines' attributes.
    ''' </summary>
    Public Class SIPFIS
        Public Property SIPFISREFNO As Integer
        Public Property SIPFISTAR As Date = Tarih.Bos
        Public Property SIPFISTIPI As Integer
        Public Property SIPFISGCFLAG As Integer
        Public Property SIPFISAKFLAG As Integer
        Public Property SIPFISKAYONC As Integer
        Public Property SIPFISKAYNAK As Integer
        Public Property SIPFISREZERVFLAG As Integer
        Public Property SIPFISKARSILAFLAG As Integer = 1
        Public Property SIPFISTERMINTAR As Date = Tarih.Bos
        Public Property SIPFISVADETAR As Date = Tarih.Bos
        Public Property SIPFISGECERTAR As Date = Tarih.Bos
        Public Property SIPFISANADEPO As String = ""
        Public Property SIPFISCARKOD As String = ""
        Public Property SIPFISCARUNVAN As String = ""
        Public Property SIPFISEVRAKNO1 As String = ""
        Public Property SIPFISEVRAKNO2 As String = ""
        Public Property SIPFISHAZKOD As String = ""
        Public Property SIPFISHAZNOT As String = ""
        Public Property SIPFISHAZTAR As Date = Tarih.Bos
        Public Property SIPFISONAYKOD As String = ""
        Public Property SIPFISONAYTAR As Date = Tarih.Bos
        Public Property SIPFISONAYNOT As String = ""
        Public Property SIPFISKONTKOD As String = ""
        Public Property SIPFISKONTTAR As Date = Tarih.Bos
        Public Property SIPFISKONTNOT As String = ""
        Public Property SIPFISKDVORANI As Decimal
        Public Property SIPFISMALTOP As Decimal
        Public Property SIPFISBRUTTOPLAM As Decimal
        Public Property SIPFISKDVMATRAHI As Decimal
        Public Property SIPFISKDVTUTARI As Decimal
        Public Property SIPFISARATOPLAM As Decimal
        Public Property SIPFISGENTOPLAM As Decimal
        Public Property SIPFISTOPOTUT As Decimal
        Public Property SIPFISGENDOVTOP As Decimal
        ''' <summary>Line discounts of the whole order (without the order-wide discount).</summary>
        Public Property SIPFISKALINDYTOP As Decimal
        Public Property SIPFISDOVTAR As Date = Tarih.Bos
        Public Property SIPFISDOVKOD As String = ""
        Public Property SIPFISDOVTUR As String = ""
        Public Property SIPFISDOVKUR As Decimal
        Public Property SIPFISSEVNO As Integer
        Public Property SIPFISISYKOD As String = ""
        Public Property SIPFISADRESNO As Integer
        Public Property SIPFISADRES1 As String = ""
        Public Property SIPFISADRES2 As String = ""
        Public Property SIPFISADRES3 As String = ""
        Public Property SIPFISULKE As String = ""
        Public Property SIPFISIL As String = ""
        Public Property SIPFISILCE As String = ""
        Public Property SIPFISPOSTAKOD As String = ""
        Public Property SIPFISTCKIMLIKNO As String = ""
        Public Property SIPFISVERDAIRE As String = ""
        Public Property SIPFISVERHESNO As String = ""
        ''' <summary>Payment method text.</summary>
        Public Property SIPFISACIKLAMA1 As String = ""
        ''' <summary>Delivery type number (BASITEMNO of the delivery-type list), kept as text.</summary>
        Public Property SIPFISACIKLAMA2 As String = ""
        ''' <summary>Note.</summary>
        Public Property SIPFISACIKLAMA3 As String = ""
        Public Property SIPFISSATKOD As String = ""
        Public Property SIPFISKESINFLAG As Integer = 1
        Public Property SIPFISKAPALIFLAG As Integer
        Public Property SIPFISOZKOD1 As String = ""
        Public Property SIPFISOZKOD2 As String = ""
        Public Property SIPFISOZKOD3 As String = ""
        ' SIPFISTOPLAM rows (SPTKONU codes in Enums.FSKYeni)
        Public Property SIPFISADRSEVKTELEFON As String = ""
        Public Property SIPFISADRSEVKYETKILI As String = ""
        Public Property SIPFISFATADRNO As Integer
        Public Property SIPFISFATADR1 As String = ""
        Public Property SIPFISFATADR2 As String = ""
        Public Property SIPFISFATADR3 As String = ""
        Public Property SIPFISFATADRIL As String = ""
        Public Property SIPFISFATADRILCE As String = ""
        Public Property SIPFISFATADRPOSTA As String = ""
        Public Property SIPFISFATADRTELEFON As String = ""
        Public Property SIPFISFATADRULKE As String = ""
        Public Property SIPFISFATADRYETKILI As String = ""
        ''' <summary>Export status: the index of the form's option group, -1 for none.</summary>
        Public Property SIPFISIHRAC As Integer = -1
        ''' <summary>Order-wide discount amount; its percentage is stored beside it.</summary>
        Public Property SIPFISGENINDTOP As Decimal
        Public Property SIPFISTASKOD As String = ""
        Public Property SIPFISTASUNVAN As String = ""
        Public Property SIPFISVERKIMTIP As Integer = -1
        Public Property SIPFISVERKIMNO As String = ""
        Public Property SIPFISTESLIMEDEN As String = ""
        Public Property SIPFISSURUCUKODU As String = ""
        Public Property SIPFISSURUCUADI As String = ""
        Public Property SIPFISSURUCUSOYADI As String = ""
        Public Property SIPFISSURUCUTCNO As String = ""
        Public Property SIPFISARACPLAKA As String = ""
        Public Property SIPFISKAPORA As Decimal
        Public Property SIPFISKAPORADOVKOD As String = ""
        ''' <summary>Customer contact (ACIKLAMALAR row).</summary>
        Public Property SIPFISYETKILI As String = ""
        ''' <summary>The lines. An empty list on a saved order keeps its stored lines.</summary>
        Public Property SIPHAREKET As New List(Of SIPHAR)
        ''' <summary>The lines' attributes (TSTKHAROZELLIK); STKFISID becomes the order's ref no.</summary>
        Public Property SIPHAROZELLIK As New List(Of TSTKHAROZELLIK)
    End Class

    ''' <summary>An order line (SIPHAR row); brand, packaging and sample approval go to TSIPHARTOPLAM.</summary>
    Public Class SIPHAR
        Public Property SIPHARREFNO As Integer
        Public Property SIPHARSIRANO As Integer
        Public Property SIPHARTAR As Date = Tarih.Bos
        Public Property SIPHARTIPI As Integer
        Public Property SIPHARGCFLAG As Integer
        Public Property SIPHARAKFLAG As Integer
        Public Property SIPHARKAYONC As Integer
        Public Property SIPHARKAYNAK As Integer
        Public Property SIPHARCARKOD As String = ""
        Public Property SIPHAREVRAKNO As String = ""
        Public Property SIPHARTAKIPNO As String = ""
        ''' <summary>Enums.Eta.KodTipi: 1 stock, 2 service ...</summary>
        Public Property SIPHARKODTIP As Integer = 1
        Public Property SIPHARSTKKOD As String = ""
        Public Property SIPHARSTKCINS As String = ""
        Public Property SIPHARSTKBRM As String = ""
        Public Property SIPHARDEPOKOD As String = ""
        Public Property SIPHARBARKOD As String = ""
        Public Property SIPHAROZDESKOD As String = ""
        Public Property SIPHARBENZERKOD As String = ""
        Public Property SIPHARMIKTAR As Decimal
        Public Property SIPHARMIKTAR2 As Decimal
        Public Property SIPHARMIKTAR3 As Decimal
        ''' <summary>Quantity still to deliver (read from lists; a saved line starts with all of it).</summary>
        Public Property SIPHARKALMIKTAR As Decimal
        Public Property SIPHARFIYTIP As String = ""
        Public Property SIPHARFIYAT As Decimal
        Public Property SIPHARTUTAR As Decimal
        Public Property SIPHARNETFIYAT As Decimal
        Public Property SIPHARNETTUTAR As Decimal
        Public Property SIPHARDOVKOD As String = ""
        Public Property SIPHARDOVTUR As String = ""
        Public Property SIPHARDOVKUR As Decimal
        Public Property SIPHARDOVFIYAT As Decimal
        Public Property SIPHARDOVTUTAR As Decimal
        Public Property SIPHAROZKOD As String = ""
        Public Property SIPHARACIKLAMA As String = ""
        Public Property SIPHARACIKLAMA1 As String = ""
        Public Property SIPHARACIKLAMA2 As String = ""
        Public Property SIPHARACIKLAMA3 As String = ""
        Public Property SIPHARKDVYUZ As Decimal
        Public Property SIPHARISKYUZ1 As Decimal
        Public Property SIPHARISKYUZ2 As Decimal
        Public Property SIPHARISKYUZ3 As Decimal
        Public Property SIPHARISKYUZ4 As Decimal
        Public Property SIPHARISKYUZ5 As Decimal
        Public Property SIPHARISKYTUT1 As Decimal
        Public Property SIPHARISKYTUT2 As Decimal
        Public Property SIPHARISKYTUT3 As Decimal
        Public Property SIPHARISKYTUT4 As Decimal
        Public Property SIPHARISKYTUT5 As Decimal
        ''' <summary>This line's share of the order-wide discount.</summary>
        Public Property SIPHARDIGERIND As Decimal
        ''' <summary>Sum of the line's five discounts.</summary>
        Public Property SIPHARTOPLAMIND As Decimal
        Public Property SIPHARKDVMATRAH As Decimal
        Public Property SIPHARKDVTUTAR As Decimal
        Public Property SIPHARTOPLAMTUT As Decimal
        Public Property SIPHARVADETAR As Date = Tarih.Bos
        Public Property SIPHARTERMINTAR As Date = Tarih.Bos
        Public Property SIPHARPARTINO As String = ""
        Public Property SIPHARREZERVFLAG As Integer
        Public Property SIPHARKARSILAFLAG As Integer = 1
        Public Property SIPHAREBTEN As Decimal
        Public Property SIPHAREBTBOY As Decimal
        Public Property SIPHAREBTYUK As Decimal
        Public Property SIPHAREBTHCM As Decimal
        Public Property SIPHAREBTAGR As Decimal
        ''' <summary>Link to a purchase request (SATTALEP.TALID), 0 for none.</summary>
        Public Property SIPHAREKINT1 As Integer
        ' TSIPHARTOPLAM rows keyed by ref no and tracking no (SHTKONU in Enums.Eta.SipHarTopKonu)
        Public Property SIPHARMARKA As String = ""
        Public Property SIPHARAMBALAJ As String = ""
        Public Property SIPHARAMBALAJMIK As Decimal
        ''' <summary>Sample approval, 1 when asked.</summary>
        Public Property SIPHARNUMUNEONAY As Integer
    End Class

    ''' <summary>A line attribute (TSTKHAROZELLIK row) of a document: STKFISID is its ref no, STKMODUL its module.</summary>
    Public Class TSTKHAROZELLIK
        Public Property STKFISID As Integer
        Public Property STKMODUL As Integer
        Public Property STKHAROZSTKKOD As String = ""
        Public Property STKHAROZELLIK As String = ""
        Public Property STKHARDEGER As String = ""
        Public Property STKHARDEGER2 As String = ""
        Public Property STKHARDEGER3 As String = ""
        Public Property STKHARDEGER4 As String = ""
        Public Property STKHARDEGER5 As String = ""
    End Class
End Namespace

Namespace Obredex.Data.Eta.Models.ModelCariGrup
    ''' <summary>A card address (ADRESLER row): ADRKOD1 is the card code, ADRITEMNO the address number.</summary>
    Public Class ADRESLER
        Public Property ADRMODUL As Integer
        Public Property ADRKONU As Integer
        Public Property ADRTIP As Integer
        Public Property ADRKOD1 As String = ""
        Public Property ADRITEMNO As Integer
        Public Property ADRADRES1 As String = ""
        Public Property ADRADRES2 As String = ""
        Public Property ADRADRES3 As String = ""
        Public Property ADRULKE As String = ""
        Public Property ADRIL As String = ""
        Public Property ADRILCE As String = ""
        Public Property ADRPOSTAKOD As String = ""
        Public Property ADRYETKILI As String = ""
        Public Property ADRTEL1 As String = ""
    End Class
End Namespace

Namespace Obredex.Data.Eta.Models.ModelStokGrup
    ''' <summary>A stock card as ManageStok.CreateStok writes it (STKKART row).</summary>
    Public Class STKKART
        Public Property STKKOD As String = ""
        Public Property STKCINSI As String = ""
        Public Property STKCINSI2 As String = ""
        Public Property STKBIRIM As String = ""
        ''' <summary>1 while the card is in use.</summary>
        Public Property STKCALFLAG As Integer = 1
        Public Property STKSEVNO As Integer
    End Class
End Namespace

Namespace Obredex.Data.Eta.Models.ModelUretimGrup
    ''' <summary>A production recipe (TURTRECKART row) with its lines.</summary>
    Public Class TURTRECKART
        Public Property URTRECKOD As String = ""
        Public Property URTRECMAMKOD As String = ""
        Public Property URTRECMAMCINS As String = ""
        Public Property URTRECTIPI As Integer
        Public Property URTRECACIKLAMA As String = ""
        Public Property URTRECACIKLAMA2 As String = ""
        Public Property URTRECCALFLAG As Boolean = True
        Public Property TURTRECDETAY As New List(Of TURTRECDETAY)
    End Class

    ''' <summary>A recipe line (TURTRECDETAY row); URTRECPARENT places it in the tree ("1", "1.2" ...).</summary>
    Public Class TURTRECDETAY
        Public Property URTRECKOD As String = ""
        Public Property URTRECKEY As Integer
        Public Property URTRECPARENT As String = ""
        ''' <summary>1 a material, 2 a semi-product with a recipe of its own.</summary>
        Public Property URTRECSATIRTIP As Integer
        Public Property URTRECSTKKOD As String = ""
        Public Property URTRECSTKCINS As String = ""
        Public Property URTRECSTKBRM As String = ""
        Public Property URTRECSTKGRUP As String = ""
        Public Property URTRECMIKTAR As Decimal
        Public Property URTRECMIKTAR2 As Decimal
        Public Property URTRECMIKTAR3 As Decimal
        Public Property URTRECEN As Decimal
        Public Property URTRECBOY As Decimal
        Public Property URTRECKALINLIK As Decimal
        Public Property URTRECKALITE As String = ""
        Public Property URTRECACIKLAMA As String = ""
        Public Property URTRECISTASYON As String = ""
        Public Property URTRECOPR As String = ""
        Public Property URTRECOPRSURE As Decimal
        Public Property URTRECSETUPSURE As Decimal
        Public Property URTRECOPRMALIYET As String = ""
        Public Property URTRECFASONMALIYET As String = ""
    End Class
End Namespace

Namespace Obredex.Data.Eta.Models
    ''' <summary>Slip types of the order forms, as ManageFisTip reads them.</summary>
    Public Class MdlFisTip
        ''' <summary>An order slip type (SIPFISTIP row).</summary>
        Public Class Siparis
            Public Property SIPFTNO As Integer
            Public Property SIPFTACIKLAMA As String = ""
        End Class

        ''' <summary>
        ''' The general settings of an order slip type (SIPGENFISTIP row, same number):
        ''' SIPGENFTTIP 1 purchase / 2 sales, SIPGENFTACKAPA 1 opening / 2 closing.
        ''' </summary>
        Public Class SiparisGenel
            Public Property SIPGENFTNO As Integer
            Public Property SIPGENFTTIP As Integer
            Public Property SIPGENFTACKAPA As Integer = 1
            Public Property SIPGENFTKAYONC As Integer
        End Class
    End Class
End Namespace

Namespace Obredex.Data.Eta
    ''' <summary>The databases' "no date": datetime columns default to 1900-01-01 and the forms show that year blank.</summary>
    Public NotInheritable Class Tarih
        Public Shared ReadOnly Bos As Date = New Date(1900, 1, 1)

        Private Sub New()
        End Sub
    End Class
End Namespace
