' Fills the feedback settings form's Tamagawa and EnDat fields by awaiting value tasks one after
' another and writing each result into its control. Both routines show the same single-turn and
' multi-turn bit lengths and offsets, and both set their invert-polarity check box from bit 2 of
' the configuration register.
Imports System.Runtime
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib



Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form

#Region "Fill in Command Texts oder waehle Auswahl"

#Region "TAMAGAWA"
    Private Async Sub fillInTAMAGAWA()
        ControlText(txtTWASTBitLen, Await Task_Absolute_SerialAbsSTBitLen)
        ControlText(txtTWAMTBitLen, Await Task_Absolute_SerialAbsMTBitLen)
        ControlText(txtTWAPosOffset, Await Task_Absolute_AbsoluteEncoderOffset)
        ControlText(txtTamagawaSTOffset, Await Task_Absolute_AbsoluteSTOffset)
        ControlText(txtTWAOptReg, Await Task_TAMAGAWA_OptionReg)
        Dim ENID As UInteger = Await Task_TAMAGAWA_ENID
        ' Shows the encoder ID as unpadded lowercase hex with a "0x" prefix, so 26 appears as
        ' "0x1a".
        ControlText(txtTWAENID, "0x" + Convert.ToString(ENID, 16))
        ControlText(txtTWAErrFlagMask, Await Task_TAMAGAWA_ErrorFlagMask)
        ControlText(txtTWACfgReg, Await Task_CfgReg)
        ' The check box follows bit 2 of the same register value shown in txtTWACfgReg.
        CheckBoxChecked(chkInvertPolarity_TAMAGAWA, GetBit(Await Task_CfgReg, 2))
    End Sub
#End Region

#Region "EnDAT"
    Private Async Sub fillInEnDAT()
        ControlText(txtEnDAT_STbitLen, Await Task_Absolute_SerialAbsSTBitLen)
        ControlText(txtEnDAT_MTbitLen, Await Task_Absolute_SerialAbsMTBitLen)
        ControlText(txtEnDAT_PosOffset, Await Task_Absolute_AbsoluteEncoderOffset)
        ControlText(txtEnDat_STOffset, Await Task_Absolute_AbsoluteSTOffset)
        ControlText(txtEnDAT_OptionReg, Await Task_EnDAT_OptionReg)
        ControlText(txtEnDAT_BusFreq, Await Task_EnDAT_BusFrequency)
        ControlText(txtEnDAT_DelayBitLen, Await Task_EnDAT_DelayBitLen)
        ControlText(txtEnDAT_TimeoutPrd, Await Task_EnDAT_Timeout)
        ControlText(txtEnDAT_StatusReg, Await Task_EnDAT_StatusRegister)
        ' The configuration register is not shown on this tab, but polarity still comes from its
        ' bit 2.
        CheckBoxChecked(chkInvertPolarity_EnDAT, GetBit(Await Task_CfgReg, 2))

    End Sub
#End Region

#End Region

End Class
