' Form1's controls are shared WinForms state: run the tests one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Writes a small mainmenu.map as shared/map-layout.md lays it out: the header, a tag index of
''' three tags (globals first, so that magic is not zero; the scenario; one bitmap), the scenario's
''' level data with 50 slots, and an 8x8 DXT1 image of one colour (red) as the bitmap's raw data.
''' Slot N holds: Value N*10, names "Eng N", "Ger N", "Fre N", "Por N", descriptions "EngDesc N",
''' "GerDesc N", "FreDesc N", Scenario "scenarios\multi\N" (empty for slot 50), Next Value N+1,
''' Locked N mod 2 and team options TeamValues(N mod 4).
''' </summary>
Friend Module TestMap
    Public Const Magic As Integer = &H10000
    Public Const SlotsAt As Integer = 2048 + 92 + 16 + &H3A0 + &H18
    Public Const BitmapAt As Integer = SlotsAt + 50 * 3172
    Public Const RawAt As Integer = BitmapAt + &H4C + &H38
    Public ReadOnly TeamValues() As Integer = {0, 134742528, 134743040, 134742536}

    Public Function SlotStart(ByVal slot As Integer) As Integer
        Return SlotsAt + (slot - 1) * 3172
    End Function

    Public Function Create(Optional ByVal internalName As String = "mainmenu") As String
        Dim map(RawAt + 32 + 2 - 1) As Byte
        Dim put = Sub(offset As Integer, bytes() As Byte) bytes.CopyTo(map, offset)
        Dim int = Sub(offset As Integer, value As Integer) put(offset, BitConverter.GetBytes(value))
        put(&H198, Encoding.ASCII.GetBytes(internalName))
        int(&H10, 2048)
        int(&H14, 92)
        ' Index: one tag class, three tags; the scenario's ident is 2.
        int(2048 + 4, 1)
        int(2048 + &HC, 2)
        int(2048 + &H18, 3)
        Dim tags As Integer = 2048 + 32 + 12
        For Each tag In {New Integer() {1, 2140}, New Integer() {2, 2156}, New Integer() {3, BitmapAt}}
            int(tags + 4, tag(0))
            int(tags + 8, tag(1) + Magic)
            tags += 16
        Next
        ' Scenario meta at 2156: level data block at +0x398, its element's multiplayer block at +0x10.
        int(2156 + &H39C, 2156 + &H3A0 + Magic)
        int(2156 + &H3A0 + &H14, SlotsAt + Magic)
        For slot As Integer = 1 To 50
            Dim s As Integer = SlotStart(slot)
            put(s, BitConverter.GetBytes(CShort(slot * 10)))
            put(s + 4, Encoding.ASCII.GetBytes("bitm"))
            int(s + 8, 3)
            put(s + &HC, Encoding.Unicode.GetBytes("Eng " & slot))
            put(s + &H8C, Encoding.Unicode.GetBytes("Ger " & slot))
            put(s + &HCC, Encoding.Unicode.GetBytes("Fre " & slot))
            put(s + &H20C, Encoding.Unicode.GetBytes("Por " & slot))
            put(s + &H24C, Encoding.Unicode.GetBytes("EngDesc " & slot))
            put(s + &H44C, Encoding.Unicode.GetBytes("GerDesc " & slot))
            put(s + &H54C, Encoding.Unicode.GetBytes("FreDesc " & slot))
            If slot < 50 Then put(s + &HB4C, Encoding.ASCII.GetBytes("scenarios\multi\" & slot))
            put(s + &HC4C, BitConverter.GetBytes(CShort(slot + 1)))
            int(s + &HC50, slot Mod 2)
            int(s + &HC54, TeamValues(slot Mod 4))
        Next
        ' Bitmap meta: the bitmaps block at +0x44, its element right after it, then the raw data.
        Dim bitmap As Integer = BitmapAt + &H4C
        int(BitmapAt + &H48, bitmap + Magic)
        put(bitmap + 4, BitConverter.GetBytes(&H80008))
        int(bitmap + &HC, 14)
        int(bitmap + &H1C, RawAt)
        int(bitmap + &H34, 32)
        For block As Integer = 0 To 3
            put(RawAt + block * 8, New Byte() {0, &HF8, 0, &HF8})
        Next
        Dim path As String = System.IO.Path.GetTempFileName()
        File.WriteAllBytes(path, map)
        Return path
    End Function
End Module
