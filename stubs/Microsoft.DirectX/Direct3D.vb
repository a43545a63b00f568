' Stand-in for Managed DirectX's Direct3D: the device and present parameters are plain stand-ins
' of a renderer; TextureLoader really decodes a DDS file, through Pfim.

Namespace Direct3D
    Public Enum DeviceType
        Hardware = 1
    End Enum

    Public Enum CreateFlags
        SoftwareVertexProcessing = 32
    End Enum

    Public Enum SwapEffect
        Discard = 1
    End Enum

    Public Enum ImageFileFormat
        Bmp = 0
    End Enum

    Public Class PresentParameters
        Public SwapEffect As SwapEffect
        Public Windowed As Boolean
    End Class

    Public Class Device
        Implements IDisposable

        ''' <summary>
        ''' Unlike Managed DirectX, this constructor creates no Direct3D device and ignores every
        ''' argument.
        ''' </summary>
        Public Sub New(ByVal adapter As Integer, ByVal deviceType As DeviceType, ByVal renderWindow As System.Windows.Forms.Control, ByVal behaviorFlags As CreateFlags, ByVal ParamArray presentationParameters() As PresentParameters)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Texture
        Implements IDisposable

        Friend ReadOnly Image As Pfim.IImage

        Friend Sub New(ByVal image As Pfim.IImage)
            Me.Image = image
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Image.Dispose()
        End Sub
    End Class

    Public Class TextureLoader
        ''' <summary>
        ''' The device argument is ignored.
        ''' </summary>
        Public Shared Function FromFile(ByVal device As Device, ByVal srcFile As String) As Texture
            Return New Texture(Pfim.Pfim.FromFile(srcFile))
        End Function

        ' Pfim hands back 24-bit or 32-bit rows, blue first, each row Stride bytes long.
        Public Shared Function SaveToStream(ByVal destFormat As ImageFileFormat, ByVal srcTexture As Texture) As GraphicsStream
            ' destFormat is ignored; the stream always holds a BMP.
            Dim img As Pfim.IImage = srcTexture.Image
            Dim pixels As PixelFormat = If(img.BitsPerPixel = 32, PixelFormat.Format32bppArgb, PixelFormat.Format24bppRgb)
            Dim strm As New GraphicsStream
            Using bmp As New Bitmap(img.Width, img.Height, pixels)
                Dim bits As BitmapData = bmp.LockBits(New Rectangle(0, 0, img.Width, img.Height), ImageLockMode.WriteOnly, pixels)
                For row As Integer = 0 To img.Height - 1
                    System.Runtime.InteropServices.Marshal.Copy(img.Data, row * img.Stride, bits.Scan0 + row * bits.Stride, img.Width * img.BitsPerPixel \ 8)
                Next
                bmp.UnlockBits(bits)
                bmp.Save(strm, ImageFormat.Bmp)
            End Using
            strm.Position = 0
            Return strm
        End Function
    End Class
End Namespace
