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

    Private Sub FileIOProgressBar_Load(sender As Object, e As EventArgs) Handles Me.Load
        pbFileIO.Position = 0
    End Sub

    ''' <summary>
    ''' The form is only hidden, so the same instance can be shown again. A modal close already
    ''' keeps the form; cancelling it would leave its owner disabled under Mono.
    ''' </summary>
    Private Sub FileIOProgressBar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Visible = False
        e.Cancel = Not Me.Modal
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel only clears the shared I/O flag.
        setIOflag(False) 'Stop File I/O
    End Sub
End Class
