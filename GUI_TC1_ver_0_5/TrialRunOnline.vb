' Handles the online half of the TrialRun form, subscribed to ModuleHeartBeat.HeartBeat.
' HeartBeatHandler takes each packet, sets control enabling from status-word bits and shows the
' bound channel values in display units. When the target-reached bit is set it also advances the
' shift-move sequence and the profile-position back-and-forth moves through RunPos. Fields such as
' moveCnt, N, M, NStep, PPmovingType, movingTarget, targetA, targetB and dwellTime carry that
' state between heartbeats and the input handlers. The Write, Set and Limit helpers convert text
' entries to counts with the UnitToCnt factors, write them through agent.Write, bound inputs and
' refresh the CalCostingTime estimate. StopRepeating unhooks the handler and returns the running
' mode to Rest.
Imports System.Drawing.Drawing2D
Imports ComLib.ODList
Imports System.Numerics
Imports GUI_TC1_ver_0_5.ModuleMotorControl

Partial Public Class TrialRun
    Inherits Form
    Implements IActivate

    ''' <summary>
    ''' Groups the title, source combo, value box and unit label of one display channel. A binding's
    ''' position in ChannelBinds is the index HeartBeatHandler uses into ChData and newData.
    ''' </summary>
    Public Structure ChannelBind
        Public ChTitle As Label
        Public ChCbb As ComboBox
        Public ChTxt As TextBox
        Public ChUnit As Label
        Public Sub New(title As Label, cbb As ComboBox, txt As TextBox, unit As Label)
            Me.ChTitle = title
            Me.ChCbb = cbb
            Me.ChTxt = txt
            Me.ChUnit = unit
        End Sub
    End Structure

#Region "Heart Beat Handler"

         ''' <summary>
         ''' Runs once per heartbeat packet and can run off the UI thread, so every control change
         ''' goes through the Control and tabControl helpers. It fills ba here because the
         ''' shift-move check further down reads it.
         ''' </summary>
         Private Sub HeartBeatHandler(ByVal data As ModuleHeartBeat.HbData)
            ' Status-word handling needs revision 3 or later and the channel remapping below needs
            ' revision 3 or earlier, so revision 3 does both.
            If Revisions.RS232 >= 3 Then
                ' With bit 2 set, the control mode combo, Zero and the PPSCS box are locked. Run
                ' and Reverse are enabled then, except on the profile-position tab, where they
                ' stay disabled.
                flag = GetBit(data.STW, 2)
                ControlEnabled(cbbControlMode, Not flag)

                If flag Then
                Else
                    ControlBringToFront(btnMotorOn)
                End If

                If tabControlSelectedTabName(tcMode) = tpProfilePos.Name Then
                    ControlEnabled(btnRun, False)
                    ControlEnabled(btnReverse, False)
                Else
                    ControlEnabled(btnRun, flag)
                    ControlEnabled(btnReverse, flag)
                End If
                ControlEnabled(btnZero, Not flag)
                ControlEnabled(txtPPSCS, Not flag)

                ' Holds the status word as bits so ba(10) and ba(3) can be tested below; on a
                ' little-endian machine ba(n) is bit n of the word.
                ba = New BitArray(BitConverter.GetBytes(data.STW))
            End If

            If Revisions.RS232 <= 3 Then
                ' Values arrive packed only for channels that are on, and this spreads them back
                ' to their binding slots. With bindings 0 and 2 on, ChData(0) goes to slot 0 and
                ' ChData(1) to slot 2. Any nonzero SelectedIndex, including -1, takes the next
                ' packed value.
                Dim j As Integer = 0
                Dim newData(7) As Object
                For i = 0 To ChannelBinds.Count - 1
                    With ChannelBinds(i)
                        If .ChCbb.SelectedIndex Then
                            newData(i) = data.ChData(j)
                            j += 1
                        Else
                        End If
                    End With
                Next
                data.ChData = newData.Clone
            End If

            vmstwHandler(data.VmSTW)

            ' "Trial Run Motor Control Channel Binding"
            Dim index As ChSrcList = ChSrcList.ChOff
            Dim rtnVal As Object = ""
            Dim iRtnVal As Integer = 0
            ' Off channels get "" so their box is cleared. Current and voltage show three
            ' decimals, and position, velocity and acceleration are scaled from counts and shown
            ' with precision decimals. For example, 12345 counts with CntToUnit_P 0.001 and
            ' precision 3 shows "12.345"; any other unit shows a whole number.
            For i = 0 To ChannelBinds.Count - 1
                index = GetChSrcIdx(ChannelBinds(i).ChCbb.SelectedIndex)

                rtnVal = ""
                If index <> ChSrcList.ChOff Then   ' Channel Value on

                    Dim unit As ModuleHeartBeat.UnitList = ChTable(index).UnitType
                    Dim isFloat As Boolean
                    Select Case unit
                        Case UnitList.Current, UnitList.Voltage
                            isFloat = True
                        Case Else
                            isFloat = ChTable(index).DataType = TypeList.Float
                    End Select

                    If isFloat Then

                        ' Made a Double first: on the Object that Round returns for an Object, ToString("F3")
                        ' binds to Object.ToString and reads character "F3", which ended the decoding thread.
                        rtnVal = Math.Round(CDbl(data.ChData(i)), 3).ToString("F3")
                    Else
                        Dim rawRtnVal As Double = data.ChData(i)
                        Select Case unit
                            Case UnitList.Pos
                                rawRtnVal = rawRtnVal * CntToUnit_P
                                rtnVal = rawRtnVal.ToString("F" & precision)
                            Case UnitList.Vel
                                rawRtnVal = rawRtnVal * CntToUnit_V
                                rtnVal = rawRtnVal.ToString("F" & precision)
                            Case UnitList.ACC
                                rawRtnVal = rawRtnVal * CntToUnit_A
                                rtnVal = rawRtnVal.ToString("F" & precision)
                            Case Else
                                rtnVal = rawRtnVal.ToString("F0")
                        End Select
                    End If
                End If
                ControlText(ChannelBinds(i).ChTxt, rtnVal)
            Next

            ' moveCnt counts down from 2 * (N + 2), and one relative move is sent each time bit 10
            ' is set and bit 3 clear. For N = 2, moveCnt 8 down to 1 gives -offset, +offset,
            ' +distance twice, +offset, -offset, then -distance twice, which ends back at the
            ' start position.
            If flag_Move And Not IsNothing(ba) Then

                If moveCnt > -1 And ba(10) And Not (ba(3)) And flag_PauTime Then

                    ' Setting flag_4SecW and clearing flag_PauTime keeps later heartbeats from
                    ' sending another move until both are changed back. The 1.5 s sleep blocks the
                    ' heartbeat thread before the move, at the NStep value chosen by
                    ' chkFillErrMapData.
                    If Not flag_4SecW Then
                        flag_4SecW = True
                        flag_PauTime = False
                        If (chkFillErrMapData.Checked And NStep = 0) Or (Not chkFillErrMapData.Checked And NStep = 1) Then
                            Threading.Thread.Sleep(1500)
                        End If

                        If moveCnt = (2 * (N + 2) - 1) Then
                            RunPos(CInt(Fix(CDbl(txtOffset.Text) * UnitToCnt_P)), True)
                        ElseIf moveCnt = 2 * (N + 2) Then
                            RunPos(CInt(Fix(-1 * CDbl(txtOffset.Text) * UnitToCnt_P)), True)
                        ElseIf moveCnt > (N + 2) Then
                            RunPos(CInt(Fix(CDbl(txtDistan.Text) * UnitToCnt_P)), True)
                        ElseIf moveCnt = (N + 2) Then
                            RunPos(CInt(Fix(CDbl(txtOffset.Text) * UnitToCnt_P)), True)
                        ElseIf moveCnt = (N + 1) Then
                            RunPos(CInt(Fix(-1 * CDbl(txtOffset.Text) * UnitToCnt_P)), True)
                        Else
                            RunPos(CInt(Fix(-1 * CDbl(txtDistan.Text) * UnitToCnt_P)), True)
                        End If

                        moveCnt -= 1


                        ' NStep counts completed forward steps. For N = 2 it rises to 1 and then 2
                        ' after the moves at moveCnt 6 and 5, and falls back to 0 after the moves
                        ' at 2 and 1.
                        If moveCnt >= (N + 2) AndAlso moveCnt < 2 * N + 2 Then
                            NStep += 1
                        ElseIf moveCnt < N Then
                            If NStep > 0 Then
                                NStep -= 1
                            End If
                        End If
                        DBG("MOVECNT = " & CInt(moveCnt) & " NSTEP = " & NStep & " of " & txtShiftTimes.Text, True)

                    End If
                End If

                ' A cycle ends when moveCnt reaches 0 with the target reached; M counts cycles
                ' left and MCyc cycles done. At M = 0 the sequence and tmrPeriod stop, otherwise
                ' moveCnt is reloaded for the next cycle.
                If moveCnt = 0 And ba(10) Then
                    M -= 1
                    MCyc += 1
                    If M = 0 Then
                        flag_Move = False
                        ControlText(lblShowCy, "")
                        tmrPeriod.Enabled = False
                        ControlBringToFront(btnShiftMove)
                    ElseIf M > 0 Then
                        moveCnt = 2 * (N + 2)
                    End If
                End If

                ' M is read as a Boolean, so the label updates while it is nonzero.
                If M Then
                    Dim text As String = "Cycle: " & MCyc.ToString & "   N: " & NStep.ToString & " of " & txtShiftTimes.Text
                    ControlText(lblShowCy, text)
                End If
            End If

            ' When the target is reached with a move type set, a nonzero dwellTime only marks the
            ' target Reached. With dwellTime 0 the reverse move is sent at once.
            If GetBit(data.STW, 10) AndAlso PPmovingType Then

                If dwellTime AndAlso targetReach = targetReachType.WaitingReach Then                ' Dwell Timer is On
                    targetReach = targetReachType.Reached
                ElseIf dwellTime = 0 AndAlso targetReach = targetReachType.WaitingReach Then ' DwellTime=0 , after reach -> swing to another Target once
                    Select Case PPmovingType
                        ' Relative flips the sign of the stored distance, so the axis swings back
                        ' and forth by the same count. Absolute alternates between targetA and
                        ' targetB, using movingTarget 1 or 2 as the selector.
                        Case PPmoveType.Relative
                            movingTarget *= -1
                            RunPos(CInt(Fix(movingTarget)), True)

                        Case PPmoveType.Absolute
                            If movingTarget = 1 Then
                                RunPos(CInt(targetB), False)
                                movingTarget = 2
                            ElseIf movingTarget = 2 Then
                                RunPos(CInt(targetA), False)
                                movingTarget = 1
                            End If

                    End Select
                End If

            ElseIf GetBit(data.STW, 10) Then
                PPmovingType = PPmoveType.Null
            End If
        End Sub

        Private Sub vmstwHandler(ByVal VMSTW As ModuleHeartBeat.VmSTW)
            With VMSTW
                ControlEnabled(gbMotion, IIf(CInt(.Run) = 0, True, True))
            End With
        End Sub

#End Region

#Region "Timer for PulsePos Mode"

        ''' <summary>
        ''' Called from another thread, it repeats itself on the form's thread through Invoke, so
        ''' Enabled is only set there.
        ''' </summary>
        Private Sub timerEnable(ByVal timer As Timer, ByVal bool As Boolean)
            If Me.InvokeRequired Then
                Me.Invoke(Sub() timerEnable(timer, bool))
            Else
                timer.Enabled = bool
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Estimates move time for a distance in counts, converting velocity, acceleration and
        ''' deceleration the same way the Write helpers do. A length of -1 shows "-".
        ''' </summary>
        Private Sub CalCostingTime(ByVal length As Double)
            With Me
                Dim a As Double = length 'cnt
                Dim vmax As Double = Math.Round(.txtPPPV.Text * UnitToCnt_V)
                Dim acc As Double = Fix(.txtPPPA.Text * UnitToCnt_A)
                Dim dec As Double = Fix(.txtPPPD.Text * UnitToCnt_A)
                If length = -1 Then
                    ControlText(.txtCostingTime, "-")
                    Return
                End If

                Dim time As Single = 0

                ' Triangle profile: the peak speed acc * t1 equals dec * t2, and the two ramps
                ' cover the length. For length 1000 with acc = dec = 1000, t1 = t2 = 1, and the
                ' peak of 1000 is below vmax 2000, so the time is 2.
                Dim t1 As Double = Math.Sqrt(2 * a / (acc + acc * acc / dec))
                Dim t2 As Double = acc * t1 / dec
                time = t1 + t2
                If t1 * acc < vmax Then
                    time = t1 + t2
                Else
                    ' This is the trapezoid case: cruise time plus half of each ramp. For length
                    ' 10000, acc = dec = 1000 and vmax 2000, t1 = t2 ≈ 3.16 gives 3.16 * 1000 ≥
                    ' 2000, so the time is 5 + 1 + 1 = 7.
                    time = a / vmax + (vmax / 2) / acc + (vmax / 2) / dec
                End If

                If IsNumeric(time) Then
                    ControlText(.txtCostingTime, Math.Round(time, 1))
                Else
                    ControlText(.txtCostingTime, "-")
                End If
            End With
        End Sub

        ''' <summary>
        ''' Gives the decimals for position display from CntToUnit_P. It returns 0 for one unit per
        ''' count or more; otherwise it returns the first power of ten that lifts the value to 10 or
        ''' more, capped at its decimal digit count. For 0.25 that is 2; for 0.001 no power up to 3
        ''' reaches 10, so 3 is returned.
        ''' </summary>
        Private Function getPrecision() As Integer
            Dim number As Single = CntToUnit_P
            Dim unitPerCnt As Decimal = number
            Dim stringEle() = unitPerCnt.ToString(Globalization.CultureInfo.InvariantCulture).Split(".")

            If CntToUnit_P >= 1 Then       ' Unit / Cnt >= 1
                Return 0
            Else
                Dim origLength As Integer = stringEle(1).Length

                For count As Integer = 1 To origLength
                    If number * 10 ^ count >= 10 Then
                        Return count
                    End If
                Next
                Return stringEle(1).Length
            End If
        End Function

        ''' <summary>
        ''' The heartbeat handler stays subscribed only when StayTrialRun is set. The dwell timer
        ''' stops and PPmovingType is cleared, so no further back-and-forth move is sent.
        ''' </summary>
        Public Sub StopRepeating()

            If Not StayTrialRun Then
                RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
            End If
            timerEnable(timerPPmodeDwellTime, False)
            PPmovingType = PPmoveType.Null

            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
            ' The caption is the button's on/off state, so a motor switched off elsewhere shows Motor ON.
            ControlText(btnMotorOn, "Motor ON")
            SetNoChannelHbPeriod(500)
        End Sub

    ''' <summary>
    ''' Both indices are first reset to -1, so setting them afterwards is a change even when the
    ''' value equals the old one. Shown indices of 6 and above all select tab 6.
    ''' </summary>
    Private Sub TrialRun_OfflinePart()
        ComboBoxSelectedIndex(cbbControlMode, -1)
        tabControlSelectedIndexSet(tcMode, -1)

        Dim offlineVal As ModuleMotorControl.ModeOfOperation = Val(ModuleOfflineReader.offlineGetValue((Standard.DV_ControlMode)))
        ComboBoxSelectedIndex(cbbControlMode, MotorModeSrcToShow(offlineVal))
        tabControlSelectedIndexSet(tcMode, IIf(MotorModeSrcToShow(offlineVal) >= 6, 6, MotorModeSrcToShow(offlineVal)))
    End Sub

    ''' <summary>
    ''' With ControlLoop 1 the limit is curCont / 1000 times curPeak / 1000, so 2000 and 3000 give
    ''' ±6; otherwise it is ±OutputPeakCurrent.
    ''' </summary>
    Private Sub LimitDCTC()
        If Revisions.ControlLoop = 1 Then
            Dim limit As Single = curCont / 1000.0F * curPeak / 1000.0F
            TextBoxLimiter(txtDCTC, True, True, -1.0F * limit, limit)
        Else
            TextBoxLimiter(txtDCTC, True, True, -OutputPeakCurrent, OutputPeakCurrent)
        End If
    End Sub

    Private Sub WriteIdRefSoft()
        agent.Write(ComLib.ODList.IdRefSoft, Convert.ToSingle(txtIdRefSoft.Text), False)
    End Sub

    ''' <summary>
    ''' The text is written as it stands, with no unit conversion.
    ''' </summary>
    Private Sub WritePPSCS()
        agent.Write(ComLib.ODList.PPSCS, txtPPSCS.Text, False)
    End Sub

    Private Sub UpdateCostingTimeRelative()
        CalCostingTime(Math.Abs(CDbl(txtPPTP.Text) * UnitToCnt_P))
    End Sub

    ''' <summary>
    ''' While a target box is being edited the shown time no longer fits its text, so "-" shows
    ''' until Enter commits the entry and its write callback works the time out again.
    ''' </summary>
    Private Sub UpdateCalTime()
        CalCostingTime(-1)
    End Sub

    ''' <summary>
    ''' Writes the velocity in counts truncated by Fix, so 12.7 becomes 12. It then redoes the
    ''' estimate for the last move type: relative uses |PPTP| and absolute uses |A - B|, both in
    ''' counts.
    ''' </summary>
    Private Sub WritePPPV()
        agent.Write(ComLib.ODList.ProfileVelocity, Fix(CDbl(txtPPPV.Text) * UnitToCnt_V), False)
        If lastPPmovingType = PPmoveType.Relative Then
            CalCostingTime(Math.Abs(CDbl(txtPPTP.Text) * UnitToCnt_P))
        ElseIf lastPPmovingType = PPmoveType.Absolute Then
            CalCostingTime(Math.Abs(CDbl(txtPP_AbsPosA.Text) - CDbl(txtPP_AbsPosB.Text)) * UnitToCnt_P)
        End If
    End Sub

    ''' <summary>
    ''' CalCostingTime reads txtPPPA back with the same Fix, so the estimate matches the written
    ''' value.
    ''' </summary>
    Private Sub WritePPPA()
        agent.Write(ComLib.ODList.ProfileAcceleration, Fix(CDbl(txtPPPA.Text) * UnitToCnt_A), False)
        If lastPPmovingType = PPmoveType.Relative Then
            CalCostingTime(Math.Abs(CDbl(txtPPTP.Text) * UnitToCnt_P))
        ElseIf lastPPmovingType = PPmoveType.Absolute Then
            CalCostingTime(Math.Abs(CDbl(txtPP_AbsPosA.Text) - CDbl(txtPP_AbsPosB.Text)) * UnitToCnt_P)
        End If
    End Sub

    Private Sub WritePPPD()
        agent.Write(ComLib.ODList.ProfileDeceleration, Fix(CDbl(txtPPPD.Text) * UnitToCnt_A), False)
        If lastPPmovingType = PPmoveType.Relative Then
            CalCostingTime(Math.Abs(CDbl(txtPPTP.Text) * UnitToCnt_P))
        ElseIf lastPPmovingType = PPmoveType.Absolute Then
            CalCostingTime(Math.Abs(CDbl(txtPP_AbsPosA.Text) - CDbl(txtPP_AbsPosB.Text)) * UnitToCnt_P)
        End If
    End Sub

    ''' <summary>
    ''' Stores position A in counts as one end of the absolute alternation, then updates the time
    ''' for the A to B distance.
    ''' </summary>
    Private Sub SetTargetA()
        targetA = CSng(Fix(CDbl(txtPP_AbsPosA.Text) * UnitToCnt_P))
        CalCostingTime(Math.Abs(CDbl(txtPP_AbsPosA.Text) - CDbl(txtPP_AbsPosB.Text)) * UnitToCnt_P)
    End Sub

    Private Sub SetTargetB()
        targetB = CSng(Fix(CDbl(txtPP_AbsPosB.Text) * UnitToCnt_P))
        CalCostingTime(Math.Abs(CDbl(txtPP_AbsPosA.Text) - CDbl(txtPP_AbsPosB.Text)) * UnitToCnt_P)
    End Sub

    ''' <summary>
    ''' Entries of 50 or less count as no dwell, so the heartbeat reverses at once on reach; 30
    ''' gives 0 and 200 gives 200.
    ''' </summary>
    Private Sub SetDwellTime()
        If CDbl(txtPPDwellTime.Text) <= 50 Then
            dwellTime = 0
        Else
            dwellTime = CInt(txtPPDwellTime.Text)
        End If
    End Sub

    ''' <summary>
    ''' WritePVPA and WritePPPA write the same object, so whichever ran last sets the drive's
    ''' acceleration.
    ''' </summary>
    Private Sub WritePVPA()
        agent.Write(ComLib.ODList.ProfileAcceleration, Fix(CDbl(txtPVPA.Text) * UnitToCnt_A), False)
    End Sub

    Private Sub WritePVPD()
        agent.Write(ComLib.ODList.ProfileDeceleration, Fix(CDbl(txtPVPD.Text) * UnitToCnt_A), False)
    End Sub

    ''' <summary>
    ''' Same limit rule as LimitDCTC, applied to txtPCTC.
    ''' </summary>
    Private Sub LimitPCTC()
        If Revisions.ControlLoop = 1 Then
            Dim limit As Single = curCont / 1000.0F * curPeak / 1000.0F
            TextBoxLimiter(txtPCTC, True, True, -1.0F * limit, limit)
        Else
            TextBoxLimiter(txtPCTC, True, True, -OutputPeakCurrent, OutputPeakCurrent)
        End If
    End Sub

    ''' <summary>
    ''' With ControlLoop 1 the entry is scaled by 1000 / curPeak * 1000, so 1.5 with curPeak 3000
    ''' writes 500. Otherwise it is divided by CurContF32 and multiplied by 1000. CUInt rounds to
    ''' the nearest integer and throws on a negative result.
    ''' </summary>
    Private Sub WritePCCS()
        Dim value As UInteger = CUInt(IIf(Revisions.ControlLoop = 1, CDbl(txtPCCS.Text) * 1000 / curPeak * 1000, CDbl(txtPCCS.Text) / CurContF32 * 1000))
        agent.Write(ComLib.ODList.TorqueSlope, value, False)
    End Sub

    ''' <summary>
    ''' Cycle count is limited to 1 through 1024, the same range as shift times.
    ''' </summary>
    Private Sub LimitCycles()
        TextBoxLimiter(txtCycles, False, False, 1, 1024)
    End Sub

    Private Sub LimitDistan()
        TextBoxLimiter(txtDistan, True, True, Single.MinValue, Single.MaxValue)
    End Sub

    Private Sub LimitShiftTimes()
        TextBoxLimiter(txtShiftTimes, False, False, 1, 1024)
    End Sub

    ''' <summary>
    ''' Offset may not be negative; the move order in HeartBeatHandler supplies its sign.
    ''' </summary>
    Private Sub LimitOffset()
        TextBoxLimiter(txtOffset, True, True, 0, Single.MaxValue)
    End Sub

    ''' <summary>
    ''' The interval is the entered value less 1000, so 4000 gives 3000.
    ''' </summary>
    Private Sub SetWaitTimeInterval()
        tmr4Sec.Interval = CInt(Val(txtWTime.Text) - 1000)
    End Sub

    ''' <summary>
    ''' Callers cannot await this, so the limit applies only once the read returns. The range runs
    ''' from one count's worth up to the drive maximum, both in velocity units; for example, 100000
    ''' with CntToUnit_V 0.001 gives 0.001 to 100.
    ''' </summary>
    Private Async Sub LimitPPPVToMaxVelocity()
        Dim maxVel As Object = Await GetValueAsync(ComLib.ODList.MaxProfileVelocity)
        TextBoxLimiter(txtPPPV, False, True, 1 * CntToUnit_V, maxVel * CntToUnit_V)
    End Sub

End Class
