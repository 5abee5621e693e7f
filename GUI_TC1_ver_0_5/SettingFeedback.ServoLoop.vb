' Reads the servo loop option register and the Kp, Ki and Kd gains from the device and shows each
' value in its own text box.
Imports ComLib

Partial Public Class SettingFeedback
    Inherits Form
    Implements IActivate

    Structure SinCosPoint
        Dim CosValue As Double
        Dim SinValue As Double
    End Structure

#Region "User control handle"

#Region "Get All"
    Private Async Sub loadServoLoop()
        ' All four reads are started before any is awaited, so they may overlap; the results are
        ' then written in a fixed order.
        Dim r1 As Task(Of Object) = GetValueAsync(ODList.ServoLoopOption)
        Dim r2 As Task(Of Object) = GetValueAsync(ODList.ServoLoopKp)
        Dim r3 As Task(Of Object) = GetValueAsync(ODList.ServoLoopKi)
        Dim r4 As Task(Of Object) = GetValueAsync(ODList.ServoLoopKd)

        ControlText(txtServoLoopOptionReg, Await r1)
        ControlText(txtServoLoopKp, Await r2)
        ControlText(txtServoLoopKi, Await r3)
        ControlText(txtServoLoopKd, Await r4)
    End Sub

#End Region

#End Region

End Class
