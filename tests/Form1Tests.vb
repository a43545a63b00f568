''' <summary>The jobs through Form1, as Open_Map leaves it where its file dialog would stop a test.</summary>
Public Class Form1Tests
    ''' <summary>
    ''' Slot N goes in at item index N-1, so a test's SelectedIndex 1 picks slot 2; the form is
    ''' shown here and the caller's Using disposes it.
    ''' </summary>
    Private Shared Function OpenOn(ByVal map As String) As Form1
        Dim form As New Form1
        form.Show()
        form.TextBox44.Text = map
        For slot As Integer = 1 To 50
            form.ComboBox3.Items.Add(slot)
        Next
        Return form
    End Function

    ''' <summary>
    ''' The order is the English, German and French names, then the same three descriptions,
    ''' matching the Boolean arrays that the language tests expect.
    ''' </summary>
    Private Shared Function NamesAndDescriptionsShown(ByVal form As Form1) As Boolean()
        Return {form.NameEng.Visible, form.NameGerm.Visible, form.NameFren.Visible, form.DescripEng.Visible, form.DescripGerm.Visible, form.DescripFren.Visible}
    End Function

    ''' <summary>Clicks the item while a timer closes the modal message box that the click shows.</summary>
    Private Shared Sub ClickClosingMessages(ByVal form As Form1, ByVal item As ToolStripItem)
        ' Each 200 ms tick closes every form in Application.OpenForms except the one under test;
        ' the Using disposes the timer once PerformClick returns.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of Form)().Where(Function(f) f IsNot form).ToList().ForEach(Sub(f) f.Close())
            closer.Start()
            ' ToolStripItem.PerformClick raises Click only on an enabled item, so the item is
            ' enabled first, whatever state the form left it in.
            item.Enabled = True
            item.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub StartSelectsEnglishAndShowsItsBoxesAlone()
        Using form As New Form1
            form.Show()
            Assert.NotNull(form.PictureBox2.Image)
            Assert.True(form.RadioButton1.Checked)
            ' At start only the English name and description boxes are visible.
            Assert.Equal({True, False, False, True, False, False}, NamesAndDescriptionsShown(form))
            Assert.Equal(4, form.GroupBox2.Controls.Cast(Of Control)().Select(Function(c) c.Text).Distinct().Count())
        End Using
    End Sub

    <Fact>
    Public Sub GermanShowsItsBoxesAlone()
        Using form As New Form1
            form.Show()
            form.RadioButton2.Checked = True
            Assert.Equal({False, True, False, False, True, False}, NamesAndDescriptionsShown(form))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsSplashScreenWithVersion()
        Using form As New Form1
            form.Show()
            form.ToolStripLabel1.PerformClick()
            ' Single fails unless exactly one SplashScreen1 is open; disposing it closes it before
            ' the next test.
            Using splash As SplashScreen1 = Application.OpenForms.OfType(Of SplashScreen1)().Single()
                Assert.True(splash.Visible)
                ' SplashScreen1_Load writes "Version " followed by the four-part assembly version.
                Assert.Matches("^Version \d+\.\d+\.\d+\.\d+$", splash.Version.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PickingASlotFillsItsFields()
        Using form As Form1 = OpenOn(TestMap.Create())
            ' Index 1 is slot 2, which TestMap fills with Value 20, names and descriptions ending
            ' in 2, and Next Value 3.
            form.ComboBox3.SelectedIndex = 1
            Assert.Equal({"20", "Eng 2", "Ger 2", "Fre 2", "Por 2", "EngDesc 2", "GerDesc 2", "FreDesc 2", "scenarios\multi\2", "3"},
                         {form.TextBox27.Text, form.NameEng.Text, form.NameGerm.Text, form.NameFren.Text, form.Nametxt.Text, form.DescripEng.Text, form.DescripGerm.Text, form.DescripFren.Text, form.ScnrName.Text, form.NxtValue.Text})
            ' Slot 2 holds Locked 2 mod 2 = 0 and team options TeamValues(2) = 134743040, and the
            ' test expects those values to check these two buttons.
            Assert.True(form.RadioButton12.Checked)
            Assert.True(form.RadioButton8.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub PickingASlotShowsItsBitmapOrThePlaceholder()
        Using form As Form1 = OpenOn(TestMap.Create())
            form.ComboBox3.SelectedIndex = 1
            Dim bmp As Bitmap = form.PictureBox1.Image
            Assert.True(form.PictureBox1.Visible)
            ' TestMap's bitmap is an 8x8 DXT1 image of one colour, red, so the corner pixel (7, 7)
            ' must come out red.
            Assert.Equal(New Size(8, 8), bmp.Size)
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(7, 7).ToArgb())
            ' Index 49 is slot 50, the only slot whose scenario name TestMap leaves empty; there
            ' the test expects the placeholder shown and PictureBox1 hidden.
            form.ComboBox3.SelectedIndex = 49
            Assert.True(form.PictureBox2.Visible)
            Assert.False(form.PictureBox1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SavingWritesEveryFieldIntoTheSameSlotAlone()
        Dim map As String = TestMap.Create()
        Dim before() As Byte = File.ReadAllBytes(map)
        Using form As Form1 = OpenOn(map)
            form.ComboBox3.SelectedIndex = 1
            ' Every field gets a value that differs from slot 2's, so each write shows up in the
            ' bytes checked below.
            form.TextBox27.Text = "77"
            ' 40 chars overflow the 64-byte UTF-16 field: Field keeps 64 \ 2 - 1 = 31 chars and
            ' leaves room for a NUL.
            form.NameEng.Text = New String("x"c, 40)
            form.NameGerm.Text = "G"
            form.NameFren.Text = "F"
            form.Nametxt.Text = "P"
            form.DescripEng.Text = "DE"
            form.DescripGerm.Text = "DG"
            form.DescripFren.Text = "DF"
            form.ScnrName.Text = "s"
            form.NxtValue.Text = "-9"
            ' Slot 2 starts with Locked 0 and team options 134743040; these buttons are expected
            ' to give Locked 1 and team options 134742536, checked at 0xC50 and 0xC54 below.
            form.RadioButton11.Checked = True
            form.RadioButton7.Checked = True
            form.savemenu()
        End Using
        Dim after() As Byte = File.ReadAllBytes(map)
        Dim s As Integer = TestMap.SlotStart(2)
        ' Decodes one field of the slot and drops the zero padding after its text.
        Dim text = Function(offset As Integer, size As Integer, encoding As Encoding) encoding.GetString(after, s + offset, size).TrimEnd(ChrW(0))
        Assert.Equal({77S, -9S}, {BitConverter.ToInt16(after, s), BitConverter.ToInt16(after, s + &HC4C)})
        Assert.Equal({New String("x"c, 31), "G", "F", "P"}, {text(&HC, 64, Encoding.Unicode), text(&H8C, 64, Encoding.Unicode), text(&HCC, 64, Encoding.Unicode), text(&H20C, 64, Encoding.Unicode)})
        Assert.Equal({"DE", "DG", "DF", "s"}, {text(&H24C, 256, Encoding.Unicode), text(&H44C, 256, Encoding.Unicode), text(&H54C, 256, Encoding.Unicode), text(&HB4C, 256, Encoding.ASCII)})
        Assert.Equal({1, 134742536}, {BitConverter.ToInt32(after, s + &HC50), BitConverter.ToInt32(after, s + &HC54)})
        ' The cut name leaves the next name (Japanese) and the next slot as they were.
        Assert.Equal(before.Skip(s + &H4C).Take(64), after.Skip(s + &H4C).Take(64))
        ' Everything from slot 3 to the end of the file, the bitmap included, must be unchanged.
        Assert.Equal(before.Skip(TestMap.SlotStart(3)), after.Skip(TestMap.SlotStart(3)))
    End Sub

    <Fact>
    Public Sub SavingUnchangedKeepsTheTeamOptions()
        Dim map As String = TestMap.Create()
        Using form As Form1 = OpenOn(map)
            ' Saving each of slots 1 to 3 unchanged must write back that slot's own TeamValues
            ' entry: 134742528, 134743040 and 134742536.
            For slot As Integer = 1 To 3
                form.ComboBox3.SelectedIndex = slot - 1
                form.savemenu()
                Assert.Equal(TestMap.TeamValues(slot), BitConverter.ToInt32(File.ReadAllBytes(map), TestMap.SlotStart(slot) + &HC54))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SavingABadNextValueWritesNothingAndShowsTheError()
        Dim map As String = TestMap.Create()
        Dim before() As Byte = File.ReadAllBytes(map)
        Using form As Form1 = OpenOn(map)
            form.ComboBox3.SelectedIndex = 1
            form.NameEng.Text = "Changed"
            ' abc is not a Short, and the file must stay unchanged byte for byte, so the changed
            ' English name must not be written either.
            form.NxtValue.Text = "abc"
            ClickClosingMessages(form, form.ToolStripButton2)
        End Using
        Assert.Equal(before, File.ReadAllBytes(map))
    End Sub

    <Fact>
    Public Sub ResignWritesTheXorOfTheWordsFrom2048At720()
        Dim map As String = TestMap.Create()
        Using form As Form1 = OpenOn(map)
            ClickClosingMessages(form, form.Resign)
        End Using
        Dim bytes() As Byte = File.ReadAllBytes(map)
        Dim expected As Integer = 0
        ' The map's length past 2048 is 2 more than a multiple of 4: those 2 bytes are left out.
        For offset As Integer = 2048 To bytes.Length - 4 Step 4
            expected = expected Xor BitConverter.ToInt32(bytes, offset)
        Next
        ' Offset 720 is zero in TestMap's map, so a non-zero XOR proves that a value was written;
        ' 720 lies before 2048, so that write does not change the XOR.
        Assert.NotEqual(0, expected)
        Assert.Equal(expected, BitConverter.ToInt32(bytes, 720))
    End Sub
End Class
