Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns

Namespace Obredex.Editors
    ''' <summary>The number formats of grid columns, by decimal places (Islemler.HaneBoy).</summary>
    Public Class HaneBoy
        ''' <summary>The editor a number column gets for entry.</summary>
        Public Enum ButtonType
            ''' <summary>Display only: the column keeps its editor (a list's column).</summary>
            None
            ''' <summary>A numeric entry box with the same decimals (an entry grid's column).</summary>
            Spin
        End Enum

        ''' <summary>
        ''' Shows the column's numbers with the given decimal places, grouped ("n2"), and, unless
        ''' None, gives a column without an editor a numeric entry box of the same format.
        ''' </summary>
        Public Shared Sub Column(kolon As GridColumn, hane As Integer, Optional buton As ButtonType = ButtonType.Spin)
            If kolon Is Nothing Then Return
            Dim bicim = "n" & Math.Max(0, hane)
            kolon.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            kolon.DisplayFormat.FormatString = bicim
            Dim editor = TryCast(kolon.ColumnEdit, RepositoryItemTextEdit)
            If editor Is Nothing AndAlso kolon.ColumnEdit Is Nothing AndAlso buton <> ButtonType.None Then
                editor = New RepositoryItemTextEdit
                editor.MaskSettings.Set("MaskManagerType", GetType(DevExpress.Data.Mask.NumericMaskManager))
                editor.MaskSettings.Set("mask", bicim)
                kolon.ColumnEdit = editor
            End If
            If editor Is Nothing Then Return
            editor.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            editor.DisplayFormat.FormatString = bicim
            editor.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            editor.EditFormat.FormatString = bicim
        End Sub
    End Class
End Namespace
