' Refreshes the TrialRun form from the drive each time the form is activated. It restores the
' control-mode selection, reads the current limits, and re-subscribes the data and heartbeat
' handlers. It then relabels the unit captions and sets the accepted range of each motion text box
' from the software-limit configuration and the limit objects. The last step starts recording the
' eight channels chosen in the channel combo boxes. Every device read is awaited through
' GetValueAsync, so other UI events can run between reads.
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleHeartBeat
Imports GUI_TC1_ver_0_5.ModuleMotorControl
Imports ComLib
Imports ComLib.Arrays


Partial Public Class TrialRun
    Inherits Form

    ''' <summary>
    ''' Runs on every activation, not only the first showing, so each step here must be harmless to
    ''' repeat.
    ''' </summary>
    Private Async Sub TrialRun_Activated(sender As Object, e As EventArgs) Handles Me.Activated


        ' The handler stops early only when the agent is disconnected and offlineEmptyCheck
        ' returns True. A disconnected session where that check returns False runs through the
        ' same reads below.
        If Agent.IsConnected = False Then
            If ModuleOfflineReader.offlineEmptyCheck = True Then
                Exit Sub
            End If
        End If

        clearRequestAndReceive()

        StayTrialRun = True ' when form shown and activated! 

        UpdateChannelUnit()
        ' Only one pair of current fields is refreshed per activation. ControlLoop 1 fills curPeak
        ' and curCont, and any other revision fills the F32 pair.
        If Revisions.ControlLoop = 1 Then
            curPeak = Await GetValueAsync(Odlist.psc_CurrentPeakA)
            curCont = Await GetValueAsync(Odlist.psc_CurrentContA)
        Else
            CurPeakF32 = Await GetValueAsync(Odlist.psc_Brushless_CurrPeakF32)
            CurContF32 = Await GetValueAsync(Odlist.psc_Brushless_CurrContF32)
        End If

        ' Clearing the selection first means the later assignment is a change from -1, even when
        ' the mode equals the previous selection.
        ComboBoxSelectedIndex(cbbControlMode, -1) 'firstly set to -1(無)
        tabControlSelectedIndexSet(tcMode, -1)

        ' Val turns the returned value into a number before it is stored as the enum.
        Dim ModeOfOperation As ModeOfOperation = Val(Await GetValueAsync(Odlist.pmo_rec_Controller_Status)) 'gui_usage
        Dim ModeOfOperationDisplay As ModeOfOperation = Val(Await GetValueAsync(Odlist.pmo_ModeOfOperationDisplay)) 'user friendly

        ' While the motor is operating, the user-facing display mode chooses the combo entry and
        ' SyncMotorMode runs. Otherwise the controller status value is used.
        If motorOperationFlag() = True Then
            ComboBoxSelectedIndex(cbbControlMode, MotorModeSrcToShow(ModeOfOperationDisplay))
            SyncMotorMode()
        Else
            ComboBoxSelectedIndex(cbbControlMode, MotorModeSrcToShow(ModeOfOperation))
        End If

        ' Removing before adding keeps exactly one subscription after repeated activations.
        ' NewData is hooked only for RS232 revision 2.
        If Revisions.RS232 = 2 Then
            RemoveHandler Agent.NewData, AddressOf NewData
            AddHandler Agent.NewData, AddressOf NewData
        End If
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        AddHandler HeartBeat, AddressOf HeartBeatHandler

        ControlText(lblDPTPUnit, UnitStr_P)
        ControlText(lblDistan, "Distance " & " (" & UnitStr_P & ")")
        ControlText(lblOffset, "Offset " & " (" & UnitStr_P & ")")
        ControlText(lblDVTVUnit, UnitStr_V)
        ControlText(lblPPTPUnit, UnitStr_P)
        ControlText(lblPP_AbsPosAUnit, UnitStr_P)
        ControlText(lblPP_AbsPosBUnit, UnitStr_P)
        ControlText(lblPPPAUnit, UnitStr_A)
        ControlText(lblPPPVUnit, UnitStr_V)
        ControlText(lblPPPDUnit, UnitStr_A)
        ControlText(lblPVTVUnit, UnitStr_V)
        ControlText(lblPVPAUnit, UnitStr_A)
        ControlText(lblPVPVUnit, UnitStr_V)
        ControlText(lblPVPDUnit, UnitStr_A)

        Dim PVT_Limit_Pos As Integer = Await GetValueAsync(Odlist.pvt_Limit_Pos)
        Dim PVT_Limit As Integer = Await GetValueAsync(Odlist.pvt_Limit)

        Dim PP_Limit_Pos As Integer = Await GetValueAsync(Odlist.ppc_Profile_LimitPos)
        Dim PP_Limit As Integer = Await GetValueAsync(Odlist.ppc_Profile_LimitNeg)

        Dim pef_limits As UShort = Await GetValueAsync(Odlist.pef_pmo_SWLimitConfig)

        ' Bits 6 (64) and 7 (128) of the config word. For example, 192 sets both flags, while 64
        ' sets only the negative one and falls to the final Else branch.
        Dim SWLimitPActOnNeg As Boolean = (pef_limits And 64) > 0
        Dim SWLimitPActOnPos As Boolean = (pef_limits And 128) > 0

        If SWLimitPActOnNeg And SWLimitPActOnPos Then
            ' When both profile limits are zero, the boxes get the full Int32 count range scaled
            ' to position units.
            If PP_Limit = 0 And PP_Limit_Pos = 0 Then
                TextBoxLimiter(txtPPTP, False, True, 0, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtDPTP, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosA, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosB, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
            Else
                ' The upper bound for txtPPTP is half the profile span. For example, LimitNeg
                ' -1000 and LimitPos 3000 give 0.5*3000 - 0.5*(-1000) = 2000 counts, times
                ' CntToUnit_P.
                TextBoxLimiter(txtPPTP, False, True, 0, ((0.5 * PP_Limit_Pos) - (0.5 * PP_Limit)) * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosA, True, True,
                               Math.Round(PP_Limit * CntToUnit_P, 3), Math.Round(PP_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtPP_AbsPosB, True, True,
                               Math.Round(PP_Limit * CntToUnit_P, 3), Math.Round(PP_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtDPTP, True, True,
                               Math.Round(PP_Limit * CntToUnit_P, 3), Math.Round(PP_Limit_Pos * CntToUnit_P, 3))

            End If
        ElseIf SWLimitPActOnNeg = False And SWLimitPActOnPos = False Then
            ' With neither flag set, txtPPTP keeps the full range, and the position boxes follow
            ' the PVT limits instead of the profile limits.
            TextBoxLimiter(txtPPTP, False, True, 0, 2147483647 * CntToUnit_P)
            If PVT_Limit = 0 And PVT_Limit_Pos = 0 Then
                TextBoxLimiter(txtPP_AbsPosA, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosB, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtDPTP, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
            Else
                TextBoxLimiter(txtPP_AbsPosA, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtPP_AbsPosB, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtDPTP, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
            End If
        Else
            ' Exactly one flag set: the PVT limits apply, and txtPPTP is capped at the rounded
            ' positive PVT limit.
            If PVT_Limit = 0 And PVT_Limit_Pos = 0 Then
                TextBoxLimiter(txtPPTP, False, True, 0, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtDPTP, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosA, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
                TextBoxLimiter(txtPP_AbsPosB, True, True, -2147483647 * CntToUnit_P, 2147483647 * CntToUnit_P)
            Else
                TextBoxLimiter(txtPPTP, False, True, 0, Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtDPTP, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtPP_AbsPosA, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
                TextBoxLimiter(txtPP_AbsPosB, True, True,
                               Math.Round(PVT_Limit * CntToUnit_P, 3), Math.Round(PVT_Limit_Pos * CntToUnit_P, 3))
            End If
        End If

        Dim MaxLimit As Single = Await GetValueAsync(Odlist.pef_SysLimit_Peak_Current)

        ' Acceleration and deceleration boxes take 1 to the peak-current system limit, with no
        ' unit scaling applied.
        TextBoxLimiter(txtPPPA, False, True, 1, MaxLimit)
        TextBoxLimiter(txtPPPD, False, True, 1, MaxLimit)
        TextBoxLimiter(txtPVPA, False, True, 1, MaxLimit)
        TextBoxLimiter(txtPVPD, False, True, 1, MaxLimit)

        ' Declared as Object, so the multiplication below is late-bound on whatever type
        ' GetValueAsync returns.
        Dim AccOverflow As Object = Await GetValueAsync(Odlist.sdp_AccelerationOverflow)

        TextBoxLimiter(txtPPPV, False, True, 1 * CntToUnit_V, AccOverflow * CntToUnit_V)
        precision = getPrecision()

        ' Dim ChShow(7) creates eight elements, indexed 0 to 7, matching cbbCh1 through cbbCh8.
        Dim ChShow(7) As ChShowList
        ChShow(0) = ComboBoxSelectedIndex(cbbCh1)
        ChShow(1) = ComboBoxSelectedIndex(cbbCh2)
        ChShow(2) = ComboBoxSelectedIndex(cbbCh3)
        ChShow(3) = ComboBoxSelectedIndex(cbbCh4)
        ChShow(4) = ComboBoxSelectedIndex(cbbCh5)
        ChShow(5) = ComboBoxSelectedIndex(cbbCh6)
        ChShow(6) = ComboBoxSelectedIndex(cbbCh7)
        ChShow(7) = ComboBoxSelectedIndex(cbbCh8)

        ' Recording starts last, after the mode, handlers and limits have been set for this
        ' activation.
        StartRecording(ChShow, 100)
    End Sub
    
End Class
