Public Class Form1
    ''' <summary>
    ''' Current separator character. Button1_Click and Create search the text for it, and the combo
    ''' box handler replaces it when a new one is picked.
    ''' </summary>
    Dim Seperator
    ''' <summary>
    ''' Set to 1 at the end of Form1_Load, so the combo box handler ignores selection changes raised
    ''' before Seperator holds a value.
    ''' </summary>
    Dim ready
    ''' <summary>
    ''' Output path for Create. TextBox1 rewrites it as its text plus ".j2s".
    ''' </summary>
    Dim File = "English.j2s"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim WrongCount = 0
        Dim SeperatorCount = 0
        Dim TextAreaOriginal = RichTextBox1.Text
        ' Looping to 330 rather than 326 lets an excess show up. A count of exactly 330 means the
        ' cap was hit and the real number may be higher, hence "More than".
        For I = 1 To 330
            RichTextBox1.Find(Seperator)
            If RichTextBox1.SelectedText.Length > 0 Then
                SeperatorCount += 1
                ' Swapping each hit for "$" moves the next Find forward; the copy taken above puts
                ' the separators back.
                RichTextBox1.SelectedText = "$"
            End If
        Next
        If Not SeperatorCount = 326 Then WrongCount = 1
        Dim MoreThan = ""
        If SeperatorCount = 330 Then MoreThan = "More than "
        RichTextBox1.Text = TextAreaOriginal
        If WrongCount = 1 Then
            MsgBox("There is: " & MoreThan & SeperatorCount & " Seperators. You have to use 326")
            Exit Sub
        End If
        ' Create depends on the text holding exactly 326 separators, which the check above
        ' ensures.
        Create()
    End Sub
    Private Sub Create()
        Dim ATxtBytes
        Dim Empty = Char.ConvertFromUtf32(0)
        Dim P = Char.ConvertFromUtf32(1)
        Dim G = Char.ConvertFromUtf32(72)
        Dim HexPrefix = "&H"
        ' The offset table opens with these seven characters, written as ASCII so each becomes one
        ' byte.
        Dim TableStart = Empty & Empty & Empty & Empty & Empty & P & Empty
        Dim TextAreaMain = RichTextBox1.Text
        Dim TextAreaOriginal = TextAreaMain
        ' Work files in the temporary folder, which any user may write.
        Dim ATxt = IO.Path.Combine(IO.Path.GetTempPath, "a.txt")
        Dim BTxt = IO.Path.Combine(IO.Path.GetTempPath, "b.txt")
        Dim HeaderCharHex
        Dim FileStartCharHex
        Dim SeperatorsHex
        Dim Header
        Dim HexSep
        Dim TextAreaMainSep
        Dim Temp
        Dim Temp2
        Dim Temp3
        Dim HighByte
        ' A maximum of 327 matches the 326 steps in the loop plus one after the file is finished.
        ProgressBar1.Maximum = 327
        My.Computer.FileSystem.WriteAllText(ATxt, TableStart, False, System.Text.Encoding.ASCII)
        For I = 1 To 326
            ' Each Find returns the first remaining separator. Because earlier hits were swapped
            ' for the one-character "$", positions still match the original text.
            RichTextBox1.Find(Seperator)
            ' The entry value is the separator's position plus 2. For a separator at 417, 419 is
            ' hex "1A3", giving high byte 1 and low digits "A3".
            HexSep = Hex(RichTextBox1.SelectionStart + 2)
            ' Three or four hex digits are split into a high byte and the last two digits. One or
            ' two digits get a zero high byte.
            If HexSep.length = 3 Then
                HighByte = Char.ConvertFromUtf32(HexPrefix & HexSep.remove(1, 2))
                HexSep = HexSep.remove(0, 1)
            ElseIf HexSep.length = 4 Then
                HighByte = Char.ConvertFromUtf32(HexPrefix & HexSep.remove(2, 2))
                HexSep = HexSep.remove(0, 2)
            Else
                HighByte = Empty
            End If
            SeperatorsHex = Char.ConvertFromUtf32(HexPrefix & HexSep)
            ' Writing one character in UTF-16 and then dropping the final byte appends just that
            ' character's low byte, so the four writes add an entry of 0, 0, low, high.
            My.Computer.FileSystem.WriteAllText(ATxt, Empty, True, System.Text.Encoding.Unicode)
            ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
            Array.Resize(ATxtBytes, ATxtBytes.length - 1)
            My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)
            My.Computer.FileSystem.WriteAllText(ATxt, Empty, True, System.Text.Encoding.Unicode)
            ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
            Array.Resize(ATxtBytes, ATxtBytes.length - 1)
            My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)
            My.Computer.FileSystem.WriteAllText(ATxt, SeperatorsHex, True, System.Text.Encoding.Unicode)
            ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
            Array.Resize(ATxtBytes, ATxtBytes.length - 1)
            My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)
            My.Computer.FileSystem.WriteAllText(ATxt, HighByte, True, System.Text.Encoding.Unicode)
            ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
            Array.Resize(ATxtBytes, ATxtBytes.length - 1)
            My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)
            RichTextBox1.SelectedText = "$"
            ProgressBar1.PerformStep()
        Next
        ' Two zero bytes close the table, which then holds 7 + 326 × 4 + 2 = 1313 bytes.
        My.Computer.FileSystem.WriteAllText(ATxt, Empty, True, System.Text.Encoding.Unicode)
        ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
        Array.Resize(ATxtBytes, ATxtBytes.length - 1)
        My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)
        My.Computer.FileSystem.WriteAllText(ATxt, Empty, True, System.Text.Encoding.Unicode)
        ATxtBytes = My.Computer.FileSystem.ReadAllBytes(ATxt)
        Array.Resize(ATxtBytes, ATxtBytes.length - 1)
        My.Computer.FileSystem.WriteAllBytes(ATxt, ATxtBytes, False)

        HeaderCharHex = P
        FileStartCharHex = P

        ' The header is nine characters: 72, 1, 0, 0, 1, 1, 0, 0, 0. The two 1s at indexes 4 and 5
        ' are overwritten near the end.
        Header = G & P & Empty & Empty & FileStartCharHex & HeaderCharHex & Empty & Empty & Empty
        ' Each separator becomes a NUL character, so the length, and with it every offset taken
        ' above, stays the same.
        TextAreaMain = TextAreaMain.replace(Seperator, Empty)
        TextAreaMainSep = Header & TextAreaMain

        ' With the nine-character header and 326 separators, the length is at least 335 (hex
        ' "14F"), so there are at least three digits to split.
        HexSep = Hex(TextAreaMainSep.length)
        ' The digits before the last two, such as "1" of "1A3" or "12" of "12A3", are the high byte.
        HexSep = HexSep.remove(HexSep.length - 2)
        HexSep = Char.ConvertFromUtf32(HexPrefix & HexSep)

        Try
            ' Code page 1252 writes one byte per character, so the character offsets in the table line up
            ' with byte positions in the file.
            My.Computer.FileSystem.WriteAllText(File, TextAreaMainSep, False, System.Text.Encoding.GetEncoding(1252))
            ' The offset table built in a.txt follows the text directly.
            Dim OffsetTable = My.Computer.FileSystem.ReadAllBytes(ATxt)
            My.Computer.FileSystem.WriteAllBytes(File, OffsetTable, True)
            ' The embedded _Byte resource passes through a file in the current directory, is
            ' appended after the table, and that file is deleted again.
            Dim BiteArrayMain = My.Resources._Byte
            Dim ByteFile = My.Computer.FileSystem.CurrentDirectory & "\_Byte"
            My.Computer.FileSystem.WriteAllBytes(ByteFile, BiteArrayMain, False)
            Dim Bite = My.Computer.FileSystem.ReadAllBytes(ByteFile)
            My.Computer.FileSystem.WriteAllBytes(File, Bite, True)
            My.Computer.FileSystem.DeleteFile(ByteFile)
            ' The low byte comes from the finished file's length less its last 3477 bytes, not
            ' from the header-and-text length used for the high byte.
            Dim TempArray As Object = My.Computer.FileSystem.ReadAllBytes(File)
            ' The last two hex digits of the length, such as "A3" of "1A3" or "12A3", are the low
            ' byte.
            Array.Resize(TempArray, TempArray.Length - 3477)
            TempArray = Hex(TempArray.Length)
            TempArray = TempArray.Remove(0, TempArray.Length - 2)
            TempArray = Char.ConvertFromUtf32(HexPrefix & TempArray)
            ' replace the 3 orange bites with new ones
            Temp = HexSep
            Temp2 = TempArray
            Temp3 = Empty & Empty & P & G
            ' Reversing, dropping 6 bytes and reversing back cuts off the first six bytes of the
            ' file. After the appends below, those six bytes become 72, 1, 0, 0, the Temp2 byte,
            ' then the HexSep byte, so the two 1-bytes from Header only hold their places.
            Dim FileBytes = My.Computer.FileSystem.ReadAllBytes(File)
            Array.Reverse(FileBytes)
            Array.Resize(FileBytes, FileBytes.Length - 6)
            My.Computer.FileSystem.WriteAllBytes(BTxt, FileBytes, False)
            My.Computer.FileSystem.WriteAllText(BTxt, Temp, True, System.Text.Encoding.Unicode)
            Dim BTxtBytes = My.Computer.FileSystem.ReadAllBytes(BTxt)
            Array.Resize(BTxtBytes, BTxtBytes.Length - 1)
            My.Computer.FileSystem.WriteAllBytes(BTxt, BTxtBytes, False)
            My.Computer.FileSystem.WriteAllText(BTxt, Temp2, True, System.Text.Encoding.Unicode)
            BTxtBytes = My.Computer.FileSystem.ReadAllBytes(BTxt)
            Array.Resize(BTxtBytes, BTxtBytes.Length - 1)
            My.Computer.FileSystem.WriteAllBytes(BTxt, BTxtBytes, False)
            My.Computer.FileSystem.WriteAllText(BTxt, Temp3, True)
            FileBytes = My.Computer.FileSystem.ReadAllBytes(BTxt)
            Array.Reverse(FileBytes)
            My.Computer.FileSystem.WriteAllBytes(File, FileBytes, False)
            ' Create swapped every separator for "$" in the box, so the copy taken at the start is
            ' put back here on success and in the handler below on failure.
            RichTextBox1.Text = TextAreaOriginal
            ProgressBar1.PerformStep()
            MsgBox("Done")
        Catch ex As Exception
            RichTextBox1.Text = TextAreaOriginal
            MsgBox("Fail!  Be sure that file not is in use!")
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Seperator = ComboBox1.SelectedItem
        ready = 1
        ' RichTextBox2 holds the help text from resources. The combo box handler converts its
        ' separators as well.
        RichTextBox2.Text = My.Resources.text
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ready = 1 Then
            ' A Find that fails keeps the selection, which would be taken for a match.
            RichTextBox1.Select(0, 0)
            ' Find runs only for a different item, since searching for the current separator would
            ' always match it.
            If ComboBox1.SelectedItem.ToString <> Seperator Then RichTextBox1.Find(ComboBox1.SelectedItem)

            If RichTextBox1.SelectedText.Length > 0 Then
                MsgBox("The chosen seperator is already in the text (Remove them!)")
                RichTextBox1.Select(0, 0)
                ' Restoring the old item raises this handler again. That item equals Seperator, so
                ' no Find runs, the selection is empty, and nothing more happens.
                ComboBox1.SelectedItem = Seperator
            Else
                If ComboBox1.SelectedItem.ToString <> Seperator Then

                    Dim a = 326, NewSeperator = ComboBox1.SelectedItem
                    ' Each pass looks for the first remaining old separator in both boxes, up to
                    ' 326 in each. The one-character check keeps a missed Find from replacing
                    ' anything.
                    For I = 1 To a

                        RichTextBox1.Find(Seperator)
                        If RichTextBox1.SelectionLength = 1 Then
                            RichTextBox1.SelectedText = NewSeperator
                            a += 1
                        End If
                        RichTextBox2.Find(Seperator)
                        If RichTextBox2.SelectionLength = 1 Then
                            RichTextBox2.SelectedText = NewSeperator
                        End If
                    Next
                    ' Seperator changes only after the loop, so every Find in it still looks for
                    ' the old character.
                    Seperator = ComboBox1.SelectedItem
                    MsgBox("All the old Seperator's been converted!")
                End If
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Opens the readme by its relative name with its associated program. Any failure is
            ' ignored.
            Process.Start("Readme!.txt")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Whatever the zoom was, both boxes end at a zoom factor of 1.
        RichTextBox1.ZoomFactor = RichTextBox1.ZoomFactor + 1
        RichTextBox2.ZoomFactor = RichTextBox1.ZoomFactor + 1
        RichTextBox1.ZoomFactor = 1
        RichTextBox2.ZoomFactor = 1
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Not SFD.ShowDialog() = DialogResult.OK Then Exit Sub
        If Not SFD.FileName = "" Then
            Try
                ' Writes the main text with WriteAllText's default encoding, overwriting any
                ' existing file.
                My.Computer.FileSystem.WriteAllText(SFD.FileName, RichTextBox1.Text, False)
            Catch ex As Exception
                MsgBox("Fail!  Be sure that file not is in use!")
            End Try
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Not OFD.ShowDialog() = DialogResult.OK Then Exit Sub
        ' A non-empty box is replaced only after a Yes. Read errors are ignored and leave the text
        ' unchanged.
        If Not RichTextBox1.Text = "" Then
            Dim Message = MsgBox("Do you want to clear the current textbox?", MsgBoxStyle.YesNo, "Descard")
            If Message = MsgBoxResult.Yes Then
                Try
                    RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(OFD.FileName)
                Catch ex As Exception

                End Try
            End If
        Else
            Try
                RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(OFD.FileName)
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Every edit updates the output name at once. Create writes to whatever path it holds when
        ' Button1 is pressed.
        File = TextBox1.Text & ".j2s"
    End Sub
End Class
