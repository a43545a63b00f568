''' <summary>
''' Reads a slot of a mainmenu.map and its bitmap. The slot is 1 to 50 and the offsets are relative
''' to the slot's start. Each call opens the file and closes it again.
''' </summary>
Public Class MainMenuRead
    Private Const SlotSize As Integer = 3172

    ''' <summary>The map's internal name, at 0x198, up to the first NUL.</summary>
    Public Function GetIntName(ByVal path As String) As String
        Using fs As New BinaryReader(File.OpenRead(path))
            fs.BaseStream.Seek(&H198, SeekOrigin.Begin)
            Return UpToNul(Encoding.ASCII.GetString(fs.ReadBytes(32)))
        End Using
    End Function

    Public Function GetValue(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer) As Short
        Return BitConverter.ToInt16(ReadSlot(path, slot, offset, 2), 0)
    End Function

    ''' <summary>A name (32 chars) or a description (128 chars) in UTF-16, up to the first NUL.</summary>
    Public Function GetName(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer) As String
        Return UpToNul(Encoding.Unicode.GetString(ReadSlot(path, slot, offset, 256)))
    End Function

    Public Function GetSecenarioName(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer) As String
        Return UpToNul(Encoding.ASCII.GetString(ReadSlot(path, slot, offset, 256)))
    End Function

    Public Function GetBitmask(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer) As Integer
        Return BitConverter.ToInt32(ReadSlot(path, slot, offset, 4), 0)
    End Function

    ''' <summary>Writes the slot's bitmap as a DDS file: "DDS ", the 124-byte header, the raw data.</summary>
    Public Sub PreviewImage(ByVal path As String, ByVal slot As Integer, ByVal ddsPath As String)
        Using fs As New BinaryReader(File.OpenRead(path)), dds As New BinaryWriter(File.Create(ddsPath))
            Dim bitmap As Integer = BitmapStart(fs, slot)
            fs.BaseStream.Seek(bitmap + 4, SeekOrigin.Begin)
            Dim width As Short = fs.ReadInt16()
            Dim height As Short = fs.ReadInt16()
            fs.BaseStream.Seek(bitmap + &HC, SeekOrigin.Begin)
            Dim format As Short = fs.ReadInt16()
            fs.BaseStream.Seek(bitmap + &H1C, SeekOrigin.Begin)
            Dim rawOffset As Integer = fs.ReadInt32()
            fs.BaseStream.Seek(bitmap + &H34, SeekOrigin.Begin)
            Dim rawSize As Integer = fs.ReadInt32()

            ' Header flags: caps, height, width, pixel format, linear size.
            dds.Write(Encoding.ASCII.GetBytes("DDS "))
            dds.Write(124)
            dds.Write(&H81007)
            dds.Write(CInt(height))
            dds.Write(CInt(width))
            dds.Write(rawSize)
            dds.Write(New Byte(51) {})
            ' Pixel format: a FourCC for 14-16 (DXT1, DXT3, DXT5), else 32-bit RGB masks.
            dds.Write(32)
            If format >= 14 AndAlso format <= 16 Then
                dds.Write(4)
                dds.Write(Encoding.ASCII.GetBytes(New String() {"DXT1", "DXT3", "DXT5"}(format - 14)))
                dds.Write(New Byte(19) {})
            Else
                dds.Write(If(format = 11, &H41, &H40))
                dds.Write(0)
                dds.Write(32)
                dds.Write(&HFF0000)
                dds.Write(&HFF00)
                dds.Write(&HFF)
                dds.Write(If(format = 11, &HFF000000, 0))
            End If
            dds.Write(&H1000)
            dds.Write(New Byte(15) {})
            fs.BaseStream.Seek(rawOffset, SeekOrigin.Begin)
            dds.Write(fs.ReadBytes(rawSize))
        End Using
    End Sub

    Public Sub ExtractImage(ByVal path As String, ByVal slot As Integer, ByVal ddsPath As String)
        PreviewImage(path, slot, ddsPath)
    End Sub

    Private Function ReadSlot(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal count As Integer) As Byte()
        Using fs As New BinaryReader(File.OpenRead(path))
            fs.BaseStream.Seek(SlotStart(fs, slot) + offset, SeekOrigin.Begin)
            Return fs.ReadBytes(count)
        End Using
    End Function

    Private Shared Function UpToNul(ByVal text As String) As String
        Return text.Split(ChrW(0))(0)
    End Function

    ''' <summary>The file offset of the slot's start, through the scenario tag's level data.</summary>
    Friend Shared Function SlotStart(ByVal fs As BinaryReader, ByVal slot As Integer) As Integer
        fs.BaseStream.Seek(&H10, SeekOrigin.Begin)
        Dim indexOffset As Integer = fs.ReadInt32()
        fs.BaseStream.Seek(indexOffset + &HC, SeekOrigin.Begin)
        Dim levelData As Integer = ReadPointer(fs, TagMeta(fs, fs.ReadInt32()) + &H398)
        Return ReadPointer(fs, levelData + &H10) + (slot - 1) * SlotSize
    End Function

    ''' <summary>The file offset of the first bitmap element of the slot's bitmap tag.</summary>
    Friend Shared Function BitmapStart(ByVal fs As BinaryReader, ByVal slot As Integer) As Integer
        fs.BaseStream.Seek(SlotStart(fs, slot) + 8, SeekOrigin.Begin)
        Return ReadPointer(fs, TagMeta(fs, fs.ReadInt32()) + &H44)
    End Function

    ''' <summary>The file offset of the meta of the tag with this ident.</summary>
    Private Shared Function TagMeta(ByVal fs As BinaryReader, ByVal ident As Integer) As Integer
        Dim tags As Integer = FirstTag(fs)
        fs.BaseStream.Seek(&H10, SeekOrigin.Begin)
        fs.BaseStream.Seek(fs.ReadInt32() + &H18, SeekOrigin.Begin)
        Dim tagCount As Integer = fs.ReadInt32()
        For tag As Integer = 0 To tagCount - 1
            fs.BaseStream.Seek(tags + tag * 16 + 4, SeekOrigin.Begin)
            If fs.ReadInt32() = ident Then Return fs.ReadInt32() - Magic(fs)
        Next
        Throw New InvalidDataException("No tag with ident " & ident)
    End Function

    ''' <summary>The file offset of the first tag, after the index header and the tag classes.</summary>
    Private Shared Function FirstTag(ByVal fs As BinaryReader) As Integer
        fs.BaseStream.Seek(&H10, SeekOrigin.Begin)
        Dim indexOffset As Integer = fs.ReadInt32()
        fs.BaseStream.Seek(indexOffset + 4, SeekOrigin.Begin)
        Return indexOffset + 32 + fs.ReadInt32() * 12
    End Function

    ''' <summary>The first tag's meta pointer less the offset where tag data starts.</summary>
    Private Shared Function Magic(ByVal fs As BinaryReader) As Integer
        Dim tags As Integer = FirstTag(fs)
        fs.BaseStream.Seek(&H10, SeekOrigin.Begin)
        Dim tagData As Integer = fs.ReadInt32() + fs.ReadInt32()
        fs.BaseStream.Seek(tags + 8, SeekOrigin.Begin)
        Return fs.ReadInt32() - tagData
    End Function

    ''' <summary>Follows the block at this offset to the file offset of its first element.</summary>
    Private Shared Function ReadPointer(ByVal fs As BinaryReader, ByVal blockOffset As Integer) As Integer
        fs.BaseStream.Seek(blockOffset + 4, SeekOrigin.Begin)
        Return fs.ReadInt32() - Magic(fs)
    End Function
End Class
