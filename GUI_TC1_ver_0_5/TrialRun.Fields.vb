Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.Args
Imports System.Threading
Imports System.Math
Imports System.ComponentModel
Imports GUI_TC1_ver_0_5.Preference

Partial Public Class TrialRun
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer

#Region "Properties"
    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Each array has an upper bound of 7, so it holds eight slots, indexes 0 to 7, one per
    ''' channel, matching the other channel arrays.
    ''' </summary>
    Private ChannelBinds(7) As ChannelBind
    Private cbbChannels(7) As ComboBox
    Private txtChannels(7) As TextBox
    Private precision As Integer = 5

    Private PPmovingType As PPmoveType = PPmoveType.Null
    Private lastPPmovingType As PPmoveType = TrialRun.PPmoveType.Null
    Private moveCnt As Short = 0

    Private N As UInt16 = 0 'number of time increment per ramp
    Private M As UInt16 = 0 'number of ramp per cycle
    Private MCyc As UInt16 = 0 'number of cycles
    Private NStep As UInt16 = 0 'number of step at beginning.
    ''' <summary>
    ''' These fields are declared without As, so they are typed Object.
    ''' </summary>
    Public calbr_Parti = 0, calbr_Pow = 0, calbr_Start = 0
    Private calbr_Cycles = 0 'for calibration purpose

    'timer
    Private StayTrialRun As Boolean = False
    Private flag As Boolean = False

    Private dwellTime As Integer = 100
    Private timeCount As Integer = 1000000

    Private targetReach As targetReachType = targetReachType.WaitingReach
    Private movingTarget As Single = 0
    Private targetA As Single = 0
    Private targetB As Single = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose runs in Finally so it still executes if disposing the components
        ' throws.
        Try
            ' components stays Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
