' Designer-generated partial declaration of a DevExpress XtraForm, holding the designer's
' components container and one string field.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.PropertyGridTools
Imports DevExpress.XtraEditors.Repository
Imports ObredexCommon.clsCommon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSiparisAcmaAylikOzet
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' At class level Dim makes this field Private, so only code in this class, including its other
    ''' partial declarations, can use it.
    ''' </summary>
    Dim sorgu As String
End Class
