''' <summary>
''' Shows a send progress bar that starts at zero on load, hides instead of closing, and is updated
''' through ShowProgress.
''' </summary>
Public Class Script_SendProgress
    Private Sub SendProgress_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ProgressSend.Value = 0
    End Sub

    Private Sub SendProgress_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Visible = False
        ' Cancelling the close keeps this form instance usable, so later ShowProgress calls still
        ' reach it.
        e.Cancel = True
    End Sub

    Public Sub ShowProgress(ByVal Percent As Integer)
        Call ProgressBarValue(ProgressSend, Percent)
    End Sub
End Class
