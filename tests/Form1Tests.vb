<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test drives Form1 as the program's start creates and shows it, and clicks its controls.
Public Class Form1Tests
    ''' <summary>
    ''' Creates Form1 and shows it, so that its Load has run before a test reads its controls; each
    ''' caller disposes it through Using.
    ''' </summary>
    Private Shared Function Shown() As WELNEREN.Form1
        Shown = New WELNEREN.Form1
        Shown.Show()
    End Function

    ''' <summary>
    ''' Builds the entries 1 to count from the format, so the default 327 entries joined with "+"
    ''' carry 326 separators, the count the start text holds; for "{0}" the joined text is 1199
    ''' characters long.
    ''' </summary>
    Private Shared Function Entries(ByVal entry As String, Optional ByVal count As Integer = 327) As String()
        Return Enumerable.Range(1, count).Select(Function(i) String.Format(entry, i)).ToArray()
    End Function

    <Fact>
    Sub Start_ShowsTheReferenceTextAndPlusAsSeparator()
        Using f = Shown()
            Assert.Equal("Language Translator", f.Text)
            Assert.Equal(326, f.RichTextBox2.Text.Count(Function(c) c = "+"c))
            Assert.Equal("+", f.ComboBox1.SelectedItem)
            Assert.Equal("English", f.TextBox1.Text)
        End Using
    End Sub

    ' A short text makes the length before _Byte three hex digits, a long one the length of the
    ' header and text four: the header's bytes 4 and 5 must hold for both. Accented letters and
    ' the user's own dollar signs must come through unchanged.
    <Theory>
    <InlineData("{0}")>
    <InlineData("Entry {0} here")>
    <InlineData("Entrée {0} à 5 $")>
    Sub Generate_WritesTheFileNamedInTheBox(ByVal entry As String)
        ' The file name carries the text length, so each data row writes its own file.
        Dim expected = Entries(entry), text = String.Join("+", expected), name = "Generated" & text.Length
        Using f = Shown()
            f.TextBox1.Text = name
            f.RichTextBox1.Text = text
            ' The click must raise exactly one message box, and the editor text must come back
            ' unchanged after the Find and replace work.
            Assert.Equal({"Done"}, Answering(Sub() f.Button1.PerformClick()))
            Assert.Equal(327, f.ProgressBar1.Value)
            Assert.Equal(text, f.RichTextBox1.Text)
        End Using
        ' For "{0}", table is 10 + 1199 = 1209: 328 four-byte offsets start there, and the file
        ' holds 3477 bytes after them.
        Dim b = IO.File.ReadAllBytes(name & ".j2s"), table = 10 + text.Length
        Assert.Equal(table + 328 * 4 + 3477, b.Length)
        ' Worked for "{0}": byte 4 is (1209 + 1312) And 255 = 217, byte 5 is 1208 >> 8 = 4.
        Assert.Equal({72, 1, 0, 0, (table + 328 * 4) And &HFF, (9 + text.Length) >> 8, 0, 0, 0}, b.Take(9).Select(Function(x) CInt(x)))
        For i = 0 To 327
            ' Each offset, plus 8, points at a zero-terminated string in code page 1252; slot 0 is
            ' empty and slot i holds entry i.
            Dim at = 8 + BitConverter.ToInt32(b, table + 4 * i)
            Assert.Equal(If(i = 0, "", expected(i - 1)), System.Text.Encoding.GetEncoding(1252).GetString(b, at, Array.IndexOf(b, CByte(0), at) - at))
        Next
    End Sub

    ' Another count of separators, or a file that cannot be written, leaves the text as it was.
    <Theory>
    <InlineData(2, "Miscounted2", "There is: 1 Seperators. You have to use 326")>
    <InlineData(340, "Miscounted340", "There is: More than 330 Seperators. You have to use 326")>
    <InlineData(327, "No such folder/Unwritten", "Fail!  Be sure that file not is in use!")>
    Sub Generate_WritingNothing_SaysWhyAndKeepsTheText(ByVal count As Integer, ByVal name As String, ByVal message As String)
        ' Two entries give one separator, 340 entries give 339, and 327 entries give the right
        ' count but a folder that does not exist.
        Dim text = String.Join("+", Entries("{0} $", count))
        ' Removing any earlier file lets the last check prove that this click wrote nothing.
        IO.File.Delete(name & ".j2s")
        Using f = Shown()
            f.TextBox1.Text = name
            f.RichTextBox1.Text = text
            Assert.Equal({message}, Answering(Sub() f.Button1.PerformClick()))
            Assert.Equal(text, f.RichTextBox1.Text)
        End Using
        Assert.False(IO.File.Exists(name & ".j2s"))
    End Sub

    <Fact>
    Sub Separator_ConvertsBothBoxes()
        Using f = Shown()
            Dim reference = f.RichTextBox2.Text, text = String.Join("+", Entries("{0}"))
            f.RichTextBox1.Text = text
            ' Setting the item raises the change handler inside Answering, so its message box is
            ' answered there.
            Assert.Equal({"All the old Seperator's been converted!"}, Answering(Sub() f.ComboBox1.SelectedItem = "="))
            Assert.Equal(text.Replace("+", "="), f.RichTextBox1.Text)
            Assert.Equal(reference.Replace("+", "="), f.RichTextBox2.Text)
        End Using
    End Sub

    <Fact>
    Sub Separator_AlreadyInTheText_IsRefused()
        Using f = Shown()
            Dim reference = f.RichTextBox2.Text
            f.RichTextBox1.Text = "one+two-three"
            Assert.Equal({"The chosen seperator is already in the text (Remove them!)"}, Answering(Sub() f.ComboBox1.SelectedItem = "-"))
            ' After a refusal, the combo box goes back to the old separator.
            Assert.Equal("+", f.ComboBox1.SelectedItem)
            Assert.Equal("one+two-three", f.RichTextBox1.Text)
            Assert.Equal(reference, f.RichTextBox2.Text)
        End Using
    End Sub

    <Fact>
    Sub Save_WritesTheEditorText()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".LTF")
        Using f = Shown()
            f.RichTextBox1.Text = "one+two"
            f.SFD.FileName = path
            ' The dialog's file name is set before the click, and "Save" answers that dialog.
            Answering(Sub() f.Button4.PerformClick(), "Save")
            ' A later Save that is cancelled leaves the file as it is; one that fails says so.
            f.RichTextBox1.Text = "three"
            Answering(Sub() f.Button4.PerformClick(), "Cancel")
            ' This folder was never created, so the write fails and must not touch the first file.
            f.SFD.FileName = IO.Path.Combine(path & ".missing", "x.LTF")
            Assert.Equal({"Fail!  Be sure that file not is in use!"}, Answering(Sub() f.Button4.PerformClick(), "Save"))
        End Using
        ' Only the first Save reached the file; the cancelled one and the failed one left it as
        ' written.
        Assert.Equal("one+two", IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Sub Open_LoadsIntoAnEmptyEditorOrAfterYes()
        ' GetTempFileName creates the file, so it exists before Open reads it.
        Dim path = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, "one+two")
        Using f = Shown()
            f.OFD.FileName = path
            ' With an empty editor, only the file dialog opens and no message box asks first.
            Assert.Empty(Answering(Sub() f.Button5.PerformClick(), "Open"))
            Assert.Equal("one+two", f.RichTextBox1.Text)
            f.RichTextBox1.Text = "mine"
            ' The answers go in order: "Open" to the file dialog, then "No" to the question.
            Assert.Equal({"Do you want to clear the current textbox?"}, Answering(Sub() f.Button5.PerformClick(), "Open", "No"))
            Assert.Equal("mine", f.RichTextBox1.Text)
            Answering(Sub() f.Button5.PerformClick(), "Open", "Yes")
            Assert.Equal("one+two", f.RichTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Sub ResetZoomFactor_SetsBothBoxesBackToOne()
        Using f = Shown()
            f.RichTextBox1.ZoomFactor = 3
            f.RichTextBox2.ZoomFactor = 2
            f.Button3.PerformClick()
            Assert.Equal(1.0F, f.RichTextBox1.ZoomFactor)
            Assert.Equal(1.0F, f.RichTextBox2.ZoomFactor)
        End Using
    End Sub

    <Fact>
    Sub Help_FindsItsReadmeBesideTheProgramAndRaisesNothing()
        ' CodeBase is a URI; LocalPath turns it into the folder the program runs from.
        Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(WELNEREN.Form1).Assembly.CodeBase).LocalPath), "Readme!.txt")))
        Using f = Shown()
            ' The test passes when the click raises no exception.
            f.Button2.PerformClick()
        End Using
    End Sub
End Class
