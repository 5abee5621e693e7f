''' <summary>
''' Dialog that shows a caller-supplied prompt, takes a typed password and closes; SetMessage sets
''' the prompt and clears the box before each use, and Cancel returns DialogResult.Cancel.
''' </summary>
Public Class MyPassword

    Public Sub SetMessage(ByVal str As String)
        lblPassWMsg.Text = str 'Accept message as string and set it to the label of the Dialog
        txtPassWotd.Text = ""
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Public Function PassWordTime(ByVal Passstr As String) As Boolean
        Dim b_tmp As Boolean = False
        ' Only an exact match with the fixed literal returns True; any other input, empty
        ' included, leaves the result False.
        If Passstr = "16755427" Then
            b_tmp = True
        End If
        Return b_tmp
    End Function

    Private Sub MyPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The lambda passed to TextBoxBinder closes the dialog.
        Call TextBoxBinder(txtPassWotd, Sub() Me.Close(), False, False, 0, UInteger.MaxValue, Nothing, "NaN", False)
    End Sub
End Class
