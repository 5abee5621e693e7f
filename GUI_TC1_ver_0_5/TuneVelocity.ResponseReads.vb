' Reads drive parameters asynchronously and fills the velocity-tuning form's test, time-response
' and auto-calculate controls. Each routine awaits GetValueAsync reads, stores the results in form
' fields such as polePitch, velApp and velFreqSet, then writes converted text through ControlText.
Imports ComLib
Imports ComLib.Arrays
Imports ComLib.ByteOperations

Partial Public Class TuneVelocity
    Inherits Form
    Implements IActivate

#Region "Calculate"
    Private Async Sub updateFrequenceResponse()

        ' Above ControlFunction revision 5, pole pitch is PolePitch divided by ScalingNumerator;
        ' otherwise PMSMPolePitch is read directly.
        If Revisions.ControlFunction > 5 Then
            With Me
                .polePitch = CSng(Await GetValueAsync(ODList.PolePitch) / Await GetValueAsync(ODList.ScalingNumerator))
            End With
        Else
            With Me
                .polePitch = Await GetValueAsync(ODList.PMSMPolePitch)
            End With
        End If

        ' Test velocity is ten pole pitches converted by CntToUnit_V; polePitch 2 with factor 0.5
        ' shows "10".
        ControlText(txtTestVelocity, CStr(10 * polePitch * CntToUnit_V))
        ControlText(lblTestVelocityUnit, UnitStr_V)

    End Sub
    Private Async Sub updateTimeResponse()
        With Me
            'velApp
            .velApp = Await GetValueAsync(ODList.VelocityApplied)
        End With

        ' Shows a tenth of velApp in user units, rounded to one decimal.
        ControlText(txtTRVelocityLimit, CStr(Math.Round(velApp * 0.1 * CntToUnit_V, 1)))
        ControlText(lblTRVelocityLimitUnit, UnitStr_V)
    End Sub
    Private Async Sub updateAutoCalculate()
        ' All nine reads start before any await, so they run concurrently.
        Dim freqOffsetTask As Task(Of Object) = GetValueAsync(ODList.VelFFStep)
        Dim velFreqSetTask As Task(Of Object) = GetValueAsync(ODList.VelReference)
        Dim velFreqMaxTask As Task(Of Object) = GetValueAsync(ODList.VelFreqMax)
        Dim kp1Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKp1)
        Dim ki1Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKi1)
        Dim kp2Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKp2)
        Dim ki2Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKi2)
        Dim kp3Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKp3)
        Dim ki3Task As Task(Of Object) = GetValueAsync(ODList.VelCntrKi3)
        With Me
            .freqOffset = Await freqOffsetTask
            .velFreqSet = Await velFreqSetTask
            .velFreqMax = Await velFreqMaxTask
            ' velFreqMax acts as a base-10 exponent: 3 gives v0 1000, and velFreqSet 250 then
            ' gives percent 25.
            Dim v0 As Single = 10 ^ .velFreqMax
            If v0 > 0 Then
                Dim percent As Integer = .velFreqSet / v0 * 100
                ' Only a percentage from 0 to 100 moves the track bar and runs autoTuner.
                If percent >= 0 AndAlso percent <= 100 Then
                    .tbACValue = percent
                    TrackBarValue(.tbAutoCalculate, percent)
                    ControlEnabled(.tbAutoCalculate, True)
                    Call .autoTuner()
                End If
            End If
            ' Gains are displayed even when the percentage check fails.
            ControlText(.txt1stVelKp, CStr(Await kp1Task))
            ControlText(.txt1stVelKi, CStr(Await ki1Task))
            ControlText(.txt2ndVelKp, CStr(Await kp2Task))
            ControlText(.txt2ndVelKi, CStr(Await ki2Task))
            ControlText(.txt3rdVelKp, CStr(Await kp3Task))
            ControlText(.txt3rdVelKi, CStr(Await ki3Task))
        End With
    End Sub
#End Region


End Class
