' Loads a customer or stock card into the order form's header fields, then copies header and
' totals data from an existing open order. The file also holds two yes/no checks, one over chosen
' order lines and one over a stock card's second unit. Every method uses the shared connection
' Baglan: each closes it if it is open, reopens it, and closes it again on every exit path.
' Carigetir_teklif reads different tables depending on Islemler.Uygulama. Outside Eta mode it then
' calls the accounting, shipping-address and invoice-address loaders and finally
' SiparisKapamaGetir, which does its work only when TipGenel.SIPGENFTACKAPA is 2.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports ObredexCariForms
Imports ObredexCommon.RaporClass
Imports ObredexCommon.Obredex
Imports DevExpress.XtraPivotGrid
Imports ObredexCommon
Imports DevExpress.Utils.Behaviors
Imports System.CodeDom
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Enums.FSKYeni
Imports ObredexCommon.Obredex.Enums.Moduller
Imports ObredexFaturaForms.FrmFaturaListe
Imports ObredexStokForms
Imports ObredexCrmForms

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the customer fields from the card whose code is carkod, or shows a message and stops
    ''' if the card is missing or marked closed. tipi chooses the source table and is copied into
    ''' txtkarttipi. The outer Catch turns any failure, such as a non-numeric due-day value, into a
    ''' message and closes the connection.
    ''' </summary>
    Public Sub Carigetir_teklif(carkod As String, tipi As String)
        Try
            ' Eta mode reads the TBLCASABIT tables through DBO.TRK. Every other mode reads CARKART
            ' or SATKART inside the database named by Islemler.SirketName.
            If Islemler.Uygulama = ObredexCommon.Obredex.Enums.Uygulama.Eta Then
                Try
                    ' The shared connection is closed first so Open does not fail when an earlier
                    ' call left it open.
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()
                    Dim cm As New SqlClient.SqlCommand
                    cm.Connection = Baglan
                    ' A timeout of 0 lets the query run without a time limit.
                    cm.CommandTimeout = 0
                    If tipi = "Kayitli" Or tipi = "Kayıtlı" Then
                        ' Both spellings of the registered type select TBLCASABIT. That table
                        ' returns constant values for contact, warning, working flag ('1') and
                        ' blacklist flag ('0'), so a TBLCASABIT card never stops at the
                        ' closed-status check and never raises the warning or blacklist messages.
                        cm.CommandText = "select top 1 DBO.TRK(CARI_KOD) AS  CARKOD," & vbCrLf & "DBO.TRK(CARI_ISIM) AS CARUNVAN, " & vbCrLf & "" & vbCrLf & "DBO.TRK(VERGI_DAIRESI) AS CARVERDAIRE, " & vbCrLf & "DBO.TRK(VERGI_NUMARASI) AS CARVERHESNO, " & vbCrLf & "DBO.TRK(LISTE_FIATI) AS CARSTKSATISFIYNO, " & vbCrLf & "DBO.TRK(LISTE_FIATI) AS CARLISFIYNO," & vbCrLf & "DBO.TRK(VADE_GUNU) AS CARMUAFGUN," & vbCrLf & "/*BOŞ İFADELER*/" & vbCrLf & "''  AS CARYETKILI, /*NETSISDE YETKILI YOK  */" & vbCrLf & "'1' AS CARCALFLAG," & vbCrLf & "'' AS CARUYARI," & vbCrLf & "'0' AS CARKARALISTEFLAG" & vbCrLf & "" & vbCrLf & "from TBLCASABIT WITH(NOLOCK) WHERE DBO.TRK(CARI_KOD)=@CariKod"
                    Else ''STOK VE FIN CARI NETSİS KAYITLI KARTLAR
                        ' Any tipi other than the two registered spellings reads SATKART, aliasing
                        ' its SAT columns to the CAR names that the code below expects.
                        cm.CommandText = "select top 1 SATUYARI AS CARUYARI,SATKARALISTEFLAG AS CARKARALISTEFLAG,SATKOD AS CARKOD,SATUNVAN AS CARUNVAN,SATVERDAIRE AS CARVERDAIRE,SATVERHESNO AS CARVERHESNO," & vbCrLf & "SATYETKILI AS CARYETKILI,SATCALFLAG CARCALFLAG,SATSTKSATISFIYNO CARSTKSATISFIYNO,SATMUAFGUN CARMUAFGUN,SATLISFIYNO AS CARLISFIYNO from  " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD=@CariKod"
                    End If
                    ' The parameter stays on cm, so the later TBLCASABITEK query reuses @CariKod
                    ' without adding it again.
                    cm.Parameters.AddWithValue("@CariKod", carkod)
                    Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                    If dr.Read = True Then
                        ' A working flag of "0" closes the connection and leaves the form fields
                        ' unchanged.
                        If dr("CARCALFLAG").ToString.Trim = "0" Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Msg.Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                            Exit Sub
                        End If
                        ' A non-empty warning text on the card is shown to the user before any
                        ' field is filled.
                        If dr("CARUYARI").ToString.Trim <> "" Then Msg.Mesaj("" & dr("CARUYARI").ToString.Trim & "", False)
                        If dr("CARKARALISTEFLAG").ToString.Trim = "1" Then Msg.Mesaj("Dikkat Seçmiş Olduğunuz Kart Kara Liste Olarak İşaretlenmiş", True)
                        txtcarkod.Text = dr("CARKOD").ToString.Trim
                        txtcarunvan.Text = dr("CARUNVAN").ToString.Trim
                        txtcaryetkili.Text = dr("CARYETKILI").ToString.Trim
                        txtVerdaire.Text = dr("CARVERDAIRE").ToString.Trim
                        txtVerHesNo.Text = dr("CARVERHESNO").ToString.Trim
                        txtCarOtoCikFiyNo.Text = dr("CARSTKSATISFIYNO").ToString.Trim
                        txtCarFiyList.Text = dr("CARLISFIYNO").ToString.Trim
                        ' The due date is today plus the card's day count, for example 30 gives
                        ' today + 30 days. An empty or non-numeric value makes CInt throw, and the
                        ' Catch below reports it.
                        txtvadetar.EditValue = Now.AddDays(CInt(dr("CARMUAFGUN").ToString))
                        txtkarttipi.Text = tipi
                        ' Only the dotted spelling "Kayıtlı" runs the identity-number and picture
                        ' step. The undotted "Kayitli" still reads TBLCASABIT but skips this
                        ' block.
                        If tipi = "Kayıtlı" Then
                            dr.Close()
                            ' A card that has a tax number gets an empty identity number.
                            ' Otherwise the identity number is looked up in TBLCASABITEK with the
                            ' same command.
                            If txtVerHesNo.Text.Trim <> "" Then
                                txtTcKimlikNo.Text = ""
                            Else
                                cm.CommandText = "SELECT  DBO.TRK(TCKIMLIKNO) AS KIMMERNISNO FROM TBLCASABITEK with(nolock)  WHERE CARI_KOD=@CariKod"
                                dr = cm.ExecuteReader
                                If dr.Read = True Then
                                    txtTcKimlikNo.Text = dr("KIMMERNISNO").ToString.Trim
                                    dr.Close()
                                Else
                                    dr.Close()
                                    txtTcKimlikNo.Text = ""
                                End If
                            End If
                            ' Genel is built on the same command and connection, so it must run
                            ' before Baglan is closed below.
                            Dim genel As New Obredex.Data.Eta.Genel(cm)
                            PictureEdit1.Image = genel.GetResim(Ticari_Fatura, carkod)
                            If IsNothing(PictureEdit1.Image) = True Then
                                PictureEdit1.Image = My.Resources.ResimYok
                            End If

                        End If
                        dr.Close() : dr.Close()
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Try
                            ' Loads the card picture under the Ticari_Fatura module. A missing
                            ' image or any exception shows the ResimYok resource instead.
                            Dim genel As New Obredex.Data.Eta.Genel(cm)
                            PictureEdit1.Image = genel.GetResim(Ticari_Fatura, carkod)
                            If IsNothing(PictureEdit1.Image) = True Then
                                PictureEdit1.Image = My.Resources.ResimYok
                            End If
                        Catch ex As Exception
                            PictureEdit1.Image = My.Resources.ResimYok
                        End Try

                    Else
                        dr.Close()
                        Msg.Mesaj("Seçmiş Olduğunuz Kart Tabloda Kayıtlı Değil", True)
                    End If
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Catch ex As Exception
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Call Msg.Mesaj(ex.Message, True)
                End Try
            Else

                ' Non-Eta mode: the same field filling as above, plus discount, address numbers,
                ' accounting data and the open-order lookup.
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim cm As New SqlClient.SqlCommand
                cm.Connection = Baglan
                cm.CommandTimeout = 0
                ' tip records which module the card belongs to and is later passed to
                ' CariMuhasebeBilgiGetir: Ticari_Fatura for registered cards, FiyatTalep for
                ' SATKART cards.
                Dim tip As Moduller
                If tipi = "Kayıtlı" Then
                    ' The "1=1" lets OrderCariKisit.Sorgu be either empty or a filter that starts
                    ' with its own AND, with the code match added after it.
                    cm.CommandText = "select top 1 * from " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu & " AND CARKOD=@CariKod"
                    tip = Ticari_Fatura
                Else ''STOK VE FIN CARI NETSİS KAYITLI KARTLAR
                    ' SATKART has no address numbers, so this query returns 0 for all three. The
                    ' address loaders below therefore receive 0 for these cards.
                    cm.CommandText = "select top 1 SATUYARI AS CARUYARI,SATKARALISTEFLAG AS CARKARALISTEFLAG,SATKOD AS CARKOD,SATUNVAN AS CARUNVAN,SATVERDAIRE AS CARVERDAIRE,SATVERHESNO AS CARVERHESNO,SATSTKSATISFIYNO AS CARSTKSATISFIYNO," & vbCrLf & "SATYETKILI AS CARYETKILI,SATCALFLAG CARCALFLAG,SATSTKSATISFIYNO CARSTKSATISFIYNO,SATMUAFGUN CARMUAFGUN,SATLISFIYNO AS CARLISFIYNO,SATISKYUZ CARISKYUZ,0 AS CARYAZADRNO,0 AS CARIRSADRNO,0 AS CARFATADRNO from " & Islemler.SirketName & "..SATKART WITH(NOLOCK) WHERE SATKOD=@CariKod"
                    tip = FiyatTalep
                End If
                cm.Parameters.AddWithValue("@CariKod", carkod)
                Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                If dr.Read = True Then
                    If dr("CARCALFLAG").ToString.Trim = "0" Then
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Msg.Mesaj("Seçmiş Olduğunuz Müşteri Çalışma Durumu Kapalı Olarak İşaretlenmiş ...", True)
                        Exit Sub
                    End If
                    If dr("CARUYARI").ToString.Trim <> "" Then Msg.Mesaj("" & dr("CARUYARI").ToString.Trim & "", False)
                    If dr("CARKARALISTEFLAG").ToString.Trim = "1" Then Msg.Mesaj("Dikkat Seçmiş Olduğunuz Kart Kara Liste Olarak İşaretlenmiş", True)
                    txtcarkod.Text = dr("CARKOD").ToString.Trim
                    txtcarunvan.Text = dr("CARUNVAN").ToString.Trim
                    txtcaryetkili.Text = dr("CARYETKILI").ToString.Trim
                    txtVerdaire.Text = dr("CARVERDAIRE").ToString.Trim
                    txtVerHesNo.Text = dr("CARVERHESNO").ToString.Trim
                    txtCarOtoCikFiyNo.Text = dr("CARSTKSATISFIYNO").ToString.Trim
                    txtCarFiyList.Text = dr("CARLISFIYNO").ToString.Trim
                    txtvadetar.EditValue = Now.AddDays(CInt(dr("CARMUAFGUN").ToString))
                    ' The discount passes through CDec, so a non-numeric value throws before the
                    ' address numbers are read.
                    txtCarIsk.Text = CDec(dr("CARISKYUZ").ToString())
                    Dim yazadr As Integer = CInt(dr("CARYAZADRNO").ToString)
                    Dim irsadr As Integer = CInt(dr("CARIRSADRNO").ToString)
                    Dim fatadr As Integer = CInt(dr("CARFATADRNO").ToString)
                    txtkarttipi.Text = tipi
                    If tipi = "Kayıtlı" Then
                        dr.Close()
                        If txtVerHesNo.Text.Trim <> "" Then
                            txtTcKimlikNo.Text = ""
                        Else
                            ' The identity number comes from KIMLIKLER rows with KIMMODUL=2 whose
                            ' KIMKOD matches the card code.
                            cm.CommandText = "select top 1  KIMMERNISNO FROM " & Islemler.SirketName & "..KIMLIKLER with(nolock) WHERE KIMMODUL=2 AND KIMKOD=@CariKod"
                            dr = cm.ExecuteReader
                            If dr.Read = True Then
                                txtTcKimlikNo.Text = dr("KIMMERNISNO").ToString.Trim
                                dr.Close()
                            Else
                                dr.Close()
                                txtTcKimlikNo.Text = ""
                            End If
                        End If
                        Dim genel As New Obredex.Data.Eta.Genel(cm)
                        PictureEdit1.Image = genel.GetResim(Ticari_Fatura, carkod)
                        If IsNothing(PictureEdit1.Image) = True Then
                            PictureEdit1.Image = My.Resources.ResimYok
                        End If

                    End If
                    dr.Close() : dr.Close()
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Try
                        ' The picture is read with Ticari_Fatura for both card types. Failure
                        ' falls back to ResimYok and is also reported through Msg.Hata.
                        Dim genel As New Obredex.Data.Eta.Genel(cm)
                        PictureEdit1.Image = genel.GetResim(Ticari_Fatura, carkod)
                        If IsNothing(PictureEdit1.Image) = True Then
                            PictureEdit1.Image = My.Resources.ResimYok
                        End If
                    Catch ex As Exception
                        PictureEdit1.Image = My.Resources.ResimYok
                        Msg.Hata(ex)
                    End Try
                    ' These loaders receive the trimmed code shown in txtcarkod rather than the
                    ' carkod argument. The connection is already closed when they are called.
                    CariMuhasebeBilgiGetir(txtcarkod.Text.Trim, tip)
                    SevkAdresGetir(txtcarkod.Text.Trim, irsadr, txtkarttipi.Text.Trim)
                    FatAdresGetir(txtcarkod.Text.Trim, fatadr, txtkarttipi.Text.Trim)
                Else
                    dr.Close()
                    ' A missing card exits here, so SiparisKapamaGetir is not called.
                    Msg.Mesaj("Seçmiş Olduğunuz Kart Listede Kayıtlı Değil", True)
                    Exit Sub
                End If
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                ' Called without an argument, so AcmaRefNo is 0 and the customer's latest open
                ' order is used.
                SiparisKapamaGetir()
            End If
        Catch ex As Exception
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Call Msg.Mesaj(ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Copies header, address and totals data from an open order into the form. The order is either
    ''' the one with reference AcmaRefNo, or, when that is 0, the customer's newest order with
    ''' SIPFISAKFLAG=1, TESLIMFLAG=0 and KESINFLAG=1. If no matching order exists, nothing is
    ''' changed. Any error goes to Msg.Hata, and the Finally closes the connection in every case,
    ''' including the early Exit Sub.
    ''' </summary>
    Sub SiparisKapamaGetir(Optional AcmaRefNo As Integer = Nothing)
        Try
            ' Nothing assigned to an Integer gives 0, so both flags read as unchecked unless a row
            ' sets them.
            Dim KesinFlag As Integer = Nothing
            Dim KapaliFlag As Integer = Nothing
            Dim AcRefNo As Integer = Nothing
            ' The whole lookup runs only when the general order setting SIPGENFTACKAPA is 2.
            If TipGenel.SIPGENFTACKAPA = 2 Then
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim qr As New SqlClient.SqlCommand
                qr.Connection = Baglan
                If AcmaRefNo > 0 Then
                    qr.CommandText = "select TOP 1 * FROM " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) " &
                            "WHERE SIPFISREFNO=@AcmaRefNo AND SIPFISAKFLAG=1"
                    qr.Parameters.AddWithValue("@AcmaRefNo", AcmaRefNo)
                Else
                    ' The ORDER BY picks the newest order date, and the highest reference number
                    ' within that date.
                    qr.CommandText = "select TOP 1 * FROM " & Islemler.SirketName & "..SIPFIS WITH(NOLOCK) " &
                "WHERE SIPFISCARKOD=@CariKod" & vbCrLf &
                "AND SIPFISAKFLAG=1 AND SIPFISTESLIMFLAG=0 AND SIPFISKESINFLAG=1 ORDER BY SIPFISTAR DESC, SIPFISREFNO DESC"
                    qr.Parameters.AddWithValue("@CariKod", txtcarkod.Text.Trim)
                End If
                Dim dr As SqlClient.SqlDataReader = qr.ExecuteReader()
                If dr.Read Then
                    txtOzkod1.Text = CStr(dr("SIPFISOZKOD1").ToString.Trim)
                    txtOzkod2.Text = CStr(dr("SIPFISOZKOD2").ToString.Trim)
                    txtOzkod3.Text = CStr(dr("SIPFISOZKOD3").ToString.Trim)
                    ' AdrBekle is True only while the shipping address number is set. A handler
                    ' that checks it during this assignment sees True.
                    AdrBekle = True
                    txtSevkAdresNo.EditValue = CStr(dr("SIPFISADRESNO").ToString.Trim)
                    AdrBekle = False
                    txtSevkAdres.Text = CStr(dr("SIPFISADRES1").ToString.Trim)
                    txtSevkAdres2.Text = CStr(dr("SIPFISADRES2").ToString.Trim)
                    txtDepo.Text = dr("SIPFISANADEPO").ToString.Trim
                    txtSevkAdres3.Text = dr("SIPFISADRES3").ToString.Trim
                    txtSevkIl.Text = dr("SIPFISIL").ToString.Trim
                    txtSevkIlce.Text = dr("SIPFISILCE").ToString.Trim
                    txtSevkUlke.Text = dr("SIPFISULKE").ToString.Trim
                    txtSevkPostaKodu.Text = dr("SIPFISPOSTAKOD").ToString.Trim

                    ' Date and rate texts are converted with CDate and CDec. An empty value
                    ' throws, which stops the copy partway and is reported by the Catch.
                    txtDovTar.EditValue = CDate(dr("SIPFISDOVTAR").ToString.Trim)
                    txtDovKur.EditValue = CDec(dr("SIPFISDOVKUR").ToString.Trim)
                    txtDovKod.EditValue = CStr(dr("SIPFISDOVKOD").ToString.Trim)
                    txtDovTur.EditValue = CStr(dr("SIPFISDOVTUR").ToString.Trim)
                    ' A stored year of 1900 means the date is not set, so the editor is given ""
                    ' instead of the date. The validity date below follows the same rule.
                    txttermintar.EditValue = If(CDate(dr("SIPFISTERMINTAR").ToString.Trim).Year = 1900, "", CDate(dr("SIPFISTERMINTAR").ToString.Trim))
                    txtodemesekli.Text = CStr(dr("SIPFISACIKLAMA1").ToString.Trim)
                    txtgecerliliksuresi.EditValue = If(CDate(dr("SIPFISGECERTAR").ToString.Trim).Year = 1900, "", CDate(dr("SIPFISGECERTAR").ToString.Trim))
                    txtteslimatsekli.EditValue = CStr(dr("SIPFISACIKLAMA2").ToString.Trim)
                    KesinFlag = CInt(dr("SIPFISKESINFLAG").ToString.Trim)
                    KapaliFlag = CInt(dr("SIPFISKAPALIFLAG").ToString.Trim)
                    AcRefNo = CInt(dr("SIPFISREFNO").ToString.Trim)
                    dr.Close()
                Else
                    dr.Close()
                    Exit Sub
                End If
                ' The parameter is removed so the following commands run without it.
                qr.Parameters.Clear()

                qr.CommandText = "SELECT * FROM " & Islemler.SirketName & "..ACIKLAMALAR WHERE ACIKREFNO='" & AcRefNo & "' AND ACIKMODUL='" & Moduller.Siparis & "' AND ACIKTIP='2' ORDER BY ACIKITEMNO"
                Dim sqlda As New SqlClient.SqlDataAdapter(qr)
                Dim dt_ As New DataTable
                sqlda.Fill(dt_)
                UserDetayTan1.Doldur(Siparis, AcRefNo, "")
                ' A flag value of 1 checks the box. Any other value, including the default 0,
                ' unchecks it.
                chkKesinSiparis.Checked = KesinFlag = 1
                chkKapaliSiparis.Checked = KapaliFlag = 1
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                qr.Parameters.Clear()
                ' Totals rows for the order are keyed by SPTKONU. Each row fills one field, taken
                ' from its text, its integer or its amount and rate columns.
                qr.CommandText = "SELECT * FROM " & Islemler.SirketName & "..SIPFISTOPLAM  WITH(NOLOCK) WHERE SPTREFNO ='" & AcRefNo & "'"
                Dim sqldatop As New SqlClient.SqlDataAdapter(qr)
                Dim dttop As New DataTable
                sqldatop.Fill(dttop)
                ' Rows whose SPTKONU matches no case are ignored. When two rows share a key, the
                ' later one wins.
                For i = 0 To dttop.Rows.Count - 1
                    Dim konu As Integer = CInt(dttop.Rows(i)("SPTKONU").ToString())
                    Dim aciklama As String = dttop.Rows(i)("SPTACIKLAMA1").ToString()
                    Dim tamsayi As String = dttop.Rows(i)("SPTTAMSAYI1").ToString()
                    ' An empty amount or rate becomes 0 rather than failing in CDec.
                    Dim tutar As Decimal = If(dttop.Rows(i)("SPTTUTAR").ToString() = "", 0D, CDec(dttop.Rows(i)("SPTTUTAR").ToString()))
                    Dim oran As Decimal = If(dttop.Rows(i)("SPTORAN").ToString() = "", 0D, CDec(dttop.Rows(i)("SPTORAN").ToString()))
                    Select Case konu
                        Case AdrFatBir
                            txtFatAdr1.Text = aciklama.ToString()
                        Case AdrFatAdr2
                            txtFatAdr2.Text = aciklama.ToString()
                        Case AdrFatAdr3
                            txtFatAdr3.Text = aciklama.ToString()
                        Case AdrFatIl
                            txtFatAdrIl.Text = aciklama.ToString()
                        Case AdrFatIlc
                            txtFatAdrIlce.Text = aciklama.ToString()
                        Case AdrFatPosKodu
                            txtFatPostaKodu.Text = aciklama.ToString()
                        Case AdrFatTelNo
                            txtFatAdrTelNo.Text = aciklama.ToString()
                        Case AdrFatYet
                            txtFatAdrYetkili.Text = aciklama.ToString()
                        Case AdrFatUlk
                            txtFatAdrUlke.Text = aciklama.ToString()
                        Case AdrFatAdrNo
                            ' The invoice address number is set under AdrBekle, just like the
                            ' shipping address number. A non-numeric tamsayi throws and stops the
                            ' remaining rows.
                            AdrBekle = True
                            txtFatAdresNo.EditValue = CInt(tamsayi.ToString())
                            AdrBekle = False
                        Case FatIskYuzde
                            txtIskontoTutar.EditValue = tutar
                            txtIskontoYuzde.EditValue = oran
                        Case AdrSevkTelNo
                            txtSevkAdrTelNo.Text = aciklama.ToString()
                        Case AdrSevkYet
                            txtSevkYetkili.Text = aciklama.ToString()
                        Case IhracKaydiDurumu
                            ' The stored integer is used directly as the radio group index, for
                            ' example 1 selects the second item.
                            rbgIhracKayitli.SelectedIndex = CInt(tamsayi)
                        Case TasiyiciKod
                            txtTasiyiciKod.Text = aciklama.ToString()
                        Case TasiyiciAdi
                            txtTasiyiciUnvan.Text = aciklama.ToString()
                        Case VergiKimlikTipi
                            txtVergiKimlikTipi.SelectedIndex = CInt(tamsayi.ToString())
                        Case VergiKimlikNumarasiVkn
                            txtVergiKimlikNo.Text = aciklama.ToString()
                        Case TeslimEdenAdiSoyadi
                            txtTeslimEden.Text = aciklama.ToString()
                        Case SurucuKodu
                            txtSurucuKodu.Text = aciklama.ToString()
                        Case SurucuAdi
                            txtSurucuAdi.Text = aciklama.ToString()
                        Case SurucuSoyadi
                            txtSurucuSoyadı.Text = aciklama.ToString()
                        Case SurucuTcKimlikNosu
                            txtSurucuTcNo.Text = aciklama.ToString()
                        Case AracPlakasi
                            txtAracPlaka.Text = aciklama.ToString()
                    End Select
                Next
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as the chosen lines carry two different positive reference numbers.
    ''' References of 0 or less are ignored. Example: 5, 0, 5, 7 gives the list {5}, then adds 7,
    ''' the count reaches 2, and the result is True. An empty list or a single repeated reference
    ''' gives False.
    ''' </summary>
    Private Function FarkliAcmaRefNoVar(SecilenKalemler As List(Of FrmSiparisKalemList.Result)) As Boolean
        Dim list As New List(Of Integer)
        For Each item In SecilenKalemler
            If item.RefNo > 0 AndAlso Not list.Contains(item.RefNo) Then
                list.Add(item.RefNo)
                If list.Count > 1 Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Reports whether the stock card stkKod has a second unit. An empty code, a missing card or
    ''' any exception returns False, and the connection is closed by the Finally even after a
    ''' Return.
    ''' </summary>
    Private Function StokBirim2DonusumVar(stkKod As String) As Boolean
        Try
            If String.IsNullOrWhiteSpace(stkKod) Then Return False

            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            Using cm = New SqlClient.SqlCommand()
                cm.Connection = Baglan
                If Islemler.Uygulama = Enums.Uygulama.Eta Then
                    ' Eta mode checks only that OLCU_BR2 has text. The other mode also reads the
                    ' multiplier and divisor.
                    cm.CommandText = "SELECT TOP 1 ISNULL(DBO.TRK(OLCU_BR2),'') FROM TBLSTSABIT WITH(NOLOCK) WHERE DBO.TRK(STOK_KODU)=@STKKOD"
                Else
                    cm.CommandText = "SELECT TOP 1 ISNULL(STKBIRIM2,'') STKBRM2, ISNULL(STKBRM2CAR,0) STKBRM2CAR, ISNULL(STKBRM2BOL,0) STKBRM2BOL FROM " & Islemler.SirketName & "..STKKART WITH(NOLOCK) WHERE STKKOD=@STKKOD"
                End If
                cm.Parameters.AddWithValue("@STKKOD", stkKod)

                If Islemler.Uygulama = Enums.Uygulama.Eta Then
                    ' Convert.ToString turns both a missing row (Nothing) and DBNull into "", so
                    ' either case gives False.
                    Return System.Convert.ToString(cm.ExecuteScalar()).Trim() <> ""
                Else
                    Using dr = cm.ExecuteReader()
                        If dr.Read() Then
                            Dim brm2 = dr("STKBRM2").ToString().Trim()
                            ' A stored value of exactly "0" becomes 1. A zero written another way,
                            ' such as "0.00", passes through CDec as 0. The divisor line below
                            ' then sets that divisor to 1, but a multiplier of 0 stays 0 and makes
                            ' the result False.
                            Dim car As Decimal = If(dr("STKBRM2CAR").ToString().Trim() = "0", 1, CDec(dr("STKBRM2CAR").ToString()))
                            Dim bol As Decimal = If(dr("STKBRM2BOL").ToString().Trim() = "0", 1, CDec(dr("STKBRM2BOL").ToString()))
                            If bol = 0 Then bol = 1
                            Return brm2 <> "" AndAlso car <> 0 AndAlso bol <> 0
                        End If
                    End Using
                End If
            End Using

            ' Reached when the non-Eta reader returns no row.
            Return False
        Catch
            Return False
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Function
End Class
