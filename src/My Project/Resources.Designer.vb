Namespace My.Resources
    ''' <summary>
    ''' The images that the designer code names. The art is missing: each is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Friend ReadOnly Property general_16x161 As New System.Drawing.Bitmap(16, 16)
        Friend ReadOnly Property apply_16x16 As New System.Drawing.Bitmap(16, 16)
        Friend ReadOnly Property paste_16x16 As New System.Drawing.Bitmap(16, 16)
        Friend ReadOnly Property findcustomers_16x16 As New System.Drawing.Bitmap(16, 16)
        Friend ReadOnly Property exportfile_16x16 As New System.Drawing.Bitmap(16, 16)
        Friend ReadOnly Property refreshallpivottable_16x16 As New System.Drawing.Bitmap(16, 16)
    End Module
End Namespace
