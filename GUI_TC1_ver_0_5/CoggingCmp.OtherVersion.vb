' Samples drive feedback on a timer to build a cogging profile. Each sample's compensation angle
' picks one of 360 bins, and the scaled torque reading is averaged into that bin. The chart is
' then redrawn from every bin average with a symmetric range. A progress bar tracks movement from
' the start position toward the target. Motion settings are stored in fields and later written
' back by one method, so its save call must come first.
Imports System.Windows.Forms
Imports System.Threading
Imports System.Threading.Tasks
Imports ComLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CoggingCmp
    Inherits Form
    Implements IActivate
#Region "Controls Helper"
    Private _chartControl As Controls.ChartControl

#End Region
#Region "Move test Progress variables"
    ''' <summary>
    ''' One accumulator per whole-number angle bin 0–359; the chart plots each bin's average.
    ''' </summary>
    Dim CoggingPointsArr(359) As CoggingPoint
#End Region
#Region "IActivate Interface Properties"
    Private _name As String = "TabCloggingCmp"
    Public Property Name As String Implements IActivate.Name
        Get
            Return _name
        End Get
        Set(value As String)
            Me._name = value
        End Set
    End Property
#End Region
#Region "Chart Variables"
    Private _chartTimerWatch As Stopwatch
    Private _chartThread As Thread
    Private _chartTickCount As Integer
    
#End Region
#Region "Form Functions"
    ''' <summary>
    ''' The timerDone flag keeps a new tick from starting while the previous one is still awaiting
    ''' reads; a timeCount of -1 stops sampling and time counting but still lets the flag cycle.
    ''' </summary>
    Private Async Sub UpdateCoggingChart()
        If timerDone Then
            timerDone = False
            Task_CoggingCompensation_Theta = ModuleDataReader.GetValueAsync(ODList.CoggingCompensation_Theta)
            Task_CurFdb = ModuleDataReader.GetValueAsync(ODList.TorqueActualValue)
            Task_PosFdb = ModuleDataReader.GetValueAsync(ODList.PositionActualValue)
            Dim theta As Double = CDbl(Await Task_CoggingCompensation_Theta)
            Dim current As Double = CDbl(Await Task_CurFdb)
            ' Theta is scaled by 180 over the constant and rounded to a whole number, which then
            ' serves as the bin index.
            theta = Math.Round(theta * 180 / 3.141592502593994)
            ' The raw torque reading is taken per 1000 of continuousCurrent, so a reading of 500
            ' with continuousCurrent 2 gives 1.
            current = current / 1000 * continuousCurrent
            If theta < 360 AndAlso timeCount <> -1 Then
                currentPos = CInt(Await Task_PosFdb)
                Dim pos As Single = CSng(Math.Round((currentPos - startPos) * ModuleUnit.CntToUnit_P, 1))
                ' Clamps overshoot in either direction so the bar stops at 100 percent: with
                ' targetPos 100, a measured 103.2 becomes 100.
                If (pos > 0 AndAlso pos >= targetPos) OrElse (pos < 0 AndAlso pos <= targetPos) Then
                    pos = targetPos
                End If
                ModuleCrossThreads.XpProgressBarPosition(pbMoveProgress, CInt(pos / targetPos * 100), False)
                ModuleCrossThreads.ControlText(pbMoveProgress, Math.Round(pos) & " / " & targetPos)
                CoggingPointsArr(CInt(theta)).add(current, False)
                ChartCogging.Series(0).Points.Clear()
                For i As Integer = 0 To 359
                    ModuleCrossThreads.chartSeriesAddXY(ChartCogging, i, CoggingPointsArr(i).avg(), 0)
                Next
                Dim maxValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMaxByValue().YValues(0))
                Dim minValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMinByValue().YValues(0))
                ' The range is the larger absolute extreme rounded up to a tenth: extremes 0.23
                ' and -0.18 give ceil(2.3) = 3, so the chart spans 0.3.
                Dim range As Integer = CInt(Math.Ceiling(Math.Max(maxValue, minValue) * 10))
                changeChartRange(ChartCogging, CSng(Math.Round(range * 0.1, 2)), 0)
            End If
            If timeCount <> -1 Then
                timeCount += Timer1.Interval
            End If
            timerDone = True
        End If
    End Sub

    ''' <summary>
    ''' With save True, the five reads start together and are awaited afterwards. With save False,
    ''' the stored mode and target are written back, and profile values are written only when
    ''' nonzero, so a saved zero leaves the drive's setting unchanged.
    ''' </summary>
    Private Async Function SaveRestoreMotorSettings(save As Boolean) As Task
        If save Then
            Dim taskMode As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.ModesOfOperationDisplay)
            Dim taskTargetPos As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.TargetPosition)
            Dim taskVelocity As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.ProfileVelocity)
            Dim taskAcceleration As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.ProfileAcceleration)
            Dim taskDeceleration As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.ProfileDeceleration)
            lastMotorMode = CType(Await taskMode, ModuleMotorControl.ModeOfOperation)
            lastTargetPos = CSng(Await taskTargetPos)
            lastVelocity = CSng(Await taskVelocity)
            lastAcceleration = CSng(Await taskAcceleration)
            lastDeceleration = CSng(Await taskDeceleration)
        Else
            agent.Write(ODList.ModesOfOperation, lastMotorMode)
            agent.Write(ODList.TargetPosition, lastTargetPos)
            If lastVelocity <> 0 Then
                agent.Write(ODList.ProfileVelocity, lastVelocity)
            End If
            If lastAcceleration <> 0 Then
                agent.Write(ODList.ProfileAcceleration, lastAcceleration)
            End If
            If lastDeceleration <> 0 Then
                agent.Write(ODList.ProfileDeceleration, lastDeceleration)
            End If
        End If
    End Function
#End Region
End Class
