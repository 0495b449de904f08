<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPanel
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlIsler = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSeriNo = New System.Windows.Forms.Button()
        Me.btnAnketler = New System.Windows.Forms.Button()
        Me.btnSipCarSatis = New System.Windows.Forms.Button()
        Me.btnSipCarAlis = New System.Windows.Forms.Button()
        Me.btnAylikOzet = New System.Windows.Forms.Button()
        Me.btnSatisSiparisi = New System.Windows.Forms.Button()
        Me.btnAlisSiparisi = New System.Windows.Forms.Button()
        Me.btnSatisAcmaListe = New System.Windows.Forms.Button()
        Me.btnSatisKapamaListe = New System.Windows.Forms.Button()
        Me.btnAlisAcmaListe = New System.Windows.Forms.Button()
        Me.btnAlisKapamaListe = New System.Windows.Forms.Button()
        Me.btnSiparisKalemleri = New System.Windows.Forms.Button()
        Me.btnSikayetler = New System.Windows.Forms.Button()
        Me.btnTopluMail = New System.Windows.Forms.Button()
        Me.pnlIsler.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlIsler
        '
        Me.pnlIsler.Controls.Add(Me.btnSeriNo)
        Me.pnlIsler.Controls.Add(Me.btnAnketler)
        Me.pnlIsler.Controls.Add(Me.btnSipCarSatis)
        Me.pnlIsler.Controls.Add(Me.btnSipCarAlis)
        Me.pnlIsler.Controls.Add(Me.btnAylikOzet)
        Me.pnlIsler.Controls.Add(Me.btnSatisSiparisi)
        Me.pnlIsler.Controls.Add(Me.btnAlisSiparisi)
        Me.pnlIsler.Controls.Add(Me.btnSatisAcmaListe)
        Me.pnlIsler.Controls.Add(Me.btnSatisKapamaListe)
        Me.pnlIsler.Controls.Add(Me.btnAlisAcmaListe)
        Me.pnlIsler.Controls.Add(Me.btnAlisKapamaListe)
        Me.pnlIsler.Controls.Add(Me.btnSiparisKalemleri)
        Me.pnlIsler.Controls.Add(Me.btnSikayetler)
        Me.pnlIsler.Controls.Add(Me.btnTopluMail)
        Me.pnlIsler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIsler.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlIsler.Name = "pnlIsler"
        Me.pnlIsler.Padding = New System.Windows.Forms.Padding(12)
        '
        'btnSeriNo
        '
        Me.btnSeriNo.Name = "btnSeriNo"
        Me.btnSeriNo.Size = New System.Drawing.Size(260, 32)
        Me.btnSeriNo.Text = "Seri No Oluştur"
        '
        'btnAnketler
        '
        Me.btnAnketler.Name = "btnAnketler"
        Me.btnAnketler.Size = New System.Drawing.Size(260, 32)
        Me.btnAnketler.Text = "Müşteri Memnuniyet Anketleri"
        '
        'btnSipCarSatis
        '
        Me.btnSipCarSatis.Name = "btnSipCarSatis"
        Me.btnSipCarSatis.Size = New System.Drawing.Size(260, 32)
        Me.btnSipCarSatis.Text = "Bekleyen Siparişli Cariler (Satış)"
        '
        'btnSipCarAlis
        '
        Me.btnSipCarAlis.Name = "btnSipCarAlis"
        Me.btnSipCarAlis.Size = New System.Drawing.Size(260, 32)
        Me.btnSipCarAlis.Text = "Bekleyen Siparişli Cariler (Alış)"
        '
        'btnAylikOzet
        '
        Me.btnAylikOzet.Name = "btnAylikOzet"
        Me.btnAylikOzet.Size = New System.Drawing.Size(260, 32)
        Me.btnAylikOzet.Text = "Satış Açma Açık Aylık Özet"
        '
        'btnSatisSiparisi
        '
        Me.btnSatisSiparisi.Name = "btnSatisSiparisi"
        Me.btnSatisSiparisi.Size = New System.Drawing.Size(260, 32)
        Me.btnSatisSiparisi.Text = "Satış Siparişi"
        '
        'btnAlisSiparisi
        '
        Me.btnAlisSiparisi.Name = "btnAlisSiparisi"
        Me.btnAlisSiparisi.Size = New System.Drawing.Size(260, 32)
        Me.btnAlisSiparisi.Text = "Alış Siparişi"
        '
        'btnSatisAcmaListe
        '
        Me.btnSatisAcmaListe.Name = "btnSatisAcmaListe"
        Me.btnSatisAcmaListe.Size = New System.Drawing.Size(260, 32)
        Me.btnSatisAcmaListe.Text = "Satış Siparişleri (Açma)"
        '
        'btnSatisKapamaListe
        '
        Me.btnSatisKapamaListe.Name = "btnSatisKapamaListe"
        Me.btnSatisKapamaListe.Size = New System.Drawing.Size(260, 32)
        Me.btnSatisKapamaListe.Text = "Satış Siparişleri (Kapama)"
        '
        'btnAlisAcmaListe
        '
        Me.btnAlisAcmaListe.Name = "btnAlisAcmaListe"
        Me.btnAlisAcmaListe.Size = New System.Drawing.Size(260, 32)
        Me.btnAlisAcmaListe.Text = "Alış Siparişleri (Açma)"
        '
        'btnAlisKapamaListe
        '
        Me.btnAlisKapamaListe.Name = "btnAlisKapamaListe"
        Me.btnAlisKapamaListe.Size = New System.Drawing.Size(260, 32)
        Me.btnAlisKapamaListe.Text = "Alış Siparişleri (Kapama)"
        '
        'btnSiparisKalemleri
        '
        Me.btnSiparisKalemleri.Name = "btnSiparisKalemleri"
        Me.btnSiparisKalemleri.Size = New System.Drawing.Size(260, 32)
        Me.btnSiparisKalemleri.Text = "Sipariş Kalemleri"
        '
        'btnSikayetler
        '
        Me.btnSikayetler.Name = "btnSikayetler"
        Me.btnSikayetler.Size = New System.Drawing.Size(260, 32)
        Me.btnSikayetler.Text = "Müşteri Şikayetleri"
        '
        'btnTopluMail
        '
        Me.btnTopluMail.Name = "btnTopluMail"
        Me.btnTopluMail.Size = New System.Drawing.Size(260, 32)
        Me.btnTopluMail.Text = "Toplu Mail"
        '
        'frmPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 400)
        Me.Controls.Add(Me.pnlIsler)
        Me.Name = "frmPanel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RalroZo - Sipariş"
        Me.pnlIsler.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlIsler As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSeriNo As System.Windows.Forms.Button
    Friend WithEvents btnAnketler As System.Windows.Forms.Button
    Friend WithEvents btnSipCarSatis As System.Windows.Forms.Button
    Friend WithEvents btnSipCarAlis As System.Windows.Forms.Button
    Friend WithEvents btnAylikOzet As System.Windows.Forms.Button
    Friend WithEvents btnSatisSiparisi As System.Windows.Forms.Button
    Friend WithEvents btnAlisSiparisi As System.Windows.Forms.Button
    Friend WithEvents btnSatisAcmaListe As System.Windows.Forms.Button
    Friend WithEvents btnSatisKapamaListe As System.Windows.Forms.Button
    Friend WithEvents btnAlisAcmaListe As System.Windows.Forms.Button
    Friend WithEvents btnAlisKapamaListe As System.Windows.Forms.Button
    Friend WithEvents btnSiparisKalemleri As System.Windows.Forms.Button
    Friend WithEvents btnSikayetler As System.Windows.Forms.Button
    Friend WithEvents btnTopluMail As System.Windows.Forms.Button
End Class
