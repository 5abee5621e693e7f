' Fills the resolver and Nikon encoder settings controls from awaited read tasks, awaiting them
' one at a time so each control is filled as its value arrives. Both methods are Async Sub, so a
' caller cannot await them or catch their exceptions. Both also await Task_CfgReg, taking resolver
' polarity from bit 0 and Nikon polarity from bit 2.
Imports ComLib.Arrays
Imports System.Timers
Imports Framework.Win32
Imports System.Collections.Concurrent

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Private Async Sub fillInResolver()

        ' The option register is shown as lowercase hex with a "0x" prefix, so 255 displays as
        ' "0xff".
        ControlText(txtResolverOptionRegister, "0x" + Convert.ToString(CType(Await Task_Resolver_OptionReg, UInteger), 16))
        Dim resolverInterpolation As UInteger = Await Task_Interpolation_Factor
        ControlText(txtResolverInterpolationFactor, CStr(resolverInterpolation))
        ControlText(txtResolverFundCycCnt, CType(Await Task_Fundemental_Cycle_Cnt, String))
        ControlText(txtResolverSineOffsetCompensation, CType(Await Task_Sine_Offset_Compensation, String))
        ControlText(txtResolverCosineOffsetCompensation, CType(Await Task_Cosine_Offset_Compensation, String))
        ControlText(txtResolverGainCompensation, CType(Await Task_Gain_Compensation, String))
        ControlText(txtResolverPhaseCompensation, CType(Await Task_Phase_Compensation, String))
        ControlText(txtResolverHysteresis, CType(Await Task_Hysteresis, String))
        ' The clock phase is taken as a fraction of 65536 and shown as a rounded percentage, so
        ' 16384 displays as 25.
        ControlText(txtResolverClockPhase1, Math.Round((Await Task_Resolver_ClockPhase) / 65536.0 * 100))
        CheckBoxChecked(chkInvertPolarity_Resolver, GetBit(Await Task_CfgReg, 0))

    End Sub

    Private Async Sub fillInNikon()
        ControlText(txtNikonSTBitLen, Await Task_Absolute_SerialAbsSTBitLen)
        ControlText(txtNikonMTBitLen, Await Task_Absolute_SerialAbsMTBitLen)
        ControlText(txtNikonTimingStrap, Await Task_Nikon_TimingStrap)
        ControlText(txtNikonOptionReg, Await Task_Nikon_OptionReg)
        ControlText(txtNikonErrBitMask, Await Task_Nikon_ErrBitMask)
        ' The OTP limit is divided by 4 as a Single, so a raw 130 displays as "32.5".
        ControlText(txtNikonOTPLim, (Single.Parse(CStr(Await Task_Nikon_OTPLim)) / 4).ToString())
        ControlText(txtNikonSTOffset, Await Task_Absolute_AbsoluteSTOffset)

        Dim nikonType_i As Integer = Await Task_Nikon_Type
        ' Key &H8000 is treated as unknown even if NikonList contains it, falling back to combo
        ' index 0 and "Unknown type".
        If NikonList.ContainsKey(nikonType_i) AndAlso (Not nikonType_i = &H8000) Then
            ComboBoxSelectedIndex(cbbNikonType, getDictionaryIndex(NikonList.Keys.ToArray(), nikonType_i))
            Dim nikonType As String = ""
            nikonType += " " + NikonList(nikonType_i)(0).ToString() + " bit single"
            ' Element 0 holds the single-turn bits and element 1 the multi-turn bits. The
            ' multi-turn part is added only when nonzero, so (17, 16) gives " 17 bit single + 16
            ' bit multi-turn".
            If Not NikonList(nikonType_i)(1) = 0 Then
                nikonType += " + " + NikonList(nikonType_i)(1).ToString() + " bit multi-turn"
            End If
            ControlText(lblNikonTypeInfo, nikonType)
        Else
            ComboBoxSelectedIndex(cbbNikonType, 0)
            ControlText(lblNikonTypeInfo, "  Unknown type")
        End If
        'checkbox
        CheckBoxChecked(chkInvertPolarity_Nikon, GetBit(Await Task_CfgReg, 2))
    End Sub

End Class
