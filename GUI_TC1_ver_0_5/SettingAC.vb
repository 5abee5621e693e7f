' Runs the auxiliary-command settings form. It reads the drive's auxiliary input, mode, signal
' type, dead band, offset, ratio, filter, scale and encoder-output settings through the shared
' RS232Agent, shows them, and writes each one back when the user edits or commits it. Load wires
' the text boxes to their write actions through TextBoxBinder. Activated loads current values with
' GetValueAsync, fits the layout to the Revisions flags, then starts recording five channels and
' subscribes to HeartBeat. Each heartbeat refreshes the live readouts and, during a zero-point
' adjustment, collects samples into offsetValues until their average can be written as the analog
' offset. Deactivate drops the subscription and stops recording, so the two must stay paired.
Imports ComLib.RS232Agent
Imports ComLib

Public Class SettingAC
    Implements IActivate

    ''' <summary>
    ''' Background pictures indexed by the cbbMode selection (0 to 3); modes 2 and 3 both use Aux2,
    ''' so the array needs four entries for index 3 to be valid.
    ''' </summary>
    Private auxImages() As Image = {My.Resources.Aux0, My.Resources.Aux1, My.Resources.Aux2, My.Resources.Aux2}

    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    'for adjustment
    Private offsetValues As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' Set by btnAdjustment_Click and cleared by HeartBeatHandler once ten samples are in; while it
    ''' is True, each heartbeat adds one sample to offsetValues.
    ''' </summary>
    Private calculating As Boolean = False


    ''' <summary>
    ''' Lets the host replay the Activated and Deactivate handlers directly, so the same load and
    ''' unsubscribe logic runs without a real focus change.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingAC_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingAC_Deactivate(Me, Nothing)
    End Sub

    Public Sub Initialize() Implements IActivate.Initialize
    End Sub

    Private Sub SettingAC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBoxBinder(txtDeadBand, Sub()
                                       ' Rounds to three decimals before writing, so 0.12345
                                       ' entered is sent as 0.123, matching the N3 form Activated
                                       ' uses to display the dead band.
                                       Dim newValue As Single = Math.Round(Convert.ToSingle(txtDeadBand.Text), 3).ToString("N3")
                                       agent.Write(ODList.Dead_band, newValue, False)
                                   End Sub, False, True, ODList.Dead_band, Nothing, "NaN", False)
        TextBoxBinder(txtOffsetValue, Sub()
                                          ' Val takes the leading numeric part of the text, so
                                          ' "12abc" writes 12 and text with no leading number
                                          ' writes 0.
                                          agent.Write(ODList.Analog_offset, Val(txtOffsetValue.Text), False)
                                      End Sub, True, True, ODList.Analog_offset, Nothing, "NaN", False)
        ' One box serves two objects: cbbRatioChoose index 0 writes the velocity-ratio numerator
        ' and any other index writes the power-ratio numerator;
        ' cbbRatioChoose_SelectedIndexChanged reloads the box from whichever object is selected.
        TextBoxBinder(txtNumerator, Sub()
                                        Dim newValue As Integer = CInt(txtNumerator.Text)
                                        If cbbRatioChoose.SelectedIndex = 0 Then
                                            agent.Write(ODList.Velocity_Ratio_N, newValue, False)
                                        Else
                                            agent.Write(ODList.Power_Ratio_N, newValue, False)
                                        End If
                                    End Sub, True, False, ODList.Velocity_Ratio_N, Nothing, "NaN", False)
        TextBoxBinder(txtDenominator, Sub()
                                          Dim newValue As Integer = CInt(txtDenominator.Text)
                                          agent.Write(ODList.Velocity_Ratio_D, newValue, False)
                                      End Sub, False, False, ODList.Velocity_Ratio_D, Nothing, "NaN", False)
        TextBoxBinder(txtFilter, Sub()
                                     ' The box holds a cut-off frequency in Hz; the device stores
                                     ' a filter coefficient, so the value is converted before
                                     ' writing and converted back in Activated.
                                     Dim cFreq As UInt32 = CUInt(txtFilter.Text)
                                     Dim newValue As UInt32 = Cal_FilterCoeffee(cFreq)
                                     agent.Write(ODList.Input_filter, newValue, False)
                                 End Sub, False, False, ODList.Input_filter, Nothing, "NaN", False)
        TextBoxBinder(txtScale, Sub()
                                    ' The target object is picked from the label text that
                                    ' cbbMode_SelectedIndexChanged sets for modes 1 to 3; a label
                                    ' matching none of the three cases writes nothing.
                                    Dim newValue As Single = CSng(txtScale.Text)
                                    Select Case lblScale.Text
                                        Case "Position Scale"
                                            agent.Write(ODList.Position_Scale, newValue, False)
                                        Case "Velocity Scale"
                                            agent.Write(ODList.Velocity_Scale, newValue, False)
                                        Case "Current Scale"
                                            agent.Write(ODList.Current_Scale, newValue, False)
                                    End Select
                                End Sub, True, True, ODList.Position_Scale, Nothing, "NaN", False)
        ' No write action is bound here; this value goes to the device only through
        ' btnEncAuxPosSet_Click.
        TextBoxBinder(txtEncAuxPos, Nothing, True, False, ODList.EncoderAuxPos, Nothing, "NaN", False)
        TextBoxBinder(txtMultiplier, Sub()
                                         agent.Write(ODList.Multiplier, txtMultiplier.Text, False)
                                     End Sub, True, False, Short.MinValue, Short.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(txtDivisor, Sub()
                                      agent.Write(ODList.Divisor, txtDivisor.Text, False)
                                  End Sub, True, False, Short.MinValue, Short.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(txtIPEFF, Sub()
                                    Dim newValue As Integer = Convert.ToInt32(txtIPEFF.Text)
                                    agent.Write(ODList.IPEFF, newValue, False)
                                End Sub, False, False, 0, 255, Nothing, "NaN", False)
        TextBoxBinder(txtThreshold, Sub()
                                        Dim newValue As UInt32 = Convert.ToUInt32(txtThreshold.Text)
                                        agent.Write(ODList.VZC_threshold, newValue, False)
                                    End Sub, False, False, ODList.VZC_threshold, Nothing, "NaN", False)
        TextBoxBinder(txtPeriod, Sub()
                                     Dim newValue As UInt16 = Convert.ToUInt16(txtPeriod.Text)
                                     agent.Write(ODList.VZC_period, newValue, False)
                                 End Sub, False, False, ODList.VZC_period, Nothing, "NaN", False)

        'BackGround
        ControlBackgroundImage(pnlMain, auxImages(0))

        'AnalogOffset
        ControlVisible(gbAnalogOffset, False)


    End Sub

    Private Sub SettingAC_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler


        StopRecording(500)
    End Sub

    Private Sub cbbAuxiliaryInput_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbAuxiliaryInput.SelectedIndexChanged
        Dim cbb As ComboBox = CType(sender, ComboBox)

        ' SelectedIndexChanged also fires when Activated sets the index from device data, so this
        ' handler only enables or disables controls and never writes; only selection index 0
        ' leaves the source, command, threshold and period fields and the EOS combo editable.
        Dim eosRelated As New List(Of String) From {"lblEOS", "cbbEOS"}
        ControlEnabled(btnEncAuxPosSet, cbb.SelectedIndex = 0)
        TextBoxsEnabled(Me, cbb.SelectedIndex = 0, txtSource, txtCommandTop, txtCommandBottom, txtThreshold, txtPeriod)
        ComboBoxsEnabled(Me, cbb.SelectedIndex = 0, cbbAuxiliaryInput, cbbEOS)

    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted is raised only for a user's choice, so values loaded in Activated
    ''' are not echoed back to the device; the same split is used for cbbMode, cbbEOS, cbbSignalType
    ''' and cbbAERM.
    ''' </summary>
    Private Sub cbbAuxiliaryInput_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbAuxiliaryInput.SelectionChangeCommitted
        Dim cbb As ComboBox = CType(sender, ComboBox)

        agent.Write(ODList.Auxiliary_Input, cbb.SelectedIndex, False)
    End Sub
    Private Sub cbbMode_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbMode.SelectionChangeCommitted
        Dim cbb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.Mode, cbb.SelectedIndex, False)
    End Sub

    Private Async Sub SettingAC_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' When disconnected with no offline data the form is cleared and left empty; when
        ' disconnected but offline data exists, loading continues on the same path as online.
        If Not (agent.IsConnected) Then
            If ModuleOfflineReader.offlineEmptyCheck() Then
                ControlTextClear(Me)
                Exit Sub
            End If
        End If

        If txtEncAuxPos.Text = "" Then ControlText(txtEncAuxPos, "0")
        ' All eight reads are started before any is awaited, so their requests are issued together
        ' rather than one round trip at a time.
        clearRequestAndReceive()
        Dim tAINPUT = GetValueAsync(ODList.Auxiliary_Input)
        Dim tMODE = GetValueAsync(ODList.Mode)
        Dim tSIGTY = GetValueAsync(ODList.Signal_Type)
        Dim tDEADB = GetValueAsync(ODList.Dead_band)
        Dim tAO = GetValueAsync(ODList.Analog_offset)
        Dim tVELRD = GetValueAsync(ODList.Velocity_Ratio_D)
        Dim tINFIL = GetValueAsync(ODList.Input_filter)
        Dim tIntAux = GetValueAsync(ODList.Internal_Auxiliary_Function)


        ' Ratio option "2" exists only when Revisions.AuxiliaryCommand is above 2; selecting index
        ' 0 afterwards fires cbbRatioChoose_SelectedIndexChanged, which loads the numerator.
        ComboBoxClear(cbbRatioChoose)
        ComboBoxAddItem(cbbRatioChoose, "1")
        If Revisions.AuxiliaryCommand > 2 Then
            ComboBoxAddItem(cbbRatioChoose, "2")
        End If
        ComboBoxSelectedIndex(cbbRatioChoose, 0)

        ' Setting these indexes fires the SelectedIndexChanged handlers, so the mode layout and
        ' the enabled state for the auxiliary input are rebuilt from device values here.
        ComboBoxSelectedIndex(cbbAuxiliaryInput, Await tAINPUT)
        ComboBoxSelectedIndex(cbbMode, Await tMODE)
        ComboBoxSelectedIndex(cbbSignalType, Await tSIGTY)

        Dim deadband As Single = Await tDEADB
        ControlText(txtDeadBand, Math.Round(deadband, 3).ToString("N3"))
        ControlText(txtOffsetValue, Await tAO)
        ControlText(txtDenominator, Await tVELRD)
        Dim infil As UInt32 = Await tINFIL
        ' Shows the stored coefficient as a frequency in Hz through Cal_FilterFreq, the inverse of
        ' the conversion used when the box is written.
        ControlText(txtFilter, Cal_FilterFreq(infil))
        Dim a_iAux = Await tIntAux
        ' Only the lowest two bits of Internal_Auxiliary_Function select the cbbAERM entry;
        ' cbbAERM_SelectionChangeCommitted writes back into the same two bits.
        ComboBoxSelectedIndex(cbbAERM, GetLowerBitsN(a_iAux, 2))
        Dim list As String() = {"Motor Feedback", "Auxiliary Encoder Reference", "Emulated Feedback"}
        ' The third output source, Emulated Feedback, is offered only when
        ' Revisions.EncoderEmulation is at least 1, and the multiplier and divisor are read only
        ' in that case.
        cbbEOS.DataSource = (list.Take(IIf(Revisions.EncoderEmulation >= 1, 3, 2))).ToArray()
        If Revisions.EncoderEmulation >= 1 Then
            ControlText(txtMultiplier, Await GetValueAsync(ODList.Multiplier))
            ControlText(txtDivisor, Await GetValueAsync(ODList.Divisor))
        End If

        If Revisions.AuxiliaryCommand >= 2 Then
            ControlVisible(tlpIPEFF, True)
            Dim ipeff As Integer = Await GetValueAsync(ODList.IPEFF)
            ControlText(txtIPEFF, ipeff)
        Else
            ControlVisible(tlpIPEFF, False)
        End If

        ' EOS is selected only after DataSource is assigned, because replacing the data source
        ' resets the list the index refers to.
        ComboBoxSelectedIndex(cbbEOS, Await GetValueAsync(ODList.EOS))
        If Revisions.ControlFunction >= 5 Then
            '交流軸才會有
            ControlVisible(tlpVZ, True)
            ControlText(txtPeriod, Await GetValueAsync(ODList.VZC_period))
            ControlText(txtThreshold, Await GetValueAsync(ODList.VZC_threshold))
        Else
            ControlVisible(tlpVZ, False)
        End If


        ' 要求資料
        StartRecording(New ChShowList() {ChShowList.PosRefAux, ChShowList.VelRefAux, ChShowList.IqRefAux, ChShowList.VIn0Raw, ChShowList.VIn0}, 100)
        ' Removing before adding keeps a single subscription when Activated runs more than once
        ' without Deactivate in between, so each heartbeat is handled once.
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        AddHandler HeartBeat, AddressOf HeartBeatHandler

    End Sub

    ''' <summary>
    ''' Rebuilds the layout for the chosen mode: 0 shows signal type and ratio, 1 to 3 show dead
    ''' band, analog offset and a scale read fresh from the matching object. Because this is an
    ''' Async Sub, the event returns at the first Await and the scale text is filled in afterwards.
    ''' </summary>
    Private Async Sub cbbMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbMode.SelectedIndexChanged
        Dim cbb As ComboBox = CType(sender, ComboBox)
        Dim index = cbb.SelectedIndex
        Select Case index
            Case 0

                'signal
                ControlVisible(tlpSignalType, True)

                'blank
                ControlVisible(tlpDeadBand, False)
                ControlVisible(gbAnalogOffset, False)
                ControlVisible(pnlRatio, True)

                'scale
                ControlVisible(tlpScale, False)

                'Except PositionCommand
                ControlVisible(tlpCommandTop, True)
                ControlVisible(tlpVZ, True)
                ControlVisible(tlpIPEFF, True)
                ControlText(lblCommandTopUnit, "Cnt/s")
                ControlText(lblCommandBottomUnit, "Cnt")
                If ModuleLocale.CurrentLanguage = "en" Then
                    ControlText(lblCommandTop, "Velocity Command")
                    ControlText(lblCommandBottom, "Position Command")
                ElseIf ModuleLocale.CurrentLanguage = "zh-TW" Then
                    ControlText(lblCommandTop, "速度命令")
                    ControlText(lblCommandBottom, "位置命令")
                ElseIf ModuleLocale.CurrentLanguage = "zh-CN" Then
                    ControlText(lblCommandTop, "速度命令")
                    ControlText(lblCommandBottom, "位置命令")
                Else
                    ControlText(lblCommandTop, "Velocity Command")
                    ControlText(lblCommandBottom, "Position Command")
                End If

            Case 1


                'blank
                ControlVisible(tlpSignalType, False)
                ControlVisible(tlpDeadBand, True)
                ControlVisible(gbAnalogOffset, True)
                ControlVisible(pnlRatio, False)

                'Scale
                ControlVisible(tlpScale, True)
                ControlText(txtScale, Await GetValueAsync(ODList.Position_Scale))
                ControlText(lblScaleUnit, "Cnt/V")

                'command
                ControlVisible(tlpCommandTop, True)
                ControlVisible(tlpVZ, False)
                ControlVisible(tlpIPEFF, False)
                ControlText(lblCommandTopUnit, "Cnt/s")
                ControlText(lblCommandBottomUnit, "Cnt")

                If ModuleLocale.CurrentLanguage = "en" Then
                    ControlText(lblScale, "Position Scale")
                    ControlText(lblCommandTop, "Velocity Command")
                    ControlText(lblCommandBottom, "Position Command")

                ElseIf ModuleLocale.CurrentLanguage = "zh-TW" Then
                    ControlText(lblScale, "位置尺度")
                    ControlText(lblCommandTop, "速度命令")
                    ControlText(lblCommandBottom, "位置命令")

                ElseIf ModuleLocale.CurrentLanguage = "zh-CN" Then
                    ControlText(lblScale, "位置尺度")
                    ControlText(lblCommandTop, "速度命令")
                    ControlText(lblCommandBottom, "位置命令")
                Else
                    ControlText(lblScale, "Position Scale")
                    ControlText(lblCommandTop, "Velocity Command")
                    ControlText(lblCommandBottom, "Position Command")

                End If

            Case 2

                'blank
                ControlVisible(tlpSignalType, False)
                ControlVisible(tlpDeadBand, True)
                ControlVisible(gbAnalogOffset, True)
                ControlVisible(pnlRatio, False)

                'Scale
                ControlVisible(tlpScale, True)
                ControlText(txtScale, Await GetValueAsync(ODList.Velocity_Scale))
                ControlText(lblScaleUnit, "Cnt/s/V")

                'Command
                ControlVisible(tlpCommandTop, False)
                ControlVisible(tlpVZ, False)
                ControlVisible(tlpIPEFF, False)
                ControlText(lblCommandBottomUnit, "Cnt/s")

                If ModuleLocale.CurrentLanguage = "en" Then
                    ControlText(lblScale, "Velocity Scale")
                    ControlText(lblCommandBottom, "Velocity Command")

                ElseIf ModuleLocale.CurrentLanguage = "zh-TW" Then
                    ControlText(lblScale, "速度尺度")
                    ControlText(lblCommandBottom, "速度命令")

                ElseIf ModuleLocale.CurrentLanguage = "zh-CN" Then
                    ControlText(lblScale, "速度尺度")
                    ControlText(lblCommandBottom, "速度命令")
                Else
                    ControlText(lblScale, "Velocity Scale")
                    ControlText(lblCommandBottom, "Velocity Command")

                End If

            Case 3

                'blank
                ControlVisible(tlpSignalType, False)
                ControlVisible(tlpDeadBand, True)
                ControlVisible(gbAnalogOffset, True)
                ControlVisible(pnlRatio, False)

                'Scale
                ControlVisible(tlpScale, True)

                'command
                ControlVisible(tlpCommandTop, False)
                ControlVisible(tlpVZ, False)
                ControlVisible(tlpIPEFF, False)

                ControlText(txtScale, Await GetValueAsync(ODList.Current_Scale))

                ControlText(lblScaleUnit, "A/V")
                ControlText(lblCommandBottomUnit, "A")

                If ModuleLocale.CurrentLanguage = "en" Then
                    ControlText(lblScale, "Current Scale")
                    ControlText(lblCommandBottom, "Current Command")
                ElseIf ModuleLocale.CurrentLanguage = "zh-TW" Then
                    ControlText(lblScale, "電流尺度")
                    ControlText(lblCommandBottom, "電流命令")
                ElseIf ModuleLocale.CurrentLanguage = "zh-CN" Then
                    ControlText(lblScale, "電流尺度")
                    ControlText(lblCommandBottom, "電流命令")

                Else
                    ControlText(lblScale, "Current Scale")
                    ControlText(lblCommandBottom, "Current Command")
                End If

        End Select
        ' SelectedIndex is -1 when the list is cleared or nothing is chosen, which has no
        ' background image.
        If cbb.SelectedIndex <> -1 Then
            ControlBackgroundImage(pnlMain, auxImages(cbb.SelectedIndex))
        End If

    End Sub
    ''' <summary>
    ''' Runs once per heartbeat while subscribed. The ChData indexes follow the order of the
    ''' channels passed to StartRecording: 0 PosRefAux, 1 VelRefAux, 2 IqRefAux, 3 VIn0Raw, 4 VIn0.
    ''' A channel with no data shows an empty box.
    ''' </summary>
    Private Sub HeartBeatHandler(data As HbData)
        Const rightAligmentFloatFormat As String = "N3"
        ' Bit 2 of the status word is taken as motor-on; while it is set, the output source,
        ' auxiliary input and IPEFF cannot be changed.
        Dim isMotorOn = GetBit(data.STW, 2)
        ControlEnabled(cbbEOS, Not isMotorOn)
        ControlEnabled(cbbAuxiliaryInput, Not isMotorOn)
        ControlEnabled(tlpIPEFF, Not isMotorOn)
        If txtSource.Visible Then
            Select Case ComboBoxSelectedIndex(cbbMode)
                Case 0
                    ControlText(txtSource, "Encoder2")
                Case Else
                    ' Modes other than 0 show the analog input rounded to three decimals, so
                    ' 1.23456 shows as "VIn0: 1.235".
                    ControlText(txtSource, IIf(IsNothing(data.ChData(4)), "", "VIn0: " & Math.Round(CSng(data.ChData(4)), 3).ToString(rightAligmentFloatFormat)))
            End Select
        End If

        If txtCommandBottom.Visible Then
            ' Modes 0 and 1 show the position reference below and the velocity reference above;
            ' mode 2 shows velocity and mode 3 current, each in the bottom box only, because the
            ' top row is hidden in those modes.
            Select Case ComboBoxSelectedIndex(cbbMode)
                Case 0, 1
                    ControlText(txtCommandBottom, IIf(IsNothing(data.ChData(0)), "", data.ChData(0)))
                Case 2
                    ControlText(txtCommandBottom, IIf(IsNothing(data.ChData(1)), "", data.ChData(1)))
                Case 3
                    ControlText(txtCommandBottom, IIf(IsNothing(data.ChData(2)), "", Math.Round(CSng(data.ChData(2)), 3).ToString(rightAligmentFloatFormat)))
            End Select
        End If

        If txtCommandTop.Visible Then
            Select Case ComboBoxSelectedIndex(cbbMode)
                Case 0, 1
                    ControlText(txtCommandTop, IIf(IsNothing(data.ChData(1)), "", data.ChData(1)))
                Case Else

            End Select
        End If


        '零點校正
        If calculating AndAlso Not IsNothing(data.ChData(3)) Then
            '一筆資料，會同時得到一個平均值，這個平均值是最後一筆資料顯示的時間開始，過去100毫秒內的資料的平均
            offsetValues.Add(CInt(data.ChData(3)))
            ' The average is written as the new offset, so raw samples 10 through 19 give 14.5;
            ' clearing calculating first stops further heartbeats from adding samples after the
            ' write.
            If offsetValues.Count >= 10 Then '已經至少蒐集過1秒資料，可以計算
                Threading.Interlocked.Exchange(calculating, False)
                Dim newOffset As Double = offsetValues.Average()
                agent.Write(ODList.Analog_offset, newOffset, False)
                ControlText(txtOffsetValue, newOffset)
                ControlEnabled(btnAdjustment, True)
                CloseWaiting(Me)
            End If
        End If
    End Sub

    Private Sub cbbEOS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbEOS.SelectedIndexChanged
        Dim cbb As ComboBox = CType(sender, ComboBox)
        ' The encoder-emulator settings are shown only for the third source, Emulated Feedback,
        ' and only on revisions that list it.
        ControlVisible(tlpEncoderEmulator, Revisions.EncoderEmulation >= 1 AndAlso cbb.SelectedIndex = 2)
    End Sub
    Private Sub cbbEOS_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbEOS.SelectionChangeCommitted
        Dim cbb As ComboBox = CType(sender, ComboBox)
        agent.Write(ODList.EOS, cbb.SelectedIndex, False)
    End Sub

    Private Sub btnEncAuxPosSet_Click(sender As Object, e As EventArgs) Handles btnEncAuxPosSet.Click
        ' Any background other than the normal Window colour skips the write and leaves the device
        ' value unchanged.
        If txtEncAuxPos.BackColor = SystemColors.Window Then
            agent.Write(ODList.EncoderAuxPos, txtEncAuxPos.Text, False)

        End If
    End Sub

    ''' <summary>
    ''' Starts a zero-point adjustment: old samples are discarded and the button stays disabled
    ''' until HeartBeatHandler has averaged ten new ones and closed the waiting display.
    ''' </summary>
    Private Sub btnAdjustment_Click(sender As Object, e As EventArgs) Handles btnAdjustment.Click
        offsetValues.Clear()
        ControlEnabled(btnAdjustment, False)
        Threading.Interlocked.Exchange(calculating, True)
        ShowWaiting(Me)
    End Sub

    Private Sub cbbSignalType_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbSignalType.SelectionChangeCommitted
        Dim cbb As ComboBox = CType(sender, ComboBox)

        agent.Write(ODList.Signal_Type, cbb.SelectedIndex, False)
    End Sub

    Private Async Sub cbbRatioChoose_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbbRatioChoose.SelectedIndexChanged
        ' Skipped when disconnected, so selecting a ratio offline leaves the numerator box as it
        ' is.
        If agent.IsConnected Then
            Dim cbb As ComboBox = CType(sender, ComboBox)
            Select Case cbb.SelectedIndex
                Case 0
                    Dim tNum = GetValueAsync(ODList.Velocity_Ratio_N)
                    ControlText(txtNumerator, Await tNum)

                Case Else
                    Dim tNumPower = GetValueAsync(ODList.Power_Ratio_N)
                    ControlText(txtNumerator, Await tNumPower)

            End Select
        End If
    End Sub


    Private Async Sub cbbAERM_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbbAERM.SelectionChangeCommitted
        Dim cbb As ComboBox = CType(sender, ComboBox)
        ' Reads the current value from the device instead of using the one loaded in Activated, so
        ' changes made elsewhere to the other bits are kept. Because the two low bits are cleared
        ' first, adding SelectedIndex (0 to 3) sets exactly those bits without carrying into
        ' higher ones.
        Dim iAux = Await GetValueAsync(ODList.Internal_Auxiliary_Function)
        iAux = ClearLowerBitsN(iAux, 2)
        iAux += cbb.SelectedIndex
        agent.Write(ODList.Internal_Auxiliary_Function, iAux, False)

    End Sub

    ''' <summary>
    ''' The input filter is a first-order low-pass run once per PWM period; the device holds its
    ''' coefficient, 0 to 1 (ODTable: 1 is no filter), as 1 - e^(-2·π·f / PWMFrequency) scaled by
    ''' 65536. 0 Hz stands for no filter.
    ''' </summary>
    Private Function Cal_FilterCoeffee(ByVal freq As UInt32) As UInt32
        ' 0 Hz maps to 65536, the scaled coefficient 1. As a worked case, a frequency where 2·π·f
        ' equals PWMFrequency gives 1 - e^-1 ≈ 0.632121, times 65536 is 41426.65, stored as 41427.
        If freq = 0 Then Return 65536
        Return CUInt(Math.Round((1 - Math.Exp(-2 * Math.PI * freq / PWMFrequency)) * 65536))
    End Function

    ''' <summary>
    ''' The inverse of Cal_FilterCoeffee: the cut-off frequency in Hz of a stored coefficient; 0 for
    ''' 1 and above (no filter), where it would be infinite.
    ''' </summary>
    Private Function Cal_FilterFreq(ByVal coeff As UInt32) As UInt32
        ' The "/" operator yields a Double here, so coefficients below 65536 are not truncated to
        ' 0; 41427 gives about 1.0000136 before scaling by PWMFrequency / 2π, so a frequency
        ' survives the round trip through Cal_FilterCoeffee to within rounding.
        If coeff >= 65536 Then Return 0
        Return CUInt(Math.Round(-Math.Log(1 - coeff / 65536) * PWMFrequency / (2 * Math.PI)))
    End Function

End Class
