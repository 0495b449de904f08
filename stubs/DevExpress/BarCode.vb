' Stand-in for DevExpress.XtraEditors.BarCodeControl and DevExpress.XtraPrinting.BarCode: the QR
' image of Text is drawn by the QRCoder package.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting.BarCode
Imports QRCoder

Namespace DevExpress.XtraPrinting.BarCode
    Public Enum QRCodeVersion
        AutoVersion
        Version1
        Version2
        Version3
        Version4
        Version5
    End Enum

    Public Class BarCodeGeneratorBase
    End Class

    Public Class QRCodeGenerator
        Inherits BarCodeGeneratorBase
        Public Property Version As QRCodeVersion = QRCodeVersion.AutoVersion
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Class BarCodeControl
        Inherits Control
        Private _image As Bitmap
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoModule As Boolean
        Public Property BorderStyle As BorderStyles
        Public Property HorizontalAlignment As HorzAlignment
        Public Property HorizontalTextAlignment As HorzAlignment
        Public Property VerticalAlignment As VertAlignment
        Public Property VerticalTextAlignment As VertAlignment
        Public Property ShowText As Boolean = True
        Public Property Symbology As BarCodeGeneratorBase

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        ''' <summary>The QR code of Text, Nothing when Text is empty.</summary>
        Public ReadOnly Property Image As Bitmap
            Get
                Return _image
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            _image?.Dispose()
            _image = Nothing
            If Not String.IsNullOrEmpty(Text) Then
                ' Always draws a QR code at error level M, whatever Symbology holds, and ignores
                ' its Version, AutoModule and the alignment properties; DevExpress's
                ' BarCodeControl draws the symbology it is given.
                Using gen As New QRCoder.QRCodeGenerator(), data = gen.CreateQrCode(Text, QRCoder.QRCodeGenerator.ECCLevel.M)
                    Using ms As New IO.MemoryStream(New PngByteQRCode(data).GetGraphic(8))
                        _image = New Bitmap(ms)
                    End Using
                End Using
            End If
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
            If _image Is Nothing Then Return
            Dim side = Math.Min(Width, Height)
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            e.Graphics.DrawImage(_image, New Rectangle((Width - side) \ 2, (Height - side) \ 2, side, side))
            If ShowText Then TextRenderer.DrawText(e.Graphics, Text, Font, New Point(0, Height - Font.Height), ForeColor)
        End Sub
    End Class
End Namespace
