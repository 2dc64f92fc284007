' Mono's RichTextBox.Find(String) returns the index of the match but does not select it, where
' .NET Framework does. Form1 reads and replaces the selection after each Find, so RichTextBox1
' and RichTextBox2 are this box, whose Find selects the match it returns.
Public Class SelectingRichTextBox
    Inherits System.Windows.Forms.RichTextBox

    Public Shadows Function Find(ByVal str As String) As Integer
        Find = MyBase.Find(str)
        If Find >= 0 Then [Select](Find, str.Length)
    End Function
End Class
