''' <summary>
''' The Wizard's red frame, placed and sized over the control the current step is about. Only the
''' frame is drawn; the inside shows the TransparencyKey colour, so the control under it stays
''' visible and clickable.
''' </summary>
Public Class WizardHighlight

    Private Sub WizardHighlight_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using pen As New Pen(Color.Red, 3)
            e.Graphics.DrawRectangle(pen, 1, 1, Me.ClientSize.Width - 3, Me.ClientSize.Height - 3)
        End Using
    End Sub

    Private Sub WizardHighlight_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub

End Class
