' Adds helpers to the complaint form for schema upgrades and the purchase/sales flag. One method
' adds three columns to SIPSIKAYET when they are missing, and SikayetKolonlariKontrolEdildi skips
' the work after a success. It opens and closes the shared Baglan connection itself. The others
' map GcFlag to an integer, parse it from a string and set the window caption.
Imports DevExpress.XtraEditors.Mask
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ObredexCommon.Strings
Imports ObredexCommon
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class FrmMusteriSikayet
    Inherits XtraForm

    Private Sub EnsureSikayetKolonlari()
        ' The flag is set only after the batch succeeds, so a failed attempt is retried on the
        ' next call.
        If SikayetKolonlariKontrolEdildi Then Exit Sub

        Try
            ' Closing first keeps Open from throwing on an already-open connection.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()

            ' Each ALTER is guarded by an INFORMATION_SCHEMA lookup, so rerunning the batch is
            ' harmless. The NOT NULL columns get default 0 so existing rows stay valid.
            Dim sql As String =
                "
IF NOT EXISTS (SELECT 1 FROM " & Islemler.SirketName & ".INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='SIPSIKAYET' AND COLUMN_NAME='SIPSKDOVKOD')
    ALTER TABLE " & Islemler.SirketName & "..SIPSIKAYET ADD SIPSKDOVKOD VARCHAR(30) NULL;
IF NOT EXISTS (SELECT 1 FROM " & Islemler.SirketName & ".INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='SIPSIKAYET' AND COLUMN_NAME='SIPSKDOVKUR')
    ALTER TABLE " & Islemler.SirketName & "..SIPSIKAYET ADD SIPSKDOVKUR DECIMAL(28,9) NOT NULL CONSTRAINT DF_SIPSIKAYET_SIPSKDOVKUR DEFAULT (0);
IF NOT EXISTS (SELECT 1 FROM " & Islemler.SirketName & ".INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME='SIPSIKAYET' AND COLUMN_NAME='SIPSKIADEMALIYETI')
    ALTER TABLE " & Islemler.SirketName & "..SIPSIKAYET ADD SIPSKIADEMALIYETI DECIMAL(28,9) NOT NULL CONSTRAINT DF_SIPSIKAYET_SIPSKIADEMALIYETI DEFAULT (0);"

            Dim cmd As New SqlCommand(sql, Baglan)
            cmd.ExecuteNonQuery()

            SikayetKolonlariKontrolEdildi = True

        Catch
            ' Kolon kontrolü başarısız olsa bile akışı bozma.
        Finally
            ' Runs even when an exception was swallowed.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub

    Private Function GetGcFlagValue() As Integer
        ' Alis gives 1, while both Satis and Tumu give 2.
        If GcFlag = FrmSiparisKalemList.GC.Alis Then
            Return 1
        Else
            Return 2
        End If
    End Function

    Private Function ToGcFlag(ByVal value As String) As FrmSiparisKalemList.GC
        ' For example, " 1 " gives Alis, "0" gives Tumu, and any other text, such as "2", gives
        ' Satis.
        If value.Trim = "1" Then Return FrmSiparisKalemList.GC.Alis
        If value.Trim = "0" Then Return FrmSiparisKalemList.GC.Tumu
        Return FrmSiparisKalemList.GC.Satis
    End Function

    Private Sub BaslikAyarla()
        ' Tumu and any other non-Alis, non-Satis value fall to the last caption.
        If GcFlag = FrmSiparisKalemList.GC.Alis Then
            Text = "Şikayet Yönetimi (Alış)"
        ElseIf GcFlag = FrmSiparisKalemList.GC.Satis Then
            Text = "Şikayet Yönetimi (Satış)"
        Else
            Text = "Şikayet Yönetimi (Tümü)"
        End If
    End Sub

End Class
