' Answers the modal windows that a click opens: MsgBox and the file dialogs run a message loop of
' their own, in which a timer of the test's thread still ticks.
Module Dialogs
    ' Runs click; each modal window that opens meanwhile is answered by clicking its button with
    ' the next of answers ("OK" when they run out). A file dialog takes the file name set on it
    ' before the click. Returns the texts of the message boxes.
    Function Answering(ByVal click As Action, ByVal ParamArray answers() As String) As List(Of String)
        Dim said As New List(Of String), answered = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    If Not open.Modal Then Continue For
                    ' Mono's message box paints its text and keeps it in this field.
                    Dim text = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If text IsNot Nothing Then said.Add(text.GetValue(open))
                    ButtonOf(open, If(answered < answers.Length, answers(answered), "OK")).PerformClick()
                    answered += 1
                    Exit For
                Next
            End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    Private Function ButtonOf(ByVal parent As Control, ByVal text As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = text Then Return child
        Next
        Return Nothing
    End Function
End Module
