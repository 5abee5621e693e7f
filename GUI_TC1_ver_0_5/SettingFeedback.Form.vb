' Drives the encoder feedback settings form: it builds lookup tables and per-protocol error label
' and checkbox arrays, and binds each setting text box to a validation rule. It also reacts to
' form and button events. The Tamagawa, Nikon and BissC error checkboxes share one click handler
' per protocol and are told apart by the array index stored in their Tag. Sin/cos and resolver
' calibration share one recording flow: a start button clears ListSinCosPoints and begins
' recording raw cosine and sine channels, and stop, calculate or form deactivation ends it.
' Calculate passes the same point list to SinCosCalibration, and save writes it to a text file.
' Deactivation also stops Timer1 and, while connected, detaches the HeartBeat handler.
Imports System.Threading
Imports ComLib

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form

#Region "Fields, Forms, Vars, and Constants"

    ''' <summary>
    ''' Shared RS232Agent instance. Deactivate reads IsConnected from it to decide whether heartbeat
    ''' and recording cleanup is needed.
    ''' </summary>
    Private agent As RS232Agent = ComLib.RS232Agent.Instance
    'Entry point of page setting feedback
    Private fromPage As Integer = 0
    ''' <summary>
    ''' Maps a UInt16 key to a two-element UInt32 array. The constructor fills keys 0, 6, 17 and 23
    ''' with {17,0}, {23,0}, {17,16} and {23,16}, so the first element is 17 or 23 and the second is
    ''' 0 or 16.
    ''' </summary>
    Friend TAMAGAWAList As New Dictionary(Of UInt16, UInt32())
    ''' <summary>
    ''' Same shape as TAMAGAWAList. Keys 0 to 3 give a first element of 17, 20, 22 or 24 and a
    ''' second of 0. The same low byte with &amp;H100 added gives the same first element with 16,
    ''' for example &amp;H102 gives {22,16}. &amp;H8000 gives {0,0}.
    ''' </summary>
    Friend NikonList As New Dictionary(Of UInt16, UInt32())

    ''' <summary>
    ''' Raw points gathered while recording. The sin/cos and resolver start buttons both clear this
    ''' one list, so starting either discards the other's data. Calculate and save both read it.
    ''' </summary>
    Private ListSinCosPoints As New List(Of SinCosPoint)
    ''' <summary>
    ''' Emptied by the stop button.
    ''' </summary>
    Private ListModifiedPoints As New List(Of SinCosPoint)
    ''' <summary>
    ''' Built once in the constructor as CRLF-separated lines, including empty lines that show as
    ''' blank rows.
    ''' </summary>
    Private polarityChangeWarning As String = ""
    ''' <summary>
    ''' Starts True, so the form counts as active until the first Deactivate. It is written with
    ''' Interlocked.Exchange because another thread reads it.
    ''' </summary>
    Private formActivatedFlag As Boolean = True

    ''' <summary>
    ''' Each flag is set to True by its clear-error button, and the click sends nothing itself.
    ''' </summary>
    Private BissCClearErrorFlag As Boolean = False
    Private TamagawaClearErrorFlag As Boolean = False
    Private NikonClearErrorFlag As Boolean = False

    ''' <summary>
    ''' True only between StartRecording and a stop, calculate or deactivate. It is always written
    ''' through Interlocked.Exchange so other threads see a consistent value.
    ''' </summary>
    Private recordingFlag As Boolean = False
    Private timerDone As Boolean = True

    Private SINCOS_DATA_SIZE As Integer = 512
    Private COEFFICIENT_SIZE As Integer = 5
#End Region


#Region "Initialization"
    ''' <summary>
    ''' Builds the lookup tables and control arrays, hooks the checkbox click handlers, and
    ''' assembles the polarity warning text. The arrays must be filled before the loops below index
    ''' them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TAMAGAWAList.Add(0, New UInt32() {17, 0})
        TAMAGAWAList.Add(6, New UInt32() {23, 0})
        TAMAGAWAList.Add(17, New UInt32() {17, 16})
        TAMAGAWAList.Add(23, New UInt32() {23, 16})

        NikonList.Add(&H8000, {0, 0})
        NikonList.Add(0, {17, 0})
        NikonList.Add(1, {20, 0})
        NikonList.Add(2, {22, 0})
        NikonList.Add(3, {24, 0})
        NikonList.Add(&H100, {17, 16})
        NikonList.Add(&H101, {20, 16})
        NikonList.Add(&H102, {22, 16})
        NikonList.Add(&H103, {24, 16})

        ' Each label array is index-aligned with the checkbox array of the same protocol, so
        ' position i in one refers to the same error as position i in the other. Tamagawa has 11
        ' entries, 0 to 10.
        TAMAGAWAErrorArray = {lblErrOverSpeed, lblErrFS, lblErrCountError, lblErrOverFlow,
                              lblErrOverHeat, lblErrME, lblErrBatteryError,
                              lblErrBatteryAlarm, lblErrENIDnotMatch,
                              lblErrNoResponse, lblErrChecksum}

        TAMAGAWACheckBoxArray = {chkOverSpeed, chkFS, chkCountError, chkOverFlow,
                                 chkOverBeat, chkME, chkBatteryError,
                                 chkBatteryAlarm, chkENIDMismatch,
                                 chkNoResponse, chkChecksum}

        ' 19 slots: indices 0 to 10 hold labels, 11 to 15 are Nothing, and CRC, Cable and OTP sit
        ' at 16, 17 and 18. The empty slots keep those three at fixed positions.
        NikonErrorArray = {lblNikonBatt, lblNikonMTErr, lblNikonOvFlow, lblNikonOvSpd,
                           lblNikonMemErr, lblNikonSTErr, lblNikonPSErr, lblNikonBusy,
                           lblNikonMemBusy, lblNikonOvTemp, lblNikonIncErr,
                           Nothing, Nothing, Nothing, Nothing, Nothing,
                           lblNikonCRC, lblNikonCable, lblNikonOTP}

        NikonCheckboxArray = {chkNikonBatt, chkNikonMTErr, chkNikonOvFlow, chkNikonOvSpd,
                           chkNikonMemErr, chkNikonSTErr, chkNikonPSErr, chkNikonBusy,
                           chkNikonMemBusy, chkNikonOvTemp, chkNikonIncErr,
                           Nothing, Nothing, Nothing, Nothing, Nothing,
                           chkNikonCRC, chkNikonCable, chkNikonOTP}

        ' Four BissC entries, aligned index for index with BissCCheckboxArray.
        BissCErrorArray = {lblBissCWarning, lblBissCError, lblBissCCRC, lblBissCCable}

        BissCCheckboxArray = {chkBissCWarning, chkBissCError,
                               chkBissCCRC, chkBissCCable}

        ' Tag stores the array position, so the shared TamagawaCheckBox_Click can tell which
        ' checkbox fired. This loop has no Nothing check, so every Tamagawa entry must be a real
        ' control.
        Dim lastIndex As Integer = TAMAGAWACheckBoxArray.Count - 1

        For i As Integer = 0 To lastIndex
            TAMAGAWACheckBoxArray(i).Tag = i
            AddHandler TAMAGAWACheckBoxArray(i).Click, AddressOf TamagawaCheckBox_Click
        Next

        lastIndex = NikonCheckboxArray.Count - 1
        For i As Integer = 0 To lastIndex
            ' Nothing slots get no Tag and no handler. Positions are kept rather than renumbered,
            ' so chkNikonCRC gets Tag 16, not 11.
            If Not IsNothing(NikonCheckboxArray(i)) Then
                NikonCheckboxArray(i).Tag = i
                AddHandler NikonCheckboxArray(i).Click, AddressOf NikonCheckBox_Click
            End If
        Next

        lastIndex = BissCCheckboxArray.Count - 1
        For i As Integer = 0 To lastIndex
            BissCCheckboxArray(i).Tag = i
            AddHandler BissCCheckboxArray(i).Click, AddressOf BissCCheckBox_Click
        Next

        ' Chr(13) + Chr(10) ends each line with CR LF. The message is built once here rather than
        ' each time it is shown.
        polarityChangeWarning = "In order to avoid unexpected movement of motor, it is NECESSARY to ALSO alter the setting of ""Invert Commutation Polarity"" in the Phase section. " + Chr(13) + Chr(10)
        polarityChangeWarning += "" + Chr(13) + Chr(10)
        polarityChangeWarning += "NEXT, if a hall sensor or an absolute encoder is used, it is ESSENTIAL to manually key in these data respectively:" + Chr(13) + Chr(10)
        polarityChangeWarning += "" + Chr(13) + Chr(10)
        polarityChangeWarning += "        - Hall sensor: the Theta Table." + Chr(13) + Chr(10)
        polarityChangeWarning += "                (If no hall sensor is used, after changing both polarity settings, perform " + Chr(13) + Chr(10)
        polarityChangeWarning += "                 Force Zero again.)" + Chr(13) + Chr(10)
        polarityChangeWarning += "        - Absolute encoder: the value of ""Absolute Encoder Single Turn Zero Offset"". " + Chr(13) + Chr(10)
        polarityChangeWarning += "" + Chr(13) + Chr(10)
        polarityChangeWarning += "Please see detailed manual-phase-setting steps in the Phase chapter in GUI User Guide."
    End Sub

    ''' <summary>
    ''' Binds every setting text box to ModuleTextBoxValidator. Each call passes one of four kinds
    ''' of rule: a pair of routines, a regex, an explicit numeric range, or an ODList entry.
    ''' </summary>
    Private Sub SettingFeedback_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModuleTextBoxValidator.TextBoxBinder(txtMotorEncoderResolution, Sub() txtResolution_Enter(),
                                             Sub() txtMotorEncoderResolution_validating(), True)
        ModuleTextBoxValidator.TextBoxBinder(txtMotorPolePitch, Sub() txtPolePitch_Validated(),
                                             Sub() txtPolePitch_Validating(), True)
        ' The pattern needs a leading 0x or 0X and then 1 to 8 hex digits, which is at most 32
        ' bits. For example "0x1F" matches, but "1F" and "0x" do not.
        ModuleTextBoxValidator.TextBoxBinder(txtOptionRegister, Sub() txtOptionRegister_Validated(), "^0[xX]{1}[0-9a-fA-F]{1,8}\b", False)

        ' Explicit range 4 to UInt16.MaxValue (65535), not taken from ODList.
        ModuleTextBoxValidator.TextBoxBinder(txtInterpolationFactor, Sub() txtInterpolationFactor_TextChanged(), False, False, 4, UInt16.MaxValue, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtSineOffsetCompensation, Sub() txtSineOffsetCompensation_TextChanged(), False, True, ODList.SinCosSineOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtCosineOffsetCompensation, Sub() txtCosineOffsetCompensation_TextChanged(), False, True, ODList.SinCosCosineOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtGainCompensation, Sub() txtGainCompensation_TextChanged(), False, True, ODList.SinCosGainCompensation, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtPhaseCompensation, Sub() txtPhaseCompensation_TextChanged(), False, True, ODList.SinCosPhaseCompensation, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtHysteresis, Sub() txtHysteresis_TextChanged(), False, True, ODList.SinCosHysteresis, Nothing, "NaN", False)

        ' Explicit range 0 to 255.
        ModuleTextBoxValidator.TextBoxBinder(txtIPEFF, Sub() txtIPEFF_TextChanged(), False, False, 0, 255, Nothing, "NaN", False)
        ' The first routine passed is txtInterpolationFactor_Validated, so this box triggers that
        ' routine rather than one of its own name.
        ModuleTextBoxValidator.TextBoxBinder(txtFundCycCnt, Sub() txtInterpolationFactor_Validated(),
                                             Sub() txtFundCycCnt_TextChanged(), False)

        ' Bit-length ranges: single-turn 8 to 31 and multi-turn 0 to 31. The Tamagawa and EnDat
        ' boxes use the same bounds, while Nikon single-turn allows 6 to 31.
        ModuleTextBoxValidator.TextBoxBinder(txtBissSTBitLen, Sub() txtBissSTBitLen_TextChanged(), False, False, 8, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissMTBitLen, Sub() txtBissMTBitLen_TextChanged(), False, False, 0, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissPosOffset, Sub() txtBissPosOffset_TextChanged(), True, False, ODList.AbsEncPositionOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissSTOffset, Sub() txtBissSTOffset_TextChanged(), True, False, ODList.AbsEncSingleTurnOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissOptionReg, Sub() txtBissOptionReg_TextChanged(), False, False, ODList.BissOptionRegister, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissBusFreq, Sub() txtBissBusFreq_TextChanged(), False, False, ODList.BissBusFrequency, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissDelayBitLen, Sub() txtBissDelayBitLen_TextChanged(), False, False, ODList.BissDelayBitLength, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissCRCBitLen, Sub() txtBissCRCBitLen_TextChanged(), False, False, ODList.BissCrcBitLength, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissErrBitMask, Sub() txtBissErrBitMask_TextChanged(), False, False, ODList.BissErrorBitMask, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtBissTimeoutprd, Sub() txtBissTimeoutprd_TextChanged(), False, False, ODList.BissTimeoutPeriod, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtTWASTBitLen, Sub() txtTWASTBitLen_TextChanged(), False, False, 8, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAMTBitLen, Sub() txtTWAMTBitLen_TextChanged(), False, False, 0, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAPosOffset, Sub() txtTWAPosOffset_TextChanged(), True, False, ODList.AbsEncPositionOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTamagawaSTOffset, Sub() txtTamagawaSTOffset_TextChanged(), True, False, ODList.AbsEncSingleTurnOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAOptReg, Sub() txtTWAOptReg_TextChanged(), False, False, ODList.TamagawaOptionRegister, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAENID, Sub() txtTWAENID_TextChanged(), "^0[xX]{1}[0-9a-fA-F]{1,8}\b", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWAErrFlagMask, Sub() txtTWAErrFlagMask_TextChanged(), False, False, ODList.TamagawaErrorFlagMask, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtTWACfgReg, Sub() txtTWACfgReg_TextChanged(), False, False, ODList.TamagawaConfigRegister, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_STbitLen, Sub() txtEnDAT_STbitLen_TextChanged(), False, False, 8, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_MTbitLen, Sub() txtEnDAT_MTbitLen_TextChanged(), False, False, 0, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_PosOffset, Sub() txtEnDAT_PosOffset_TextChanged(), True, False, ODList.AbsEncPositionOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDat_STOffset, Sub() txtEnDat_STOffset_TextChanged(), True, False, ODList.AbsEncSingleTurnOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_OptionReg, Sub() txtEnDAT_OptionReg_TextChanged(), True, False, ODList.EnDatOptionRegister, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_BusFreq, Sub() txtEnDAT_BusFreq_TextChanged(), True, False, ODList.EnDatBusFrequency, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_DelayBitLen, Sub() txtEnDAT_DelayBitLen_TextChanged(), True, False, ODList.EnDatDelayBitLength, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEnDAT_TimeoutPrd, Sub() txtEnDAT_TimeoutPrd_TextChanged(), True, False, ODList.EnDatTimeoutPeriod, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtResolverOptionRegister, Sub() txtResolverOptionRegister_TextChanged(), "^0[xX]{1}[0-9a-fA-F]{1,8}\b", False)

        ' Lower bound 1, upper bound UInt32.MaxValue (4294967295), much wider than the sin/cos
        ' interpolation factor range.
        ModuleTextBoxValidator.TextBoxBinder(txtResolverInterpolationFactor, Sub() txtResolverInterpolationFactor_TextChanged(), False, False, 1, UInt32.MaxValue, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverSineOffsetCompensation, Sub() txtResolverSineOffsetCompensation_TextChanged(), True, True, ODList.SinCosSineOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverCosineOffsetCompensation, Sub() txtResolverCosineOffsetCompensation_TextChanged(), True, True, ODList.SinCosCosineOffset, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverGainCompensation, Sub() txtResolverGainCompensation_TextChanged(), False, True, ODList.SinCosGainCompensation, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverPhaseCompensation, Sub() txtResolverPhaseCompensation_TextChanged(), False, True, ODList.SinCosPhaseCompensation, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtResolverClockPhase1, Sub() txtResolverClockPhase1_TextChanged(), False, False, 0, 99, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverHysteresis, Sub() txtResolverHysteresis_TextChanged(), False, True, ODList.SinCosHysteresis, Nothing, "NaN", False)
        ' The first routine passed is UpdateResolverEncoderResolution, so this box drives the
        ' resolver resolution update.
        ModuleTextBoxValidator.TextBoxBinder(txtResolverFundCycCnt, Sub() UpdateResolverEncoderResolution(),
                                             Sub() txtResolverFundCycCnt_TextChanged(), False)
        ModuleTextBoxValidator.TextBoxBinder(txtResolverClockPhase2, Sub() txtResolverClockPhase2_TextChanged(), False, False, 0, 99, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtNikonSTBitLen, Sub() txtNikonSTBitLen_TextChanged(), False, False, 6, 31, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonMTBitLen, Sub() txtNikonMTBitLen_TextChanged(), False, False, ODList.AbsEncMultiTurnBitLength, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonTimingStrap, Sub() txtNikonTimingStrap_TextChanged(), False, False, ODList.NikonTimingStrap, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonOptionReg, Sub() txtNikonOptionReg_TextChanged(), True, False, ODList.NikonOptionRegister, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonErrBitMask, Sub() txtNikonErrBitMask_TextChanged(), False, False, ODList.NikonErrorBitMask, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonOTPLim, Sub() txtNikonOTPLim_TextChanged(), True, True, ODList.NikonOtpLimit, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtNikonSTOffset, Sub() txtNikonSTOffset_TextChanged(), True, False, ODList.AbsEncSingleTurnOffset, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtEvtLimitQuadPhsErr, Sub() txtEvtLimitQuadPhsErr_TextChanged(), False, False, ODList.EventLimitQuadPhaseError, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEvtLimitBusBusy, Sub() txtEvtLimitBusBusy_TextChanged(), False, False, ODList.EventLimitBusBusy, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtEvtLimitChkSum, Sub() txtEvtLimitChkSum_TextChanged(), False, False, ODList.EventLimitChecksum, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtServoLoopOptionReg, Sub() txtServoLoopOptionReg_TextChanged(), False, True, ODList.ServoLoopOptionRegister, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtServoLoopKp, Sub() txtServoLoopKp_TextChanged(), False, True, ODList.ServoLoopKp, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtServoLoopKi, Sub() txtServoLoopKi_TextChanged(), False, True, ODList.ServoLoopKi, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtServoLoopKd, Sub() txtServoLoopKd_TextChanged(), False, True, ODList.ServoLoopKd, Nothing, "NaN", False)

        ' Runs after all bindings. Pages of tcEncIfo are selected from code through
        ' tabControlSelectedIndexSet, as btnEncoder_Click does.
        ModuleCrossThreads.tcHideTitle(tcEncIfo)
    End Sub
#End Region


#Region "Forms Operations"
    ''' <summary>
    ''' The order matters: the active flag is cleared before Timer1 is disabled. When disconnected,
    ''' the method returns before touching HeartBeat or recording, so that cleanup happens only
    ''' while connected.
    ''' </summary>
    Private Sub SettingFeedback_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        'set this flag to tell timer callback function to stop itself
        Interlocked.Exchange(formActivatedFlag, False)

        Timer1.Enabled = False

        ModuleCrossThreads.ControlBringToFront(btnEvent)
        ' With no connection there is nothing to stop, so the method leaves after the timer and
        ' button updates.
        If agent.IsConnected = False Then
            Exit Sub
        End If
        ' In Visual Basic, RemoveHandler for a handler that is not attached does nothing, so this
        ' is harmless if recording never started.
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler

        ' The flag is cleared before StopRecording, so any check of recordingFlag already sees
        ' False while recording is being shut down.
        Interlocked.Exchange(recordingFlag, False)
        StopRecording()
    End Sub

    ''' <summary>
    ''' Jumps to Instantaneous Data page.
    ''' </summary>
    Private Sub btnEncoder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncoder.Click
        ' fromPage starts at 0, so the first tcEncIfo page is chosen unless fromPage has been set
        ' to another index.
        ModuleCrossThreads.tabControlSelectedIndexSet(tcEncIfo, fromPage)

        ModuleCrossThreads.ControlBringToFront(btnEvent)
    End Sub

    Private Sub btnChangeType_Click(sender As Object, e As EventArgs) Handles btnChangeType.Click
        ' The wizard is shown first, then told to open its SettingFeedback page.
        ModuleCrossThreads.ShowWizardForValueChange(Me)
        WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.SettingFeedback)
    End Sub
#End Region


#Region "Buttons Operations"

    ''' <summary>
    ''' Only sets the flag; no command is sent from this click.
    ''' </summary>
    Private Sub btnBissCClearError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBissCClearError.Click
        BissCClearErrorFlag = True
    End Sub

    Private Sub btnTamagawaClearError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTamagawaClearError.Click
        TamagawaClearErrorFlag = True
    End Sub

    ''' <summary>
    ''' Sends an ENID only when the motor type is Rotary. A linear motor gets a warning instead.
    ''' </summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If ModuleUnit.MotTyp = ModuleUnit.MotorType.Rotary Then
            ' The text is parsed as hexadecimal, with an optional 0x prefix. Text that is empty,
            ' not hexadecimal, or wider than 32 bits shows a warning and nothing is sent.
            Dim tmp As UInt32
            Try
                ' Base 16 accepts an optional 0x prefix, so "0x1A" and "1A" both give 26.
                tmp = Convert.ToUInt32(txtTWAReceiveENID.Text, 16)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                ModuleCrossThreads.ShowWarning(Me, "Invalid ENID value.", True, "Warning")
                Exit Sub
            End Try
            ' Runs only after a successful parse, so KeyInENID always receives a valid UInt32.
            KeyInENID(tmp)
        Else
            ModuleCrossThreads.ShowWarning(Me, "Can't set when motor type is linear.", True, "Warning")
            Exit Sub
        End If

    End Sub

    Private Sub btnNikonClearErr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNikonClearErr.Click
        NikonClearErrorFlag = True
    End Sub

    ''' <summary>
    ''' Resets the UI and data before starting: it selects tab 0, clears the point list and both
    ''' chart series, and enables only Stop. Recording begins with the raw cosine and sine channels
    ''' and the argument 40, and the flag is raised only after StartRecording returns.
    ''' </summary>
    Private Sub btnStartRecord_Click(sender As Object, e As EventArgs) Handles btnSinCosStartRecord.Click
        ModuleCrossThreads.tabControlSelectedIndexSet(tbcSinCosCalibration, 0)
        ModuleCrossThreads.ControlEnabled(btnSinCosStartRecord, False)
        ModuleCrossThreads.ControlEnabled(btnSinCosStop, True)
        ModuleCrossThreads.ControlEnabled(btnSinCosSaveFile, False)
        ListSinCosPoints.Clear()
        ModuleCrossThreads.chartSeriesClear(ChartSinCos, 0)
        ModuleCrossThreads.chartSeriesClear(ChartSinCos, 1)

        StartRecording(New ModuleHeartBeat.ChShowList() {ModuleHeartBeat.ChShowList.EncCosRaw, ModuleHeartBeat.ChShowList.EncSinRaw}, 40)
        Interlocked.Exchange(recordingFlag, True)
    End Sub

    ''' <summary>
    ''' Ends recording the same way Deactivate does: the flag is cleared first, then StopRecording
    ''' is called. Calibration then runs on the collected points.
    ''' </summary>
    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnSinCosCalculate.Click

        Dim points As List(Of SinCosPoint)

        Interlocked.Exchange(recordingFlag, False)
        StopRecording()

        points = New List(Of SinCosPoint)
        ' points now refers to the same list object as ListSinCosPoints, so any change
        ' SinCosCalibration makes to it also changes ListSinCosPoints.
        points = ListSinCosPoints
        SinCosCalibration(points)

        ' After calculating, only Start and Save stay enabled, and Calculate disables itself.
        ModuleCrossThreads.ControlEnabled(btnSinCosStartRecord, True)
        ModuleCrossThreads.ControlEnabled(btnSinCosCalculate, False)
        ModuleCrossThreads.ControlEnabled(btnSinCosStop, False)
        ModuleCrossThreads.ControlEnabled(btnSinCosSaveFile, True)

    End Sub

    ''' <summary>
    ''' Clears the recording flag but does not call StopRecording, unlike calculate and deactivate.
    ''' ListSinCosPoints is kept, so Save can still write it.
    ''' </summary>
    Private Sub btnSinCosStop_Click(sender As Object, e As EventArgs) Handles btnSinCosStop.Click

        Interlocked.Exchange(recordingFlag, False)

        ModuleCrossThreads.ControlEnabled(btnSinCosStartRecord, True)
        ModuleCrossThreads.ControlEnabled(btnSinCosCalculate, False)
        ModuleCrossThreads.ControlEnabled(btnSinCosStop, False)
        ModuleCrossThreads.ControlEnabled(btnSinCosSaveFile, True)


        ' Only the modified points are emptied. The raw points stay for saving.
        ListModifiedPoints.Clear()

    End Sub

    ''' <summary>
    ''' Writes the raw points as semicolon-separated text. If there are fewer than 99 points it
    ''' returns without any message, so 98 points saves nothing.
    ''' </summary>
    Private Sub btnSinCosSaveFile_Click(sender As Object, e As EventArgs) Handles btnSinCosSaveFile.Click
        'CURRENTLY SAVE ONLY RAW POINTS
        If ListSinCosPoints.Count < 99 Then
            'Insufficient data.
            Exit Sub
        End If

        Dim sF As New SaveFileDialog
        sF.Filter = "txt files (*.txt)|*.txt"
        sF.FileName = "SinCos_output.txt"
        sF.RestoreDirectory = True

        ' Nothing is written unless the user confirms the dialog with OK.
        If sF.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim strResult As String = ""
            Dim point As SinCosPoint
            point.SinValue = 0
            point.CosValue = 0

            Dim points As New List(Of SinCosPoint)
            points = ListSinCosPoints
            ' The header line comes first, then one line per point in list order.
            strResult += "No.;RawSine;RawCosine" + Chr(13) + Chr(10)

            For i As Integer = 0 To ListSinCosPoints.Count - 1
                ' Each line is the index, sine and cosine joined by semicolons and ended with
                ' CRLF. For example, point 0 with sine 1200 and cosine -300 gives "0;1200;-300".
                ' The numbers are formatted with the current culture.
                strResult = strResult & i & ";" & ListSinCosPoints(i).SinValue & ";" & ListSinCosPoints(i).CosValue & Chr(13) & Chr(10)
            Next

            ' WriteAllText replaces any existing file of that name with the whole string.
            IO.File.WriteAllText(sF.FileName, strResult)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the sin/cos start using the resolver tab, buttons and chart. It records the same raw
    ''' cosine and sine channels with 40, into the shared ListSinCosPoints.
    ''' </summary>
    Private Sub btnResolverStartRecord_Click(sender As Object, e As EventArgs) Handles btnResolverStartRecord.Click
        ModuleCrossThreads.tabControlSelectedIndexSet(tbcResolverCalibration, 0)
        ModuleCrossThreads.ControlEnabled(btnResolverStartRecord, False)
        ModuleCrossThreads.ControlEnabled(btnResolverStop, True)
        ModuleCrossThreads.ControlEnabled(btnResolverSaveFile, False)
        ListSinCosPoints.Clear()
        ModuleCrossThreads.chartSeriesClear(ChartResolver, 0)
        ModuleCrossThreads.chartSeriesClear(ChartResolver, 1)

        ' Recording starts before the flag is raised, the same order as the sin/cos start.
        StartRecording(New ModuleHeartBeat.ChShowList() {ModuleHeartBeat.ChShowList.EncCosRaw, ModuleHeartBeat.ChShowList.EncSinRaw}, 40)
        Interlocked.Exchange(recordingFlag, True)
    End Sub

#End Region


End Class
