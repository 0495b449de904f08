''' <summary>
''' Tests the serial-number form, which builds a serial and a barcode from stock code, machine type,
''' date and machine number. Doldur fills the four inputs, and the assertions then read txtSeriNo,
''' the barcode's text and image, and the recorded messages. With every input usable, the serial is
''' TF, two letters for the type, the date as yymmdd, further digits, the machine number padded to
''' three digits and a final check digit. Otherwise the spaced placeholder appears and the barcode
''' stays empty. A serial given to the constructor is split back into its fields, and a stock code
''' fills the type from the stock card's STKOZKOD5.
''' </summary>
Public Class FrmSeriNoTests
    Public Sub New()
        Hazirla()
    End Sub

    Private Shared Sub Doldur(frm As FrmSeriNo, stkKod As String, makTip As String, tarih As Date, makNo As Object)
        frm.txtStkKod.Text = stkKod
        frm.txtMakTip.Text = makTip
        frm.txtTarih.EditValue = tarih
        frm.txtMakNo.EditValue = makNo
    End Sub

    <Fact>
    Public Sub AlanlarDoluysaSeriVeKareKodGosterilir()
        Using frm = Ac(New FrmSeriNo(""))
            ' The date 12/15/2026 becomes 261215 and machine number 7 becomes 007 in the expected
            ' serial.
            Doldur(frm, "MAK-001", "SURFACER®", #12/15/2026#, 7)
            ' t = 2+1+1+1+3+0 = 8, tekt = 6+2+5+7+0+7 = 27, 27/8 = 3.38: check digit 3.
            Assert.Equal("TFSF2612151730073", frm.txtSeriNo.Text)
            Assert.Equal("TFSF2612151730073", frm.BarCodeControl1.Text)
            Assert.NotNull(frm.BarCodeControl1.Image)
            Assert.Empty(Mesajlar)
        End Using
    End Sub

    <Fact>
    Public Sub VerilenSeriAlanlaraAyrilir()
        ' Shown: Load keeps the given serial's date and QR code.
        Using frm = Ac(New FrmSeriNo("TFLT2503041730122"))
            Assert.Equal("LEVELTECH®", frm.txtMakTip.Text)
            ' The date comes from the 250304 part of the serial and the number from its 012 part.
            Assert.Equal(#3/4/2025#, frm.txtTarih.EditValue)
            Assert.Equal(12, CInt(frm.txtMakNo.EditValue))
            Assert.Equal("TFLT2503041730122", frm.txtSeriNo.Text)
            Assert.Equal("TFLT2503041730122", frm.BarCodeControl1.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Each row leaves one input unusable: an empty stock code, an empty type, a type that yields
    ''' no serial, or machine number 0.
    ''' </summary>
    <Theory>
    <InlineData("", "SURFACER®", 7)>
    <InlineData("MAK-001", "", 7)>
    <InlineData("MAK-001", "SURF", 7)>
    <InlineData("MAK-001", "AIRWET", 0)>
    Public Sub EksikAlanYerTutucuGosterir(stkKod As String, makTip As String, makNo As Integer)
        Using frm = Ac(New FrmSeriNo(""))
            Doldur(frm, stkKod, makTip, #12/15/2026#, makNo)
            Assert.Equal("S E R I  N O", frm.txtSeriNo.Text)
            Assert.Equal("", frm.BarCodeControl1.Text)
            Assert.Null(frm.BarCodeControl1.Image)
            Assert.Empty(Mesajlar)
        End Using
    End Sub

    <Fact>
    Public Sub UrunKoduMakineTipiniVeritabanindanGetirir()
        Sql("DELETE FROM RALROZO..STKKART WHERE STKKOD LIKE 'TST-SN%'")
        Sql("INSERT INTO RALROZO..STKKART (STKKOD, STKCINSI, STKOZKOD5) VALUES (@P0, @P1, @P2)", "TST-SN1", "Seviye makinesi SN1", "LEVELTECH®")
        Using frm = Ac(New FrmSeriNo(""))
            ' The number is set first, so once Enter fills the type, every input is present and a
            ' full serial appears.
            frm.txtMakNo.EditValue = 7
            ' Typed code and Enter.
            frm.txtStkKod.Text = "TST-SN1"
            TusBas(frm.txtStkKod, Keys.Enter)
            Assert.Equal("LEVELTECH®", frm.txtMakTip.Text)
            Assert.StartsWith("TFLT", frm.txtSeriNo.Text)
            ' An unknown code clears the machine type.
            frm.txtStkKod.Text = "TST-SNYOK"
            TusBas(frm.txtStkKod, Keys.Enter)
            Assert.Equal("", frm.txtMakTip.Text)
            Assert.Equal("S E R I  N O", frm.txtSeriNo.Text)
            ' Picked from the stock list, found by part of its name.
            AcilincaYap(Of ObredexStokForms.FrmListStk)(Sub(liste)
                                                          liste.txtAra.Text = "makinesi sn1"
                                                          liste.Sec()
                                                      End Sub)
            ' The stock code editor's first button opens the stock list, whose handler was set
            ' just above.
            frm.txtStkKod.PerformClick(frm.txtStkKod.Properties.Buttons(0))
            Assert.Equal("TST-SN1", frm.txtStkKod.Text)
            Assert.Equal("LEVELTECH®", frm.txtMakTip.Text)
            Assert.Empty(Mesajlar)
        End Using
    End Sub
End Class
