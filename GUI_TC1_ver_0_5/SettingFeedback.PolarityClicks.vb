' Handles clicks on the feedback polarity and index checkboxes with a read-modify-write of
' FB_CfgReg. Each handler starts a new read into the shared Task_CfgReg field, awaits it, sets or
' clears one bit to match the checkbox, and writes the result back through agent. Every polarity
' handler then shows a safety warning; the Sin/Cos index handler does not. fillInAB fills the A/B
' checkboxes from whichever read Task_CfgReg holds at that moment.
Imports ComLib, ComLib.Enums
Imports ComLib.ModuleFunc

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "FEEDBACK: SIN/COS"
    Private Async Sub chkInvertIndex_SinCos_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertIndex_SinCos.Click
        ' Replacing the shared task here means later readers such as fillInAB await this newest
        ' read instead of an older value.
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)

        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        ' The result is read back from convertValue, so the update relies on SetBit changing it in
        ' place; Click fires after the checkbox toggles, so Checked is already the wanted setting.
        SetBit(convertValue, 1, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)

        ' The write follows the await, so it carries the register as read, with only this one bit
        ' changed.
        agent.Write(ODList.FB_CfgReg, tmpValue, False)
    End Sub

    Private Async Sub chkInvertPolarity_Biss_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertPolarity_Biss.Click
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)
        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        ' With bit 2 as the third bit, a register of 1 becomes 5 when the box is checked and stays
        ' 1 when it is cleared.
        SetBit(convertValue, 2, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)
        agent.Write(ODList.FB_CfgReg, tmpValue, False)
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub
#End Region

#Region "FEEDBACK: TWA"
    Private Async Sub chkInvertPolarity_TAMAGAWA_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertPolarity_TAMAGAWA.Click
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)
        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        SetBit(convertValue, 2, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)
        agent.Write(ODList.FB_CfgReg, tmpValue, False)
        ' Only the Tamagawa handler echoes the new register value, as decimal text, into a display
        ' box.
        ControlText(Me.txtTWACfgReg, CStr(tmpValue))
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub
#End Region

#Region "FEEDBACK: EnDAT"
    Private Async Sub chkInvertPolarity_EnDAT_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertPolarity_EnDAT.Click
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)
        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        SetBit(convertValue, 2, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)
        agent.Write(ODList.FB_CfgReg, tmpValue, False)
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub
#End Region

#Region "FEEDBACK: RESOLVER"
    Private Async Sub chkInvertPolarity_Resolver_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertPolarity_Resolver.Click
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)
        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        ' Resolver and Nikon polarity use bit 0, unlike the bit 2 used by BiSS, Tamagawa and
        ' EnDAT.
        SetBit(convertValue, 0, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)
        agent.Write(ODList.FB_CfgReg, tmpValue, False)

        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub
#End Region

#Region "FEEDBACK: NIKON"
    Private Async Sub chkInvertPolarity_Nikon_Click(sender As System.Object, e As System.EventArgs) Handles chkInvertPolarity_Nikon.Click
        Task_CfgReg = GetValueAsync(ODList.FB_CfgReg)
        Dim tmpCkb As CheckBox = sender
        Dim tmpValue As UInt16 = Await Task_CfgReg
        Dim convertValue As Object = tmpValue
        SetBit(convertValue, 0, tmpCkb.Checked)
        tmpValue = CType(convertValue, UInt16)
        agent.Write(ODList.FB_CfgReg, tmpValue, False)
        ShowWarning(Me, polarityChangeWarning, True, "SAFETY WARNING")
    End Sub
#End Region

#Region "FEEDBACK TYPE: A/B"
    Private Async Sub fillInAB()
        ' Awaiting a task again returns its stored result rather than starting another device
        ' read.
        ControlText(txtIPEFF, CStr(Await Task_PulseWidthFilterCnt))

        ' A/B polarity is bit 0 and A/B index is bit 1, the same index bit that the Sin/Cos
        ' handler sets.
        CheckBoxChecked(chkInvertPolarity_AB, GetBit(Await Task_CfgReg, 0))

        CheckBoxChecked(chkInvertIndex_AB, GetBit(Await Task_CfgReg, 1))
    End Sub

#End Region

End Class
