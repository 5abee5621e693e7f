' Polls live encoder-feedback values on each timer tick and writes them into the form's text boxes
' and labels. It first refreshes the two position fields from a pair of object indices chosen by
' the selected encoder tab. It then reads diagnostics for the tab that is showing, such as ADC
' signals, error flags, the ENID and event counters. The shared timerDone flag makes a tick that
' arrives while an earlier tick is still awaiting its reads do nothing, so polls never overlap.
' Pending clear-error flags are consumed here: the matching register is written with zero before
' it is read back.
Partial Public Class SettingFeedback
    Inherits Form

    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The flag is cleared before the first Await, so ticks that fire while this one is
        ' suspended skip all work until it is set again at the end.
        If timerDone Then
            timerDone = False
            If Revisions.EncoderFeedback > 4 Then
                Dim t1, t2 As Task(Of Object)
                t1 = Nothing : t2 = Nothing
                Dim selTab As Integer = tabControlSelectedIndex(tcEncIfo)
                ' When the second-to-last tab is selected, the position fields follow the tab
                ' stored in fromPage instead.
                If selTab = tcEncIfo.TabPages.Count - 2 Then selTab = fromPage
                Select Case selTab
                    Case 0
                        ' Both reads are started before either is awaited, so the second request
                        ' does not wait for the first result.
                        t1 = GetValueAsync(&H31DF01)
                        t2 = GetValueAsync(&H31DF02)
                        ControlText(txtPositionOrSingle, Await t1)
                        ControlText(txtIndxPosOrMulti, Await t2)
                    Case 1
                        t1 = GetValueAsync(&H606300)
                        t2 = GetValueAsync(&H31DF02)
                        ControlText(txtPositionOrSingle, Await t1)
                        ControlText(txtIndxPosOrMulti, Await t2)
                    ' Only the position value is read here, so txtIndxPosOrMulti keeps whatever it
                    ' showed before.
                    Case 5
                        t1 = GetValueAsync(&H606300)
                        ControlText(txtPositionOrSingle, Await t1)
                    Case Else
                        t1 = GetValueAsync(&H31DC01)
                        t2 = GetValueAsync(&H31DC02)
                        ControlText(txtPositionOrSingle, Await t1)
                        ControlText(txtIndxPosOrMulti, Await t2)
                End Select
            End If
            ' Diagnostics use the raw SelectedIndex, not the fromPage substitution above, so the
            ' second-to-last tab falls through to an empty branch.
            Select Case tcEncIfo.SelectedIndex
                Case 0
                Case 1
                    ' Sin/Cos signals are polled only when the feedback revision is above 4 and
                    ' the first inner tab is showing.
                    Dim rbFILT As Boolean = If((Revisions.EncoderFeedback > 4), tabControlSelectedIndex(tbcSinCos) = 0, False)
                    If rbFILT Then
                        Dim t1, t2, t3, t4, t5, t6 As Task(Of Object)
                        t1 = GetValueAsync(&H31E101)
                        t2 = GetValueAsync(&H31E102)
                        t3 = GetValueAsync(&H31E103)
                        t4 = GetValueAsync(&H31E104)
                        t5 = GetValueAsync(&H31E105)
                        t6 = GetValueAsync(&H31E106)
                        ControlText(txtSinADC, Await t1)
                        ControlText(txtCosADC, Await t2)
                        ControlText(txtSignalA, Await t3)
                        ControlText(txtSignalB, Await t4)
                        ControlText(txtTheta, Await t5)
                        ControlText(txtPhaseOff, Await t6)
                    End If
                Case 2
                    If Revisions.EncoderFeedback > 4 Then
                        ' The zero is written before the error flag is read, and resetting the
                        ' request flag makes each clear request cause exactly one write.
                        If BissCClearErrorFlag Then
                            agent.Write(&H31E501UI, 0, False)
                            BissCClearErrorFlag = False
                        End If
                        ' The Object result is converted implicitly to UShort, then shown in
                        ' hexadecimal with a "0x" prefix.
                        Dim BissCerrflag As UShort = Await GetValueAsync(&H31E501UI)
                        BissCErrorHandler(BissCerrflag)
                        ControlText(txtBissErrorCode, "0x" & BissCerrflag.ToString("X"))
                    End If
                Case 3
                    If Revisions.EncoderFeedback > 4 Then
                        If TamagawaClearErrorFlag Then
                            agent.Write(&H31E301UI, 0, False)
                            TamagawaClearErrorFlag = False
                        End If
                        ' Despite the variable name, this is the Tamagawa ENID. It is kept as an
                        ' Integer so it can serve as the lookup key below, and it is shown as
                        ' lowercase hex.
                        Dim BissCerrflag As Integer = Await GetValueAsync(&H31E302UI)
                        Dim TWA_ENID As String = Convert.ToString(BissCerrflag, 16)
                        Dim TamagawaErrorflag As UShort = Await GetValueAsync(&H31E301UI)
                        TAMAGAWAErrorHandler(TamagawaErrorflag)
                        ControlText(txtTWAReceiveENID, "0x" & TWA_ENID)
                        ControlText(txtTWAErrFlag, "0x" & TamagawaErrorflag.ToString("X"))
                        ' Each entry holds the single-turn bit count at (0) and the multi-turn bit
                        ' count at (1). For example, an entry of 23 and 16 gives " 23 bit single +
                        ' 16 bit multi-turn".
                        If TAMAGAWAList.ContainsKey(BissCerrflag) Then
                            Dim tmp As String = ""
                            tmp &= " " & TAMAGAWAList.Item(BissCerrflag)(0) & " bit single"
                            ' A multi-turn count of zero means a single-turn-only encoder, so that
                            ' part of the text is omitted.
                            If TAMAGAWAList.Item(BissCerrflag)(1) <> 0 Then
                                tmp &= " + " & TAMAGAWAList.Item(BissCerrflag)(1) & " bit multi-turn"
                            End If
                            ControlText(lblENIDinfo, tmp)
                        Else
                            ControlText(lblENIDinfo, "Undefined ENID")
                        End If
                    End If
                Case 4
                    If Revisions.EncoderFeedback > 4 Then
                        ' This task is kept in a form-level field rather than a local variable.
                        Task_EnDAT_StatusRegister = GetValueAsync(&H31E701UI)
                        ControlText(txtEnDAT_StatusReg, Await Task_EnDAT_StatusRegister)
                    End If
                Case 5
                    ' Resolver polling requires a revision above 5, one higher than the Sin/Cos
                    ' case.
                    If (If(Revisions.EncoderFeedback > 5, tabControlSelectedIndex(tbcResolver) = 0,
                           False)) Then
                        Dim t1, t2, t3, t4, t5 As Task(Of Object)
                        t1 = GetValueAsync(&H31E901)
                        t2 = GetValueAsync(&H31E902)
                        t3 = GetValueAsync(&H31E103)
                        t4 = GetValueAsync(&H31E104)
                        t5 = GetValueAsync(&H31E105)
                        ControlText(txtResolverSinADC, Await t1)
                        ControlText(txtResolverCosADC, Await t2)
                        ControlText(txtResolverSignalA, Await t3)
                        ControlText(txtResolverSignalB, Await t4)
                        ControlText(txtResolverTheta, Await t5)
                    End If
                Case 6
                    If Revisions.EncoderFeedback > 5 Then
                        If NikonClearErrorFlag Then
                            agent.Write(&H31EB01UI, 0, False)
                            NikonClearErrorFlag = False
                        End If
                        Dim t1, t2 As Task(Of Object)
                        t1 = GetValueAsync(&H31EB03)
                        t2 = GetValueAsync(&H31EB02)
                        ' Both reads are already running, so awaiting the error flag first only
                        ' changes which result is converted first.
                        Dim NikonErrFlag As UInteger = Await t2
                        Dim NikonTempData As Single = Await t1
                        NikonErrorHandler(NikonErrFlag)
                        ControlText(txtNikonErrFlag, "0x" & NikonErrFlag.ToString("X"))
                        ' The raw temperature is divided by 4 and shown to two decimals, so a raw
                        ' value of 101 appears as "25.25".
                        ControlText(txtNikonTemperature, (NikonTempData / 4).ToString("N2"))
                    End If
                Case 7
                    If Revisions.EncoderFeedback > 4 Then
                        Dim t1, t2, t3 As Task(Of Object)
                        t1 = GetValueAsync(&H31D901)
                        t2 = GetValueAsync(&H31D902)
                        t3 = GetValueAsync(&H31D903)
                        ControlText(txtEvtCterQuadPhasErr, Await t1)
                        ControlText(txtEvtCterBusBusy, Await t2)
                        ControlText(txtEvtCterChkSum, Await t3)
                    End If
                ' Tabs with no diagnostic registers poll nothing beyond the position fields.
                Case Else
            End Select
            ' Re-arms polling only after every awaited read for this tick has completed.
            timerDone = True
        End If
    End Sub
End Class
