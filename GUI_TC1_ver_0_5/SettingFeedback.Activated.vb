' Refreshes the feedback settings form each time it is activated. It reads drive parameters
' asynchronously and adapts the controls to the firmware revisions and the motor type. The
' Activated handler first resets request state and sets formActivatedFlag. It then reads the hall
' source, the encoder type and the resolution values, and fills the matching encoder tab through
' its load and fillIn helpers. Between steps it rechecks formActivatedFlag and stops once the flag
' is no longer set. Only when the agent is connected does it finish by enabling Timer1,
' subscribing to the heartbeat and showing the wizard page.
Imports GUI_TC1_ver_0_5.ModuleUnit
Imports GUI_TC1_ver_0_5.ModuleConstAndDataStruc
Imports System.Runtime.CompilerServices '20130606
Imports System.Threading
Imports GUI_TC1_ver_0_5.ModuleReadOnlyData

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Runs on every activation, so all labels, items and visibility are rebuilt each time. Each
    ''' Await hands control back to the message loop, so other events can run between steps. That is
    ''' why formActivatedFlag is rechecked after the loads.
    ''' </summary>
    Private Async Sub SettingFeedback_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        tcHideTitle(tcEncIfo)

        ' When offline and offlineEmptyCheck reports true, the form only has its texts cleared and
        ' no parameter is read.
        If Not agent.IsConnected AndAlso offlineEmptyCheck() Then
            ControlTextClear(Me)
            Exit Sub
        End If

        ' Pending requests are cleared before any new read is issued. The hall source read is
        ' started here but awaited later, so it runs while the labels and combo items are
        ' prepared. The flag is set atomically so that later checks can tell this pass is still
        ' current.
        clearRequestAndReceive() : Dim Task_HallSource As Task(Of Object) = GetValueAsync(CType(&H328400, ComLib.ODList)) : Interlocked.Exchange(formActivatedFlag, True)

        ' Unit labels depend on the revision. Newer control functions show cnts/rev and pair/rev
        ' for rotary motors, or cnts/m and mm for linear motors. Older revisions always show um
        ' and mm.
        Select Case Revisions.ControlFunction > 5
            Case True
                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                    Case True
                        lblMotEncResolution.Text = "cnts/rev"
                        lblPolePitchN.Text = "pair/rev"
                    Case False
                        lblMotEncResolution.Text = "cnts/m"
                        lblPolePitchN.Text = "mm"
                End Select
            Case False
                lblMotEncResolution.Text = "um" : lblPolePitchN.Text = "mm"
        End Select

        ' FindString returns -1 when the item is absent. The item is removed or added so that
        ' "Panasonic Serial" is present only when Revisions.Commutation > 5. It is added only when
        ' missing, so it is never duplicated.
        Select Case cbbHS.FindString("Panasonic Serial") > -1
            Case True
                If Not Revisions.Commutation > 5 Then
                    cbbHS.Items.Remove("Panasonic Serial")
                End If
            Case False
                If Revisions.Commutation > 5 Then
                    cbbHS.Items.Add("Panasonic Serial")
                End If
        End Select

        ' Awaited only after the item list is adjusted, so the index read from the drive is
        ' applied to the final list of items.
        ComboBoxSelectedIndex(cbbHS, Await Task_HallSource)

        ' These position and index fields are shown by default. The branch for older encoder
        ' revisions hides them again.
        ControlVisible(lblPositionOrSingle, True) : ControlVisible(txtPositionOrSingle, True)
        ControlVisible(lblIndxPosOrMulti, True) : ControlVisible(txtIndxPosOrMulti, True)

        Select Case Revisions.EncoderFeedback > 4
            Case True

                ' The encoder type code selects which tab is loaded, filled and selected. The tab
                ' index matches the code for 0 to 6. Task_CfgReg is started here and is not
                ' awaited in this handler.
                Dim EncoderTypeSelection As UShort = CType(Await GetValueAsync(CType(&H301000, ComLib.ODList)), UShort)
                Task_CfgReg = GetValueAsync(CType(&H301400, ComLib.ODList))
                Select Case EncoderTypeSelection
                    Case 0

                        loadAB()
                        ' Stops if formActivatedFlag has been cleared while the load ran. The same
                        ' check follows every load below.
                        If Not formActivatedFlag Then Exit Sub
                        fillInAB()
                        ControlText(txtEncoderType, EncAB)
                        tabControlSelectedIndexSet(tcEncIfo, 0)
                        ' A/B incremental feedback always uses the non-absolute resolution layout,
                        ' whatever the motor type.
                        ResolutionForAbsolute(False)

                    Case 1

                        loadSinCos()
                        If Not formActivatedFlag Then Exit Sub
                        fillInSinCos()
                        ControlText(txtEncoderType, EncSinCos)
                        tabControlSelectedIndexSet(tcEncIfo, 1)
                        tabControlSelectedIndexSet(tbcSinCos, 0)
                        ' The handler is called directly so that its visibility logic runs even
                        ' when the tab index did not change.
                        tbcSinCos_SelectedIndexChanged(tbcSinCos, Nothing)
                        Select Case MotTyp = ModuleUnit.MotorType.Rotary
                            Case True
                                ResolutionForAbsolute(True)
                            Case False
                                ResolutionForAbsolute(False)
                        End Select

                    Case 2

                        loadAbsoluteEncoder() : loadBiSSUni()
                        If Not formActivatedFlag Then Exit Sub
                        fillInBissUni()
                        ControlText(txtEncoderType, EncBissC)
                        tabControlSelectedIndexSet(tcEncIfo, 2)
                        ' The awaited error-bit mask is converted to UShort, which throws if the
                        ' value is outside 0 to 65535. It then drives the BiSS-C checkboxes.
                        BissCCheckboxHandler(CType(Await Task_BiSSC_ErrBitMask, UShort)) '20130605 added function to clean code here
                        Select Case Revisions.EncoderFeedback > 4
                            Case True
                                ' Rotary motors use a multi-turn bit length and hide the
                                ' single-turn offset. Linear motors disable multi-turn and show
                                ' the offset. The Tamagawa, EnDat and Nikon branches apply the
                                ' same rule to their own controls.
                                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                                    Case True
                                        ControlEnabled(txtBissMTBitLen, True)
                                        ControlVisible(tlpBissSTOffset, False)
                                        ResolutionForAbsolute(True)
                                    Case False
                                        ControlEnabled(txtBissMTBitLen, False)
                                        ControlVisible(tlpBissSTOffset, True)
                                        ResolutionForAbsolute(False)
                                End Select
                            Case False
                        End Select

                    Case 3


                        loadAbsoluteEncoder() : loadTAMAGAWA()
                        If Not formActivatedFlag Then Exit Sub
                        fillInTAMAGAWA()
                        ControlText(txtEncoderType, EncTamagawa)
                        tabControlSelectedIndexSet(tcEncIfo, 3)
                        ' The Tamagawa error flag mask is awaited and converted with CUShort
                        ' before it sets the checkboxes.
                        TAMAGAWACheckboxHandler(CUShort(Await Task_TAMAGAWA_ErrorFlagMask)) '20130604 cut in later part for change the visible of textbox
                        Select Case Revisions.EncoderFeedback > 4
                            Case True
                                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                                    Case True
                                        ResolutionForAbsolute(True)
                                        ControlEnabled(txtTWAMTBitLen, True)
                                        ControlEnabled(txtTWAENID, True)
                                        ControlVisible(tlpTamagawaSTOffset, False)
                                    Case False
                                        ResolutionForAbsolute(False)
                                        ControlEnabled(txtTWAMTBitLen, False)
                                        ControlEnabled(txtTWAENID, False)
                                        ControlVisible(tlpTamagawaSTOffset, True)
                                End Select
                            Case False
                        End Select

                    Case 4

                        loadAbsoluteEncoder() : loadEnDAT()
                        If Not formActivatedFlag Then Exit Sub
                        fillInEnDAT()
                        ControlText(txtEncoderType, EncEnDat)
                        tabControlSelectedIndexSet(tcEncIfo, 4)
                        Select Case Revisions.EncoderFeedback > 4
                            Case True
                                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                                    Case True
                                        ControlEnabled(txtEnDAT_MTbitLen, True)
                                        ControlVisible(tlpEnDatSTOffset, False)
                                        ResolutionForAbsolute(True)
                                    Case False
                                        ControlEnabled(txtEnDAT_MTbitLen, False)
                                        ControlVisible(tlpEnDatSTOffset, True)
                                        ResolutionForAbsolute(False)
                                End Select
                            Case False
                        End Select

                        ' Limits the EnDat single-turn bit length to 8 to 31. Only linear motors
                        ' on encoder feedback revision above 6 allow up to 57.
                        Select Case MotTyp = ModuleUnit.MotorType.Rotary
                            Case True
                                TextBoxLimiter(txtEnDAT_STbitLen, False, False, 8, 31)
                            Case False
                                Select Case Revisions.EncoderFeedback > 6

                                    Case True

                                        TextBoxLimiter(txtEnDAT_STbitLen, False, False, 8, 57)

                                    Case False

                                        TextBoxLimiter(txtEnDAT_STbitLen, False, False, 8, 31)

                                End Select
                        End Select

                    Case 5

                        loadResolver()
                        If Not formActivatedFlag Then Exit Sub
                        fillInResolver()
                        ControlText(txtEncoderType, EncResolver)
                        tabControlSelectedIndexSet(tcEncIfo, 5)
                        tabControlSelectedIndexSet(tbcResolver, 0)

                        Select Case Revisions.EncoderFeedback > 4 '20140522 Rearrange -------------
                            Case True
                                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                                    Case True
                                        ResolutionForAbsolute(True)
                                    Case False
                                        ResolutionForAbsolute(False)
                                End Select
                            Case False
                        End Select '20140522 Rearrange -------------
                        ' The handler is called after the resolution layout is set, so its
                        ' visibility changes are applied last.
                        tbcResolver_SelectedIndexChanged(tbcResolver, Nothing) '20130603 cut in later part for change the visible of textbox

                    Case 6

                        loadAbsoluteEncoder() : loadNikon() '20130611
                        If Not formActivatedFlag Then Exit Sub
                        fillInNikon()
                        ControlText(txtEncoderType, EncNikon)
                        tabControlSelectedIndexSet(tcEncIfo, 6)
                        ' The Nikon mask is converted with CUInt, so it may use the full 32-bit
                        ' range.
                        NikonCheckboxHandler(CUInt(Await Task_Nikon_ErrBitMask)) '20130605 added function to clean code here
                        ' The threshold here is revision above 5, not 4. On revision 5 the Nikon
                        ' multi-turn, type and offset controls are left as they are.
                        Select Case Revisions.EncoderFeedback > 5
                            Case True
                                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                                    Case True
                                        ResolutionForAbsolute(True)
                                        ControlEnabled(txtNikonMTBitLen, True)
                                        ControlEnabled(cbbNikonType, True)
                                        ControlVisible(tlpNikonSTOffset, False)
                                    Case False
                                        ResolutionForAbsolute(False)
                                        ControlEnabled(txtNikonMTBitLen, False)
                                        ControlEnabled(cbbNikonType, False)
                                        ControlVisible(tlpNikonSTOffset, True)
                                End Select
                            Case False
                        End Select

                    Case Else
                        ControlText(txtEncoderType, EncUnknown)
                        ' Unknown codes select the last tab, whatever the tab count is.
                        tabControlSelectedIndexSet(tcEncIfo, tcEncIfo.TabCount - 1)
                End Select

                ' The selected tab index is cast to EncFdbType. For codes 0 to 6 this equals the
                ' encoder type code. For an unknown code it is the last tab's index.
                labelTextChangedForEncoder(CType(tabControlSelectedIndex(tcEncIfo), ModuleUnit.EncFdbType))

            Case False

                ' Older encoder feedback revisions only support A/B, so that tab is forced. The
                ' event button and the position and index fields are hidden.
                Task_CfgReg = GetValueAsync(CType(&H301400, ComLib.ODList))
                tabControlSelectedIndexSet(tcEncIfo, 0) : ControlText(txtEncoderType, EncAB) : loadAB() : fillInAB()

                ControlVisible(btnEvent, False) '20140521
                ControlVisible(lblPositionOrSingle, False) : ControlVisible(txtPositionOrSingle, False)
                ControlVisible(lblIndxPosOrMulti, False) : ControlVisible(txtIndxPosOrMulti, False)

        End Select

        ' Same check before the resolution reads, in case this pass was superseded during the
        ' encoder loads.
        If Not formActivatedFlag Then Exit Sub

        Select Case Revisions.ControlFunction > 5 '20140507 Add
            Case True

                ' All four values are UInteger. Temp1 and Temp2 are the multiplier and divisor
                ' read from the drive.
                Dim Temp1 As UInteger, Temp2 As UInteger, Temp3, Temp4 As UInteger

                Temp1 = CUInt(Await GetValueAsync(CType(&H321501, ComLib.ODList)))
                Temp2 = CUShort(Await GetValueAsync(CType(&H321502, ComLib.ODList)))

                ' A zero multiplier or divisor is replaced by 1, so the divisions below never
                ' divide by zero.
                If Temp1 = 0 OrElse Temp1 = 0 Then Temp1 = 1
                If Temp2 = 0 OrElse Temp2 = 0 Then Temp2 = 1

                Select Case MotTyp = ModuleUnit.MotorType.Rotary
                    Case True

                        Temp3 = CUInt(Await GetValueAsync(CType(&H320F03, ComLib.ODList)))

                        ' Pole pairs = resolution / Temp1 * Temp2, e.g. 10000 / 2500 * 2 = 8. A
                        ' result above 4294967295 makes CUInt throw.
                        Dim Temp5 As UInteger = CUInt(Math.Round(Math.Round(Math.Round(CDbl(Temp3) / CDbl(Temp1) * CDbl(Temp2)))))

                        ' Temp5 is unsigned, so this only catches a result rounded down to 0. For
                        ' example, 100 / 2500 * 1 = 0.04 rounds to 0 and becomes 1.
                        If Temp5 <= 0 Then Temp5 = 1

                        ' For rotary motors, the multiplier and divisor boxes then show the
                        ' resolution and the derived pole-pair count instead of the raw values.
                        Temp1 = Temp3 : Temp2 = Temp5
                        ControlText(txtMotorEncoderResolution, Temp3)
                        ControlText(txtMotorPolePitch, Math.Round(CDec(Temp5), 3))

                    Case False

                        Temp4 = CUInt(Await GetValueAsync(CType(&H320F02, ComLib.ODList)))
                        If Temp4 = 0 OrElse Temp4 = 0 Then Temp4 = 1
                        ControlText(txtMotorEncoderResolution, Temp4)
                        ' Pole pitch is Temp1 / Temp2 / Temp4 * 1000, rounded to 3 decimals. For
                        ' example, 20000 / 1 / 1000000 * 1000 = 20, shown under the mm label.
                        ControlText(txtMotorPolePitch, Math.Round((CDbl(Temp1) / CDbl(Temp2) / CDbl(Temp4) * 1000.0R), 3))

                End Select
                ControlVisible(tlpMULDIV, True)
                ControlText(txtMul, Temp1.ToString) : ControlText(txtDiv, Temp2.ToString)

            Case False

                Dim Temp As Single
                ' The raw resolution is divided by 1000 for display under the um label. For
                ' example, 1000 gives 1.
                Temp = CSng(Await GetValueAsync(CType(&H321000, ComLib.ODList)) / 1000)

                ControlText(txtMotorEncoderResolution, Temp)
                Dim Temp2 As Single = CSng(Await GetValueAsync(CType(&H328500, ComLib.ODList)))

                ' Pole pitch is the 0x328500 value times the scaled resolution, divided by 1000.
                ' For example, 2048 * 1 / 1000 = 2.048.
                Temp2 = Temp2 * Temp / 1000.0F
                ControlText(txtMotorPolePitch, Temp2)
                ControlVisible(tlpMULDIV, True)

        End Select

        If Not formActivatedFlag Then Exit Sub

        ControlVisible(tlpIPEFF, True)
        ' The servo loop group and its load appear only for encoder feedback revision above 5.
        ControlVisible(gbServoLoop, IIf(Revisions.EncoderFeedback > 5, True, False))

        If Revisions.EncoderFeedback > 5 Then loadServoLoop() '20130217-Right here

        ' The panels below are shown only for encoder feedback revision above 4. tlpIPEFF ends up
        ' visible for revision 3 or higher, overriding the earlier True.
        ControlVisible(tlp31E0, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlp30E1, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpIPEFF, IIf(Revisions.EncoderFeedback >= 3, True, False))

        ControlVisible(tlpBiSSParam, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpBissDatas, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpEnDAT_Param, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpEnDAT_Data, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpTWAParam, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpTWAData, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpTWACfg, IIf(Revisions.EncoderFeedback > 4, True, False))
        ControlVisible(tlpEvtLimit, IIf(Revisions.EncoderFeedback > 4, True, False))

        If Not formActivatedFlag Then Exit Sub
        ' Polling is started only while connected. When offline, the form keeps the values read so
        ' far and no timer runs.
        If Not agent.IsConnected Then Exit Sub
        Timer1.Enabled = True : timerDone = True

        ' The handler is removed before being added, so repeated activations never leave more than
        ' one heartbeat subscription.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler '20130619
        ' Tells the value-change wizard that the feedback settings page is now the active one.
        WizardForValueChange.ShowPage(WizardForValueChange.FormChangingList.SettingFeedback)

    End Sub

End Class
