' Confirmation dialog for an auto-phase move: Yes sends the confirm-move step through the shared
' serial agent, while Cancel, or closing while Cancelling is True, stops auto-phase.
Imports ComLib

Public Class AutoPhaseConfirm
    ''' <summary>
    ''' Stays True unless set False before closing, so any other close stops auto-phase.
    ''' </summary>
    Public Cancelling As Boolean = True
    Private agent As RS232Agent = RS232Agent.Instance

    Private Sub AutoPhaseConfirm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Cancelling Then            'Cancel Autophase
            StopAutoPhase(False)
        End If
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        'Write Confirmation Command
        agent.Write(ODList.StartCalibrate, AutoPhaseFSM.ConfirmMove, False)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        StopAutoPhase(False)
    End Sub
End Class
