' Turns one row of a script tab page into a single line of display text. The row's command is
' picked by an exact key that joins the command name and a number. Text_GenLineTxt reads that
' row's values from the page's flat arrayParam array, where row Shift owns the eight slots from
' 8*Shift to 8*Shift+7. Each line starts with the 1-based row number. Motion values are passed
' through ValueRegConvert with a position, velocity or acceleration factor, and jump targets are
' read from TruePage(Shift).JumpTO rather than from arrayParam.
Imports Microsoft.VisualBasic.ControlChars
Imports ComLib.Arg
Imports System.Xml.Serialization
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib.SystemCore
Imports System.Console

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

    '현재 라인을 문자열로 리턴하는 부분
    Private Function Text_GenLineTxt(ByVal CmpStr As String, ByVal Tpage As ScriptTabPage, ByVal Shift As Integer) As String
        ' Every Case, including Case Else, assigns retStrTemp, so the Return at the end always has
        ' a value.
        Dim retStrTemp As String
        ' The key must match exactly, including the space and the number after the name, or the
        ' row falls to Case Else.
        Select Case CmpStr
            Case "SetPositionTrackingParam 4"
                ' Row numbering example: Shift=0 prints "1 SetPositionTrackingParam" and reads
                ' slots 0 to 3, while Shift=2 prints "3 ..." and reads slots 16 to 19.
                retStrTemp = (Shift + 1).ToString + " SetPositionTrackingParam"
                retStrTemp &= " Wdw=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " Prd=" & Tpage.arrayParam(8 * Shift + 1)
                retStrTemp &= " FolWdw=" & Tpage.arrayParam(8 * Shift + 2)
                retStrTemp &= " FolPrd=" & Tpage.arrayParam(8 * Shift + 3)
            Case "SetVelocityTrackingParam 2"
                retStrTemp = (Shift + 1).ToString + " SetVelocityTrackingParam"
                retStrTemp &= " Wdw=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " Prd=" & Tpage.arrayParam(8 * Shift + 1)
            Case "SetPositionLoopGain 1"
                retStrTemp = (Shift + 1).ToString + " SetPositionLoopGain"
                retStrTemp &= " PosKp=" & Tpage.arrayParam(8 * Shift + 0)
            Case "SetVelocityLoopGain 4"
                retStrTemp = (Shift + 1).ToString + " SetVelocityLoopGain"
                retStrTemp &= " VelKp=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " VelKi=" & Tpage.arrayParam(8 * Shift + 1)
                retStrTemp &= " VelKpVi=" & Tpage.arrayParam(8 * Shift + 2)
                retStrTemp &= " VelKpAI=" & Tpage.arrayParam(8 * Shift + 3)
            Case "SetCurrentLoopGain 2"
                retStrTemp = (Shift + 1).ToString + " SetCurrentLoopGain"
                retStrTemp &= " CurKp=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " CurKi=" & Tpage.arrayParam(8 * Shift + 1)
            Case "PositionMove 6"
                retStrTemp = (Shift + 1).ToString + " PositionMove"
                ' A value of "1" shows Rel and anything else, empty included, shows Abs. Because
                ' "Pos=" is appended with no space before it, the text reads "RelPos=..." or
                ' "AbsPos=...".
                If Tpage.arrayParam(8 * Shift + 0) = "1" Then retStrTemp &= " Rel" Else retStrTemp &= " Abs"
                ' Position, velocity and acceleration each use their own Cnt2Unit factor, so a
                ' slot must be paired with the factor that matches its quantity.
                retStrTemp &= "Pos=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 1), Cnt2Unit_P)
                retStrTemp &= " Vel=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 2), Cnt2Unit_V)
                retStrTemp &= " Acc=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 3), Cnt2Unit_A)
                retStrTemp &= " Dec=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 4), Cnt2Unit_A)
                ' Only the exact text "1" gives Wait=True, so "True" or an empty slot both print
                ' Wait=False.
                If Tpage.arrayParam(8 * Shift + 5) = "1" Then retStrTemp &= " Wait=True" Else retStrTemp &= " Wait=False"
            Case "VelocityMove 4"
                retStrTemp = (Shift + 1).ToString + " VelocityMove"
                retStrTemp &= " MaxV=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 0), Cnt2Unit_V)
                retStrTemp &= " Acc=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 1), Cnt2Unit_A)
                retStrTemp &= " Dec=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 2), Cnt2Unit_A)
                If Tpage.arrayParam(8 * Shift + 3) = "1" Then retStrTemp &= " Wait=True" Else retStrTemp &= " Wait=False"
            Case "DirectVelocity 1"
                retStrTemp = (Shift + 1).ToString + " DirectVelocity"
                retStrTemp &= " Vel=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 0), Cnt2Unit_V)
            Case "CurrentMove 2"
                retStrTemp = (Shift + 1).ToString + " CurrentMove"
                retStrTemp &= " Cur=" & Tpage.arrayParam(8 * Shift + 0)
                ' The current ramp uses its own converter with a fixed factor of 1000 instead of a
                ' Cnt2Unit value.
                retStrTemp &= " Ramp=" & ValueRegConvert_ForCurrentRamp(Tpage.arrayParam(8 * Shift + 1), 1000)
            Case "WaitMoveDone 3"
                retStrTemp = (Shift + 1).ToString + " WaitMoveDone"
                ' Slot 0 of this row is not printed; the timeout is taken from slot 1.
                retStrTemp &= " TOut=" & Tpage.arrayParam(8 * Shift + 1)
                ' The jump target is printed only when slot 2 is non-empty, but the text shown is
                ' TruePage(Shift).JumpTO and not slot 2 itself. This form ends with " #", a space
                ' before the closing mark.
                If Not Tpage.arrayParam(8 * Shift + 2) = "" Then retStrTemp &= " #" & Tpage.TruePage(Shift).JumpTO & " #"
            Case "WaitPosition 5"
                retStrTemp = (Shift + 1).ToString + " WaitPosition"
                retStrTemp &= " Pos=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 1), Cnt2Unit_P)
                ' The value "1000001" is shown as TOut=False, and any other value is shown as it
                ' is.
                If Tpage.arrayParam(8 * Shift + 2) = "1000001" Then retStrTemp &= " TOut=False" Else retStrTemp &= " TOut=" & Tpage.arrayParam(8 * Shift + 2)
                ' "0" prints LEQ and every other value, empty included, prints GEQ.
                If Tpage.arrayParam(8 * Shift + 3) = "0" Then retStrTemp &= " LEQ" Else retStrTemp &= " GEQ"
                ' Here the test is on JumpTO itself, so an empty target adds nothing to the line.
                If Not Tpage.TruePage(Shift).JumpTO = "" Then retStrTemp &= " #" & Tpage.TruePage(Shift).JumpTO & "#" '20120315
            Case "WaitDelayTime 1"
                retStrTemp = (Shift + 1).ToString + " WaitDelayTime"
                retStrTemp &= " WDT=" & Tpage.arrayParam(8 * Shift + 0)
            Case "SetPositionLimit 2"
                retStrTemp = (Shift + 1).ToString + " SetPositionLimit"
                retStrTemp &= " Max=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 0), Cnt2Unit_P)
                retStrTemp &= " Min=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 1), Cnt2Unit_P)
            Case "SetVelocityLimit 1"
                retStrTemp = (Shift + 1).ToString + " SetVelocityLimit"
                retStrTemp &= " Max=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 0), Cnt2Unit_V)
            Case "SetCurrentLimit 3"
                retStrTemp = (Shift + 1).ToString + " SetCurrentLimit"
                retStrTemp &= " Peak=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " I2T=" & Tpage.arrayParam(8 * Shift + 1)
                retStrTemp &= " CntCur=" & Tpage.arrayParam(8 * Shift + 2)
            Case "MotorOn 1"
                ' The default covers any mode code not listed below, so an unknown or empty code
                ' still shows "Profile Position".
                Dim CntrlModeMotorOn As String = "Profile Position"
                Select Case Tpage.arrayParam(8 * Shift + 0)
                    Case "-2"
                        CntrlModeMotorOn = "Direct Torque"
                    Case "-1"
                        CntrlModeMotorOn = "Direct Voltage"
                    Case "-4"
                        CntrlModeMotorOn = "Direct Position"
                    Case "-3"
                        CntrlModeMotorOn = "Direct Velocity"
                    Case "1"
                        CntrlModeMotorOn = "Profile Position"
                    Case "3"
                        CntrlModeMotorOn = "Profile Velocity"
                    Case "4"
                        CntrlModeMotorOn = "Profile Torque"
                    Case "6"
                        CntrlModeMotorOn = "Home"
                End Select
                ' The mode name is chosen before the line is built, because the Select above only
                ' sets CntrlModeMotorOn.
                retStrTemp = (Shift + 1).ToString + " MotorOn"
                retStrTemp &= " " & CntrlModeMotorOn
            Case "Home 8"
                retStrTemp = (Shift + 1).ToString + " Home"
                retStrTemp &= " Method=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " SwitV=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 1), Cnt2Unit_V)
                retStrTemp &= " IndxV=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 2), Cnt2Unit_V)
                retStrTemp &= " Acc=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 3), Cnt2Unit_A)
                retStrTemp &= " Offset=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 4), Cnt2Unit_P) '20120315_ valueRegConvert 
                ' A slot holding a register reference that contains "FR" is shown as text.
                ' Otherwise CDbl scales it by 100, for example "0.5" gives 50, and an empty or
                ' non-numeric value makes CDbl throw.
                If Tpage.arrayParam(8 * Shift + 5).Contains("FR") Then
                    retStrTemp &= " StpCur=" & Tpage.arrayParam(8 * Shift + 5)
                Else
                    retStrTemp &= " StpCur=" & CDbl(Tpage.arrayParam(8 * Shift + 5)) * 100
                End If
                ' The period uses a fixed 0.05 factor instead of one of the Cnt2Unit factors.
                retStrTemp &= " Prd=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 6), 0.05) '20120315_
                If Tpage.arrayParam(8 * Shift + 7) = "1" Then retStrTemp &= " Wait=True" Else retStrTemp &= " Wait=False"
            Case "DirectPosition 1"
                retStrTemp = (Shift + 1).ToString + " DirectPosition"
                retStrTemp &= " DirPos=" & ValueRegConvert(Tpage.arrayParam(8 * Shift + 0), Cnt2Unit_P)
            ' MotorOff reads no slots; only the row number and the name are printed.
            Case "MotorOff 1"
                retStrTemp = (Shift + 1).ToString + " MotorOff"
            Case "DirectTorque 1"
                retStrTemp = (Shift + 1).ToString + " DirectTorque"
                retStrTemp &= " Iq=" & Tpage.arrayParam(8 * Shift + 0)
            Case "DirectVoltage 2"
                retStrTemp = (Shift + 1).ToString + " DirectVoltage"
                retStrTemp &= " Vq=" & Tpage.arrayParam(8 * Shift + 0)
                retStrTemp &= " Vd=" & Tpage.arrayParam(8 * Shift + 1)
            Case "Script_Exit 1"
                retStrTemp = (Shift + 1).ToString + " Script_Exit"
            Case "Unconditional_Jump 4"
                ' Only the target from TruePage is printed; no arrayParam slot is read.
                retStrTemp = (Shift + 1).ToString + " Unconditional_Jump" & " #" & Tpage.TruePage(Shift).JumpTO & "#"
            Case "ForLoop_Jump 5"
                retStrTemp = (Shift + 1).ToString + " ForLoop_Jump"
                ' Slot 1 is shown as the loop count N; slot 0 is not printed.
                retStrTemp &= " N=" & Tpage.arrayParam(8 * Shift + 1)
                retStrTemp &= " #" & Tpage.TruePage(Shift).JumpTO & "#"
            Case "Conditional_Jump_Int 6"
                retStrTemp = (Shift + 1).ToString + " Conditional_Jump_Int"
                ' Slot 1 is the left register, slot 4 the comparator code, slot 2 chooses a
                ' constant ("0") or a register for slot 3. Example with Shift=4, slots 1=3, 4=4,
                ' 2=1, 3=7 and JumpTO "A": "5 Conditional_Jump_Int    If IR3 ≥ IR7 Jump #A#".
                retStrTemp &= "    If IR" & Tpage.arrayParam(8 * Shift + 1)
                Dim BitCom2 As String = ""
                ' A code outside 0 to 5 leaves BitCom2 empty, so no operator appears between the
                ' two operands.
                Select Case Tpage.arrayParam(8 * Shift + 4) '20120403
                    Case "0"
                        BitCom2 = " >" '>
                    Case "1"
                        BitCom2 = " <" '<
                    Case "2"
                        BitCom2 = " ="   '==
                    Case "3"
                        BitCom2 = " ≠"   '<>
                    Case "4"
                        BitCom2 = " ≥"
                    Case "5"
                        BitCom2 = " ≤"

                End Select
                retStrTemp &= BitCom2
                If Tpage.arrayParam(8 * Shift + 2) = "0" Then
                    retStrTemp &= " " & Tpage.arrayParam(8 * Shift + 3)
                Else
                    retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 3)
                End If
                retStrTemp &= " Jump #" & Tpage.TruePage(Shift).JumpTO & "#"
                '변경 param8개로 확장 (인덱스 수정) '20110303 ======>
            Case "IfRegisterSet 7"
                retStrTemp = (Shift + 1).ToString + " IfRegisterSet"
                retStrTemp &= " If"
                ' A register index above 32 is shown as a float register numbered from 1 after
                ' subtracting 32, for example 35 gives FR3 while 32 gives IR32. Val of empty text
                ' is 0, which takes the IR branch.
                If Val(Tpage.arrayParam(8 * Shift + 0)) > 32 Then
                    retStrTemp &= " FR" & (Val(Tpage.arrayParam(8 * Shift + 0)) - 32).ToString + " "
                Else
                    retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 0) & " "
                End If

                ' This uses the same 0 to 5 comparator codes as the jump commands, but the symbols
                ' have no leading space, so slot 0 = 3 with code 0 prints "IR3 >".
                Dim BitCom As String = ""
                Select Case Tpage.arrayParam(8 * Shift + 3)
                    Case "0"
                        BitCom = ">"
                    Case "1"
                        BitCom = "<"
                    Case "2"
                        BitCom = "="
                    Case "3"
                        BitCom = "≠"
                    Case "4"
                        BitCom = "≥"
                    Case "5"
                        BitCom = "≤"
                End Select
                retStrTemp &= BitCom

                ' Slot 1 sets how slot 2 is read: "0" is a constant placed right after the
                ' operator, "1" is an IR and "2" is an FR. Any other value appends nothing.
                Select Case Tpage.arrayParam(8 * Shift + 1)  '20120403
                    Case "0"
                        retStrTemp &= Tpage.arrayParam(8 * Shift + 2)
                    Case "1"
                        retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 2)
                    Case "2"
                        retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 2)
                End Select
                retStrTemp &= " Then"
                ' The destination register in slot 6 follows the same rule as above, where an
                ' index above 32 becomes FR (index minus 32).
                If Val(Tpage.arrayParam(8 * Shift + 6)) > 32 Then
                    retStrTemp &= " FR" & (Val(Tpage.arrayParam(8 * Shift + 6)) - 32).ToString + " ="
                Else
                    retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 6) & " ="
                End If
                ' Slot 4 sets how the assigned value in slot 5 is read, with the same 0, 1 and 2
                ' meaning as slot 1.
                Select Case Tpage.arrayParam(8 * Shift + 4)
                    Case "0"
                        retStrTemp &= Tpage.arrayParam(8 * Shift + 5)
                    Case "1"
                        retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 5)
                    Case "2"
                        retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 5)
                End Select

                '변경 param8개로 확장 (인덱스 수정) '20110303 <=======
            Case "Label 2"
                ' The label text from slot 1 is wrapped in "#...#", the same marks used around
                ' jump targets on other lines.
                retStrTemp = (Shift + 1).ToString + " #" & Tpage.arrayParam(8 * Shift + 1) & "#"
                '변경 param8개로 확장 (인덱스 수정) '20110303 ======>
            Case "IntMath 6"
                retStrTemp = (Shift + 1).ToString + " IntMath"
                retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 5) & " ="
                ' When slot 4 is "8" (NOT), the first operand is left out. Otherwise slot 0
                ' chooses a constant ("0") or an IR for the value in slot 1.
                If Not Tpage.arrayParam(8 * Shift + 4) = "8" Then
                    If Tpage.arrayParam(8 * Shift + 0) = "0" Then
                        retStrTemp &= Tpage.arrayParam(8 * Shift + 1) & " "
                    Else
                        retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 1) & " "
                    End If

                End If
                '변경 param8개로 확장 (인덱스 수정) '20110303 <=======
                Dim IntOpr As String = ""
                ' Code 9 and any unlisted code leave IntOpr empty, and the check below then prints
                ' no second operand either.
                Select Case Tpage.arrayParam(8 * Shift + 4)
                    Case "1"
                        IntOpr = " +"
                    Case "2"
                        IntOpr = " -"
                    Case "3"
                        IntOpr = " *"
                    Case "4"
                        IntOpr = " /"
                    Case "5"
                        IntOpr = " AND"
                    Case "6"
                        IntOpr = " OR"
                    Case "7"
                        IntOpr = " XOR"
                    Case "8"
                        IntOpr = "NOT"
                    Case "9"
                        IntOpr = ""
                End Select
                retStrTemp &= IntOpr
                ' With NOT, slot 3 is printed raw without an IR prefix, whatever slot 2 says. For
                ' example slot 5=2 and slot 3=9 give "IntMath IR2 =NOT 9".
                If Not IntOpr = "" Then
                    If IntOpr = "NOT" Then
                        retStrTemp &= " " & Tpage.arrayParam(8 * Shift + 3)
                    Else
                        ' For the other operators, slot 2 "0" means slot 3 is a constant and any
                        ' other value means slot 3 is an IR number.
                        If Tpage.arrayParam(8 * Shift + 2) = "0" Then
                            retStrTemp &= " " & Tpage.arrayParam(8 * Shift + 3)
                        Else
                            retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 3)
                        End If
                    End If
                End If
            Case "FloatMath 6"
                retStrTemp = (Shift + 1).ToString + " FloatMath"
                retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 5) & " ="

                ' Slot 0 "0" prints the constant in slot 1. Otherwise the FR number printed is
                ' slot 0 itself, not slot 1.
                If Tpage.arrayParam(8 * Shift + 0) = "0" Then
                    retStrTemp &= Tpage.arrayParam(8 * Shift + 1) & " "
                Else
                    retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 0) & " "
                End If
                Dim FlotOpr As String = ""
                ' Code 5 and any unlisted code leave FlotOpr empty, so no second operand is
                ' printed.
                Select Case Tpage.arrayParam(8 * Shift + 4)
                    Case "1"
                        FlotOpr = " +"
                    Case "2"
                        FlotOpr = " -"
                    Case "3"
                        FlotOpr = " *"
                    Case "4"
                        FlotOpr = " /"
                    Case "5"
                        FlotOpr = ""
                End Select
                retStrTemp &= FlotOpr
                If Not FlotOpr = "" Then
                    ' Slot 2 "0" prints the constant in slot 3. Otherwise the register printed is
                    ' FR followed by slot 2's own value.
                    If Tpage.arrayParam(8 * Shift + 2) = "0" Then
                        retStrTemp &= " " & Tpage.arrayParam(8 * Shift + 3)
                    Else
                        retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 2)
                    End If
                End If
            Case "Conditional_Jump_Float 6"
                retStrTemp = (Shift + 1).ToString + " Conditional_Jump_Float"
                ' Slot 1 is the float register being tested, slot 4 the comparator code, slot 2
                ' chooses a constant ("0") or an FR, and slot 3 holds the constant.
                retStrTemp &= "    If FR" & Tpage.arrayParam(8 * Shift + 1)
                Dim BitCom2 As String = ""
                ' Unlike the integer version, these symbols have no leading space, so "If FR2"
                ' with code 1 and constant 0.5 prints "If FR2<0.5".
                Select Case Tpage.arrayParam(8 * Shift + 4) '20120403
                    Case "0"
                        BitCom2 = ">" '>
                    Case "1"
                        BitCom2 = "<" '<
                    Case "2"
                        BitCom2 = "="   '=
                    Case "3"
                        BitCom2 = "≠"   '≠
                    Case "4"
                        BitCom2 = "≥"
                    Case "5"
                        BitCom2 = "≤"

                End Select
                retStrTemp &= BitCom2
                If Tpage.arrayParam(8 * Shift + 2) = "0" Then
                    retStrTemp &= Tpage.arrayParam(8 * Shift + 3)
                Else
                    retStrTemp &= " FR" & Tpage.arrayParam(8 * Shift + 2)
                End If
                retStrTemp &= " Jump #" & Tpage.TruePage(Shift).JumpTO & "#"
            Case "GetSetRegister 3"
                retStrTemp = (Shift + 1).ToString + " GetSetRegister"
                ' Slot 2 "0" builds a Get line and any other value builds a Set line; slot 0 holds
                ' the parameter ID in both cases.
                If Tpage.arrayParam(8 * Shift + 2) = "0" Then
                    retStrTemp &= " Get Parameter ID 0x"
                    ' The ID is stored as decimal text and shown in hexadecimal after "0x", for
                    ' example 255 shows as 0xFF.
                    retStrTemp &= Hex(Tpage.arrayParam(8 * Shift + 0)).ToString
                    If Val(Tpage.arrayParam(8 * Shift + 1)) > 32 Then
                        ' Slot 1 is the register. An index above 32 is shown as FR (index minus
                        ' 32), for example 40 gives FR8, and a lower one is shown as IR with the
                        ' index unchanged.
                        retStrTemp &= " save to FR" & Val(Tpage.arrayParam(8 * Shift + 1) - 32).ToString
                    Else
                        retStrTemp &= " save to IR" & Tpage.arrayParam(8 * Shift + 1)
                    End If
                Else
                    retStrTemp &= " Set"
                    ' The Set line names the register first and the parameter ID second, the
                    ' reverse of the Get line, using the same above-32 rule.
                    If Val(Tpage.arrayParam(8 * Shift + 1)) > 32 Then
                        retStrTemp &= " FR" & Val(Tpage.arrayParam(8 * Shift + 1) - 32).ToString
                    Else
                        retStrTemp &= " IR" & Tpage.arrayParam(8 * Shift + 1)
                    End If
                    retStrTemp &= " to Parameter ID 0x"
                    retStrTemp &= Hex(Tpage.arrayParam(8 * Shift + 0)).ToString
                End If
            Case "DIn_Jump 4"                                           ''20120302
                retStrTemp = (Shift + 1).ToString + " DIn_Jump"
                ' Slot 1 is the input number. Slot 2 "1" prints High and anything else prints Low,
                ' followed by the target from TruePage.
                retStrTemp &= "  If DI-A" & Tpage.arrayParam(8 * Shift + 1) & " "
                retStrTemp &= IIf(Tpage.arrayParam(8 * Shift + 2) = "1", "High", "Low")  ''20120305
                retStrTemp &= " Jump #" & Tpage.TruePage(Shift).JumpTO & "#"
            Case "End 1"
                retStrTemp = (Shift + 1).ToString + " End"
                '변경 param8개로 확장 (인덱스 수정) '20110303 <=======
            Case Else
                ' An unknown key still produces a numbered line, so the caller gets text for every
                ' row instead of an empty result.
                retStrTemp = (Shift + 1).ToString + " NoMatchFunc"
        End Select
        ' The returned string is built only from the values the row held when it was read.
        Return retStrTemp
    End Function

End Class
