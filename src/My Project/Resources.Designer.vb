Namespace My.Resources
    ''' <summary>
    ''' The images that the designer code names. The art is missing: each is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private Function Bos(boy As Integer) As System.Drawing.Bitmap
            Return New System.Drawing.Bitmap(boy, boy)
        End Function

        Friend ReadOnly Property general_16x161() As System.Drawing.Bitmap
            Get
                Return Bos(16)
            End Get
        End Property
    End Module
End Namespace
