' Reacts to status events from the auto-phase state machine, mirroring its state and progress on a
' progress bar and keeping the phase-finding controls locked while a run is in progress. When the
' run ends, is cancelled or faults, it closes the move and confirm dialogs, may write back the
' saved pole pair value, unsubscribes itself and awaits the polarity check before unlocking the
' controls. The other routines read the hall table entries named by the text boxes' tags, write -1
' to table entries that no text box uses, and rebuild the hall edge data from the phasing list.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading
Imports System.Math
Imports ComLib.Types.PacketType
Imports ComLib.Types.PacketWrapper
Imports ComLib.Types.Convert
Imports ComLib.ODList
Imports ComLib.Types.BitOperator
Imports ComLib.Types.Crc16
Imports System.Threading.Tasks
Imports TabControlEx
Imports Microsoft.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Imports Framework.Controls.ProgressBar
Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Auto Phase Single"
    ''' <summary>
    ''' Because this is an Async Sub, a caller that raises the event does not wait for the awaits in
    ''' the terminal branch, so several statuses can be handled at once.
    ''' </summary>
    Private Async Sub AutoPhaseStatusHandler(sts As ModuleAutoPhase.AutoPhaseSts)
        'raise when Auto Phase Timing Pulse raise

        ModuleCrossThreads.ControlText(pbAutoPhase, CamelCase(sts.FSM.ToString))
        ' Updates the progress bar on every status, before the state is checked, so any state
        ' moves the bar.
        XpProgressBarPosition(pbAutoPhase, sts.Progress, False)

        ' Every non-terminal state locks the phase-finding group and the pole pitch checkbox. Only
        ' the push and confirm states also open or swap the dialogs.
        Select Case sts.FSM
            Case ModuleAutoPhase.AutoPhaseFSM.WaitPush
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)


                ShowAutoPhaseMove(Me)

            Case ModuleAutoPhase.AutoPhaseFSM.WaitConfirm
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)


                CloseAutoPhaseMove(Me, False)
                ShowAutoPhaseConfirm(Me)
            Case ModuleAutoPhase.AutoPhaseFSM.ConfirmMove
                CloseAutoPhaseConfirm(Me, False)
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)
            Case ModuleAutoPhase.AutoPhaseFSM.RampId
                CloseAutoPhaseConfirm(Me, False)
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)
            Case ModuleAutoPhase.AutoPhaseFSM.MoveForward
                ' PhasingOnFlag stays True only while moving forward. Moving backward and every
                ' terminal state clear it.
                PhasingOnFlag = True
                CloseAutoPhaseConfirm(Me, False)
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)
            Case ModuleAutoPhase.AutoPhaseFSM.MoveBackward
                PhasingOnFlag = False
                CloseAutoPhaseConfirm(Me, False)
                ModuleCrossThreads.ControlEnabled(gbPhaseFind, False)
                ModuleCrossThreads.ControlEnabled(chkRotaryPolepitch, False)
            Case ModuleAutoPhase.AutoPhaseFSM.AutoPhaseDone, ModuleAutoPhase.AutoPhaseFSM.Fault, _
             ModuleAutoPhase.AutoPhaseFSM.AutoPhaseCancelled
                PhasingOnFlag = False
                CloseAutoPhaseMove(Me, False)
                CloseAutoPhaseConfirm(Me, False)


                ' For a fault, the bar turns red and shows the error text, indexed by the status
                ' error code.
                If sts.FSM = ModuleAutoPhase.AutoPhaseFSM.Fault Then
                    XpProgressBarColorBarBorder(pbAutoPhase, Color.Red)
                    ControlText(pbAutoPhase, AtErrCode_LUT(CInt(sts.ErrorCode)))
                    If chkRotaryPolepitch.Visible AndAlso chkRotaryPolepitch.Checked Then
                        ' The saved pole pair value is written back only when the checkbox is both
                        ' visible and checked. A cancelled run does the same below, but a run that
                        ' completes normally does not.
                        agent.Write(CType(&H321502UI, ComLib.ODList), oriPolepitchPair, False)
                        'to restore back to original pair number
                    End If

                End If

                If sts.FSM = ModuleAutoPhase.AutoPhaseFSM.AutoPhaseCancelled Then
                    If chkRotaryPolepitch.Visible AndAlso chkRotaryPolepitch.Checked Then
                        agent.Write(CType(&H321502UI, ComLib.ODList), oriPolepitchPair, False)
                    End If
                End If


                ' A cancelled run skips refreshing the actual pole pitch cycle. The done and fault
                ' states read it again.
                If sts.FSM <> ModuleAutoPhase.AutoPhaseFSM.AutoPhaseCancelled Then
                    ControlText(txtActualPolePitchCycle, CStr(Await GetValueAsync(CType(&H220401UI, ComLib.ODList))))
                End If
                ' Unsubscribing here means later status events reach this handler only if it is
                ' subscribed again.
                RemoveHandler AutoPhaseStatus, AddressOf AutoPhaseStatusHandler

                CancelWorking(0)

                ' Awaiting the polarity check before re-enabling the controls keeps them locked
                ' until the phasing data and hall edges have been rebuilt.
                Await polarityInvertChecker()

                ControlBringToFront(btnStartAutoPhase)

                ControlEnabled(gbPhaseFind, True)
                ControlEnabled(chkRotaryPolepitch, True)
                ControlEnabled(tlpManualBar, True)


                ' Runs the form's activation handler directly, with null arguments, so the form
                ' refreshes as if it had just been activated.
                TunePhase_Activated(Nothing, Nothing)


        End Select

    End Sub
#End Region

#Region "Update Polepitch Difference on Result"
    Private Async Sub updatePPDiff()
        ControlText(txtActualPolePitchCycle, CStr(Await GetValueAsync(CType(&H220401UI, ComLib.ODList))))
    End Sub
#End Region

#Region "Sin-Cos Hall Complete Procedure"
    Private Async Sub updateHexagon()
        ' All 18 reads start before any is awaited, so the requests overlap. Results are then
        ' taken in index order.
        Dim ODtemp As Tasks.Task(Of Object)() = New Tasks.Task(Of Object)(17) {}
        Dim str() As String
        For i = 0 To 17
            ' A tag such as "5,2" uses only its first field, so it reads offset 5 from the base
            ' entry. A tag without a comma is added as a whole.
            If txtH_Array(i).Tag.ToString.Contains(",") Then
                str = txtH_Array(i).Tag.ToString.Split(","c)
                ODtemp(i) = GetValueAsync(CType(&H328601UI, ComLib.ODList) + CDbl(str(0)))
            Else
                ODtemp(i) = GetValueAsync(CType(&H328601UI, ComLib.ODList) + txtH_Array(i).Tag)

            End If
        Next
        For i = 0 To 17
            Dim obj = txtH_Array(i)
            Dim val = Await ODtemp(i)
            ControlText(obj, CStr(val))
        Next
    End Sub

    Public Enum PhasingMark
        DoNothing = -2
        SearchAll = -1
        Manual = 0
    End Enum

    Public Enum PhaseFindType
        ForceZero = &H0
        Hall = &H1
        Absolute = &H2
        SinCos = &H3
    End Enum
#End Region

#Region "Auto Correct Sin-Cos Hall Pulse"
    Private Async Sub checkAllOtherMinus1()

        Dim phasemin As Single = CType(Await GetValueAsync(CType(&H328601UI, ComLib.ODList)), Single)
        Dim phasmax As Single = CType(Await GetValueAsync(CType(&H328640UI, ComLib.ODList)), Single)

        Dim phaselist As New List(Of Integer)
        For z = 0 To txtH_Array.Length - 1
            Dim geta() As String
            If txtH_Array(z).Tag.ToString.Contains(",") Then
                geta = txtH_Array(z).Tag.ToString.Split(","c)
                phaselist.Add(CInt(geta(0)))
            Else
                phaselist.Add(CInt(txtH_Array(z).Tag))
            End If

        Next
        ' Entries are cleared only if the first or the last entry of the range is not already -1.
        If phasemin <> -1.0# OrElse phasmax <> -1.0# Then
            ' The range covers 64 consecutive entries, offsets 0 to 63. Any offset not named by a
            ' text box tag is set to -1. For example, if no tag names offset 3, the entry at
            ' base+3 is set to -1.
            For i = CType(&H328601UI, ComLib.ODList) To CType(&H328640UI, ComLib.ODList)
                If Not phaselist.Contains(CInt(i - CType(&H328601UI, ComLib.ODList))) Then
                    agent.Write(i, -1, False)
                End If
            Next
        End If
    End Sub

    Private Async Function polarityInvertChecker() As Task
        ' polarity invert checker

        Dim hall As Integer = 0
        Dim newphase As Single = 0

        cfgBits = Await GetValueAsync(CType(&H328300UI, ComLib.ODList))

        ' Only when bit 1 of the configuration word is set, each angle is mirrored and shifted.
        ' For example, θ = 1.0 gives 2π − 1.0 + 2.0943951 ≈ 7.3776, which is above 2π, so 2π is
        ' subtracted to give ≈ 1.0944.
        If GetBit(cfgBits, 1) Then
            For pdcnt = 0 To PhasingDataList.Count - 1
                hall = PhasingDataList(pdcnt).GetHall
                newphase = PhasingDataList(pdcnt).GetTheta
                newphase = CSng(2 * PI - newphase + 2.0943951)
                ' For an angle between 0 and 2π, the sum lies between about 2.094 and 8.377, so a
                ' single subtraction brings it back into range.
                If newphase > 2 * PI Then
                    newphase -= 2 * PI
                End If
                PhasingDataList(pdcnt) = New PhasingData(hall, newphase)
            Next
        End If


        ' All hall edges are reset before being fed again from the (possibly mirrored) list, so no
        ' edge data from earlier runs is left over.
        For i = 0 To HallEdgeArray.Length - 1
            HallEdgeArray(i).initialize()
        Next
        For pdIdx = 0 To PhasingDataList.Count - 1
            hallEdgeChecker(PhasingDataList(pdIdx).GetHall, PhasingDataList(pdIdx).GetTheta)
        Next

    End Function
#End Region

End Class
