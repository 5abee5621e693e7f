' Refreshes the Scope form when the user switches tabs, and captures the current position for the
' two absolute-position targets. For the trial-run tab, it reads position limits and the error
' dictionary from the module, picks input ranges for the position text boxes from which limit bits
' are set, then bounds the acceleration boxes and calls loadMotor, in that order. The other tabs
' only call their own loader. The two buttons read the current position, show it in the A or B box
' and store the matching count in targetA or targetB.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports ComLib.Models.Constants
Imports ComLib.Controls
Imports ComLib.Controls.Motor
Imports ComLib.Models

Partial Class Scope
    Inherits System.Windows.Forms.Form


#Region "Methods"

    ''' <summary>
    ''' For SelectedIndexChanged event of tceScope
    ''' this method refreshes the controls and input limits
    ''' of the newly selected tab page.
    ''' </summary>
    Async Sub updateTabPage(sender As Object, e As System.EventArgs) Handles tceScope.SelectedIndexChanged
        Dim tab As TabControl = sender 'read updated tab
        ' When the event arrives off the UI thread, the handler is re-invoked on the tab control's
        ' thread. Any exception from that Invoke just ends the handler.
        If tab.InvokeRequired Then
            Try
                tab.Invoke(New EventHandler(AddressOf updateTabPage))
                'exit since new event is generated.
            Catch ex As Exception
                Exit Sub
            End Try
        Else
            Dim n As TabPage = tab.SelectedTab
            If n.Equals(tpScopeSetting) Then
                Scope_Ctrls_Enable(scopeCtrlsEnabled)
            ElseIf n.Equals(tpTrialRun) Then

SetTargetLmtAsync:
                ' read sys limit before updating txt limit, since the counts will change after scalling
                Dim t1 = ModuleDataReader.GetValueAsync(OD_Core.OD_INDEX.MAXIMUM_POSITION)
                Dim t2 = ModuleDataReader.GetValueAsync(OD_Core.OD_INDEX.MINIMUM_POSITION)
                Dim t3 = ModuleDataReader.GetValueAsync(OD_TC1.OD_INDEX.POSITIVE_POSITION_SOFTWARE_LIMIT)
                Dim t4 = ModuleDataReader.GetValueAsync(OD_TC1.OD_INDEX.NEGATIVE_POSITION_SOFTWARE_LIMIT)
                ' The four limit reads are all started before the first Await, so they can be
                ' pending together and the order of the Awaits does not matter. The error
                ' dictionary is read only after all four have completed.
                Dim PLmt As Int32 = Await t3
                Dim NLmt As Int32 = Await t4
                Dim max As Int32 = Await t1
                Dim min As Int32 = Await t2
                Dim Dic As UShort = Await ModuleDataReader.GetValueAsync(OD_TC1.OD_INDEX.ERROR_DICTIONARY)
                ' Bits 64 and 128 of the dictionary choose which of the three branches below sets
                ' the ranges.
                Dim PEr As Boolean = (Dic And 64) > 0 'positive position software limit violation
                Dim NEr As Boolean = (Dic And 128) > 0 'negative position software limit violation

                If PEr And NEr Then   'double violation
                    ' If both system limits read as zero, the code uses the whole Int32 range
                    ' scaled by CntToUnit_P instead of a zero-width range.
                    If min = 0 And max = 0 Then
                        TextBoxLimiter(txtPPTargetPosition, False, True, 0, (Integer.MaxValue * CntToUnit_P)) 'set default : home
                        TextBoxLimiter(txtDPTP, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                    Else
                        ' The target upper bound is half the system span. For example, with min =
                        ' -1000 and max = 3000, it is (1500 + 500) * CntToUnit_P, which is 2000 *
                        ' CntToUnit_P.
                        TextBoxLimiter(txtPPTargetPosition, False, True, 0, (((0.5 * max - 0.5 * min) * CntToUnit_P)))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, Round(min * CntToUnit_P, 3), Round(max * CntToUnit_P, 3))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, Round(min * CntToUnit_P, 3), Round(max * CntToUnit_P, 3))
                        TextBoxLimiter(txtDPTP, True, True, Round(min * CntToUnit_P, 3), Round(max * CntToUnit_P, 3))
                    End If
                ElseIf PEr = False And NEr = False Then  'no violation
                    ' With no violation, the target box is always bounded from 0 to the scaled
                    ' Int32 maximum, whatever the software limits are.
                    TextBoxLimiter(txtPPTargetPosition, False, True, 0, (Integer.MaxValue * CntToUnit_P)) 'set default : home
                    ' Software limits of 0..0 are treated as unset.
                    If NLmt = 0 And PLmt = 0 Then
                        TextBoxLimiter(txtDPTP, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                    Else
                        ' The software limits are in counts and are converted to units rounded to
                        ' 3 decimals, with the negative limit as the lower bound and the positive
                        ' limit as the upper bound.
                        TextBoxLimiter(txtDPTP, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                    End If
                Else 'single violation
                    If NLmt = 0 And PLmt = 0 Then
                        TextBoxLimiter(txtPPTargetPosition, False, True, 0, (Integer.MaxValue * CntToUnit_P)) 'set default : home
                        TextBoxLimiter(txtDPTP, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, (Integer.MinValue * CntToUnit_P), (Integer.MaxValue * CntToUnit_P))
                    Else
                        ' With a single violation and a limit set, the target box's upper bound
                        ' becomes the positive software limit in units.
                        TextBoxLimiter(txtPPTargetPosition, False, True, 0, Round(PLmt * CntToUnit_P, 3))
                        TextBoxLimiter(txtDPTP, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                        TextBoxLimiter(txtPP_AbsPosA, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                        TextBoxLimiter(txtPP_AbsPosB, True, True, Round(NLmt * CntToUnit_P, 3), Round(PLmt * CntToUnit_P, 3))
                    End If
                End If

SetAccLmtAsync:
                Dim accMaxLmt As Single = Await ModuleDataReader.GetValueAsync(OD_Core.OD_INDEX.MAXIMUM_ACCELERATION)
                ' All four acceleration and deceleration boxes share the same range, from 1 up to
                ' the module's maximum acceleration.
                ModuleTextBoxValidator.TextBoxLimiter(txtPPAcceleration, False, True, 1, accMaxLmt)
                ModuleTextBoxValidator.TextBoxLimiter(txtPPDeceleration, False, True, 1, accMaxLmt)
                ModuleTextBoxValidator.TextBoxLimiter(txtPVAcceleration, False, True, 1, accMaxLmt)
                ModuleTextBoxValidator.TextBoxLimiter(txtPVDeceleration, False, True, 1, accMaxLmt)

startToLoadMotor:
                ModuleDebug.DBG("startToLoadMotor", True)
                ' The motor controls are loaded only after every limit above has been applied.
                loadMotor()
            ElseIf n.Equals(tpGain) Then
                loadGain()
            ElseIf n.Equals(tpScript) Then
                loadScript()
            End If
        End If
    End Sub

#Region "Buttons : For Profile Position"
    Private Async Sub btnPP_AbsSetPosA_Click(sender As Object, e As EventArgs) Handles btnPP_AbsSetPosA.Click

        Dim CPos As Int32 = Await ModuleDataReader.GetValueAsync(OD_Core.OD_INDEX.CURRENT_POSITION)
        ModuleCrossThreads.ControlText(txtPP_AbsPosA, CStr(Round(CPos * CntToUnit_P, 1)))
        ' targetA is computed back from the displayed text, so it matches the value rounded to 1
        ' decimal, not the raw CPos. Fix truncates toward zero.
        targetA = Fix(txtPP_AbsPosA.Text * UnitToCnt_P)

    End Sub

    Private Async Sub btnPP_AbsSetPosB_Click(sender As Object, e As EventArgs) Handles btnPP_AbsSetPosB.Click

        Dim CPos As Int32 = Await ModuleDataReader.GetValueAsync(OD_Core.OD_INDEX.CURRENT_POSITION)
        ModuleCrossThreads.ControlText(txtPP_AbsPosB, CStr(Round(CPos * CntToUnit_P, 1)))
        ' targetB is derived the same way as targetA: from the text rounded to 1 decimal,
        ' converted with UnitToCnt_P and truncated by Fix.
        targetB = Fix(txtPP_AbsPosB.Text * UnitToCnt_P)

    End Sub

#End Region


#End Region
End Class
