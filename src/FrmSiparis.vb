' Declares a designer-generated partial form class derived from DevExpress XtraForm, adding three
' private fields: one untyped object and two values whose types come from MdlFisTip.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports ObredexCommon.Obredex.Util
Imports ObredexComponents
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Convert
Imports ObredexCommon.Obredex.Enums
Imports ObredexCommon.Obredex.Data
Imports ObredexCommon.Obredex.Data.Eta.Models
Imports ObredexCommon.Obredex.Types
Imports ObredexCommon.Obredex.Yetki
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSiparis
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared as Object, so it can hold a value of any type.
    ''' </summary>
    Private obj As Object
    Private TipGenel As MdlFisTip.SiparisGenel
    Private TipFis As MdlFisTip.Siparis
End Class
