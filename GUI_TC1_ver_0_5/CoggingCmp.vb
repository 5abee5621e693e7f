Imports ComLib.Enums
Imports TableLayoutPanel_Demo
Imports ComLib.Extension
Imports ComLib.Collection
Imports ComLib.DataTransferObjects
Imports System.IO.Ports
Imports ComLib
Imports ComLib.Collection.Collections
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CoggingCmp
    Inherits System.Windows.Forms.Form
    Implements IActivate
    ''' <summary>
    ''' Single keeps about seven significant digits, so this value already uses the type's full
    ''' precision.
    ''' </summary>
    Const Pi As Single = 3.1415926

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlParameter As System.Windows.Forms.Panel
    Friend WithEvents tlpDFTSelectOrderCount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOrderColumn As System.Windows.Forms.Label
    Friend WithEvents cbbOrderRange As System.Windows.Forms.ComboBox

#Region "*** Declaration  "
    ''' <summary>
    ''' WithEvents lets this form's handlers receive the agent's events. The field initializer runs
    ''' before the constructor body, so the agent is set before InitializeComponent.
    ''' </summary>
    Private WithEvents agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance

    ''' <summary>
    ''' VB array bounds are upper indices, so this gives two slots, 0 and 1.
    ''' </summary>
    Dim radioButtons(1) As RadioButton
    ''' <summary>
    ''' Slot of each move-profile radio button in radioButtons. It equals the button's Tag, the
    ''' profile value written to and read from the drive.
    ''' </summary>
    Private Enum OrderNumber
        None = 0
        Harmonic = 1
    End Enum
    ''' <summary>
    ''' Upper bound 2 gives three entries, the same count as the three Order/Amp/Phase/ShiftFactor
    ''' text box rows.
    ''' </summary>
    Dim cogging(2) As Cogging_Type
    ''' <summary>
    ''' 360 slots, indexed 0 to 359.
    ''' </summary>
    Dim CoggingPointsArr(359) As collectingData

    Dim continuousCurrent As Single = 0
    ''' <summary>
    ''' Starts unsignaled, so waiters block until Set is called. It stays signaled until Reset is
    ''' called.
    ''' </summary>
    Dim motorOnEvent As New System.Threading.ManualResetEvent(False)

    ''' <summary>
    ''' Also 360 slots (0 to 359), the same length as CoggingPointsArr.
    ''' </summary>
    Dim coggingCompensation(359) As Double
    Dim orderRange As Integer = 16
    Dim startPos As Integer = 0


    '******TASK****************************
    'v-Task function Creating
    Private requestTime As Single = 0  'task function: the time at didn't receive data
    Dim moveCnt As Double = 0
    Dim vmCnt As Double = 0
    Dim accCnt As Double = 0
    Dim currentPos As Int32 = 0
    Dim targetPos As Double = 0
    'v-Task based on Timer
    Private timerDone As Boolean = True
    Private timeCount As Int32 = -1
    Private timerMax As Single = -1
    Private timerMin As Single = 1

    ' v-Task save to Class
    Dim Task_CoggingCompensation_Theta As System.Threading.Tasks.Task(Of Object) = Nothing
    ''' <summary>
    ''' These stay Nothing until a task is started, so check for Nothing before waiting on one or
    ''' reading its Result.
    ''' </summary>
    Dim Task_CurFdb As System.Threading.Tasks.Task(Of Object) = Nothing
    Dim Task_PosFdb As System.Threading.Tasks.Task(Of Object) = Nothing
    '**************


    Private DFTresult()() As Double
    ''' <summary>
    ''' Upper bound 4 gives five entries.
    ''' </summary>
    Dim topIndex(4) As Double


    ' New Define

    Private lastMotorMode As ModuleMotorControl.ModeOfOperation = ModuleMotorControl.ModeOfOperation.ProfilePosition
    Dim lastTargetPos As Single = 0
    Dim lastVelocity As Single = 0
    Dim lastAcceleration As Single = 0
    Dim lastDeceleration As Single = 0

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because every WithEvents
    ''' control is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if disposing the components throws.
        Try
            ' components may never have been assigned, and when disposing is False only unmanaged
            ' cleanup belongs here.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
