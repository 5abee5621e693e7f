Public Class MyWarning

    ''' <summary>
    ''' Sets the text and title of the next showing. With confirmOnly only OK is offered; otherwise
    ''' OK and Cancel, and callers read DialogResult after ShowDialog returns.
    ''' </summary>
    Public Sub SetMessage(ByVal msg As String, ByVal title As String, ByVal confirmOnly As Boolean)
        lblWarnMsg.Text = msg
        Me.Text = title
        Cancel_Button.Visible = Not confirmOnly
    End Sub

End Class
