Public Class FileIOProgressBar
    ''' <summary>
    ''' Load/Save progress
    ''' </summary>
    ''' <param name="percent"></param>
    ''' <remarks></remarks>
    Public Sub LoadFileProgress(ByVal percent As Integer)
        XpProgressBarPosition(pbFileIO, percent, True)
    End Sub


    Public Sub showCancelBtn(ByVal flag As Boolean)
        ControlVisible(Button1, flag)
    End Sub

    Private Sub LoadFileProgress_Load(sender As Object, e As EventArgs) Handles Me.Load
        pbFileIO.Position = 0
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form is only hidden, so the same instance can be shown again.
    ''' </summary>
    Private Sub LoadFileProgress_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Visible = False
        e.Cancel = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel only clears the shared I/O flag.
        setIOflag(False) 'Stop File I/O
    End Sub
End Class
