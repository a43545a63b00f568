' A Windows Forms editor for Halo 2 mainmenu map files: one of chunks 1 to 50 is picked, its
' names, descriptions, scenario name and values are read into the form, and edits are written back
' at the same offsets. MainMenuRead fills the form whenever the chunk changes, and MainMenuEdit
' writes it back on save. Every call takes the map path from TextBox44 and the chunk number from
' ComboBox3, so a map must be opened before anything else works. A resign step recomputes a
' checksum over the file after edits.
Imports System.IO
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Public Class Form1
    ''' <summary>
    ''' Val parses the text with an "&amp;H" prefix as hexadecimal, so "C" gives 12 and "C4C" gives
    ''' 3148; the Double result is narrowed to Integer on return.
    ''' </summary>
    Public Function HexToDec(ByVal HexString As String) As Integer
        Return Val("&H" & HexString)
    End Function

    ''' <summary>
    ''' Also handles the form's Load event so only one language's name and description boxes show
    ''' from the start. Each If is checked on its own, and if no button is checked the visibility
    ''' stays as it was.
    ''' </summary>
    Private Sub Language_Visibility(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, MyBase.Load
        If RadioButton1.Checked = True Then
            NameEng.Visible = True
            NameGerm.Visible = False
            NameFren.Visible = False
            DescripEng.Visible = True
            DescripGerm.Visible = False
            DescripFren.Visible = False
        End If
        If RadioButton2.Checked = True Then
            NameEng.Visible = False
            NameGerm.Visible = True
            NameFren.Visible = False
            DescripEng.Visible = False
            DescripGerm.Visible = True
            DescripFren.Visible = False
        End If
        If RadioButton3.Checked = True Then
            NameEng.Visible = False
            NameGerm.Visible = False
            NameFren.Visible = True
            DescripEng.Visible = False
            DescripGerm.Visible = False
            DescripFren.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Reads each field from the same offsets that savemenu writes, so the two methods must be
    ''' changed together. Any exception is swallowed, which can leave the form partly filled with
    ''' the previous chunk's data.
    ''' </summary>
    Private Sub Change_Chunk(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try
            Dim IsLocked As Integer
            Dim TeamOptions As Integer
            Dim MainM As New MainMenuRead
            TextBox27.Text = MainM.GetValue(TextBox44.Text, ComboBox3.Text, 0)
            NameEng.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("C"))
            NameGerm.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("8C"))
            NameFren.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("CC"))
            Nametxt.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("20C"))
            DescripEng.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("24C"))
            DescripGerm.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("44C"))
            DescripFren.Text = MainM.GetName(TextBox44.Text, ComboBox3.Text, HexToDec("54C"))
            ScnrName.Text = MainM.GetSecenarioName(TextBox44.Text, ComboBox3.Text, HexToDec("B4C"))
            NxtValue.Text = MainM.GetValue(TextBox44.Text, ComboBox3.Text, HexToDec("C4C"))
            IsLocked = MainM.GetBitmask(TextBox44.Text, ComboBox3.Text, HexToDec("C50"))
            ' Values other than 0 or 1 leave both lock buttons as they were.
            If IsLocked = 1 Then
                RadioButton11.Checked = True
            ElseIf IsLocked = 0 Then
                RadioButton12.Checked = True
            End If

            TeamOptions = MainM.GetBitmask(TextBox44.Text, ComboBox3.Text, HexToDec("C54"))

            ' A value that matches none of the four known constants leaves the team option buttons
            ' unchanged.
            If TeamOptions = 0 Then
                RadioButton10.Checked = True
            ElseIf TeamOptions = 134742528 Then
                RadioButton9.Checked = True
            ElseIf TeamOptions = 134743040 Then
                RadioButton8.Checked = True
            ElseIf TeamOptions = 134742536 Then
                RadioButton7.Checked = True
            End If
            ContextMenuStrip1.Enabled = True
            ' The preview goes through a temporary DDS file, which has to be loaded before Kill
            ' deletes it.
            MainM.PreviewImage(TextBox44.Text, ComboBox3.Text, "C:\Temp.dds")
            Me.loadimage("C:\Temp.dds")
            Kill("C:\Temp.dds")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Open_Map(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click


        Dim MenuImageDialog As New OpenFileDialog
        MenuImageDialog.Filter = "Halo 2 Map (*mainmenu.map)|*mainmenu.map"
        MenuImageDialog.FileName = "mainmenu"
        If MenuImageDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox44.Text = MenuImageDialog.FileName
            Dim selection As Integer
            Dim MainM As New MainMenuRead
            ' Setting SelectedIndex to 0 at the end raises SelectedIndexChanged, so chunk 1 is
            ' loaded at once.
            If MainM.GetIntName(TextBox44.Text) = "mainmenu" Then
                ComboBox3.Items.Clear()
                For selection = 1 To 50 Step 1
                    ComboBox3.Items.Add(selection)
                Next
                ExtractBitmapToolStripMenuItem.Enabled = True
                InjectBitmapToolStripMenuItem.Enabled = True
                ToolStripButton2.Enabled = True
                Resign.Enabled = True
                ComboBox3.SelectedIndex = 0
            Else
                MsgBox("Yo,Numb nuts, This is a MAINMENU EDITOR, not a MAP EDITOR!", MsgBoxStyle.Exclamation, "")
                ' Opens the dialog again by re-entering this handler; cancelling it ends the loop.
                ToolStripButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub Save_Changes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ' On failure the error is shown and the "DONE!" box is skipped.
            Me.savemenu()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End Try
        MsgBox("DONE!", MsgBoxStyle.Exclamation, "Done!")
    End Sub

    Public Sub savemenu()
        Dim MainM As New MainMenuEdit
        ' CType to Short throws on text that is not a number or is outside -32768 to 32767. Both
        ' numbers are converted before the first write, so a bad Value or Next Value stops the
        ' save before anything is written.
        Dim NextValue As Short = CType(NxtValue.Text, Short)
        MainM.WriteValue(TextBox44.Text, ComboBox3.Text, 0, CType(TextBox27.Text, Short))
        MainM.WriteName(TextBox44.Text, ComboBox3.Text, HexToDec("C"), NameEng.Text)
        MainM.WriteName(TextBox44.Text, ComboBox3.Text, HexToDec("8C"), NameGerm.Text)
        MainM.WriteName(TextBox44.Text, ComboBox3.Text, HexToDec("CC"), NameFren.Text)
        MainM.WriteName(TextBox44.Text, ComboBox3.Text, HexToDec("20C"), Nametxt.Text)
        MainM.WriteDiscription(TextBox44.Text, ComboBox3.Text, HexToDec("24C"), DescripEng.Text)
        MainM.WriteDiscription(TextBox44.Text, ComboBox3.Text, HexToDec("44C"), DescripGerm.Text)
        MainM.WriteDiscription(TextBox44.Text, ComboBox3.Text, HexToDec("54C"), DescripFren.Text)
        MainM.WriteSecenarioName(TextBox44.Text, ComboBox3.Text, HexToDec("B4C"), ScnrName.Text)
        MainM.WriteValue(TextBox44.Text, ComboBox3.Text, HexToDec("C4C"), NextValue)
        ' If neither lock button is checked, the lock value is not written.
        If RadioButton11.Checked = True Then
            MainM.WriteLocked(TextBox44.Text, ComboBox3.Text, HexToDec("C50"), 1)
        ElseIf RadioButton12.Checked = True Then
            MainM.WriteLocked(TextBox44.Text, ComboBox3.Text, HexToDec("C50"), 0)
        End If

        ' The team options value is written only when one of the four buttons is checked.
        If RadioButton10.Checked = True Then
            MainM.WriteTeamOptions(TextBox44.Text, ComboBox3.Text, HexToDec("C54"), 0)
        ElseIf RadioButton9.Checked = True Then
            MainM.WriteTeamOptions(TextBox44.Text, ComboBox3.Text, HexToDec("C54"), 134742528)
        ElseIf RadioButton8.Checked = True Then
            MainM.WriteTeamOptions(TextBox44.Text, ComboBox3.Text, HexToDec("C54"), 134743040)
        ElseIf RadioButton7.Checked = True Then
            MainM.WriteTeamOptions(TextBox44.Text, ComboBox3.Text, HexToDec("C54"), 134742536)
        End If
    End Sub

    Private Sub ExtractBitmapRightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractBitmapToolStripMenuItem.Click
        Dim ImageSave As New SaveFileDialog
        ImageSave.Filter = "DDS File (*.dds)|*.dds"
        ' The suggested file name comes from the English name, for example "Foo MainMenu Image".
        ImageSave.FileName = NameEng.Text + " MainMenu Image"
        Dim MainM As New MainMenuRead
        If ImageSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            MainM.ExtractImage(TextBox44.Text, ComboBox3.Text, ImageSave.FileName)
            MsgBox("Done extracting Image!", MsgBoxStyle.Information, "Done!")
        End If
    End Sub

    Private Sub InjectBitmapRightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InjectBitmapToolStripMenuItem.Click
        Dim ImageLoad As New OpenFileDialog
        ImageLoad.Filter = "DDS File (*.dds)|*.dds"
        Dim MainM As New MainMenuEdit
        Dim MainB As New MainMenuRead
        If ImageLoad.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The new image is read back and previewed in the same way as in Change_Chunk, so the
            ' picture shows what was actually stored.
            MainM.InjectImage(TextBox44.Text, ComboBox3.Text, ImageLoad.FileName)
            MainB.PreviewImage(TextBox44.Text, ComboBox3.Text, "C:\Temp.dds")
            Me.loadimage("C:\Temp.dds")
            Kill("C:\Temp.dds")
            MsgBox("Done injecting Image!", MsgBoxStyle.Information, "Done!")
        End If

    End Sub

    ''' <summary>
    ''' Converts a DDS file to a Bitmap by loading it as a Direct3D texture on a device bound to
    ''' this form and saving it to a BMP stream. Errors are swallowed, which leaves the earlier
    ''' picture in place.
    ''' </summary>
    Public Sub loadimage(ByVal imagepath As String)
        Try
            ' An empty scenario name shows the PictureBox2 placeholder and returns without loading
            ' the image.
            If ScnrName.Text > "" Then
                PictureBox2.Visible = False
                PictureBox1.Visible = True
            Else
                PictureBox2.Visible = True
                PictureBox1.Visible = False
                Exit Sub
            End If
            Dim tex As Texture
            Dim dev As Device
            Dim param(0) As PresentParameters
            Dim pam As New PresentParameters()
            Dim strm As GraphicsStream
            Dim bmp As Bitmap

            pam.SwapEffect = SwapEffect.Discard
            pam.Windowed = True
            param(0) = pam
            dev = New Device(0, DeviceType.Hardware, Me, CreateFlags.SoftwareVertexProcessing, param)
            tex = TextureLoader.FromFile(dev, imagepath)

            strm = TextureLoader.SaveToStream(ImageFileFormat.Bmp, tex)
            tex.Dispose()
            bmp = New Bitmap(strm)

            strm.Dispose()
            PictureBox1.Image = bmp
            dev.Dispose()
            dev = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        SplashScreen1.Show()
    End Sub

    ''' <summary>
    ''' Computes the map signature as the XOR of every 32-bit little-endian value from offset 2048
    ''' to the end of the file, then writes it at offset 720. Because 720 is below 2048, writing the
    ''' signature does not change the range it covers.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Resign.Click
        ' Both streams use FileShare.ReadWrite so that one file can be open for reading and
        ' writing at the same time.
        Using fs As New BinaryReader(New FileStream(TextBox44.Text, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)),
              fs1 As New BinaryWriter(New FileStream(TextBox44.Text, FileMode.Open, FileAccess.Write, FileShare.ReadWrite))
            ' Starts at 0 because XOR with 0 leaves the first value unchanged.
            Dim cryptdword As Integer = 0
            fs.BaseStream.Seek(2048, SeekOrigin.Begin)
            ' The loop makes (Length - 2052) / 4 + 1 reads, so a 2056-byte file gives two reads
            ' covering bytes 2048 to 2055. Trailing bytes that do not fill a whole 4-byte value
            ' are left out.
            For X As Integer = 2048 To fs.BaseStream.Length - 4 Step 4
                cryptdword = cryptdword Xor fs.ReadInt32()
            Next

            fs1.BaseStream.Seek(720, SeekOrigin.Begin)
            fs1.Write(cryptdword)

            fs.BaseStream.Close()
            fs1.BaseStream.Close()
            fs.Close()
            fs1.Close()

            MsgBox("Done resigning the MainMenu! The new sig is : 0x" & [Hex](cryptdword) & ".", MsgBoxStyle.Exclamation, "Done!")
        End Using
    End Sub
End Class
