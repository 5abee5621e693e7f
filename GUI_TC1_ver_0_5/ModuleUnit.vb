' Keeps the GUI's unit state for position, velocity and acceleration: the UnitType chosen for
' each, the factors that turn drive counts into that unit and back, and the label shown with it.
' InitUnit and ChangeMotorType pick units from the motor type and the saved My.Settings. They then
' call ChangePositionUnit, ChangeVelocityUnit and ChangeAccelerationUnit, which read count
' resolutions through ModuleDataReader, recompute the factors, store the choice in My.Settings and
' save it. When ModuleReadOnlyData.Revisions.ControlFunction is 5 or less, a single feedback
' resolution in nm per count sets the factors instead. Other code reads the results through the
' read-only properties.
Imports ComLib
Public Module ModuleUnit
    ''' <summary>
    ''' Used only to check whether the serial link is up before InitUnit decides whether to read.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance

#Region "Enums"
    Public Enum EncFdbType
        AB = 0
        SinCos
        BiSSUni
        TAMAGAWA
        EnDAT
        Resolver
        Nikon
        EventLimit
    End Enum

    ''' <summary>
    ''' InitUnit and GetMotorType cast the drive's motor type value straight to this enum, so
    ''' Linear=0, Rotary=1 and Rotary_Dual=2 must match the drive's numbering.
    ''' </summary>
    Public Enum MotorType
        Linear
        Rotary
        Rotary_Dual
    End Enum

    ''' <summary>
    ''' Each value's number indexes the UnitShowing_* label arrays (count=0 up to Rad=5), so
    ''' reordering or inserting values shifts every label.
    ''' </summary>
    Public Enum UnitType
        count
        mm
        um
        nm
        degree
        Rad
    End Enum
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns the enum name, for example "mm" or "degree", not the display label held in
    ''' UnitStr_P.
    ''' </summary>
    Public ReadOnly Property CurrentPositionUnit As String
        Get
            Return curPositionUnit.ToString()
        End Get
    End Property
    Public ReadOnly Property CurrentVelocityUnit As String
        Get
            Return curVelocityUnit.ToString()
        End Get
    End Property
    Public ReadOnly Property CurrentAccelerationUnit As String
        Get
            Return curAccelerationUnit.ToString()
        End Get
    End Property
    Public ReadOnly Property CntPerMechCycle As UInteger
        Get
            Return cntPerMechCyc
        End Get
    End Property
    Public ReadOnly Property CntPerMeter As UInteger
        Get
            Return cntPerMtr
        End Get
    End Property
    ''' <summary>
    ''' Narrows the shared meterToU to Single; it holds whichever of 1000, 1e6 or 1e9 the latest
    ''' linear unit change set, whether that change was for position, velocity or acceleration.
    ''' </summary>
    Public ReadOnly Property MeterToUnit As Single
        Get
            Return CSng(meterToU)
        End Get
    End Property
    'get current motor type
    Public ReadOnly Property MotTyp As MotorType
        Get
            Return motType
        End Get
    End Property
    ' get storaged unit precision
    Public ReadOnly Property UnitPrecision As Dictionary(Of String, Integer)
        Get
            ' Hands out the module's own dictionary object, so entries any caller adds or changes
            ' are seen by every other reader.
            Return unitPrecisions
        End Get
    End Property

#Region "btn conversion"
    ''' <summary>
    ''' Multiply a raw count by this to get the current position unit; UnitToCnt_P is always its
    ''' reciprocal, and both are 1 for count.
    ''' </summary>
    Public ReadOnly Property CntToUnit_P As Single
        Get
            Return cntToUnitP
        End Get
    End Property
    Public ReadOnly Property CntToUnit_V As Single
        Get
            Return cntToUnitV
        End Get
    End Property
    Public ReadOnly Property CntToUnit_A As Single
        Get
            Return cntToUnitA
        End Get
    End Property

    Public ReadOnly Property UnitToCnt_P As Single
        Get
            Return unitToCntP
        End Get
    End Property
    Public ReadOnly Property UnitToCnt_V As Single
        Get
            Return unitToCntV
        End Get
    End Property
    Public ReadOnly Property UnitToCnt_A As Single
        Get
            Return unitToCntA
        End Get
    End Property
#End Region

#Region "Unit for different type of user data"
    Public ReadOnly Property UnitStr_P As String
        Get
            Return unitStrP
        End Get
    End Property
    Public ReadOnly Property UnitStr_V As String
        Get
            Return unitStrV
        End Get
    End Property
    Public ReadOnly Property UnitStr_A As String
        Get
            Return unitStrA
        End Get
    End Property
#End Region
#End Region

#Region "Procedures for changing unit"
    ''' <summary>
    ''' Only updates the cached counts per meter; no factor is recomputed here, and the Change*Unit
    ''' methods replace this with the drive's value when they next take a linear unit.
    ''' </summary>
    Public Sub ChangeLinearResolution(ByVal LinearS As UInt32)
        Dim StructNumber = LinearS
        ' The value is copied to a local and stored at once, so a read right after the call
        ' sees the new value.
        cntPerMtr = StructNumber
    End Sub
    ''' <summary>
    ''' Only updates the cached counts per mechanical cycle; the degree and Rad paths of the
    ''' Change*Unit methods read it again from the drive.
    ''' </summary>
    Public Sub ChangeRotaryResolution(ByVal RotS As UInt32)
        Dim StructNumber = RotS
        cntPerMechCyc = StructNumber
    End Sub

#Region "Changing display unit"
    Public Sub ChangeMotorType(ByVal Mtype As MotorType)
        Dim ismotor_type_change As Boolean = False
        If Not Mtype = MotTyp Then 'check this because if next time the user use the same motor type, Factory Menu should not change unit.
            ismotor_type_change = True
        End If
        ' Stored before the branches so that MotTyp, read inside the Change*Unit calls below,
        ' already gives the new type.
        motType = Mtype
        ' At ControlFunction 5 or less, every call resets all three units to mm, whether or not
        ' the type changed.
        If Not ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            curPositionUnit = UnitType.mm
            curVelocityUnit = UnitType.mm
            curAccelerationUnit = UnitType.mm
        ElseIf motType = MotorType.Rotary Then
            If ismotor_type_change Then
                curPositionUnit = UnitType.degree
                curVelocityUnit = UnitType.degree
                curAccelerationUnit = UnitType.degree
            End If
        Else
            If ismotor_type_change Then
                curPositionUnit = UnitType.mm
                curVelocityUnit = UnitType.mm
                curAccelerationUnit = UnitType.mm
            End If

        End If
        ' Runs even when no unit changed, so the factors are refreshed from the drive; these are
        ' Async Subs, so this method returns before their awaited reads finish and the new factors
        ' appear later.
        ChangePositionUnit(curPositionUnit)
        ChangeVelocityUnit(curVelocityUnit)
        ChangeAccelerationUnit(curAccelerationUnit)
    End Sub
#End Region

    ''' <summary>
    ''' Truncates value toward zero to precision decimals and returns it as a string, never
    ''' returning zero unless acceptZero is set. Example: 1.23456 with precision 2 is rounded at 6
    ''' digits, 123.456 is cut to 123, giving "1.23"; -1.239 gives "-1.23" because Fix cuts toward
    ''' zero.
    ''' </summary>
    Public Function DecimalRounding(ByVal value As Double, ByVal precision As UShort, Optional ByVal acceptZero As Boolean = False) As String
        'round ( value , precision + 4) , then we check if the smallest unit of precision == 0 , if yes we can accept 0 later.
        Dim inputValue As Double = Val(value)
        ' The four extra digits remove binary noise before the cut: 0.1299999999 at precision 2
        ' rounds to 0.13 and gives "0.13", while without it Fix would give 0.12.
        inputValue = Math.Round(inputValue, precision + 4)
        Dim tempValue As Double = CType(inputValue.ToString, Double)
        If (tempValue * Math.Pow(10, precision)) > Double.MaxValue OrElse (tempValue * Math.Pow(10, precision)) < Double.MinValue Then
            Return CType(Math.Round(tempValue, precision), String)
        End If
        ' Example: 0.00004 with precision 3 gives 0.04, which is cut to 0, so the result is "0"
        ' with acceptZero or the smallest step "0.001" without it.
        If Fix(tempValue * Math.Pow(10, precision)) / Math.Pow(10, precision) = 0.0 Then 'Fix() cuts off the digits beyond the precision
            If acceptZero Then
                ' The Integer 0 converts to the string "0" on return.
                Return CInt(0)
            Else
                Return CType(1 / Math.Pow(10, precision), String)
            End If
        Else
            Return CType(Fix(tempValue * Math.Pow(10, precision)) / Math.Pow(10, precision), String)
        End If
    End Function

    ''' <summary>
    ''' This function is called when the system is initialized
    ''' Every affected modules should call ModuleUnit.UnitPrecision when the
    ''' Factory Menu, ComLib.MyMonitor, ComLib.ConfigurationDataComLib are loaded/called
    ''' </summary>
    ''' <remarks></remarks>
    Public Async Sub InitUnit()
        ' When not connected and ModuleOfflineReader.offlineEmptyCheck is true, returns before any
        ' read, leaving units and factors as they were.
        If Not agent.IsConnected Then
            If ModuleOfflineReader.offlineEmptyCheck Then Return
        End If

        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
            cntPerMtr = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMtr), UInt32)
            motType = CType(Await ModuleDataReader.GetValueAsync(ODList.FmMotType), MotorType)
            ' Starting value for mm; the linear Change*Unit paths overwrite it for um or nm.
            meterToU = 1000
            ' Only Rotary restores the Rotary* settings; Linear and Rotary_Dual both restore the
            ' Linear* ones.
            If motType = MotorType.Rotary Then
                curPositionUnit = CType(My.Settings.RotaryPosUnit, UnitType)
                curVelocityUnit = CType(My.Settings.RotaryVelUnit, UnitType)
                curAccelerationUnit = CType(My.Settings.RotaryAccUnit, UnitType)
                ' These Async Subs are not awaited, so InitUnit reaches its end before the factors
                ' are updated.
                ChangePositionUnit(curPositionUnit)
                ChangeVelocityUnit(curVelocityUnit)
                ChangeAccelerationUnit(curAccelerationUnit)
            Else
                curPositionUnit = CType(My.Settings.LinearPosUnit, UnitType)
                curVelocityUnit = CType(My.Settings.LinearVelUnit, UnitType)
                curAccelerationUnit = CType(My.Settings.LinearAccUnit, UnitType)
                ChangePositionUnit(curPositionUnit)
                ChangeVelocityUnit(curVelocityUnit)
                ChangeAccelerationUnit(curAccelerationUnit)
            End If
        Else
            ' At ControlFunction 5 or less the motor type is not read from the drive and is taken
            ' as Linear.
            motType = MotorType.Linear
            curPositionUnit = CType(My.Settings.LinearPosUnit, UnitType)
            curVelocityUnit = CType(My.Settings.LinearVelUnit, UnitType)
            curAccelerationUnit = CType(My.Settings.LinearAccUnit, UnitType)
            ChangePositionUnit(curPositionUnit)
            ChangeVelocityUnit(curVelocityUnit)
            ChangeAccelerationUnit(curAccelerationUnit)
        End If
    End Sub

#Region "Change unit under Chinese slang and conversion !!>.<!!"
#Region "change position, velocity acceleration units:"

    ''' <summary>
    ''' Sets the position unit, recomputes cntToUnitP and unitToCntP from a fresh drive read,
    ''' updates the label and saves the choice. Example in degrees with cntPerMechCyc=10000:
    ''' 360/10000 gives 0.036 deg per count, and 10000/360 gives about 27.78 counts per degree. A
    ''' zero resolution gives Infinity, not an exception, because / divides as Double.
    ''' </summary>
    Public Async Sub ChangePositionUnit(ByVal type As UnitType)
        curPositionUnit = type
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            Select Case curPositionUnit
                Case UnitType.degree
                    My.Settings.RotaryPosUnit = curPositionUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitP = CType(360 / cntPerMechCyc, Single)
                    unitToCntP = CType(cntPerMechCyc / 360, Single)
                    unitStrP = UnitShowing_Position(CInt(curPositionUnit))
                Case UnitType.Rad
                    My.Settings.RotaryPosUnit = curPositionUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitP = CType(2 * Math.PI / cntPerMechCyc, Single)
                    unitToCntP = CType(cntPerMechCyc / (2 * Math.PI), Single)
                    unitStrP = UnitShowing_Position(CInt(curPositionUnit))
                ' Counts need no drive read; the choice is saved under the rotary or linear
                ' setting according to the current motor type, so motType must already be set.
                Case UnitType.count
                    cntToUnitP = 1
                    unitToCntP = 1
                    unitStrP = UnitShowing_Position(CInt(curPositionUnit))
                    If ModuleUnit.MotTyp = MotorType.Rotary Then
                        My.Settings.RotaryPosUnit = curPositionUnit
                    Else
                        My.Settings.LinearPosUnit = curPositionUnit
                    End If


                ' Reached by mm, um and nm. Example: cntPerMtr=1000000 in mm gives 1000/1000000 =
                ' 0.001 mm per count and 1000 counts per mm.
                Case Else
                    My.Settings.LinearPosUnit = curPositionUnit
                    cntPerMtr = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMtr), UInt32)
                    Select Case curPositionUnit
                        Case UnitType.mm
                            meterToU = 1000
                        Case UnitType.um
                            meterToU = 1000000
                        Case UnitType.nm
                            meterToU = 1000000000
                    End Select
                    unitStrP = UnitShowing_Position(CInt(curPositionUnit))
                    cntToUnitP = CType(meterToU / cntPerMtr, Single)
                    unitToCntP = CType(cntPerMtr / meterToU, Single)
            End Select
        Else
            ' Here encRes is nm per count. Example: 10 nm in mm gives 10/1000000 = 0.00001 mm per
            ' count and 100000 counts per mm.
            My.Settings.LinearPosUnit = curPositionUnit
            encRes = CType(Await ModuleDataReader.GetValueAsync(ODList.FmFdbkRes), Single) 'in nm
            Select Case curPositionUnit
                Case UnitType.mm
                    cntToUnit = CType(encRes / 1000000, Single)
                    unitToCnt = CType(1000000 / encRes, Single)
                    meterToU = 1000
                Case UnitType.um
                    cntToUnit = CType(encRes / 1000, Single)
                    unitToCnt = CType(1000 / encRes, Single)
                    meterToU = 1000000
                Case UnitType.nm
                    cntToUnit = encRes
                    unitToCnt = CType(1 / encRes, Single)
                    meterToU = 1000000000
            End Select
            unitStrP = UnitShowing_Position(CInt(curPositionUnit))
            ' cntToUnit and unitToCnt are scratch fields shared with the velocity and acceleration
            ' paths that use the same resolution read.
            cntToUnitP = cntToUnit
            unitToCntP = unitToCnt
        End If
        ' Persists the user settings on each call, so ChangeMotorType and InitUnit save three
        ' times.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Mirrors ChangePositionUnit for velocity, except in degree mode, whose label is RPS:
    ''' cntToUnitV is 1/cntPerMechCyc, so with 10000 counts per cycle, 1 count/s reads as 0.0001
    ''' revolutions per second.
    ''' </summary>
    Public Async Sub ChangeVelocityUnit(ByVal type As UnitType)
        curVelocityUnit = type
        'cntperunit ratio
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            Select Case curVelocityUnit
                Case UnitType.degree
                    My.Settings.RotaryVelUnit = curVelocityUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitV = CType(1 / cntPerMechCyc, Single)
                    unitToCntV = CType(cntPerMechCyc, Single)
                    unitStrV = UnitShowing_Velocity(CInt(curVelocityUnit))
                Case UnitType.Rad
                    My.Settings.RotaryVelUnit = curVelocityUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitV = CType(2 * Math.PI / cntPerMechCyc, Single)
                    unitToCntV = CType(cntPerMechCyc / (2 * Math.PI), Single)
                    unitStrV = UnitShowing_Velocity(CInt(curVelocityUnit))
                Case UnitType.count
                    cntToUnitV = 1
                    unitToCntV = 1
                    unitStrV = UnitShowing_Velocity(CInt(curVelocityUnit))
                    If ModuleUnit.MotTyp = MotorType.Rotary Then
                        My.Settings.RotaryVelUnit = curVelocityUnit
                    Else
                        My.Settings.LinearVelUnit = curVelocityUnit
                    End If
                ' The linear factors equal the position ones, because a per-second rate scales the
                ' same way as a distance.
                Case Else
                    My.Settings.LinearVelUnit = curVelocityUnit
                    cntPerMtr = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMtr), UInt32)
                    Select Case curVelocityUnit
                        Case UnitType.mm
                            meterToU = 1000
                        Case UnitType.um
                            meterToU = 1000000
                        Case UnitType.nm
                            meterToU = 1000000000
                    End Select
                    unitStrV = UnitShowing_Velocity(CInt(curVelocityUnit))
                    cntToUnitV = CType(meterToU / cntPerMtr, Single)
                    unitToCntV = CType(cntPerMtr / meterToU, Single)
            End Select
        Else
            My.Settings.LinearVelUnit = curVelocityUnit
            ' Same feedback-resolution scaling as the position path, applied to a per-second rate.
            encRes = CType(Await ModuleDataReader.GetValueAsync(ODList.FmFdbkRes), Single)
            Select Case curVelocityUnit
                Case UnitType.mm
                    cntToUnit = CType(encRes / 1000000, Single)
                    unitToCnt = CType(1000000 / encRes, Single)
                    meterToU = 1000
                Case UnitType.um
                    cntToUnit = CType(encRes / 1000, Single)
                    unitToCnt = CType(1000 / encRes, Single)
                    meterToU = 1000000
                Case UnitType.nm
                    cntToUnit = encRes
                    unitToCnt = CType(1 / encRes, Single)
                    meterToU = 1000000000
            End Select
            unitStrV = UnitShowing_Velocity(CInt(curVelocityUnit))
            cntToUnitV = cntToUnit
            unitToCntV = unitToCnt
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Same as ChangeVelocityUnit per second squared; in degree mode the factor is again
    ''' revolutions per count, labelled RPS/s, not degrees.
    ''' </summary>
    Public Async Sub ChangeAccelerationUnit(ByVal type As UnitType)
        curAccelerationUnit = type
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            Select Case curAccelerationUnit
                Case UnitType.degree
                    My.Settings.RotaryAccUnit = curAccelerationUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitA = CType(1 / cntPerMechCyc, Single)
                    unitToCntA = CType(cntPerMechCyc, Single)
                    unitStrA = UnitShowing_Acceleration(CInt(curAccelerationUnit))
                Case UnitType.Rad
                    My.Settings.RotaryAccUnit = curAccelerationUnit
                    cntPerMechCyc = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMechCyc), UInt32)
                    cntToUnitA = CType(2 * Math.PI / cntPerMechCyc, Single)
                    unitToCntA = CType(cntPerMechCyc / (2 * Math.PI), Single)
                    unitStrA = UnitShowing_Acceleration(CInt(curAccelerationUnit))
                Case UnitType.count
                    cntToUnitA = 1
                    unitToCntA = 1
                    unitStrA = UnitShowing_Acceleration(CInt(curAccelerationUnit))
                    If ModuleUnit.MotTyp = MotorType.Rotary Then
                        My.Settings.RotaryAccUnit = curAccelerationUnit
                    Else
                        My.Settings.LinearAccUnit = curAccelerationUnit
                    End If
                Case Else
                    My.Settings.LinearAccUnit = curAccelerationUnit
                    cntPerMtr = CType(Await ModuleDataReader.GetValueAsync(ODList.FmCntPerMtr), UInt32)
                    ' Writes the shared meterToU, so the last of the three Change calls to finish
                    ' decides what MeterToUnit returns.
                    Select Case curAccelerationUnit
                        Case UnitType.mm
                            meterToU = 1000
                        Case UnitType.um
                            meterToU = 1000000
                        Case UnitType.nm
                            meterToU = 1000000000
                    End Select
                    unitStrA = UnitShowing_Acceleration(CInt(curAccelerationUnit))
                    cntToUnitA = CType(meterToU / cntPerMtr, Single)
                    unitToCntA = CType(cntPerMtr / meterToU, Single)
            End Select
        Else
            My.Settings.LinearAccUnit = curAccelerationUnit
            encRes = CType(Await ModuleDataReader.GetValueAsync(ODList.FmFdbkRes), Single)
            Select Case curAccelerationUnit
                Case UnitType.mm
                    cntToUnit = CType(encRes / 1000000, Single)
                    unitToCnt = CType(1000000 / encRes, Single)
                    meterToU = 1000
                Case UnitType.um
                    cntToUnit = CType(encRes / 1000, Single)
                    unitToCnt = CType(1000 / encRes, Single)
                    meterToU = 1000000
                Case UnitType.nm
                    cntToUnit = encRes
                    unitToCnt = CType(1 / encRes, Single)
                    meterToU = 1000000000
            End Select
            unitStrA = UnitShowing_Acceleration(CInt(curAccelerationUnit))
            cntToUnitA = cntToUnit
            unitToCntA = unitToCnt
        End If
        My.Settings.Save()
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Refreshes only motType, after the awaited read finishes; units and factors are not
    ''' recomputed, so ChangeMotorType or InitUnit is needed for those.
    ''' </summary>
    Public Async Sub GetMotorType()
        If ModuleReadOnlyData.Revisions.ControlFunction > 5 Then
            motType = CType(Await ModuleDataReader.GetValueAsync(ODList.FmMotType), MotorType)
        Else
            motType = MotorType.Linear
        End If
    End Sub
#End Region

#Region "Something that needs to be organized!  String that will be displayed on GUI !"
    'Plotting axis label: Actually this should be lumped with factory monitor, but I set it here for its significance
    Public ReadOnly UnitShowing_Position As String() = {"cnt", "mm", "um", "nm", "deg", "Rad"}
    ''' <summary>
    ''' Indexed by UnitType value like the position labels; degree shows RPS because velocity in
    ''' that mode is scaled to revolutions.
    ''' </summary>
    Public ReadOnly UnitShowing_Velocity As String() = {"cnt/s", "mm/s", "um/s", "nm/s", "RPS", "Rad/s"}
    Public ReadOnly UnitShowing_Acceleration As String() = {"cnt/s²", "mm/s²", "um/s²", "nm/s²", "RPS/s", "Rad/s²"}

    'position
    Private curPositionUnit As UnitType
    ''' <summary>
    ''' Counts per mechanical cycle as last read or set; 0 until then.
    ''' </summary>
    Private cntPerMechCyc As UInt32 = 0
    Private cntPerMtr As UInt32 = 0
    ''' <summary>
    ''' Meters-to-unit multiplier shared by all three quantities.
    ''' </summary>
    Private meterToU As Double = 1
    Private encRes As Single = 1 '# of nm per count!
    Private cntToUnit As Single = 1 ' e.g. res=10nm => 10nm/cnt => meter will be res / 1000000 . 
    Private cntToUnitP As Single = 1
    Private unitToCntP As Single = 1
    ''' <summary>
    ''' Module fields initialise in textual order, so the label arrays above must stay declared
    ''' first or this index would hit Nothing; curPositionUnit starts at count, giving "cnt".
    ''' </summary>
    Private unitStrP As String = UnitShowing_Position(CInt(curPositionUnit))
    'velocity
    Private curVelocityUnit As UnitType
    Private cntToUnitV As Single = 1
    Private unitToCntV As Single = 1
    Private unitStrV As String = UnitShowing_Velocity(CInt(curVelocityUnit))
    'acceleration
    Private curAccelerationUnit As UnitType
    Private cntToUnitA As Single = 1
    Private unitToCntA As Single = 1
    Private unitStrA As String = UnitShowing_Acceleration(CInt(curAccelerationUnit))
    ''' <summary>
    ''' Scratch reciprocal of cntToUnit, set only on the ControlFunction 5 or less paths.
    ''' </summary>
    Private unitToCnt As Single = 1
    ''' <summary>
    ''' Linear until InitUnit, GetMotorType or ChangeMotorType sets it.
    ''' </summary>
    Private motType As MotorType = MotorType.Linear

    ''' <summary>
    ''' Starts empty; nothing in this module adds entries.
    ''' </summary>
    Private unitPrecisions As New Dictionary(Of String, Integer)
#End Region

End Module
