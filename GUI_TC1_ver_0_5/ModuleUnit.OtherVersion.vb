' Computes the factors that turn controller counts into user units and back for position, velocity
' and acceleration, along with the unit label strings, from values read off the connected
' controller. LoadInitalUnitValuesAsync sets them once the controller is connected,
' UpdateUnitConvertionFactors recomputes them when a unit is chosen, and InitMototType loads the
' motor type. All three write shared module-level fields. Revisions with ControlFunction above 5
' use counts per mechanical cycle or counts per meter, depending on motor type. Older revisions
' use the encoder calibration value and are treated as linear.
Imports System.IO.Ports
Imports TabControlEx
Imports System.Math
Imports System.Text
Imports System.Xml.Serialization
Imports ComLib
Imports ComLib.ComSegments
Imports ComLib.Enumarations
Imports System.Windows.Forms.DataVisualization.Charting


Module ModuleUnit

    ''' <summary>
    ''' Initialize Controller data with default values. This task is performed after Controller is connected to the PC. 
    ''' </summary>
    Async Function LoadInitalUnitValuesAsync() As Task

        encRes = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.ENCODER_CALIBRATION_A) 'SPECIFIES the encoder step size per mm (actual value = PTc.Q[17] * 50.0f)
        ' The two factors are reciprocals. For example, encRes 50 gives cntToUnit 0.00005 (mm per
        ' count) and unitToCnt 20000.
        cntToUnit = encRes / 1000000.0F
        unitToCnt = 1000000.0F / encRes

        ' The same factor serves position, velocity and acceleration on older controllers; newer
        ' controllers overwrite these below.
        cntToUnitP = cntToUnit
        cntToUnitV = cntToUnit
        cntToUnitA = cntToUnit

        unitToCntP = unitToCnt
        unitToCntV = unitToCnt
        unitToCntA = unitToCnt


        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then 'This code only will be executed if RS90 controller is connected

            cntPerMechCyc = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.COUNTS_PER_MECH_CYCLE)
            cntPerMtr = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.COUNTS_PER_METER_LINEAR)
            motType = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.DEFAULT_MOTOR_TYPE)

            ' Linear factors always start in millimetres here, whatever unit was selected before.
            meterToU = 1000

            If motType = MotorType.Rotary Then
                ' Rotary position is in degrees, while velocity and acceleration are in
                ' revolutions per second. For example, 4096 counts per cycle gives about 0.0879
                ' deg and 1/4096 rev per count.
                cntToUnitP = CSng(360 / cntPerMechCyc)
                cntToUnitV = CSng(1 / cntPerMechCyc)
                cntToUnitA = CSng(1 / cntPerMechCyc)

                unitToCntP = CSng(cntPerMechCyc / 360)
                unitToCntV = CSng(cntPerMechCyc)
                unitToCntA = CSng(cntPerMechCyc)

                unitToCnt = CSng(cntPerMechCyc)

                unitStrA = "RPS/s"
                unitStrV = "RPS"
                unitStrP = "deg"
            Else
                ' For example, 1,000,000 counts per meter gives 1000 / 1,000,000 = 0.001 mm per
                ' count.
                cntToUnitP = CSng(meterToU / cntPerMtr)
                cntToUnitV = CSng(meterToU / cntPerMtr)
                cntToUnitA = CSng(meterToU / cntPerMtr)

                unitToCntP = CSng(cntPerMtr / meterToU)
                unitToCntV = CSng(cntPerMtr / meterToU)
                unitToCntA = CSng(cntPerMtr / meterToU)

                unitToCnt = CSng(cntPerMtr / meterToU)
            End If
        End If

        ' On older controllers motType is not read in this function, so it keeps whatever value it
        ' already holds.
        ChangeMotorType(motType)

    End Function

    ''' <summary>
    ''' Updates conversion factors after unit is changed. 
    ''' </summary>
    ''' <param name="unit">Selected unit</param>
    ''' <remarks></remarks>
    Async Sub UpdateUnitConvertionFactors(ByVal unit As ModuleUnit.UnitType)
        ' curUnit is stored before branching, so it reflects the selection on every path.
        curUnit = unit

        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then 'This code only will be executed if RS90 controller is connected

            ' This path reuses cntPerMechCyc cached by LoadInitalUnitValuesAsync and does not
            ' re-read it, so that function must have run first.
            If unit = UnitType.deg Then
                cntToUnitP = CSng(360 / cntPerMechCyc)
                cntToUnitV = CSng(1 / cntPerMechCyc)
                cntToUnitA = CSng(1 / cntPerMechCyc)

                unitToCntP = CSng(cntPerMechCyc / 360)
                unitToCntV = CSng(cntPerMechCyc)
                unitToCntA = CSng(cntPerMechCyc)

                unitToCnt = CSng(cntPerMechCyc)
                unitStrP = "deg"
                unitStrV = "RPS"
                unitStrA = "RPS/s"
            Else
                ' A unit outside these three cases leaves meterToU and the labels unchanged, so
                ' the factors below are rebuilt from the previous meterToU.
                Select Case curUnit
                    Case UnitType.mm
                        meterToU = 1000
                        unitStrP = "mm"
                        unitStrV = "mm/s"
                        unitStrA = "mm/s²"

                    Case UnitType.um
                        meterToU = 1000000
                        unitStrP = "um"
                        unitStrV = "um/s"
                        unitStrA = "um/s²"
                    Case UnitType.nm
                        meterToU = 1000000000
                        unitStrP = "nm"
                        unitStrV = "nm/s"
                        unitStrA = "nm/s²"
                End Select

                ' For example, um with 1,000,000 counts per meter gives 1,000,000 / 1,000,000 = 1
                ' um per count.
                cntToUnitP = CSng(meterToU / cntPerMtr)
                cntToUnitV = CSng(meterToU / cntPerMtr)
                cntToUnitA = CSng(meterToU / cntPerMtr)

                unitToCntP = CSng(cntPerMtr / meterToU)
                unitToCntV = CSng(cntPerMtr / meterToU)
                unitToCntA = CSng(cntPerMtr / meterToU)

                unitToCnt = CSng(cntPerMtr / meterToU)
            End If

        Else
            ' Because this is an Async Sub the caller cannot await it, and the factors change only
            ' after this read completes.
            encRes = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.ENCODER_CALIBRATION_A) 'SPECIFIES the encoder step size per mm (actual value = PTc.Q[17] * 50.0f)

            ' With encRes 50, the results are 0.00005 mm, 0.05 um or 50 nm per count. A deg
            ' selection matches no case, so the earlier cntToUnit and unitToCnt are copied
            ' unchanged.
            Select Case curUnit 'update conversion factors for selected unit basing on encoder resolution value
                Case UnitType.mm

                    cntToUnit = encRes / 1000000.0F
                    unitToCnt = 1000000.0F / encRes
                    meterToU = 1000
                    unitStrP = "mm"
                    unitStrV = "mm/s"
                    unitStrA = "mm/s²"

                Case UnitType.um
                    cntToUnit = encRes / 1000.0F
                    unitToCnt = 1000.0F / encRes
                    meterToU = 1000000
                    unitStrP = "um"
                    unitStrV = "um/s"
                    unitStrA = "um/s²"

                Case UnitType.nm
                    cntToUnit = encRes
                    unitToCnt = 1 / encRes
                    meterToU = 1000000000
                    unitStrP = "nm"
                    unitStrV = "nm/s"
                    unitStrA = "nm/s²"

            End Select

            cntToUnitP = cntToUnit
            cntToUnitV = cntToUnit
            cntToUnitA = cntToUnit

            unitToCntP = unitToCnt
            unitToCntV = unitToCnt
            unitToCntA = unitToCnt


        End If

    End Sub


    ''' <summary>
    ''' Load Motor type (Linear/Rot).
    ''' </summary>
    ''' <remarks></remarks>
    Async Sub InitMototType()

        ' Older revisions are always treated as linear, without reading the controller.
        If ModuleReadOnlyData.Revisions.ControlFunction <= 5 Then
            motType = MotorType.Linear
        Else
            motType = Await ModuleDataReader.GetValueAsync(ComSegments.Servo.DEFAULT_MOTOR_TYPE)
        End If

    End Sub


    End Module
