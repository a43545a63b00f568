''' <summary>
''' Checks MainMenuRead and MainMenuEdit on TestMap's maps: the internal name, and slot 2's bitmap
''' taken out to a DDS file and written back in from one.
''' </summary>
Public Class MainMenuTests
    <Fact>
    Public Sub IntNameTellsAMainMenuFromAnotherMap()
        Assert.Equal("mainmenu", New MainMenuRead().GetIntName(TestMap.Create()))
        Assert.Equal("shared", New MainMenuRead().GetIntName(TestMap.Create("shared")))
    End Sub

    <Fact>
    Public Sub ExtractWritesTheDdsHeaderAndTheRawData()
        Dim map As String = TestMap.Create()
        Dim dds As String = Path.GetTempFileName()
        Call New MainMenuRead().ExtractImage(map, 2, dds)
        Dim bytes() As Byte = File.ReadAllBytes(dds)
        Assert.Equal("DDS ", Encoding.ASCII.GetString(bytes, 0, 4))
        ' Bytes 12, 16 and 20 hold height, width and the 32-byte raw size; format 14 gives DXT1 at
        ' offset 84.
        Assert.Equal({124, 8, 8, 32}, {BitConverter.ToInt32(bytes, 4), BitConverter.ToInt32(bytes, 12), BitConverter.ToInt32(bytes, 16), BitConverter.ToInt32(bytes, 20)})
        Assert.Equal("DXT1", Encoding.ASCII.GetString(bytes, 84, 4))
        Assert.Equal(File.ReadAllBytes(map).Skip(TestMap.RawAt).Take(32), bytes.Skip(128))
    End Sub

    <Fact>
    Public Sub InjectWritesTheDdsDataOverTheRawDataAndNoFurther()
        Dim map As String = TestMap.Create()
        Dim dds As String = Path.GetTempFileName()
        Dim data() As Byte = Enumerable.Range(1, 40).Select(Function(b) CByte(b)).ToArray()
        File.WriteAllBytes(dds, New Byte(127) {}.Concat(data).ToArray())
        Dim before() As Byte = File.ReadAllBytes(map)
        Call New MainMenuEdit().InjectImage(map, 2, dds)
        ' InjectImage skips the 128 zero header bytes and cuts the 40 data bytes to the 32-byte
        ' raw size, so the bytes after it stay unchanged.
        Assert.Equal(before.Take(TestMap.RawAt).Concat(data.Take(32)).Concat(before.Skip(TestMap.RawAt + 32)), File.ReadAllBytes(map))
    End Sub
End Class
