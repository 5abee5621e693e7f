' Event handlers for the Scope form that open popup windows, poll and scale a current-limit
' reading, capture positions A and B as move targets, load gain registers into text boxes and the
' GainSet arrays, toggle a setpoint timer, and flip between the main and fault pages. Most reads
' go through GetValueAsync with a register address and are shown with ControlText. The other reads
' call ComLib.Protocol.Manager and then read the shared ComLib.Protocol.ValueReceived, so each
' read must finish before that value is used. targetA, targetB, GainSet and gainIndex are shared
' with other parts of the partial class.
Imports ComLib.Modules
Imports ComLib.Arrays
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib.Protocol
Partial Public Class Scope
#Region "Parameters"
    Private _Running As Boolean
    Private softLimitDetector As TaskDetector
#End Region

#Region "Popup and close windows"
    ''' <summary>
    ''' Each popup is created once with the form and reused, so Show brings back the same instance
    ''' and its state on every click.
    ''' </summary>
    Private WithEvents frmPWM As FrmPWMControl = New FrmPWMControl
    Private WithEvents frmCurLim As FrmCurrentLimit = New FrmCurrentLimit
    Private WithEvents frmBiquad As FrmBIQUADControl = New FrmBIQUADControl
    Private WithEvents frmTracing As FrmTracing = New FrmTracing
    Private Sub cmdPWM_Click(sender As Object, e As EventArgs) Handles cmdPWM.Click
        frmPWM.Show()
    End Sub

    Private Sub cmdBIQUAD_Click(sender As Object, e As EventArgs) Handles cmdBIQUAD.Click
        frmBiquad.Show()
    End Sub

    Private Sub cmdTracing_Click(sender As Object, e As EventArgs) Handles cmdTracing.Click
        frmTracing.Show()
    End Sub

    Private Sub cmdCurrLimLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCurrLimLimit.Click
        frmCurLim.Show()
    End Sub

    Private Sub CurLimTimer_Tick(sender As Object, e As EventArgs) Handles CurLimTimer.Tick
        '30.075 is the value get from register which has to be muplied by this value to get the true value
        ComLib.Protocol.Manager.GetValue(0)
        ' GetValue(0) must come before this line because the label reads the shared ValueReceived
        ' that it fills, e.g. a raw 1000 shows as "=30.0075".
        lblCurLim.Text = "=" & FixFloatNum(0.0300075 * ComLib.Protocol.ValueReceived)

    End Sub
#End Region

    Sub txtPP_AbsPosA_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPP_AbsPosA.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter refreshes the box from the drive's reading rather than using what was
            ' typed.
            ReadPPosAAsync()
        End If
    End Sub

    Private Async Sub ReadPPosAAsync()
        Dim position As Int32 = Await GetValueAsync(&H606400)
        ' The count read from the drive is converted to display units and rounded to one decimal
        ' before it goes in the box.
        ControlText(txtPP_AbsPosA, Math.Round(position * CntToUnit_P, 1))
        ' The target is rebuilt from the box text, so it carries the one-decimal rounding; Fix
        ' truncates toward zero, e.g. 123.9 counts becomes 123 and -123.9 becomes -123.
        targetA = Fix(Me.txtPP_AbsPosA.Text * UnitToCnt_P)
    End Sub

    Sub txtPP_AbsPosB_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPP_AbsPosB.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReadPPosBAsync()
        End If
    End Sub

    Private Async Sub ReadPPosBAsync()
        Dim position As Int32 = Await GetValueAsync(&H606400)
        ControlText(txtPP_AbsPosB, Math.Round(position * CntToUnit_P, 1))
        ' Same conversion as for A; btnMoveB_Click sends this stored value.
        targetB = Fix(Me.txtPP_AbsPosB.Text * UnitToCnt_P)
    End Sub

    Private Sub btnMoveB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveB.Click
        ' Sends the targetB captured last time the B box was refreshed with Enter; before that it
        ' holds the field's current value.
        ModuleDataReader.SetPos(&H200002, targetB)
    End Sub

    Private Async Sub ButtonReadGainsAsync()
        'Read the Current Gain values
        Me.txtCurKp.Clear()
        ' The boxes are cleared first so old numbers do not stay visible while the reads are
        ' pending.
        Me.txtCurKi.Clear()
        Me.txtCurKpRFF.Clear()
        Me.txtVelKpAI.Clear()
        Me.txtVelKpVI.Clear()
        Me.txtPosKp.Clear()
        Me.txtPosKi.Clear()
        Me.txtPosIKp.Clear()
        Me.txtPosIKi.Clear()
        Me.txtPosIKd.Clear()
        Me.txtVelKp.Clear()
        Me.txtVelKi.Clear()

        ' All five requests start before the first Await, so they overlap; the results are still
        ' written in a fixed order.
        Dim cKp = GetValueAsync(&H323000) 'Current loop Kp register address
        Dim cKi = GetValueAsync(&H323100) 'Current loop Ki register address
        Dim cKpRFF = GetValueAsync(&H323200) 'Current loop feed forware register address

        Dim vKpAI = GetValueAsync(&H323B00) 'Velocity loop KpAI register address

        Dim vKpVI = GetValueAsync(&H323A00) 'Velocity loop KpVI register address

        'Update gains GUI for at least once when 1st start the program.
        ControlText(txtCurKp, CStr(Await cKp))
        ControlText(txtCurKi, CStr(Await cKi))
        ControlText(txtCurKpRFF, CStr(Await cKpRFF))
        ControlText(txtVelKpAI, CStr(Await vKpAI))
        ControlText(txtVelKpVI, CStr(Await vKpVI))

        Dim I0Cmd = GetValueAsync(&H323C01)
        Dim I1Cmd = GetValueAsync(&H323C02)
        Dim I2Cmd = GetValueAsync(&H323C03)
        Dim V0cur = GetValueAsync(&H323D01)
        Dim V1cur = GetValueAsync(&H323D02)

        'Update the Current loop gains here
        ControlText(txtI0, CStr(Await I0Cmd))
        ControlText(txtI1, CStr(Await I1Cmd))
        ControlText(txtI2, CStr(Await I2Cmd))
        ControlText(txtV0, CStr(Await V0cur))
        ControlText(txtV1, CStr(Await V1cur))

        'Update current gain checked
        If Me.gainIndex = -1 Then
            ' gainIndex of -1 means no set is chosen yet, so the first radio button is checked.
            rbChecked(Me.rb1st, True)
        End If

        'Update the GUI for all 3 gainSet
        For gain As Integer = 0 To Me.GainSet.Count - 1
            'USERCONTROLS.Scope have 3 sets of Gain for the Tracing purpose
            'But only have 1 set of Gains on the Power Amp

            Dim PiCurSetKp = GetValueAsync(&H325001 + gain * &H100)
            ' Each set is 0x100 apart: set 0 uses 325001-325007, set 1 uses 325101-325107, set 2
            ' uses 325201-325207.
            Dim PiCurSetKiT = GetValueAsync(&H325002 + gain * &H100)
            Dim PiCurSetKpRFF = GetValueAsync(&H325003 + gain * &H100)
            Dim VelPiIqKpA = GetValueAsync(&H325004 + gain * &H100)
            Dim VelPiIqKiG = GetValueAsync(&H325005 + gain * &H100)
            Dim VelPiIqKpV = GetValueAsync(&H325006 + gain * &H100)
            Dim VelPiIqKiT = GetValueAsync(&H325007 + gain * &H100)

            'Update the gain values here
            Me.GainSet(gain)(0) = CSng(Await PiCurSetKp)
            Me.GainSet(gain)(1) = CSng(Await PiCurSetKiT)
            Me.GainSet(gain)(2) = CSng(Await PiCurSetKpRFF)
            Me.GainSet(gain)(3) = CSng(Await VelPiIqKpA)
            Me.GainSet(gain)(4) = CSng(Await VelPiIqKiG)
            Me.GainSet(gain)(5) = CSng(Await VelPiIqKpV)
            Me.GainSet(gain)(6) = CSng(Await VelPiIqKiT)

            'simulate the button click event to sync both the radio Boxes and the actual gain values

            If gain = Me.gainIndex Then
                ' Only the active set is pushed to the form, by calling the radio handler with its
                ' button; an index outside 0 to 2 matches no case, so nothing is pushed.
                Select Case Me.gainIndex
                    Case 0
                        Me.RadioButton1_CheckedChanged(Me.rb1st, Nothing)
                    Case 1
                        Me.RadioButton1_CheckedChanged(Me.rb2nd, Nothing)
                    Case 2
                        Me.RadioButton1_CheckedChanged(Me.rb3rd, Nothing)
                End Select
            End If
        Next
    End Sub

#Region "Soft limit"
    Private Sub rb_TLE5012B_CheckedChanged(sender As Object, e As EventArgs) Handles rb_TLE5012B.CheckedChanged
        rbChangeAsync()

    End Sub

    Private Sub rb_Encoder_CheckedChanged(sender As Object, e As EventArgs) Handles rb_Encoder.CheckedChanged
        rbChangeAsync()
    End Sub

    Private Sub btnSoftLimit_Click(sender As Object, e As EventArgs) Handles btnSoftLimit.Click
        btnSoftLimit.BackColor = Color.Red
        ' The If below sets Enabled again, so the timer's final state follows the button text:
        ' "Stop" turns it off, any other text turns it on.
        TimerSetPoint.Enabled = Not TimerSetPoint.Enabled

        If btnSoftLimit.Text = "Stop" Then
            btnSoftLimit.Text = "Sine wave"
            TimerSetPoint.Enabled = False
            btnSoftLimit.BackColor = Color.Red
        Else
            btnSoftLimit.Text = "Stop"
            TimerSetPoint.Enabled = True
            btnSoftLimit.BackColor = Color.Green
        End If

    End Sub
#End Region


#Region "Hard limit"
    Dim ShowLastPosition As Boolean = True

    Private Async Sub cmdLastPosition_Click(sender As System.Object, e As System.EventArgs) Handles cmdLastPosition.Click
        'Page flipping
        If ShowLastPosition Then
            ' ShowLastPosition flips on each click, so clicks alternate between the fault page and
            ' the main page.
            ShowLastPosition = False
            cmdLastPosition.Text = "Go Last Position"
            Me.pgFault.BringToFront()
            ' The fault list is reloaded only when moving to the fault page.
            Await reloadFaults()
        Else
            ShowLastPosition = True
            cmdLastPosition.Text = "Clear Fault"
            Me.pgMain.BringToFront()
        End If
    End Sub
    Private Async Sub btnHall_SR_Click(sender As Object, e As EventArgs) Handles btnHall_SR.Click
        'Read Hall Sensor setting from E2PROM here
        ComLib.Protocol.Manager.ReadMemory(&H217E83)
        ' The label is set from the shared ValueReceived after ReadMemory and CheckDeviceStatus,
        ' so it shows whatever that value holds at that moment.
        CheckDeviceStatus()
        Me.Hall_SR.Text = ComLib.Protocol.ValueReceived
    End Sub

    Private Sub btnFlip2Fault_Click(sender As Object, e As EventArgs) Handles btnFlip2Fault.Click
        'Page flipping
        Me.pgFault.BringToFront()
        lblStatus.Text = "R"c
    End Sub

    Private Sub btnSoftLimitNegative_Click(sender As Object, e As EventArgs) Handles btnSoftLimitNegative.Click
    End Sub
#End Region

#Region "tabPage5 Temperature"
    Private Sub btnTemp1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnTemp2_Click(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "Bipolar voltage slider"
    Public Async Sub AssignVariablesForGainSetsAsync()
        ' The result goes straight into haveCode; no other field is set here.
        Me.haveCode = Await GetValueAsync(&H204500)
    End Sub


#End Region

End Class
