' Handles two buttons on the feedback settings form. The event button loads event limits, fills
' three text boxes from awaited encoder error event-limit tasks, saves the current tab index in
' fromPage and switches to tab 7. The Nikon button works only for rotary motors: it writes 1 to a
' register, polls another register for the type, then selects that type or reports an unknown one.
Imports System.Threading
Imports ComLib
Imports ComLib.Arrays
Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Private Async Sub btnEvent_Click(sender As Object, e As EventArgs) Handles btnEvent.Click
        loadEventLimit()

        ' Each task is awaited in turn, so the boxes fill one after another.
        ControlText(txtEvtLimitQuadPhsErr, Await Task_EncErrorEventLimit_QuadraturePhaseError)
        ControlText(txtEvtLimitBusBusy, Await Task_EncErrorEventLimit_BysBusy)

        ControlText(txtEvtLimitChkSum, Await Task_EncErrorEventLimit_Checksum)
        'change in tab
        fromPage = tabControlSelectedIndex(tcEncIfo)
        tabControlSelectedIndexSet(tcEncIfo, 7)
        ControlBringToFront(btnEncoder)
    End Sub

    Private Async Sub btnNikonSet_Click(sender As Object, e As EventArgs) Handles btnNikonSet.Click
        If MotTyp = MotorType.Rotary Then

            agent.Write(TC1.LRNIKTYPE, 1, False)
            Dim i As UShort = 0
            Dim RegValue As UShort = 0
            ' 32768 means no answer yet; i stops the loop after at most 11 reads, about 110 ms of
            ' sleep.
            Do
                Thread.Sleep(10)
                RegValue = Await ModuleDataReader.GetValueAsync(TC1.NKTI) 'read cell
                i += 1
            Loop Until ((RegValue <> 32768US) OrElse (i > 10)) ' wait for response or timeout

            ' After a timeout RegValue is still 32768, which takes this branch only if that key is
            ' in NikonList.
            If NikonList.ContainsKey(RegValue) Then
                ' The combo index is the key's position in the dictionary's key order.
                ComboBoxSelectedIndex(cbbNikonType, getDictionaryIndex(NikonList.Keys.ToArray, RegValue))
                KeyInType(RegValue) 'SelectType
            Else
                ComboBoxSelectedIndex(cbbNikonType, 0)
                ControlText(lblNikonTypeInfo, "Unknown type")
            End If


        End If
    End Sub


End Class
