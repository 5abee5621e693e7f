' Starts a trace by saving current settings, subscribing to logger, error and motor-status events,
' and switching the motor on in the mode that matches the trace type. SetTrace does the setup and
' returns. MotorOnStatusHandler then reacts to each status report: on OperationEnabled it applies
' the target for the chosen mode, and on Fault it calls Complete. Prior auxiliary-reference,
' motor-mode and profile values are read into module fields before they are overwritten.
Imports ComLib
Imports Microsoft.Threading.Tasks

Imports System.Windows.Forms.DataVisualization

Partial Module ModuleTrace
    Public Structure Trace_Status
        Public fsm As ModuleScopeLogger.Logger_FSM
        Public Sts As String
        Public Progress As Integer
    End Structure

    Public Event TraceStatusEvent As TraceStatusEventHandler
    Public Delegate Sub TraceStatusEventHandler(c As Trace_Status)

    Public Enum Trace_Mode
        Cur
        Vel
        Pos
    End Enum

    Public Async Sub SetTrace(t_target As Object, t_mode As Trace_Mode)
        ' The current value is captured here before the write of 0 below overwrites it.
        AuxRefEnable = Await GetValueAsync(ODList._3276800)
        preMotorMode = Await GetValueAsync(ODList._6316032)
        agent.Write(ODList._3276800, 0)

        AddHandler ModuleScopeLogger.NewLogData, AddressOf LogData_Handle
        AddHandler ModuleErrorHandler.NewError, AddressOf newErrHandler
        AddHandler ModuleScopeLogger.LogSts, AddressOf LogSts_Handle

        quit = False

        Target = t_target
        Mode = t_mode


        RaiseEvent TraceStatusEvent(New Trace_Status With {.Progress = 0, .fsm = ModuleScopeLogger.Logger_FSM.LogOff, .Sts = "Find Phase"})

        AddHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler

        agent.SetLimitPKT(1)
        Select Case t_mode
            Case Trace_Mode.Cur
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.DirectTorque, True)
            Case Trace_Mode.Vel
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.DirectVelocity, True)
            Case Trace_Mode.Pos
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.ProfilePosition, True)
        End Select
    End Sub

    ''' <summary>
    ''' The three profile values are re-read into the pre* fields on every status report, including
    ''' Fault.
    ''' </summary>
    Private Async Sub MotorOnStatusHandler(c As String)
        preVelPrfl = Await GetValueAsync(ODList._6324480)
        preAccPrfl = Await GetValueAsync(ODList._6324992)
        preDecPrfl = Await GetValueAsync(ODList._6325248)

        If c = "OperationEnabled" Then
            Select Case Mode
                Case Trace_Mode.Cur


                    ' Removing before adding keeps cmd_WriteDataOK subscribed only once across
                    ' repeated status reports.
                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK

                    ' The wave starts at amplitude 0 and keeps the other current wave parameters.
                    ModuleWaveGen.SetWaveParam(New ModuleWaveGen.Wave_Param With {.Amp = 0, .Freq = Wave_Param.Freq, .Offset = Wave_Param.Offset, .WaveMux = Wave_Param.WaveMux, .WaveType = Wave_Param.WaveType})

                    agent.Write(ODList._3219968, CSng(Target))


                    ' Ramps the amplitude in 0.01 steps up to Wave_Param.Amp, with a blocking 5 ms
                    ' sleep after each write. For example, Amp = 2 gives 200 writes and about 1 s
                    ' of sleep. An Amp below 0.01 writes nothing.
                    For i = 1 To Wave_Param.Amp * 100 Step 1
                        agent.Write(ODList._3260928, i / 100)
                        Threading.Thread.Sleep(5)
                    Next

                    Set_Target()
                Case Trace_Mode.Vel


                    ' Only the first OperationEnabled report in velocity mode proceeds. Later
                    ' reports exit while Start_Flag stays True.
                    If Start_Flag = False Then
                        Start_Flag = True
                    Else
                        Exit Sub
                    End If

                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK

                    ModuleWaveGen.SetWaveParam(New ModuleWaveGen.Wave_Param With {.Amp = 0, .Freq = Wave_Param.Freq, .Offset = Wave_Param.Offset, .WaveMux = Wave_Param.WaveMux, .WaveType = Wave_Param.WaveType})


                Case Trace_Mode.Pos
                    ' The three PosP profile values are written before the position move toward
                    ' Target is started.
                    agent.Write(ODList._6324480, PosP.VelPrfl)
                    agent.Write(ODList._6324992, PosP.AccPrfl)
                    agent.Write(ODList._6325248, PosP.DecPrfl)
                    Chk_SetPosParam = True
                    CTWcount = 0
                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    ModuleMotorControl.RunPos(Target, True)

            End Select
        End If
        If c = "Fault" Then
            Complete()
        End If
    End Sub

    Public Complete_Flag As Boolean
    Public Done_Flag As Boolean

End Module
