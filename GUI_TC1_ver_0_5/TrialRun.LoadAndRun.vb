' The tab lets the user pick up to eight monitored channels and a control mode, switch the motor
' on or off, and send a single run command. On load, each channel's label, combo box, text box and
' unit label are grouped into ChannelBinds, and every parameter text box is attached through
' TextBoxBinder to its writer or limiter callbacks. A committed channel selection sends all eight
' selections to SetHbChannels and refreshes that channel's unit label. A control-mode change
' switches the tcMode page, and the motor button is enabled only for modes 0 to 5. btnRun_Click
' scales the displayed values to counts before it writes profile objects and starts the move, and
' deactivation either detaches the heartbeat handler or slows it, depending on PPmovingType.
Imports ComLib
Imports ComLib.ModuleFunctions
Imports ComLib.RS232Agent
Imports System.Threading
Imports System.Timers
Imports GUI_TC1_ver_0_5.Main
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator
Imports GUI_TC1_ver_0_5.ModuleHeartBeat
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleMotorControl
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleAnyObject
Imports GUI_TC1_ver_0_5.RecordForm
Imports GUI_TC1_ver_0_5.ModulePositionComparator


Partial Public Class TrialRun

    Inherits System.Windows.Forms.Form
    Implements IActivate


#Region " Form Initial Form Methods"
    ''' <summary>
    ''' ReActivate and DeActivate run the form's own event handlers and pass Nothing as the event
    ''' argument, so those handlers must not read e.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        TrialRun_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        TrialRun_Deactivate(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Sets the first four channel combos to the same fixed indices that TrialRun_Load assigns.
    ''' </summary>
    Public Sub Initialize() Implements IActivate.Initialize
        ComboBoxSelectedIndex(cbbCh1, 41)
        ComboBoxSelectedIndex(cbbCh2, 42)
        ComboBoxSelectedIndex(cbbCh3, 45)
        ComboBoxSelectedIndex(cbbCh4, 23)
    End Sub

    ''' <summary>
    ''' btnMotorOn_Click decides between on and off by comparing the caption with "Motor ON", so
    ''' callers must use exactly "Motor ON" or "Motor OFF".
    ''' </summary>
    Public Sub ChangeBtnText(ByVal Text As String)
        btnMotorOn.Text = Text
    End Sub

    Public Function GetBtnText() As String
        GetBtnText = btnMotorOn.Text
    End Function


    ''' <summary>Trial Run 標籤激活</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TrialRun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A channel's ChannelBinds index is its channel number minus one; the Tag set below stores
        ' that index, so the one shared SelectionChangeCommitted handler knows which binding to
        ' update.
        ChannelBinds(0) = New ChannelBind(lblCh1, cbbCh1, txtCh1, lblCh1Unit)
        ChannelBinds(1) = New ChannelBind(lblCh2, cbbCh2, txtCh2, lblCh2Unit)
        ChannelBinds(2) = New ChannelBind(lblCh3, cbbCh3, txtCh3, lblCh3Unit)
        ChannelBinds(3) = New ChannelBind(lblCh4, cbbCh4, txtCh4, lblCh4Unit)
        ChannelBinds(4) = New ChannelBind(lblCh5, cbbCh5, txtCh5, lblCh5Unit)
        ChannelBinds(5) = New ChannelBind(lblCh6, cbbCh6, txtCh6, lblCh6Unit)
        ChannelBinds(6) = New ChannelBind(lblCh7, cbbCh7, txtCh7, lblCh7Unit)
        ChannelBinds(7) = New ChannelBind(lblCh8, cbbCh8, txtCh8, lblCh8Unit)

        For i = 0 To ChannelBinds.Count - 1
            ChannelBinds(i).ChCbb.Tag = i
        Next

        cbbChannels = {cbbCh1, cbbCh2, cbbCh3, cbbCh4, cbbCh5, cbbCh6, cbbCh7, cbbCh8}
        txtChannels = {txtCh1, txtCh2, txtCh3, txtCh4, txtCh5, txtCh6, txtCh7, txtCh8}

        ' This part was supposed to be inside frmMain. However, the cbbChannels/txtChannels
        ' are not accessible, a selectionChangeCommited event has to follow the combobox to here. 
        For i = 0 To ChannelBinds.Count - 1
            ' All eight combos share HbDataSource. Calling RemoveHandler before AddHandler keeps
            ' exactly one subscription if Load runs again.
            ChannelBinds(i).ChCbb.DataSource = HbDataSource
            RemoveHandler ChannelBinds(i).ChCbb.SelectionChangeCommitted, AddressOf cbbChannels_SelectionChangeCommitted
            AddHandler ChannelBinds(i).ChCbb.SelectionChangeCommitted, AddressOf cbbChannels_SelectionChangeCommitted
        Next

        '-------------For debug purpose only select a few channels -------------------------
        cbbCh1.SelectedIndex = 41
        cbbCh2.SelectedIndex = 42
        cbbCh3.SelectedIndex = 45
        cbbCh4.SelectedIndex = 23

        ' Only channel 1's unit label is cleared here; the other unit labels change only when a
        ' selection is committed or UpdateChannelUnit runs.
        ControlText(ChannelBinds(0).ChUnit, "")

        ControlText(txtShiftTimes, "1")
        ControlText(txtDistan, "0")
        ControlText(txtOffset, "0")
        moveCnt = 0
        ControlText(txtWTime, "4000")
        ControlText(txtCycles, "1")
        ControlText(lblShowCy, "")

        ' Boxes that get Nothing as their second argument (txtDVTV, txtDCTC, txtPVTV, txtPCTC) are
        ' read later by btnRun_Click when Run is pressed.
        TextBoxBinder(txtDVTV, Nothing, True, True, CType(&H60FF00, ODList), Nothing, True, False)

        TextBoxBinder(txtDCTC, Nothing, AddressOf LimitDCTC, False)

        TextBoxBinder(txtIdRefSoft, AddressOf WriteIdRefSoft, True, True, CType(&H312200, ODList), Nothing, "NaN", False)

        TextBoxBinder(txtPPSCS, AddressOf WritePPSCS, False, False, 0, 100, Nothing, "NaN", False)

        TextBoxBinder(txtPPTP, AddressOf UpdateCostingTimeRelative, AddressOf UpdateCalTime, True)
        TextBoxBinder(txtPPPV, AddressOf WritePPPV, AddressOf LimitPPPVToMaxVelocity, True) ' v5.0 Vpps command push the limiter to its max value!

        TextBoxBinder(txtPPPA, AddressOf WritePPPA, False, True, 1, Integer.MaxValue, Nothing, "A", False)

        TextBoxBinder(txtPPPD, AddressOf WritePPPD, False, True, 1, Integer.MaxValue, Nothing, "A", False)

        TextBoxBinder(txtPP_AbsPosA, AddressOf SetTargetA, AddressOf UpdateCalTime, True)
        TextBoxBinder(txtPP_AbsPosB, AddressOf SetTargetB, AddressOf UpdateCalTime, True)

        ' Dwell time and wait time are bound with explicit numeric pairs (100 and 65534, 2000 and
        ' 10000), unlike the boxes that use limiter callbacks.
        TextBoxBinder(txtPPDwellTime, AddressOf SetDwellTime, False, False, 100, 65534, Nothing, True, False)
      
        TextBoxBinder(txtPVTV, Nothing, True, True, CType(&H60FF00, ODList), Nothing, True, False)
        TextBoxBinder(txtPVPA, AddressOf WritePVPA, False, True, 1, Integer.MaxValue, Nothing, "A", False)
        TextBoxBinder(txtPVPD, AddressOf WritePVPD, False, True, 1, Integer.MaxValue, Nothing, "A", False)

        TextBoxBinder(txtPCTC, Nothing, AddressOf LimitPCTC, False)

        TextBoxBinder(txtPCCS, AddressOf WritePCCS, False, True, ">0", CDbl(Single.MaxValue), Nothing, "NaN", False)

        TextBoxBinder(txtCycles, Nothing, AddressOf LimitCycles, False)
        TextBoxBinder(txtDistan, Nothing, AddressOf LimitDistan, False)
        TextBoxBinder(txtShiftTimes, Nothing, AddressOf LimitShiftTimes, False)
        TextBoxBinder(txtOffset, Nothing, AddressOf LimitOffset, False)

        TextBoxBinder(txtWTime, AddressOf SetWaitTimeInterval, False, False, 2000, 10000, Nothing, "NaN", False)


        ' Remove-then-add keeps StopRepeating subscribed to Main.MotorOffEvent once, even when the
        ' form loads more than once.
        RemoveHandler Main.MotorOffEvent, AddressOf StopRepeating
        AddHandler Main.MotorOffEvent, AddressOf StopRepeating
    End Sub

    ''' <summary>
    ''' The sender's Tag gives the ChannelBinds index. All eight SelectedIndex values are resent in
    ''' combo order, so the heartbeat channel order always matches the combos. The chosen index is
    ''' mapped through GetChSrcIdx into ChTable, and its UnitType selects the label text; for
    ''' example, a Current channel shows "A" and an unknown type shows "-".
    ''' </summary>
    Private Sub cbbChannels_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        Dim cbb As ComboBox = sender
        Dim id As Integer = cbb.Tag
        SetHbChannels({cbbCh1.SelectedIndex, cbbCh2.SelectedIndex, cbbCh3.SelectedIndex, cbbCh4.SelectedIndex, _
                       cbbCh5.SelectedIndex, cbbCh6.SelectedIndex, cbbCh7.SelectedIndex, cbbCh8.SelectedIndex})
        Select Case ChTable(GetChSrcIdx(ComboBoxSelectedIndex(ChannelBinds(id).ChCbb))).UnitType
            Case UnitList.Pos
                ControlText(ChannelBinds(id).ChUnit, UnitStr_P)
            Case UnitList.Vel
                ControlText(ChannelBinds(id).ChUnit, UnitStr_V)
            Case UnitList.ACC
                ControlText(ChannelBinds(id).ChUnit, UnitStr_A)
            Case UnitList.Current
                ControlText(ChannelBinds(id).ChUnit, "A")
            Case UnitList.Voltage
                ControlText(ChannelBinds(id).ChUnit, "V")
            Case UnitList.Cnt
                ControlText(ChannelBinds(id).ChUnit, "cnt")
            Case UnitList.Rad
                ControlText(ChannelBinds(id).ChUnit, "Rad")
            Case UnitList.Err    ' Add for display hidden channel in offline mode.
                ControlText(ChannelBinds(id).ChUnit, "cnt")
            Case Else ' means no unit information comes with this channel.
                ControlText(ChannelBinds(id).ChUnit, "-")
        End Select

    End Sub

    ''' <summary>
    ''' Applies the same UnitType-to-label mapping as the selection handler to all eight channels;
    ''' change both Select Case blocks together.
    ''' </summary>
    Private Sub UpdateChannelUnit()

        For i As Integer = 0 To ChannelBinds.Count - 1
            Select Case ChTable(GetChSrcIdx(ComboBoxSelectedIndex(ChannelBinds(i).ChCbb))).UnitType
                Case UnitList.Pos
                    ControlText(ChannelBinds(i).ChUnit, UnitStr_P)
                Case UnitList.Vel
                    ControlText(ChannelBinds(i).ChUnit, UnitStr_V)
                Case UnitList.ACC
                    ControlText(ChannelBinds(i).ChUnit, UnitStr_A)
                Case UnitList.Current
                    ControlText(ChannelBinds(i).ChUnit, "A")
                Case UnitList.Voltage
                    ControlText(ChannelBinds(i).ChUnit, "V")
                Case UnitList.Cnt
                    ControlText(ChannelBinds(i).ChUnit, "cnt")
                Case UnitList.Rad
                    ControlText(ChannelBinds(i).ChUnit, "Rad")
                Case UnitList.Err    ' Add for display hidden channel in offline mode.
                    ControlText(ChannelBinds(i).ChUnit, "cnt")
                Case Else ' means no unit information comes with this channel.
                    ControlText(ChannelBinds(i).ChUnit, "-")
            End Select
        Next
    End Sub

#End Region

#Region "Variables"


#End Region

#Region "Change Control Mode"

    'Start Change Control mode
    Private Sub cbbControlMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbControlMode.SelectedIndexChanged


        ' When offline and offlineEmptyCheck returns True, the mode change is ignored, so the tab
        ' page and motor button keep their previous state.
        If agent.IsConnected = False AndAlso offlineEmptyCheck() Then Exit Sub

        Dim cbb As ComboBox = CType(sender, ComboBox)

        ' SelectedIndex is -1 when the selection has been cleared; nothing is switched in that
        ' case.
        If cbb.SelectedIndex = -1 Then Exit Sub


        ' Current control and voltage control share same interface
        tabControlSelectedIndexSet(tcMode, IIf(ComboBoxSelectedIndex(cbb) >= 6, 6, ComboBoxSelectedIndex(cbb))) 'Index 6 is constant value for showing voltage control tab
        'Finally, pull the focus back foce user command
        cbb.Focus()

        ' Modes above 5 share tab page 6 and cannot be started with the motor button. For example,
        ' index 7 shows page 6 and disables btnMotorOn.
        If (ComboBoxSelectedIndex(cbbControlMode) = -1) OrElse (ComboBoxSelectedIndex(cbbControlMode) > 5) Then
            ControlEnabled(btnMotorOn, False)
        Else
            ControlEnabled(btnMotorOn, True)
        End If

    End Sub
    'End Change Control mode

#End Region

#Region "Motor Run"

    'Start btnMotorOn
    Private Sub btnMotorOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMotorOn.Click

        Dim btn As Button = CType(sender, Button)
        Dim curSelection As Integer

        ' The button caption holds the on/off state. The button is disabled while MotorOn or
        ' MotorOff runs, so a second click cannot be handled in the middle of a switch.
        If btn.Text = "Motor ON" Then
            btn.Enabled = False
            curSelection = cbbControlMode.SelectedIndex

            ' MotorModeShowToSrc converts the combo index into the mode value passed to MotorOn;
            ' with no selection, the motor is not started, but the caption still changes to "Motor
            ' OFF".
            If curSelection <> -1 Then MotorOn(MotorModeShowToSrc(curSelection), False)

            PPmovingType = PPmoveType.Null
            lastPPmovingType = PPmoveType.Null
            btn.Enabled = True
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
            btn.Text = "Motor OFF"
        Else
            btn.Enabled = False

            ' Turning off also stops the PP dwell timer. Both branches reset PPmovingType and set
            ' the running mode to Rest.
            MotorOff(True)
            timerEnable(timerPPmodeDwellTime, False)
            btn.Enabled = True
            PPmovingType = PPmoveType.Null
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
            btn.Text = "Motor ON"
        End If
    End Sub
    'End btnMotorOn


    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click


        Dim btn As Button = CType(sender, Button)

        ' If a conversion or write below throws, the Finally block still re-enables the button.
        btn.Enabled = False
        Try

        ' At this moment, Internal control mode is same as pull down combobox index
        ' PP, PV, PC, comes last is set to absolute number to avoid any change in the future.
        Select Case cbbControlMode.SelectedIndex
            Case 0
                ' Each text value is multiplied by its UnitToCnt factor and truncated toward zero
                ' by Fix. For example, 1.27 with a factor of 1000 gives 1270 counts.
                RunPos(Fix(txtDPTP.Text * UnitToCnt_P), False)
            Case 1
                RunVel(Fix(txtDVTV.Text * UnitToCnt_V))
            Case 2
                ' The current scale passed to RunCur is curPeak when Revisions.ControlLoop is 1,
                ' otherwise CurContF32.
                RunCur(Convert.ToSingle(txtDCTC.Text), IIf(Revisions.ControlLoop = 1, curPeak, CurContF32))
            Case 3
                ' Profile velocity, acceleration and deceleration are written before RunPos or
                ' RunVel, so the move uses the values currently shown.
                agent.Write(ODList.ProfileVelocity, Fix(txtPPPV.Text * UnitToCnt_V), False)
                agent.Write(ODList.ProfileAcceleration, Fix(txtPPPA.Text * UnitToCnt_A), False)
                agent.Write(ODList.ProfileDeceleration, Fix(txtPPPD.Text * UnitToCnt_A), False)
                RunPos(Fix(txtPPTP.Text * UnitToCnt_P), True)
            Case 4
                agent.Write(ODList.ProfileVelocity, Fix(txtPVPV.Text * UnitToCnt_V), False)
                agent.Write(ODList.ProfileAcceleration, Fix(txtPVPA.Text * UnitToCnt_A), False)
                agent.Write(ODList.ProfileDeceleration, Fix(txtPVPD.Text * UnitToCnt_A), False)
                RunVel(Fix(txtPVTV.Text * UnitToCnt_V))
            Case 5
                ' When Revisions.ControlLoop is 1, the limit is txtPCCS*1000/curPeak*1000;
                ' otherwise it is txtPCCS/CurContF32*1000. For example, 2 with CurContF32 = 4
                ' gives 500. IIf evaluates both expressions whichever branch is chosen.
                Dim CurrentLimit = IIf(Revisions.ControlLoop = 1, (txtPCCS.Text * 1000 / curPeak * 1000), (txtPCCS.Text / CurContF32 * 1000))
                agent.Write(CType(&H608700, ODList), CurrentLimit, False)
                RunCur(Convert.ToSingle(txtPCTC.Text), IIf(Revisions.ControlLoop = 1, curPeak, CurContF32))
        End Select

        Finally
            btn.Enabled = True
        End Try

    End Sub

#End Region


    Private Sub TrialRun_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' When disconnected, nothing is done: recording is not stopped, and StayTrialRun keeps its
        ' value.
        If Not agent.IsConnected Then Exit Sub

        ' The NewData handler is detached only when Revisions.RS232 is 2.
        If Revisions.RS232 = 2 Then
            RemoveHandler agent.NewData, AddressOf NewData
        End If

        ' Stop Heart beat when the tab is exited
        If PPmovingType = 0 Then
            ' When PPmovingType is 0, the heartbeat handler is detached and the dwell timer
            ' stopped. Otherwise both stay active so a running PP sequence can continue.
            RemoveHandler HeartBeat, AddressOf HeartBeatHandler
            timerEnable(timerPPmodeDwellTime, False)
        Else
            ' When PP is running, level down the frequency lower
            SetNoChannelHbPeriod(100)

        End If

        ' The calibration group is hidden, recording is stopped with the argument 500, and
        ' StayTrialRun is cleared.
        ControlVisible(gbCalibr, False)
        StopRecording(500)
        StayTrialRun = False

    End Sub

End Class
