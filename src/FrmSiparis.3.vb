' Sets up the order form for a new document, fills the payment-method choices, recalculates after
' grid edits, and resolves the customer typed into the code box. Yeni(FisTipNo) checks permission,
' binds the line grid to an empty table shaped like SIPHAR and pads it with blank rows, resets the
' header fields to blanks or parameter defaults, reads an exchange rate, sets the title, and shows
' or hides the dispatch and invoice items. The three-argument overload only stores the request
' flag and quotation id that Yeni later reads. Every database step uses the shared connection
' Baglan and closes it before calling Carigetir_teklif or opening a picker dialog.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu

Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data
Imports DevExpress.XtraPrinting
Imports ObredexCommon
Imports ObredexCommon.Obredex.Params
Imports ObredexCariForms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Runtime

Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Talep and SatTekId must be set before delegating, because Yeni(FisTipNo) reads both to
    ''' choose the source module in txtKaynak; the source becomes SatTek only when Talep is true and
    ''' the quotation id is non-zero.
    ''' </summary>
    Public Sub Yeni(ByVal FisTipNo As Integer, ByVal _Talep As Boolean, _SatTeklifId As Integer)
        Try
            Talep = _Talep
            SatTekId = _SatTeklifId
            Yeni(FisTipNo)

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the document type's parameters into TipFis and TipGenel, which the rest of the method
    ''' uses for flags, title, default customer and button visibility. Any exception is shown
    ''' through Msg.Hata and not raised, so Bekle may stay as it was.
    ''' </summary>
    Public Sub Yeni(ByVal FisTipNo As Integer)
        Try

            Dim tf As New Obredex.Data.Eta.Manage.ManageFisTip(Islemler.Command, FisTipNo, Obredex.Enums.Moduller.Siparis, Islemler.MasterName)
            ' Type 2 is the sales direction (the title shows "Satış" for it), so it is checked
            ' against the order-add right; every other type is checked against the purchasing-add
            ' right. Only the order branch clears Bekle before leaving.
            If tf.ParamFisTip.SiparisGenel.SIPGENFTTIP = 2 Then
                If Yetki.Siparis(Obredex.Yetki.Siparis.Ekle, True) Then
                Else
                    Bekle = False
                    Exit Sub
                End If
            Else
                If Yetki.Satinalma(Obredex.Yetki.Satinalma.Ekle, True) Then
                Else
                    Exit Sub
                End If
            End If


            ' The connection is closed first so Open never runs on an open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim str As String
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            ' WHERE 1=0 returns no rows, only the column layout: every SIPHAR column plus five
            ' extras (a bit copy of SIPHARTESFLAG, empty brand and packaging texts, a zero
            ' packaging quantity and a false sample-approval flag). The grid therefore gets bound
            ' columns with no data.
            komut.CommandText = "select *,CAST(SIPHARTESFLAG AS BIT) AS SIPHARTESFLAG2," & vbNewLine &
                                                   "CAST('' AS VARCHAR(80)) AS SIPHARMARKA," & vbNewLine &
                                                   "'' AS SIPHARAMBALAJ," & vbNewLine &
                                                   "cast(0 as numeric(28,9)) AS SIPHARAMBALAJMIK," & vbNewLine &
                                                    "cast(0 as bit) AS SIPHARNUMUNEONAY " & " from  " & Islemler.SirketName & "..SIPHAR WITH(NOLOCK) WHERE 1=0"
            Dim adp As New SqlDataAdapter(komut)
            Dim dt As New DataTable
            adp.Fill(dt)
            GridControl1.DataSource = dt

            TipFis = tf.ParamFisTip.Siparis
            TipGenel = tf.ParamFisTip.SiparisGenel
            Dim AR As SqlDataReader
            Dim bilgi As Obredex.Editors.SaveRestore
            Dim i As Integer
            ' 0 To 100 is inclusive, so 101 empty rows are added for data entry, and focus then
            ' goes to row handle 0, the first of them.
            For i = 0 To 100
                FrmSipFisGridView1.AddNewRow()
            Next
            FrmSipFisGridView1.FocusedRowHandle = 0

            txtNot.Text = ""

            txttarih.EditValue = Islemler.CalismaTarihi

            txtIrsTar.EditValue = Nothing
            txtFatTar.EditValue = Nothing
            txtevrakno.Text = ""
            txtEvrakNo2.Text = ""
            ' Special codes, the default warehouse, the salesperson code and the export-registered
            ' choice come from ParamList defaults; the other header boxes are cleared.
            txtOzkod1.Text = ParamList.Siparis.KFisOzelKodOnDegerOzelKod1

            txtOzkod2.Text = ParamList.Siparis.KFisOzelKodOnDegerOzelKod2

            txtOzkod3.Text = ParamList.Siparis.KFisOzelKodOnDegerOzelKod3
            txtIskontoYuzde.EditValue = 0D
            txtIskontoTutar.EditValue = 0D
            txtGenelToplam.EditValue = 0D
            txtKdvTutari.EditValue = 0D

            txtUrunToplami.EditValue = 0D
            txtAraToplam.EditValue = 0D
            txtIndirimToplami.EditValue = 0D


            txtCarOtoCikFiyNo.Text = ""
            txtCarFiyList.Text = ""
            txtDepo.Text = ParamList.Depo.KAnaDepoKodu
            txtSevkAdres.Text = ""
            txtSevkAdres2.Text = ""
            txtSevkAdres3.Text = ""
            txtIrsNo.Text = ""
            txtFatNo.Text = ""
            txtKaporaDovizKodu.Text = ""
            txtKaporaTutar.EditValue = 0
            txtcarunvan.Text = ""
            txtcaryetkili.Text = ""
            txtgecerliliksuresi.EditValue = Nothing
            txtSevkIl.Text = ""
            txtSevkIlce.Text = ""
            txtSevkUlke.Text = ""
            txtkarttipi.Text = "Kayıtlı"
            txtodemesekli.SelectedIndex = 0

            txtsipfisrefno.Text = ""
            txttermintar.EditValue = Nothing
            txtteslimatsekli.EditValue = -1
            txtvadetar.EditValue = Nothing
            txtVerdaire.Text = ""
            txtVerHesNo.Text = ""
            txtTcKimlikNo.Text = ""
            txtSaticiKodu.Text = ParamList.Siparis.KPlasiyerKodu

            chkKesinSiparis.Checked = True
            chkKapaliSiparis.Checked = False
            chkIrsaliye.Checked = False
            chkFatura.Checked = False

            txtTip.ReadOnly = False

            txtSevkPostaKodu.Text = ""
            txtFatPostaKodu.Text = ""
            txtSevkAdresNo.EditValue = 0
            txtFatAdresNo.EditValue = 0
            txtIsyeri.Text = Islemler.Ozellikler.IsyeriKodu

            ' Currency date is now and code and type are empty, which fixes what the rate lookup
            ' below searches for.
            txtDovTar.EditValue = Now
            txtDovKod.Text = ""
            txtDovTur.Text = ""
            txtDovKur.EditValue = 0D
            txtSeviyeNo.EditValue = Islemler.KulSevNo
            PictureEdit1.Image = My.Resources.Resources.ResimYok
            txtCarIsk.Text = "0"
            txtFatAdrTelNo.Text = ""
            txtSevkAdrTelNo.Text = ""
            txtSevkYetkili.Text = ""
            txtFatAdrYetkili.Text = ""
            txtFatAdr1.Text = ""
            txtFatAdr2.Text = ""
            txtFatAdr3.Text = ""
            txtFatAdrUlke.Text = ""
            txtFatAdrIl.Text = ""
            txtFatAdrIlce.Text = ""
            txtrefno.Text = ""
            txtKalamIndirimiDahilToplam.EditValue = 0
            rbgIhracKayitli.SelectedIndex = ParamList.Siparis.KIhracKayitli
            txtHazKod.Text = ""
            txtHazAciklama.Text = ""
            txtHazTar.EditValue = Nothing

            txtKontrolKod.Text = ""
            txtKontrolAciklama.Text = ""
            txtKontrolTar.EditValue = Nothing

            txtOnayKod.Text = ""
            txtOnayAciklama.Text = ""
            txtOnayTar.EditValue = Nothing

            txtTasiyiciKod.Text = ""
            txtTasiyiciUnvan.Text = ""
            txtVergiKimlikTipi.SelectedIndex = 0
            txtVergiKimlikNo.Text = ""
            txtTeslimEden.Text = ""

            txtSurucuKodu.Text = ""
            txtSurucuAdi.Text = ""
            txtSurucuSoyadı.Text = ""
            txtSurucuTcNo.Text = ""
            txtAracPlaka.Text = ""

            checkYazdirildiMi.Checked = False
            If Talep And SatTekId <> 0 Then
                txtKaynak.EditValue = Obredex.Enums.Moduller.SatTek
            Else
                txtKaynak.EditValue = Obredex.Enums.Moduller.Siparis
            End If

            ' The date is inlined as yyyyMMdd text, while code and type go in as parameters. With
            ' both just set to empty, only a rate row with empty code and type on today's date is
            ' found. If none exists, txtDovKur keeps the 0 set above.
            komut.CommandText = "SELECT * FROM " & Islemler.MasterName & "..DOVHAR WHERE DOVHARTAR='" & CType(txtDovTar.EditValue, Date).ToString("yyyyMMdd") & "'
AND DOVHARKOD=@dovkod AND DOVHARTUR=@dovtur
ORDER BY DOVHARTAR DESC"
            komut.Parameters.AddWithValue("@dovkod", txtDovKod.Text.Trim)
            komut.Parameters.AddWithValue("@dovtur", txtDovTur.Text.Trim)
            AR = komut.ExecuteReader
            If AR.Read Then
                ' The rate is read through its text form and converted with CDec; the reader is
                ' closed on both paths because the same command and connection run again later.
                txtDovKur.EditValue = CDec(AR.Item("DOVHARTUT").ToString)
                AR.Close()
            Else
                AR.Close()
            End If

            ' The flags are stored as text, and the title below is built from them. Example:
            ' SIPGENFTTIP 2 and SIPGENFTACKAPA 1 give "Sipariş (Satış Açma )"; any value other
            ' than "1" reads as Satış or Kapama.
            txtAkFlag.Text = TipGenel.SIPGENFTACKAPA
            txtgcflag.Text = TipGenel.SIPGENFTTIP
            UserDetayTan1.Doldur(Obredex.Enums.Moduller.Siparis, -1, "")
            UserFinansTopluPlan1.yenitopluplan()
            ' Closed here, before the customer lookup and GizleGoster run later in this method.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()

            Me.Text = "Sipariş (" + If(txtgcflag.Text.Trim = "1", "Alış", "Satış") + If(txtAkFlag.Text.Trim = "1", " Açma", " Kapama") + " )"

            DtOzellik.Rows.Clear()

            ' The tab is focused first, and then the date box, so that the date box ends up with
            ' the focus.
            tabFisBilgileri.Focus()
            txttarih.Focus()

            ' Type 1 takes the default purchase customer and type 2 the default sales customer.
            ' For any other type txtcarkod is not reset in this method, so its earlier text, if
            ' not empty, is loaded again.
            If TipGenel.SIPGENFTTIP = 1 Then
                txtcarkod.Text = ParamList.Siparis.KDefaultAlisCari
            ElseIf TipGenel.SIPGENFTTIP = 2 Then
                txtcarkod.Text = ParamList.Siparis.KDefaultSatisCari
            End If
            If txtcarkod.Text <> "" Then
                Carigetir_teklif(txtcarkod.Text, "Kayıtlı")
            End If

            ' An opening document (SIPGENFTACKAPA 1) hides the dispatch and invoice buttons and
            ' headers outright; otherwise each pair is shown only when its module is enabled in
            ' Islemler.Config(0).
            If TipGenel.SIPGENFTACKAPA = 1 Then
                btnIrsaliye.Visibility = BarItemVisibility.Never
                btnIrsaliye.VisibleInSearchMenu = False
                btnFatura.Visibility = BarItemVisibility.Never
                btnFatura.VisibleInSearchMenu = False

                txtHeaderIrsaliye.Visibility = BarItemVisibility.Never
                txtHeaderIrsaliye.VisibleInSearchMenu = False
                txtHeaderFatura.Visibility = BarItemVisibility.Never
                txtHeaderFatura.VisibleInSearchMenu = False

            Else
                If Islemler.Config(0).MdlIrsaliye Then
                    btnIrsaliye.Visibility = BarItemVisibility.Always
                    btnIrsaliye.VisibleInSearchMenu = True
                    txtHeaderIrsaliye.Visibility = BarItemVisibility.Always
                    txtHeaderIrsaliye.VisibleInSearchMenu = True
                Else
                    btnIrsaliye.Visibility = BarItemVisibility.Never
                    btnIrsaliye.VisibleInSearchMenu = False
                    txtHeaderIrsaliye.Visibility = BarItemVisibility.Never
                    txtHeaderIrsaliye.VisibleInSearchMenu = False
                End If
                If Islemler.Config(0).MdlFatura Then
                    btnFatura.Visibility = BarItemVisibility.Always
                    btnFatura.VisibleInSearchMenu = True
                    txtHeaderFatura.Visibility = BarItemVisibility.Always
                    txtHeaderFatura.VisibleInSearchMenu = True
                Else
                    btnFatura.Visibility = BarItemVisibility.Never
                    btnFatura.VisibleInSearchMenu = False
                    txtHeaderFatura.Visibility = BarItemVisibility.Never
                    txtHeaderFatura.VisibleInSearchMenu = False
                End If
            End If

            ' The grid layout is saved and restored per user, under the form Name followed by the
            ' type number, so each document type keeps its own layout.
            bilgi = New Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
            bilgi.EventObject(FrmSipFisGridView1, Name & FisTipNo.ToString)
            GizleGoster()


            ' Bekle is cleared only when every step succeeds; an exception jumps past this line.
            Bekle = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the payment-method list from TTANODEME. An empty first item is always added, so the
    ''' list is never empty and index 0, the blank entry, is selected. Rows with a null description
    ''' are skipped, and the rest are added trimmed, in the order the query returns them.
    ''' </summary>
    Public Sub OdemeGetir()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim komut As New SqlCommand
            komut.Connection = Baglan
            komut.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TTANODEME WITH(NOLOCK)"
            Dim dt As New DataTable
            Dim adp As New SqlDataAdapter(komut)
            adp.Fill(dt)
            txtodemesekli.Properties.Items.Clear()
            txtodemesekli.Properties.Items.Add("")
            For Each satr As DataRow In dt.Rows
                If IsDBNull(satr("ODEMEACIKLAMA")) Then Continue For
                txtodemesekli.Properties.Items.Add(satr("ODEMEACIKLAMA").ToString.Trim)
            Next
            If txtodemesekli.Properties.Items.Count > 0 Then txtodemesekli.SelectedIndex = 0
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Bekle and GridDegisim are set before the YanBekle check, so an edit marks the document as
    ''' changed even while side totals are suspended. Otherwise YanTopla recalculates from the
    ''' edited cell.
    ''' </summary>
    Private Sub GridView1_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles FrmSipFisGridView1.CellValueChanged
        Try
            Bekle = True
            GridDegisim = True
            If YanBekle Then Exit Sub
            YanTopla(e)

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any key pressed while the code box is blank clears the customer name, contact, shipping
    ''' address, tax fields and card type. A lookup runs only on Enter.
    ''' </summary>
    Private Sub txtcarkod_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcarkod.KeyDown
        Try
            If txtcarkod.Text.Trim = "" Then
                txtcarunvan.Text = ""
                txtcaryetkili.Text = ""

                txtSevkAdres.Text = ""
                txtSevkAdres2.Text = ""
                txtSevkAdres3.Text = ""

                txtSevkIl.Text = ""
                txtSevkIlce.Text = ""
                txtVerHesNo.Text = ""
                txtVerdaire.Text = ""
                txtkarttipi.Text = "Kayıtlı"
                Exit Sub
            End If
            ' The lookup counts matches first. Exactly one match is loaded directly with its own
            ' type, while zero or several matches open a picker prefilled with the typed text.
            Dim say As Integer = 0
            Dim CariKod As String = ""
            Dim CariTipi As String = ""
            If e.KeyCode = Keys.Enter Then
                ' The Siemens setup searches TBLCASABIT through DBO.TRK; other setups search
                ' CARKART in the company database. Both also search SATKART, whose rows are tagged
                ' "Kayıtsız" and the registered ones "Kayıtlı".
                If Islemler.Uygulama = Obredex.Enums.Uygulama.Siemens Then
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()

                    Dim komut As New SqlCommand
                    komut.Connection = Baglan
                    ' The search text is matched anywhere in code followed by name, so "12" finds
                    ' a customer whose code or name contains 12, and also one where the code ends
                    ' in 1 and the name starts with 2.
                    komut.CommandText = "select COUNT(*) AS SAY from (
select DBO.TRK(CARI_KOD) AS  CARKOD,DBO.TRK(CARI_ISIM) AS CARUNVAN,'Kayıtlı' as 'Tipi' from TBLCASABIT WITH(NOLOCK)
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM SATKART  WITH(NOLOCK))a
where (CARKOD + CARUNVAN) LIKE '%' + @ara + '%'"
                    komut.Parameters.AddWithValue("@ara", txtcarkod.Text.Trim)

                    Dim AR As SqlDataReader
                    AR = komut.ExecuteReader
                    If AR.Read Then
                        ' The count is read as text and converted to Integer on assignment.
                        say = AR.Item("SAY").ToString.Trim
                    Else
                        say = 0
                    End If
                    AR.Close()
                    If say = 1 Then
                        ' Ordering by code and then type makes the choice stable; with a count of
                        ' 1 it is simply the single matching row.
                        komut.CommandText = "select top 1 * from (
select DBO.TRK(CARI_KOD) AS  CARKOD,DBO.TRK(CARI_ISIM) AS CARUNVAN,'Kayıtlı' as 'Tipi' from TBLCASABIT  WITH(NOLOCK)
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM SATKART  WITH(NOLOCK))a
where (CARKOD + CARUNVAN) LIKE '%' + @ara + '%'
order by a.CARKOD,a.[Tipi]"
                        Dim AR2 As SqlDataReader
                        AR2 = komut.ExecuteReader
                        If AR2.Read Then
                            CariKod = AR2.Item("CARKOD").ToString.Trim
                            CariTipi = AR2.Item("Tipi").ToString.Trim
                            AR2.Close()
                            ' The connection is closed before Carigetir_teklif, so the customer
                            ' load starts with no open reader or connection from here.
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Carigetir_teklif(CariKod, CariTipi)
                        End If
                    Else
                        ' Inside the Siemens branch this test repeats the outer one, so the picker
                        ' opened is FrmListNCarKart, whose result exposes CARI_KOD.
                        If Islemler.Uygulama = Obredex.Enums.Uygulama.Siemens Then
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Dim frm As New FrmListNCarKart(True)
                            frm.txtAra.Text = txtcarkod.Text.Trim
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                ' Result(0) is the first selected row, and a customer chosen in
                                ' the picker is always loaded as "Kayıtlı".
                                Carigetir_teklif(frm.Result(0).CARI_KOD, "Kayıtlı")
                            End If
                        Else
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Dim frm As New FrmListCarKart(True)
                            frm.txtAra.Text = txtcarkod.Text.Trim
                            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Carigetir_teklif(frm.Result(0).CarKod, "Kayıtlı")
                            End If
                        End If

                    End If

                Else
                    If Baglan.State = ConnectionState.Open Then Baglan.Close()
                    Baglan.Open()

                    Dim komut As New SqlCommand
                    komut.Connection = Baglan
                    ' WHERE 1=1 lets the text from OrderCariKisit.Sorgu() follow directly. That
                    ' text applies only to the CARKART half; SATKART rows are not filtered by it.
                    komut.CommandText = "select COUNT(*) AS SAY from (
select CARKOD,CARUNVAN,'Kayıtlı' as 'Tipi' from  " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & "
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM  " & Islemler.SirketName & "..SATKART)a
where UPPER( (CARKOD + CARUNVAN)) LIKE '%' + @ara + '%'"
                    ' Here the match ignores case and "*" works as a wildcard. Example: "ab*12"
                    ' becomes "AB%12" and matches any code-plus-name whose upper-case form
                    ' contains AB and later 12.
                    komut.Parameters.AddWithValue("@ara", txtcarkod.Text.Trim.Replace("*", "%").ToUpper)

                    Dim AR As SqlDataReader
                    AR = komut.ExecuteReader
                    If AR.Read Then
                        say = AR.Item("SAY").ToString.Trim
                    Else
                        say = 0
                    End If
                    AR.Close()
                    If say = 1 Then
                        komut.CommandText = "select top 1 * from (
select CARKOD,CARUNVAN,'Kayıtlı' as 'Tipi' from  " & Islemler.SirketName & "..CARKART WITH(NOLOCK) WHERE 1=1 " & OrderCariKisit.Sorgu() & "
UNION ALL 
SELECT SATKOD,SATUNVAN,'Kayıtsız' FROM  " & Islemler.SirketName & "..SATKART)a
where UPPER((CARKOD + CARUNVAN)) LIKE '%' + @ara + '%'
order by a.CARKOD,a.[Tipi]"
                        Dim AR2 As SqlDataReader
                        AR2 = komut.ExecuteReader
                        If AR2.Read Then
                            CariKod = AR2.Item("CARKOD").ToString.Trim
                            CariTipi = AR2.Item("Tipi").ToString.Trim
                            AR2.Close()
                            If Baglan.State = ConnectionState.Open Then Baglan.Close()
                            Carigetir_teklif(CariKod, CariTipi)
                        End If
                    Else
                        ' Outside the Siemens setup, zero or several matches open FrmListCarKart,
                        ' and the picked customer's CarKod is loaded as "Kayıtlı".
                        If Baglan.State = ConnectionState.Open Then Baglan.Close()
                        Dim frm As New FrmListCarKart(True)
                        frm.txtAra.Text = txtcarkod.Text.Trim
                        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Carigetir_teklif(frm.Result(0).CarKod, "Kayıtlı")
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
