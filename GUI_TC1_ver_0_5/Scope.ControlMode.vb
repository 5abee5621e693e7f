' Part of the Scope form that ties the control-mode combo box to the drive's mode of operation.
' The selection handler stores the chosen mode in MD.CtrlMode and switches the control-panel tab.
' It shows the profile-position group boxes only for profile position and points txtTarget, plus
' the shared Txt_VelPrfl/Txt_AccPrfl/Txt_DecPrfl references, at that mode's text boxes. It then
' fills them from MD or from values read asynchronously through ModuleDataReader. loadMotor reads
' the mode and setpoints from the device into MD and the text boxes, then calls updateCbbCM.
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib

Partial Public Class Scope
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combo indexes 0 to 6 map to the modes below. Because this is an Async Sub, each Await
    ''' returns control to the UI, so other events can run before the remaining steps finish.
    ''' </summary>
    Private Async Sub cbbControlMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbControlMode.SelectedIndexChanged

        Dim cbb As ComboBox = CType(sender, ComboBox)
        tabControlSelectedIndexSet(tceControlPanel, cbb.SelectedIndex)

        ' txtTarget is first replaced by a new text box that is not on the form, so index 6 or any
        ' index outside 0 to 6 does not keep the previous mode's target box.
        txtTarget = New TextBox

        Select Case cbb.SelectedIndex
            Case 0
                MD.CtrlMode = ModeOfOperation.DirectPosition

                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)

                txtTarget = txtDPTP
            Case 1
                MD.CtrlMode = ModeOfOperation.DirectVelocity

                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)

                txtTarget = txtDVTV
            Case 2 'DC control PT mode
                MD.CtrlMode = ModeOfOperation.DirectTorque

                ' Only the continuous-current value is stored here; the torque conversions in case
                ' 5 and in loadMotor scale by it.
                MD.CurContF32 = Await ModuleDataReader.GetValueAsync(ODList.TargetCurrent)
                ControlText(txtIdRefSoft, Await ModuleDataReader.GetValueAsync(ODList.MaxContinuousCurrent))

                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)

                txtTarget = txtDCTC
            Case 3 'profile control Position mode
                MD.CtrlMode = ModeOfOperation.ProfilePosition

                ControlVisible(gbPPMoveAbsolute, True)
                ControlVisible(gbPPMoveRelative, True)
                ControlVisible(gbPPRepeat, True)

                txtTarget = txtPPTargetPosition

                ' Cases 3 and 4 rebind these shared references to their own boxes but fill them
                ' from the same MD profile values, so both modes show identical numbers.
                Txt_VelPrfl = txtPPVelocity
                Txt_AccPrfl = txtPPAcceleration
                Txt_DecPrfl = txtPPDeceleration

                ' Counts are converted to units and rounded to 3 decimals; for example, 2000
                ' counts times a factor of 0.001 shows 2.
                Txt_VelPrfl.Text = Math.Round(MD.VelPrfl * CntToUnit_V, 3)
                Txt_AccPrfl.Text = Math.Round(MD.AccPrfl * CntToUnit_A, 3)
                Txt_DecPrfl.Text = Math.Round(MD.DecPrfl * CntToUnit_A, 3)

                ControlText(txtSCurveSmplTime, Await ModuleDataReader.GetValueAsync(ODList.SubSmplTimeProfilePosition))
            Case 4 'profile control Velocity mode
                MD.CtrlMode = ModeOfOperation.ProfileVelocity

                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)

                txtTarget = txtTargetVelocity

                Txt_VelPrfl = txtPVVelocity
                Txt_AccPrfl = txtPVAcceleration
                Txt_DecPrfl = txtPVDeceleration

                Txt_VelPrfl.Text = Math.Round(MD.VelPrfl * CntToUnit_V, 3)
                Txt_AccPrfl.Text = Math.Round(MD.AccPrfl * CntToUnit_A, 3)
                Txt_DecPrfl.Text = Math.Round(MD.DecPrfl * CntToUnit_A, 3)
            Case 5 'profile control Torque Mode
                MD.CtrlMode = ModeOfOperation.ProfileTorque

                ' The drive gives torque and slope in thousandths of the continuous current; a
                ' target of 500 with CurContF32 = 2.0 shows 500 / 1000 * 2.0 = 1.0.
                MD.CurContF32 = Await ModuleDataReader.GetValueAsync(ODList.TargetCurrent)
                MD.CurSlop = Await ModuleDataReader.GetValueAsync(ODList.CurrentProfileSlope)
                Dim TrqTarget As Single = Await ModuleDataReader.GetValueAsync(ODList.TargetTorque)
                ' IMax is the slope converted to current units, and it is written to the slope
                ' box.
                Dim IMax As Single = CSng(MD.CurSlop / 1000 * MD.CurContF32)

                ControlText(txtTargetCurrent, (TrqTarget / 1000.0F * MD.CurContF32))
                ControlText(txtCurrentSlope, IMax.ToString)

                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)

                txtTarget = txtTargetCurrent

            Case 6
                MD.CtrlMode = ModeOfOperation.Unsupport
                ControlVisible(gbPPMoveAbsolute, False)
                ControlVisible(gbPPMoveRelative, False)
                ControlVisible(gbPPRepeat, False)
        End Select

        ' Only index 6 sets Unsupport here; an index outside 0 to 6 leaves CtrlMode unchanged, so
        ' the button follows the earlier mode.
        If MD.CtrlMode = ModeOfOperation.Unsupport Then
            ControlEnabled(btnMotorON, False)
        Else
            ControlEnabled(btnMotorON, True)
        End If


    End Sub

    Private Async Sub loadMotor()

        MD.CtrlMode = CType(Await ModuleDataReader.GetValueAsync(ODList.ModeOfOperation), ModeOfOperation)

        ' All reads start before any is awaited, so they can overlap; their results are then taken
        ' in a fixed order.
        Dim tskTrgPos = ModuleDataReader.GetValueAsync(ODList.TargetPosition)
        Dim tskVelPrfl = ModuleDataReader.GetValueAsync(ODList.ProfileVelocity)
        Dim tskAccPrfl = ModuleDataReader.GetValueAsync(ODList.ProfileAcceleration)
        Dim tskDecPrfl = ModuleDataReader.GetValueAsync(ODList.ProfileDeceleration)
        Dim tskTrgVel = ModuleDataReader.GetValueAsync(ODList.TargetVelocity)
        Dim tskTargTor = ModuleDataReader.GetValueAsync(ODList.TargetTorque)
        Dim tskTorSlope = ModuleDataReader.GetValueAsync(ODList.CurrentProfileSlope)

        MD.VelPrfl = Await tskVelPrfl
        MD.AccPrfl = Await tskAccPrfl
        MD.DecPrfl = Await tskDecPrfl


        ' Math.Abs drops the sign, so negative and positive targets display the same.
        ControlText(txtPPTargetPosition, Math.Abs(Math.Round(Await tskTrgPos * CntToUnit_P, 2)))
        ControlText(txtTargetVelocity, Await tskTrgVel * CntToUnit_V)
        ' This uses whatever MD.CurContF32 holds at this point, because loadMotor does not read it
        ' itself.
        ControlText(txtTargetCurrent, Await tskTargTor / 1000 * MD.CurContF32)
        ControlText(txtCurrentSlope, Await tskTorSlope / 1000 * MD.CurContF32)

        ' updateCbbCM runs only after every field above has been filled.
        updateCbbCM()
    End Sub

End Class
