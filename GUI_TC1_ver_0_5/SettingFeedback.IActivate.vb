' Lets callers drive this form through IActivate: Initialize puts its controls in a starting
' state, and ReActivate and DeActivate reuse the form's own activation handlers.
Imports ComLib.Arrays

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Function"

#Region "All"

#Region "Initialize"
    Public Sub Initialize() Implements IActivate.Initialize
        ControlVisible(Me.lblIndxPosOrMulti, False)
        ControlVisible(Me.txtIndxPosOrMulti, False)
        tabControlSelectedIndexSet(tcEncIfo, 0)

    End Sub
#End Region

#Region "Activate"
    Public Sub ReActivate() Implements IActivate.ReActivate
        ' The handler gets Nothing for its event arguments on this path, not a real EventArgs.
        SettingFeedback_Activated(Me, Nothing)
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingFeedback_Deactivate(Me, Nothing)
    End Sub
#End Region

#End Region

#End Region
End Class
