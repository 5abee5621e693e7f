''' <summary>
''' Mirrors auto-phase motion on a trackbar: handling of AutoPhaseMoving is added on load and
''' removed on close, and closing first stops auto-phase if Cancelling is still True.
''' </summary>
Public Class AutoPhaseMove
    Public Cancelling As Boolean = True

    Private Sub AutoPhaseMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler AutoPhaseMoving, AddressOf AutoPhaseHandler
    End Sub

    Private Sub AutoPhaseMove_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Cancelling Then            'Cancel Autophase
            StopAutoPhase(False)
        End If
        RemoveHandler AutoPhaseMoving, AddressOf AutoPhaseHandler
    End Sub

    ''' <summary>
    ''' In-range positions update only while visible; others clamp even when hidden, e.g. 150 sets
    ''' 100 and -150 sets -100.
    ''' </summary>
    Private Sub AutoPhaseHandler(ByVal pos As Integer)
        If Me.Visible AndAlso pos <= 100 AndAlso Not pos < -100 Then
            TrackBarValue(tbMoving, pos)
        ElseIf Not pos < 100 Then
            TrackBarValue(tbMoving, 100)
        ElseIf pos < -100 Then
            TrackBarValue(tbMoving, -100)

        End If
    End Sub
End Class
