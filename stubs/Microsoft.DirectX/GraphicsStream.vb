' Stand-in for Managed DirectX: the stream that TextureLoader.SaveToStream hands back.
Public Class GraphicsStream
    Inherits System.IO.MemoryStream
End Class
