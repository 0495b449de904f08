' Declares the designer-built parts of an XtraForm partial class: grid columns, repository editors
' for grid cells and bar buttons, all held in WithEvents fields so handlers can attach through
' Handles clauses. Alongside them sit a constant field name and private state fields whose values
' start at their type defaults.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Kodlama
Imports ObredexCommon.Obredex.TarihIslemler
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Column

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSiparisKalemList
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from the rest of the assembly and binds event
    ''' handlers to whatever instance the field holds at the time, so assigning a new instance to a
    ''' field moves its handlers to that instance.
    ''' </summary>
    Friend WithEvents secTeslimat As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents btnDurumBildir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colDURUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTARIH As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMIKTAR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARAMBALAJ As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARAMBALAJMIK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARNUMUNEONAY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSiparisKapama As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents secPlasiyer As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents colSIPFISKAPALIFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARPARTINO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHAROZKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARDOVKOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARDOVTUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARDOVKUR As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPHARTOPLAMTUT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSIPFISKESINFLAG As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item like this check edit is a shared editor template, so changing its
    ''' properties affects every grid cell that uses it.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colTALACIKLAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemMemoEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents btnDepoTalep As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colSIPHARMARKA As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Because this is a Const, the name is fixed at compile time and copied into each place that
    ''' uses it.
    ''' </summary>
    Private Const SecimAlanAdi As String = "__SECILI"

#Region "Değişkenler"
    Private GcFlag As GC
    Private TesFlag As TeslimTipi

    Private CarKod As String
    Private StkKod As String

    Private YenilemeYoneticisi As ObredexCommon.Obredex.Views.ListeYenilemeYoneticisi
    ''' <summary>
    ''' This starts as False, so anything gated on it stays blocked until code sets it to True.
    ''' </summary>
    Private ListeYetkisiOnaylandi As Boolean
    ''' <summary>
    ''' This holds Nothing until a form instance is assigned to it.
    ''' </summary>
    Private FDepoTalep As ObredexStokForms.FrmDepoTalep
#End Region

End Class
