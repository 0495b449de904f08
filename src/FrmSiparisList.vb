Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports ObredexCommon
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Views
Imports ObredexCrmForms
Imports ObredexFaturaForms
Imports ObredexForms
Imports ObredexIrsaliyeForms
Imports ObredexResources
Imports ObredexTeklif

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSiparisList
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Class-level Dim makes these fields private to the form. The Integer and Boolean ones start
    ''' at 0 and False until something assigns them.
    ''' </summary>
    Dim GcFlag As GC
    Dim AkFlag As Integer
    Dim TesFlag As TeslimTipi
    Dim FormDialog As Boolean
    ''' <summary>
    ''' Result, Baglan and Msg are public fields, so code outside the form can set or read them
    ''' directly on the instance. Each is set here, as in FrmSiparis.
    ''' </summary>
    Public Result As New List(Of IResult)
    Public Baglan As New SqlClient.SqlConnection(Islemler.Command.Connection.ConnectionString)
    Public Msg As New Obredex.Editors.Messages(Islemler.ApplicationName, Me)
    Private Yetki As New Obredex.Yetki.Controls(Islemler.KulInfo.KULYETKIKOD, Islemler.Command)
    Private YenilemeYoneticisi As ListeYenilemeYoneticisi
    ''' <summary>
    ''' Both flags start as False, so any check on them reads False until the form sets them
    ''' explicitly.
    ''' </summary>
    Private ListeYetkisiOnaylandi As Boolean
    Private ListeVerisiUygulaniyor As Boolean
End Class
