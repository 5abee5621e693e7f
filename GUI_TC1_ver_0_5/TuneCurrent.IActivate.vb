' Lets callers drive this form through IActivate: reactivation and deactivation reuse the form's
' own Activated and Deactivate handlers, and Initialize returns the screen to its starting layout.
Imports ComLib
Partial Public Class TuneCurrent
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Public Sub ReActivate() Implements IActivate.ReActivate
        ' The handler receives Me as sender and Nothing for its event arguments.
        TuneCurrent_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        TuneCurrent_Deactivate(Me, Nothing)
    End Sub

    Public Sub Initialize() Implements IActivate.Initialize
        ' Both tab controls go back to their first page.
        tabControlSelectedIndexSet(tcTop, 0)
        tabControlSelectedIndexSet(tcBottom, 0)
        ControlVisible(pnlPhaseBalance, False)

        ControlVisible(chkOPflag, False)

        ' Each progress bar gets empty text, a blue border and position zero.
        ControlText(pbAT, "")
        XpProgressBarColorBarBorder(pbAT, Color.Blue)
        XpProgressBarPosition(pbAT, 0, False)

        ControlVisible(tlpFrequencyResponse, False)
        ControlText(pbFR, "")
        XpProgressBarColorBarBorder(pbFR, Color.Blue)
        XpProgressBarPosition(pbFR, 0, False)

        ControlVisible(tlpTimeResponse, False)
        ControlText(pbTR, "")
        XpProgressBarColorBarBorder(pbTR, Color.Blue)
        XpProgressBarPosition(pbTR, 0, False)

        Me.chkOPflag.Visible = False
    End Sub

End Class
