' Sets up the Scope form when it loads and turns committed text-box edits into writes to drive
' objects. Load first wires the eight channel combo boxes and every parameter text box through
' TextBoxBinder, then subscribes to connection, data, motor, heartbeat, log and error events. It
' fills the unit labels, awaits the drive's control mode, and only after that starts recording and
' syncs the motor mode. The gain handlers offset the object index by gainIndex times &H100 and
' copy the same text into GainSet, so the per-set table stays in step with what was sent.
Imports System.Threading
Imports ComLib

Partial Public Class Scope
  Inherits System.Windows.Forms.Form

#Region "Local Var"
#End Region

#Region "Controls"
#End Region

#Region "Form Init"
  Private Async Sub Scope_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    clearRequestAndReceive()

    Me.IsMdiContainer = True


    ' Gathering Ch1..Ch8 into one array lets the loop below treat all eight channels the same way,
    ' with index 0 being Ch1.
    Me.cbbChannels = {Me.cbbCh1, Me.cbbCh2, Me.cbbCh3, Me.cbbCh4, Me.cbbCh5, Me.cbbCh6, Me.cbbCh7, Me.cbbCh8}

    For i = 0 To Me.cbbChannels.Count - 1
      Me.cbbChannels(i).DataSource = HbDataSource
      ' RemoveHandler on a delegate that is not attached does nothing, so pairing it with
      ' AddHandler leaves exactly one subscription even if Load runs again.
      RemoveHandler Me.cbbChannels(i).SelectionChangeCommitted, AddressOf Me.cbbChannels_SelectionChangeCommitted
      AddHandler Me.cbbChannels(i).SelectionChangeCommitted, AddressOf Me.cbbChannels_SelectionChangeCommitted
    Next

    ' TextBoxBinder is called through several overloads: with explicit min/max bounds, with an
    ' ODList entry in place of bounds, or with a delegate as the third argument.
    TextBoxBinder(Me.txtTriggerLevel1, Nothing, True, True, Single.MinValue, Single.MaxValue)
    TextBoxBinder(Me.txtTriggerLevel2, Nothing, True, True, Single.MinValue, Single.MaxValue)
    TextBoxBinder(Me.txtDVTV, Nothing, True, True, ODList.TargetVelocity)
    TextBoxBinder(Me.txtDCTC, Nothing, AddressOf Me.txtTCLimitRefresh)
    TextBoxBinder(Me.txtIdRefSoft, AddressOf Me.txtIdRefSoft_LostFocus, True, True, ODList.IdRefSoft)
    TextBoxBinder(Me.txtSCurveSmplTime, AddressOf Me.txtSCurveSmplTime_LostFocus, False, False, 0, 100)
    TextBoxBinder(Me.txtPPVelocity, AddressOf Me.txtPPVelocity_LostFocus, False, True, 1, Integer.MaxValue, , "V")
    TextBoxBinder(Me.txtPPAcceleration, AddressOf Me.txtPPAcceleration_LostFocus, False, True, 1, Integer.MaxValue, , "A")
    TextBoxBinder(Me.txtPPDeceleration, AddressOf Me.txtPPDeceleration_LostFocus, False, True, 1, Integer.MaxValue, , "A")
    ' The empty lambdas fill the third-argument slot with an action that does nothing.
    TextBoxBinder(Me.txtPP_AbsPosA, AddressOf Me.txtPPAbsPosA_LostFocus, Sub()
                                                                      End Sub)
    TextBoxBinder(Me.txtPP_AbsPosB, AddressOf Me.txtPPAbsPosB_LostFocus, Sub()
                                                                      End Sub)
    TextBoxBinder(Me.txtPPDwellTime, AddressOf Me.txtPPDwell_LostFocus, False, False, 100, 65534)
    TextBoxBinder(Me.txtTargetVelocity, Nothing, True, True, ODList.TargetVelocity)
    TextBoxBinder(Me.txtPVVelocity, AddressOf Me.txtPVVelocity_LostFocus, False, True, 1, Integer.MaxValue, , "V")
    TextBoxBinder(Me.txtPVAcceleration, AddressOf Me.txtPVAcceleration_LostFocus, False, True, 1, Integer.MaxValue, , "A")
    TextBoxBinder(Me.txtPVDeceleration, AddressOf Me.txtPVDecelerationComplete, False, True, 1, Integer.MaxValue, , "A")
    TextBoxBinder(Me.txtTargetCurrent, Nothing, AddressOf Me.txtTargetCurrentComplete)
    TextBoxBinder(Me.txtCurrentSlope, AddressOf Me.txtCurrentSlopeComplete, False, True, 0, Single.MaxValue)
    TextBoxBinder(Me.txtCurKp, AddressOf Me.txtCurKpComplete, False, True, ODList.KpId)
    TextBoxBinder(Me.txtCurKi, AddressOf Me.txtCurKiComplete, False, True, ODList.KiId)
    TextBoxBinder(Me.txtCurKpRFF, AddressOf Me.txtCurKpRFFComplete, False, True, ODList.KpRffId)
    TextBoxBinder(Me.txtVelKpVI, AddressOf Me.txtVelKpVIComplete, False, True, ODList.ControlOnVelKpVI)
    TextBoxBinder(Me.txtVelKpAI, AddressOf Me.txtVelKpAIComplete, False, True, ODList.ControlOnVelKpAI)
    TextBoxBinder(Me.txtVelKp, AddressOf Me.txtVelKpComplete, False, True, ODList.VelKp)
    TextBoxBinder(Me.txtVelKi, AddressOf Me.txtVelKiComplete, False, True, ODList.VelKi)
    TextBoxBinder(Me.txtPosKp, AddressOf Me.txtPosKpComplete, False, True, ODList.PosKp)
    TextBoxBinder(Me.txtPosKi, AddressOf Me.txtPosKiComplete, False, True, ODList.PosKi)
    TextBoxBinder(Me.txtPosIKp, AddressOf Me.txtPosIKpComplete, False, True, ODList.PosIKp)
    TextBoxBinder(Me.txtPosIKi, AddressOf Me.txtPosIKiComplete, False, True, ODList.PosIKi)
    TextBoxBinder(Me.txtPosIKd, AddressOf Me.txtPosIKdComplete, False, True, ODList.PosIKd)
    TextBoxBinder(Me.txtI0, AddressOf Me.txtI0Complete, True, True, ODList.CurrentLimit_I0)
    TextBoxBinder(Me.txtI1, AddressOf Me.txtI1Complete, True, True, ODList.CurrentLimit_I1)
    TextBoxBinder(Me.txtI2, AddressOf Me.txtI2Complete, True, True, ODList.CurrentLimit_I2)
    TextBoxBinder(Me.txtV0, AddressOf Me.txtV0Complete, True, True, ODList.VoltageLimit_V0)
    TextBoxBinder(Me.txtV1, AddressOf Me.txtV1Complete, True, True, ODList.VoltageLimit_V1)
    RemoveHandler agent.StatusChanged, AddressOf StatusChanged
    AddHandler agent.StatusChanged, AddressOf StatusChanged
    ' agent_NewData is attached here only when Revisions.RS232 equals 2; for any other value the
    ' form does not subscribe to NewData.
    If Revisions.RS232 = 2 Then
      RemoveHandler agent.NewData, AddressOf agent_NewData
      AddHandler agent.NewData, AddressOf agent_NewData
    End If
    RemoveHandler MotorOnStatus, AddressOf MotorOnStatusHandler
    AddHandler MotorOnStatus, AddressOf MotorOnStatusHandler
    RemoveHandler HeartBeat, AddressOf HeartBeatNewBeat
    AddHandler HeartBeat, AddressOf HeartBeatNewBeat
    RemoveHandler LogSts, AddressOf LogStsHandler
    AddHandler LogSts, AddressOf LogStsHandler
    RemoveHandler NewLogData, AddressOf LogDataHandler
    AddHandler NewLogData, AddressOf LogDataHandler
    RemoveHandler NewError, AddressOf NewErrorHandler
    AddHandler NewError, AddressOf NewErrorHandler

    ' Calling the handler directly with the current connection state updates the form for a
    ' connection that already existed before the handler was attached.
    StatusChanged(agent.IsConnected, True)

    updateTabPage(Me.tceScope, Nothing)

    ControlText(Me.lblDPTPUnit, UnitStr_P)
    ControlText(Me.lblDVTVUnit, UnitStr_V)
    ControlText(Me.lblPPTPUnit, UnitStr_P)
    ControlText(Me.lblPP_AbsPosAUnit, UnitStr_P)
    ControlText(Me.lblPP_AbsPosBUnit, UnitStr_P)
    ControlText(Me.lblPPVelocityUnit, UnitStr_V)
    ControlText(Me.lblPPAccelerationUnit, UnitStr_A)
    ControlText(Me.lblPPDecelerationUnit, UnitStr_A)
    ControlText(Me.lblPVTVUnit, UnitStr_V)
    ControlText(Me.lblPVVelocityUnit, UnitStr_V)
    ControlText(Me.lblPVAccelerationUnit, UnitStr_A)
    ControlText(Me.lblPVDecelerationUnit, UnitStr_A)
    Me.cbbPreSetting.SelectedIndex = 2

    With Me
      ' Load returns to its caller at this Await; StartRecording and SyncMotorMode run only after
      ' the control mode has been read into MD.CtrlMode.
      .MD.CtrlMode = Await GetValueAsync(ODList.ControlMode)
    End With

    ' New ChShowList(0) {} is a one-element array (upper bound 0) whose entry is left at its
    ' default value.
    StartRecording(New ChShowList(0) {}, 100)
    SyncMotorMode()

  End Sub
#End Region

#Region "Local Parameter"
#Region "Gain tuning"
  ''' <summary>
  ''' Converts the deceleration from user units to counts, with Fix truncating toward zero: 2.5 with
  ''' UnitToCnt_A of 1000 gives 2500. The value is only stored in MD.DecPrfl; nothing is written to
  ''' the drive here.
  ''' </summary>
  Private Sub txtPVDecelerationComplete()
    With Me
      .MD.DecPrfl = Fix(CType(.txtPVDeceleration.Text, Double) * UnitToCnt_A)

    End With
  End Sub

  ''' <summary>
  ''' Picks the clamp range for the target current. With ControlLoop 1, CurCont 2000 and CurPeak
  ''' 3000 give 2 * 3 = 6, so the range is -6..6. Any other loop uses ±OutputPeakCurrent.
  ''' </summary>
  Private Sub txtTargetCurrentComplete()
    With Me
      If Revisions.ControlLoop = 1 Then
        Dim CurrentLimitTemp As Single
        CurrentLimitTemp = .MD.CurCont / 1000 * .MD.CurPeak / 1000
        TextBoxLimiter(.txtTargetCurrent, True, True, -1 * CurrentLimitTemp, CurrentLimitTemp)
      Else
        TextBoxLimiter(.txtTargetCurrent, True, True, -OutputPeakCurrent, OutputPeakCurrent)
      End If
    End With
  End Sub

  ''' <summary>
  ''' The slope is scaled by CurContF32 and then multiplied by 1000: 5 / 2 * 1000 = 2500. CUInt
  ''' rounds half to even and throws OverflowException for negative results. The value is both
  ''' cached in MD.CurSlop and written.
  ''' </summary>
  Private Sub txtCurrentSlopeComplete()
    With Me
      .MD.CurSlop = CUInt(CType(.txtCurrentSlope.Text, Double) / .MD.CurContF32 * 1000)

      Me.agent.Write(ODList.CurrentSlope, .MD.CurSlop, False)
    End With
  End Sub

  ''' <summary>
  ''' Convert.ToSingle parses with the current culture and throws FormatException on non-numeric
  ''' text. The current-loop gains are sent as Single values.
  ''' </summary>
  Private Sub txtCurKpComplete()
    Me.agent.Write(ODList.KpId, Convert.ToSingle(Me.txtCurKp.Text), False)
  End Sub

  Private Sub txtCurKiComplete()
    Me.agent.Write(ODList.KiId, Convert.ToSingle(Me.txtCurKi.Text), False)
  End Sub

  Private Sub txtCurKpRFFComplete()
    Me.agent.Write(ODList.KpRffId, Convert.ToSingle(Me.txtCurKpRFF.Text), False)
  End Sub

  Private Sub txtVelKpVIComplete()
    Me.agent.Write(ODList.ControlOnVelKpVI, Convert.ToSingle(Me.txtVelKpVI.Text), False)
  End Sub

  Private Sub txtVelKpAIComplete()
    Me.agent.Write(ODList.ControlOnVelKpAI, Convert.ToSingle(Me.txtVelKpAI.Text), False)
  End Sub

  ''' <summary>
  ''' Each gain set occupies its own &amp;H100 block of object indices, so gainIndex 2 writes VelKp
  ''' + &amp;H200. The raw text is sent, and GainSet slot 5 holds VelKp.
  ''' </summary>
  Private Sub txtVelKpComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.VelKp + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtVelKp.Text, False)
      Me.GainSet(.gainIndex)(5) = Me.txtVelKp.Text
    End With
  End Sub

  ''' <summary>
  ''' Same scheme as VelKp. VelKi lives in GainSet slot 6.
  ''' </summary>
  Private Sub txtVelKiComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.VelKi + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtVelKi.Text, False)
      Me.GainSet(.gainIndex)(6) = Me.txtVelKi.Text
    End With
  End Sub

  ''' <summary>
  ''' The position gains use GainSet slots 0 to 4 (PosKp, PosKi, PosIKp, PosIKi, PosIKd), each
  ''' written at its base index plus gainIndex * &amp;H100.
  ''' </summary>
  Private Sub txtPosKpComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.PosKp + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtPosKp.Text, False)
      Me.GainSet(.gainIndex)(0) = Me.txtPosKp.Text
    End With
  End Sub

  Private Sub txtPosKiComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.PosKi + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtPosKi.Text, False)
      Me.GainSet(.gainIndex)(1) = Me.txtPosKi.Text
    End With
  End Sub

  Private Sub txtPosIKpComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.PosIKp + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtPosIKp.Text, False)
      Me.GainSet(.gainIndex)(2) = Me.txtPosIKp.Text
    End With
  End Sub

  Private Sub txtPosIKiComplete()
    With Me
      Dim uid As ODList
      uid = CType((ODList.PosIKi + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtPosIKi.Text, False)
      Me.GainSet(.gainIndex)(3) = Me.txtPosIKi.Text
    End With
  End Sub


  ''' <summary>
  ''' Last of the position gains, stored in GainSet slot 4.
  ''' </summary>
  Private Sub txtPosIKdComplete()
    With Me

      Dim uid As ODList
      uid = CType((ODList.PosIKd + (.gainIndex * &H100)), ODList)
      Me.agent.Write(uid, .txtPosIKd.Text, False)
      Me.GainSet(.gainIndex)(4) = Me.txtPosIKd.Text
    End With
  End Sub

  ''' <summary>
  ''' The current limits I0 to I2 are sent as Single, so fractional values pass through.
  ''' </summary>
  Private Sub txtI0Complete()
    Me.agent.Write(ODList.CurrentLimit_I0, Convert.ToSingle(Me.txtI0.Text), False)
  End Sub

  Private Sub txtI1Complete()
    Me.agent.Write(ODList.CurrentLimit_I1, Convert.ToSingle(Me.txtI1.Text), False)
  End Sub

  Private Sub txtI2Complete()
    Me.agent.Write(ODList.CurrentLimit_I2, Convert.ToSingle(Me.txtI2.Text), False)
  End Sub

  ''' <summary>
  ''' The voltage limits are sent as Int32. Convert.ToInt32 throws FormatException for text such as
  ''' "12.5", so only whole numbers are accepted here.
  ''' </summary>
  Private Sub txtV0Complete()
    Me.agent.Write(ODList.VoltageLimit_V0, Convert.ToInt32(Me.txtV0.Text), False)
  End Sub

  Private Sub txtV1Complete()
    Me.agent.Write(ODList.VoltageLimit_V1, Convert.ToInt32(Me.txtV1.Text), False)
  End Sub
#End Region


  ''' <summary>
  ''' Blocks the calling thread for 200 ms before raising ChkHBData_Flag, so the flag is set only
  ''' after a fixed delay. If this ran on the UI thread, the form would freeze for that time.
  ''' </summary>
  Private Sub ChkHBData()
    'wait for Heartbeat recording start
    Thread.Sleep(200)
    ChkHBData_Flag = True
  End Sub
#End Region

End Class
