''' <summary>
''' Writes a slot of a mainmenu.map and its bitmap. The slot is 1 to 50 and the offsets are relative
''' to the slot's start. Each call opens the file and closes it again.
''' </summary>
Public Class MainMenuEdit
    Public Sub WriteValue(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal value As Short)
        WriteSlot(path, slot, offset, BitConverter.GetBytes(value))
    End Sub

    Public Sub WriteName(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal name As String)
        WriteSlot(path, slot, offset, Field(Encoding.Unicode, name, 64))
    End Sub

    Public Sub WriteDiscription(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal description As String)
        WriteSlot(path, slot, offset, Field(Encoding.Unicode, description, 256))
    End Sub

    Public Sub WriteSecenarioName(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal scenario As String)
        WriteSlot(path, slot, offset, Field(Encoding.ASCII, scenario, 256))
    End Sub

    Public Sub WriteLocked(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal locked As Integer)
        WriteSlot(path, slot, offset, BitConverter.GetBytes(locked))
    End Sub

    Public Sub WriteTeamOptions(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal teamOptions As Integer)
        WriteSlot(path, slot, offset, BitConverter.GetBytes(teamOptions))
    End Sub

    ''' <summary>Writes a DDS file's data, after its 128 header bytes, over the slot's raw bitmap data.</summary>
    Public Sub InjectImage(ByVal path As String, ByVal slot As Integer, ByVal ddsPath As String)
        Dim data() As Byte = File.ReadAllBytes(ddsPath).Skip(128).ToArray()
        Using fs As New FileStream(path, FileMode.Open, FileAccess.ReadWrite)
            Dim map As New BinaryReader(fs)
            Dim bitmap As Integer = MainMenuRead.BitmapStart(map, slot)
            map.BaseStream.Seek(bitmap + &H1C, SeekOrigin.Begin)
            Dim rawOffset As Integer = map.ReadInt32()
            map.BaseStream.Seek(bitmap + &H34, SeekOrigin.Begin)
            Dim rawSize As Integer = map.ReadInt32()
            fs.Seek(rawOffset, SeekOrigin.Begin)
            fs.Write(data, 0, Math.Min(data.Length, rawSize))
        End Using
    End Sub

    ''' <summary>The text cut to leave room for one NUL, then zeros to fill the field.</summary>
    Private Shared Function Field(ByVal encoding As Encoding, ByVal text As String, ByVal size As Integer) As Byte()
        Dim bytes(size - 1) As Byte
        Dim chars As Integer = Math.Min(text.Length, size \ encoding.GetByteCount("A") - 1)
        encoding.GetBytes(text, 0, chars, bytes, 0)
        Return bytes
    End Function

    Private Sub WriteSlot(ByVal path As String, ByVal slot As Integer, ByVal offset As Integer, ByVal bytes() As Byte)
        Using fs As New FileStream(path, FileMode.Open, FileAccess.ReadWrite)
            fs.Seek(MainMenuRead.SlotStart(New BinaryReader(fs), slot) + offset, SeekOrigin.Begin)
            fs.Write(bytes, 0, bytes.Length)
        End Using
    End Sub
End Class
