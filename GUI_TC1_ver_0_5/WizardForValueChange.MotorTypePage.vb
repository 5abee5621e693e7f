' Loads the motor-type page of the value-change wizard from the drive and writes the user's
' choices back to it. SetMotorTypeCombobox reads the control word. It adjusts the rotary-mode list
' to the motor type and picks a mode from bits &H40 and &H80. The Apply handler reverses that
' mapping: it sets the same two bits and the soft-limit registers, then writes the control word
' and the encoder register. Both methods branch on Revisions.ControlFunction > 5. At or below
' that, only the linear type is offered and the motor setup register is not written.
Imports ComLib

Partial Class WizardForValueChange
    Inherits Form

#Region "Wizard Twincat 1 new SVN version"
    ''' <summary>
    ''' Because this is an Async Sub, callers cannot await it; the combo boxes change only after the
    ''' control-word read completes.
    ''' </summary>
    Private Async Sub SetMotorTypeCombobox()
        Dim LoadControl As UShort = Await GetValueAsync(ODList.ControlWORD)
        If Revisions.ControlFunction > 5 Then
            If MotTyp = MotorType.Rotary Then
                ' A count of 2 means the rotary-only entries are absent, so repeated calls never
                ' add duplicates.
                If cbb_MT_NewRotaryMode.Items.Count = 2 Then
                    cbb_MT_NewRotaryMode.Items.Add("Only Negative")
                    cbb_MT_NewRotaryMode.Items.Add("Only Positive")
                End If
                cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Rotary type"))
            ElseIf MotTyp = MotorType.Linear Then
                If cbb_MT_NewRotaryMode.Items.Count = 4 Then
                    ' The two rotary-only entries sit at indexes 2 and 3, and the list shifts
                    ' after the first removal, so removing index 2 twice drops both.
                    cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                    cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                End If
                cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Linear type"))
            End If

            ' Bit &H40 with bit &H80 gives the mode. Neither bit selects Normal, only &H80 selects
            ' Only Positive, only &H40 selects Only Negative, and both select Optimized. For
            ' example, a control word of &H00C5 selects Optimized.
            Dim dontUseRedEndInNegDir As Boolean = (LoadControl And &H40) > 0
            Dim dontUseRedEndInPosDir As Boolean = (LoadControl And &H80) > 0
            Select Case (dontUseRedEndInNegDir)
                Case False
                    If (dontUseRedEndInPosDir) Then
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Only Positive"))
                    Else
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Normal"))
                    End If
                Case True
                    If (dontUseRedEndInPosDir) Then
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Optimized"))
                    Else
                        cbbSelectedIndex(cbb_MT_NewRotaryMode, cbb_MT_NewRotaryMode.FindString("Only Negative"))
                    End If
            End Select
            ControlText(txt_MT_CurrentMT, cbb_MT_NewMotorType.SelectedItem.ToString)
            ' The If() substitutes an empty string when no rotary mode is selected, so ToString is
            ' never called on Nothing.
            ControlText(txt_MT_CurrentRotaryMode, If(cbb_MT_NewRotaryMode.SelectedItem, String.Empty).ToString)
        Else
            If cbb_MT_NewRotaryMode.Items.Count = 4 Then
                cbb_MT_NewRotaryMode.Items.RemoveAt(2)
                cbb_MT_NewRotaryMode.Items.RemoveAt(2)
            End If
            cbbSelectedIndex(cbb_MT_NewMotorType, cbb_MT_NewMotorType.FindString("Linear type"))
        End If
    End Sub
    Private Async Sub btn_MT_Apply_Click(sender As Object, e As EventArgs) Handles btn_MT_Apply.Click
        Dim result As UShort
        agent.Write(ODList.InterfaceControl1, 0, False)
        Dim value As String
        If Revisions.ControlFunction > 5 Then
            value = ComboBoxGetItem(cbb_MT_NewMotorType, ComboBoxSelectedIndex(cbb_MT_NewMotorType))
            Select Case value
                Case "Linear type"
                    agent.Write(ODList.MotorSetup, MotorType.Linear, False)
                    ChangeMotorType(MotorType.Linear)
                Case "Rotary type"
                    agent.Write(ODList.MotorSetup, MotorType.Rotary, False)
                    ChangeMotorType(MotorType.Rotary)
            End Select
        End If
        ' The control word is reread here so that only bits &H40 and &H80 are changed and every
        ' other bit is written back as read.
        result = Await GetValueAsync(ODList.ControlWORD)
        If ComboBoxGetItem(cbb_MT_NewMotorType, ComboBoxSelectedIndex(cbb_MT_NewMotorType)) = "Rotary type" Then
            value = ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
            Select Case value
                Case "Normal"
                    ' &HFFBF clears bit &H40 and &HFF7F clears bit &H80. For example, &H00C5
                    ' becomes &H0005.
                    result = result And &HFFBF
                    result = result And &HFF7F
                    ' Normal widens both latches and both soft limits to the largest and smallest
                    ' 32-bit signed values.
                    agent.Write(ODList.PositiveSoftLimitLatch, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimitLatch, &H80000000, False)
                    agent.Write(ODList.PositiveSoftLimit, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimit, &H80000000, False)
                Case "Only Negative"
                    result = result Or &H40
                    result = result And &HFF7F
                    ' The one-direction modes zero both soft limits and leave the latch registers
                    ' untouched.
                    agent.Write(ODList.PositiveSoftLimit, 0, False)
                    agent.Write(ODList.NegativeSoftLimit, 0, False)
                Case "Only Positive"
                    result = result And &HFFBF
                    result = result Or &H80
                    agent.Write(ODList.PositiveSoftLimit, 0, False)
                    agent.Write(ODList.NegativeSoftLimit, 0, False)
                Case "Optimized"
                    result = result Or &H40
                    result = result Or &H80
                    ' Optimized zeroes the latches but keeps the soft limits at the full 32-bit
                    ' range.
                    agent.Write(ODList.PositiveSoftLimitLatch, 0, False)
                    agent.Write(ODList.NegativeSoftLimitLatch, 0, False)
                    agent.Write(ODList.PositiveSoftLimit, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimit, &H80000000, False)
            End Select
        Else
            ' Outside the rotary type, only Normal and Optimized are handled. Any other selection
            ' leaves both bits as read, although the control word is still written below.
            value = ComboBoxGetItem(cbb_MT_NewRotaryMode, ComboBoxSelectedIndex(cbb_MT_NewRotaryMode))
            Select Case value
                Case "Normal"
                    result = result And &HFFBF
                    result = result And &HFF7F
                    agent.Write(ODList.PositiveSoftLimitLatch, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimitLatch, &H80000000, False)
                    agent.Write(ODList.PositiveSoftLimit, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimit, &H80000000, False)
                Case "Optimized"
                    result = result Or &H40
                    result = result Or &H80
                    agent.Write(ODList.PositiveSoftLimitLatch, 0, False)
                    agent.Write(ODList.NegativeSoftLimitLatch, 0, False)
                    agent.Write(ODList.PositiveSoftLimit, &H7FFFFFFF, False)
                    agent.Write(ODList.NegativeSoftLimit, &H80000000, False)
            End Select
        End If

        agent.Write(ODList.ControlWORD, result, False)

        ' Lay Encoder Type
        Dim LoadEncoderSettings As Task(Of Object) = Nothing
        If Revisions.EncoderFeedback > 4 Then
            LoadEncoderSettings = GetValueAsync(ODList.EncoderSettings)
        End If
        ' SelectedItem is compared as an object against each string. Any other entry, or no
        ' selection, falls to Case Else and writes no encoder register.
        Select Case cbb_MT_NewEncoderType.SelectedItem
            Case "Incremental A/B" : agent.Write(ODList.EncoderRegister, EncFdbType.AB, False)

            Case "Sine/Cosine" : agent.Write(ODList.EncoderRegister, EncFdbType.SinCos, False)

            Case "BiSS-C" : agent.Write(ODList.EncoderRegister, EncFdbType.BiSSUni, False)

            Case "Tamagawa" : agent.Write(ODList.EncoderRegister, EncFdbType.TAMAGAWA, False)

            Case "EnDat" : agent.Write(ODList.EncoderRegister, EncFdbType.EnDAT, False)

            Case "Resolver" : agent.Write(ODList.EncoderRegister, EncFdbType.Resolver, False)

            Case "Nikon" : agent.Write(ODList.EncoderRegister, EncFdbType.Nikon, False)

            Case Else
        End Select

        ' The form is hidden rather than closed. If the main Wizard is not showing, it is
        ' reselected and steps 1 through 10 are re-enabled.
        Me.Hide()
        If Not Wizard.Visible Then
            Main.SelectForm("Wizard", False)
            Wizard.SetProcessAndNextBtnEnable(True, "1,2,3,4,5,6,7,8,9,10")
        End If
    End Sub
#End Region


End Class
