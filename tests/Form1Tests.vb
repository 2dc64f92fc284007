<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test drives Form1 as the program's start creates and shows it, and clicks its controls.
Public Class Form1Tests
    Private Shared Function Shown() As WELNEREN.Form1
        Shown = New WELNEREN.Form1
        Shown.Show()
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
End Class
