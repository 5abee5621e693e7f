' Partial form class holding the scope form's motor data structure, gain and script loading
' routines, callback delegates and state enums. loadGain clears the gain text boxes, then reads
' current, velocity and trajectory values and every gain set through
' ModuleDataReader.GetValueAsync, starting each batch of reads before awaiting any of them so the
' requests overlap. Each row read into GainSet is matched against gainIndex so the selected set's
' radio handler can run. loadScript reads a single value into haveCode.
Partial Class Scope
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups control mode, profile values and current limits; peak and continuous current are kept
    ''' both as integers and as Single.
    ''' </summary>
    Structure MotorData
        Dim CtrlMode As ModuleMotorControl.ModeOfOperation
        Dim VelPrfl As UInt32
        Dim AccPrfl As UInt32
        Dim DecPrfl As UInt32

        Dim CurPeak As UInt32
        Dim CurCont As UInt16
        Dim CurSlop As UInt32
        Dim CurPeakF32 As Single
        Dim CurContF32 As Single
    End Structure

#Region "loadControlParam"

    ''' <summary>
    ''' Being Async Sub, the caller cannot await it, so the text boxes and GainSet fill in after the
    ''' call has already returned.
    ''' </summary>
    Private Async Sub loadGain()

        ' Clearing first keeps old values from showing while the reads are pending.
        txtCurKp.Clear()
        txtCurKi.Clear()
        txtCurKpRFF.Clear()
        txtVelKpAI.Clear()
        txtVelKpVI.Clear()
        txtPosKp.Clear()
        txtPosKi.Clear()
        txtPosIKp.Clear()
        txtPosIKi.Clear()
        txtPosIKd.Clear()
        txtVelKp.Clear()
        txtVelKi.Clear()

        ' All three reads start before the first Await, so they run concurrently; awaiting them in
        ' order keeps the text box updates in a fixed order.
        Dim CurKpTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.CurPkp)
        Dim CurKiTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.CurPki)
        Dim CurKpRffTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.CurPkpRff)

        Dim VelKpAiTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPkpOa)
        Dim VelKpViTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPkp)

        ControlText(txtCurKp, Await CurKpTask)
        ControlText(txtCurKi, Await CurKiTask)
        ControlText(txtCurKpRFF, Await CurKpRffTask)
        ControlText(txtVelKpAI, Await VelKpAiTask)
        ControlText(txtVelKpVI, Await VelKpViTask)

        Dim I0Task As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.TrajParam0Iref)
        Dim I1Task As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.TrajParam1Iref)
        Dim I2Task As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.TrajParam2Iref)

        Dim V0Task As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.TrajParam0VelPrf)
        Dim V1Task As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.TrajParam1VelPrf)

        ControlText(txtI0, Await I0Task)
        ControlText(txtI1, Await I1Task)
        ControlText(txtI2, Await I2Task)
        ControlText(txtV0, Await V0Task)
        ControlText(txtV1, Await V1Task)

        ' With no gain set chosen yet (-1), the first radio button is checked by default.
        If gainIndex = -1 Then
            rbChecked(rb1st, True)
        End If

        For k As Integer = 0 To GainSet.Count - 1
            ' Consecutive gain sets sit &H100 apart in the object dictionary; for k = 2 this reads
            ' Pkp0 + &H200.
            Dim PKP As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pkp0 + &H100 * k)
            Dim PKI As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pki0 + &H100 * k)
            Dim PKPRFF As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pkprff0 + &H100 * k)
            Dim GainVelKpViTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPkp0 + &H100 * k)
            Dim GainVelKpAiTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPkpOa0 + &H100 * k)
            Dim VelKiTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPki0 + &H100 * k)
            Dim VelKdTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.VelPkd0 + &H100 * k)
            ' Columns 0 to 6 of each GainSet row hold Pkp, Pki, Pkprff, VelPkp, VelPkpOa, VelPki
            ' and VelPkd in that order.
            GainSet(k)(0) = Await PKP
            GainSet(k)(1) = Await PKI
            GainSet(k)(2) = Await PKPRFF
            GainSet(k)(3) = Await GainVelKpViTask
            GainSet(k)(4) = Await GainVelKpAiTask
            GainSet(k)(5) = Await VelKiTask
            GainSet(k)(6) = Await VelKdTask
            ' Once the selected set's row is filled, its radio handler is replayed with the
            ' matching button; only indices 0 to 2 are mapped.
            If k = gainIndex Then
                Select Case gainIndex
                    Case 0
                        RadioButton1_CheckedChanged(rb1st, Nothing)
                    Case 1
                        RadioButton1_CheckedChanged(rb2nd, Nothing)
                    Case 2
                        RadioButton1_CheckedChanged(rb3rd, Nothing)
                End Select
            End If
        Next

    End Sub

    Private Async Sub loadScript()
        ' Unwrap makes the outer Await wait for the inner async lambda to finish, not just start,
        ' so haveCode is set when loadScript resumes.
        Await Task.Factory.StartNew(Async Function()
                                  haveCode = Await ModuleDataReader.GetValueAsync(ComLib.ODList.HaveCodeAddr)
                              End Function).Unwrap()
    End Sub

#End Region

#Region "Change Channel and Plot X-Y "
    Public Delegate Sub ChangeChEventHandler(P() As Scope_Chart.Control_Type)
    Public Delegate Sub PlotXYEventHandler(Data As Scope_Chart.ChartData_Type)
    Public Delegate Sub ScopeStopEventHandler()
    Public Delegate Sub Set_ChartEventHandler(Chart_P As Scope_Chart.Chart_Type)

#End Region

#Region "Enum Type"
    ''' <summary>
    ''' Idle is -1 for no acquisition; Rolling and Scroll take 1 and 2 implicitly after Normal.
    ''' </summary>
    Public Enum ScopeType : Idle = -1 : Normal = 0 : Rolling : Scroll : End Enum
    Public Enum PPmoveType : Null = 0 : Relative = 1 : Absolute = 2 : End Enum
    Public Enum targetReachType : SendRequest = 0 : WaitingReach = 1 : Reached = 2 : End Enum

#End Region

End Class
