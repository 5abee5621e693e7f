''' <summary>
''' Waiting form that counts timer ticks since it was last shown: each visibility change resets the
''' counter and label, and Timer1 runs only while visible, adding one per tick.
''' </summary>
Public Class MyWaiting
    Private counter As Integer = 0

    Private Sub MyWaiting_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Threading.Interlocked.Exchange(counter, 0)
        Call updateText()

        If Me.Visible Then 'reset and start timer
            Timer1.Start()
        Else 'stop timer
            Timer1.Stop()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Threading.Interlocked.Increment(counter)
        Call updateText()
    End Sub

    Private Sub updateText()
        ' After three ticks since showing, the label reads "Waiting...3".
        lblWaiting.Text = "Waiting..." & counter
    End Sub

End Class
