' Fills the mode tabs of the trial-run form with drive values, and captures two absolute positions
' for profile position moves. Selecting a mode tab reads object-dictionary entries asynchronously
' and writes them into that tab's text boxes, converted from counts to user units. The two set
' buttons read the current direct command and display it in units. They then store it back as
' counts in targetA and targetB.
Imports ComLib
Imports CSharpWin

Imports GUI_TC1_ver_0_5.ModuleDataReader
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleUnit

Partial Public Class TrialRun
    Inherits System.Windows.Forms.Form

#Region "CLASS : TrialRun"

    ''' <summary>
    ''' Members take values from zero in declaration order, so Null is 0, Relative 1 and Absolute 2.
    ''' </summary>
    Public Enum PPmoveType As Integer
        Null
        Relative
        Absolute
    End Enum

    ''' <summary>
    ''' SendRequest is 0, WaitingReach 1 and Reached 2.
    ''' </summary>
    Public Enum targetReachType As Integer
        SendRequest
        WaitingReach
        Reached
    End Enum

#End Region

#Region "Subroutine Area"

    Private Async Sub tcMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tcMode.SelectedIndexChanged

        ' 在mode選擇時，顯示該mode所需要顯示的參數

        If agent.IsConnected = False Then
            ' No reads are attempted while the agent is disconnected.
            Exit Sub
        End If

        Dim tcMode As TabControlEx = CType(sender, TabControlEx)
        Dim iselectedtab As Integer = tabControlSelectedIndex(tcMode)

        If iselectedtab = -1 Then
            Exit Sub
        End If

        ' All five reads start before any await, so they run concurrently; the target position and
        ' target velocity are awaited only by the tab that shows them.
        Dim MC_ADD_ProfileCount As Task(Of Object) = GetValueAsync(ODList.MC_TARGET_POSITION)
        Dim MC_ADD_SpeedCount As Task(Of Object) = GetValueAsync(ODList.MC_TARGET_VELOCITY)
        Dim MC_ADD_DirectCount_R As Task(Of Object) = GetValueAsync(ODList.MC_PROFILE_VELOCITY)
        Dim MC_ADD_DirectCount_L As Task(Of Object) = GetValueAsync(ODList.MC_PROFILE_ACCELERATION)
        Dim MC_ADD_CurrentCount As Task(Of Object) = GetValueAsync(ODList.MC_PROFILE_DECELERATION)

        ' R_CmdCurrCount holds the profile velocity, L_CmdCurrCount the acceleration and
        ' CmdCurrCount the deceleration; these three are awaited whatever tab is selected.
        Dim R_CmdCurrCount As UInteger = CType(Await MC_ADD_DirectCount_R, UInteger)

        Dim L_CmdCurrCount As UInteger = CType(Await MC_ADD_DirectCount_L, UInteger)

        Dim CmdCurrCount As UInteger = CType(Await MC_ADD_CurrentCount, UInteger)

        Select Case tabControlSelectedTabName(tcMode)
            ' VB cases do not fall through, so the direct position and velocity tabs update
            ' nothing; only the direct current tab reads its reference.
            Case "tpDirectPos"
            Case "tpDirectVel"
            Case "tpDirectCur"

                ControlText(txtIdRefSoft, CType(Await GetValueAsync(ODList.MC_CMD_IQREF_SIG), String))


            Case "tpProfilePos"
                ' The target is shown as a magnitude rounded to two decimals, so counts of -1000
                ' and 1000 display alike.
                ControlText(txtPPTP, Math.Abs(Math.Round((Await MC_ADD_ProfileCount) * CntToUnit_P, 2)))

                ControlText(txtPPPA, (L_CmdCurrCount * CntToUnit_A).ToString("F3"))
                ControlText(txtPPPV, (R_CmdCurrCount * CntToUnit_V).ToString("F3"))
                ControlText(txtPPPD, (CmdCurrCount * CntToUnit_A).ToString("F3"))
                ControlText(txtPPSCS, CType(Await GetValueAsync(ODList.MC_MOTOREG_CONFIG_02_09), String))
            Case "tpProfileVel"
                ControlText(txtPVTV, (Await MC_ADD_SpeedCount) * CntToUnit_V)
                ControlText(txtPVPA, (L_CmdCurrCount * CntToUnit_A).ToString("F3"))
                ControlText(txtPVPV, (R_CmdCurrCount * CntToUnit_V).ToString("F3"))
                ControlText(txtPVPD, (CmdCurrCount * CntToUnit_A).ToString("F3"))
            Case "tpProfileCur"
                ' convert to Torque unit, 0.1% -> mNm
                Dim SlopeCountF32 As Single = CSng((Await GetValueAsync(ODList.MC_TORQUE_SLOPE)) / 1000 * CurContF32)
                Dim ValueCountF32 As Single = CSng((Await GetValueAsync(ODList.MC_CURRENTREG_IQREF_OUT)) / 1000 * CurContF32)

                ControlText(txtPCTC, Math.Round(ValueCountF32, 3))
                ControlText(txtPCCS, SlopeCountF32.ToString("N3"))
        End Select
    End Sub

    ' button : setPosA
    Private Async Sub btnPP_AbsSetPosA_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnPP_AbsSetPosA.Click
        Dim PosVal As Task(Of Object) = GetValueAsync(ODList.MC_ADD_DIRECT_COMMAND_1)
        ' CInt keeps the sign. targetA is derived from the displayed text, not the raw count, so
        ' it carries the one-decimal rounding, and Fix then truncates toward zero.
        Dim EncoderCount As Integer = CInt(Await PosVal)

        ' convert count unit to mm unit
        ControlText(txtPP_AbsPosA, Math.Round(EncoderCount * CntToUnit_P, 1))

        ' convert mm unit to count unit
        targetA = Fix(CDbl(txtPP_AbsPosA.Text) * UnitToCnt_P)
    End Sub

    ' button : setPosB
    Private Async Sub btnPP_AbsSetPosB_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnPP_AbsSetPosB.Click
        Dim PosVal As Task(Of Object) = GetValueAsync(ODList.MC_ADD_DIRECT_COMMAND_1)
        ' Mirrors setPosA, filling txtPP_AbsPosB and targetB with the same rounding and
        ' truncation.
        Dim EncoderCount As Integer = CInt(Await PosVal)

        ' convert count unit to mm unit
        ControlText(txtPP_AbsPosB, Math.Round(EncoderCount * CntToUnit_P, 1))

        ' convert mm unit to count unit
        targetB = Fix(CDbl(txtPP_AbsPosB.Text) * UnitToCnt_P)
    End Sub

#End Region

End Class
