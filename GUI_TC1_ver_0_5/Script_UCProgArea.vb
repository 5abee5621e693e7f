''' <summary>
''' One program tab of Script_IL_Editor: the program text with a line-number list and a breakpoint
''' list beside it. Both lists keep one item per text line; a breakpoint line holds "口".
''' </summary>
Public Class Script_UCProgArea

    Private Sub tbCont_TextChanged(sender As Object, e As System.EventArgs) Handles tbCont.TextChanged
        Dim lineCount As Integer = tbCont.Lines.Length
        While ListBP.Items.Count > lineCount
            ListBP.Items.RemoveAt(ListBP.Items.Count - 1)
        End While
        While ListBP.Items.Count < lineCount
            ListBP.Items.Add("")
        End While
        ListColuNum.Items.Clear()
        For i As Integer = 1 To lineCount
            ListColuNum.Items.Add(i)
        Next
    End Sub

    ''' <summary>
    ''' A click sets or clears the breakpoint of that line.
    ''' </summary>
    Private Sub ListBP_Click(sender As Object, e As System.EventArgs) Handles ListBP.Click
        Dim i As Integer = ListBP.SelectedIndex
        If i < 0 Then Exit Sub
        ListBP.Items(i) = IIf(ListBP.Items(i) = "口", "", "口")
    End Sub

End Class
