<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control field reachable from any code in the same assembly. WithEvents
    ''' means any method that names the field in a Handles clause is attached to whichever control
    ''' the field currently holds. Assigning a different control to the field moves those handlers
    ''' from the old control to the new one.
    ''' </summary>
    Friend WithEvents lblNikonCRC As System.Windows.Forms.Label
    Friend WithEvents lblNikonOTP As System.Windows.Forms.Label
    Friend WithEvents chkNikonCRC As System.Windows.Forms.CheckBox
    Friend WithEvents chkNikonCable As System.Windows.Forms.CheckBox
    Friend WithEvents chkNikonOTP As System.Windows.Forms.CheckBox
    Friend WithEvents lblTemperatureUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered TableLayoutPanel fields carry no role in their names, so only the layout code
    ''' that fills them shows what each one arranges.
    ''' </summary>
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each check box is a separate field, so its Checked state is read through this field alone.
    ''' Nothing in these declarations ties a check box to the label beside it.
    ''' </summary>
    Friend WithEvents chkBissCWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkBissCError As System.Windows.Forms.CheckBox
    Friend WithEvents chkBissCCRC As System.Windows.Forms.CheckBox
    Friend WithEvents chkBissCCable As System.Windows.Forms.CheckBox
    Friend WithEvents lblBissCWarning As System.Windows.Forms.Label
    Friend WithEvents lblBissCError As System.Windows.Forms.Label
    Friend WithEvents lblBissCCRC As System.Windows.Forms.Label
    Friend WithEvents lblBissCCable As System.Windows.Forms.Label
    Friend WithEvents btnBissCClearError As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each protocol's single-turn offset uses a panel, a TextBox and a Label. TextBox.Text is a
    ''' String, so any offset read from these boxes is text and must be converted before numeric
    ''' use.
    ''' </summary>
    Friend WithEvents tlpBissSTOffset As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtBissSTOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblBissSTOffset As System.Windows.Forms.Label
    Friend WithEvents tlpTamagawaSTOffset As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTamagawaSTOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblTamagawaSTOffset As System.Windows.Forms.Label
    Friend WithEvents tlpEnDatSTOffset As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtEnDat_STOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblEnDat_STOffset As System.Windows.Forms.Label
    Friend WithEvents tlpNikonSTOffset As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtNikonSTOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblNikonSTOffset As System.Windows.Forms.Label
    ''' <summary>
    ''' Buttons raise Click through their WithEvents fields. A handler fires only while its Handles
    ''' clause names a field that holds the control.
    ''' </summary>
    Friend WithEvents btnChangeType As System.Windows.Forms.Button
    Friend WithEvents pnlFeedback As System.Windows.Forms.Panel
    Friend WithEvents txtEncoderType As System.Windows.Forms.TextBox
    Friend WithEvents btnEncoder As System.Windows.Forms.Button
    Friend WithEvents btnResolverStop As System.Windows.Forms.Button
    Friend WithEvents btnResolverSaveFile As System.Windows.Forms.Button
    Friend WithEvents btnSinCosStop As System.Windows.Forms.Button
    Friend WithEvents btnSinCosSaveFile As System.Windows.Forms.Button
    Friend WithEvents txtResolverClockPhase2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabControl shows one TabPage at a time. Controls placed on a hidden page still exist and
    ''' keep their values.
    ''' </summary>
    Friend WithEvents tbcSinCosCalibration As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' These Chart controls come from System.Windows.Forms.DataVisualization.Charting, so the
    ''' project must reference that assembly for this class to compile.
    ''' </summary>
    Friend WithEvents ChartSinCosRadius As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tbcResolverCalibration As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ChartResolverRadius As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

    ''' <summary>
    ''' The Label and CheckBox arrays are plain Private fields without WithEvents, so no Handles
    ''' clause can bind through them. Each array is Nothing until code creates it, and indexing it
    ''' before then throws NullReferenceException.
    ''' </summary>
    Private TAMAGAWAErrorArray As Label()

    Private TAMAGAWACheckBoxArray As CheckBox()

    Private NikonErrorArray As Label()

    Private NikonCheckboxArray As CheckBox()

    Private BissCErrorArray As Label()

    Private BissCCheckboxArray As CheckBox()

    ''' <summary>
    ''' These are Public Const values, so callers copy their text in when they are compiled.
    ''' Changing a value here needs every project that uses it to be rebuilt, or the old text stays
    ''' in those callers.
    ''' </summary>
    Public Const EncAB As String = "Incremental A/B"
    ''' <summary>
    ''' In Visual Basic, comparing a string to these names with = follows Option Compare. That
    ''' setting is Binary by default, so "bISS-C" would not match EncBissC.
    ''' </summary>
    Public Const EncSinCos As String = "Sine/Cosine"
    Public Const EncBissC As String = "BiSS-C"
    Public Const EncTamagawa As String = "Tamagawa"
    Public Const EncEnDat As String = "EnDat"
    Public Const EncNikon As String = "Nikon"
    Public Const EncResolver As String = "Resolver"
    ''' <summary>
    ''' EncUnknown is an ordinary string like the others. Nothing in its declaration stops it from
    ''' equalling text read elsewhere.
    ''' </summary>
    Public Const EncUnknown As String = "Unknown"

    ''' <summary>
    ''' The value is a compile-time constant visible only inside this class.
    ''' </summary>
    Private Const MaxPointCount As Integer = 4999

    'Tasks
    Private Task_CfgReg As Task(Of Object)
    ''' <summary>
    ''' Each task field keeps only the latest Task assigned to it. Assigning a new Task does not
    ''' cancel or wait for the earlier one, which runs on to completion. Until the first assignment
    ''' the field is Nothing, so reading Result or Status before then throws NullReferenceException.
    ''' </summary>
    Private Task_PulseWidthFilterCnt As Task(Of Object)
    ''' <summary>
    ''' Task(Of Object).Result returns Object, so a caller must convert it, for example with CInt or
    ''' DirectCast, to the value's real type. Reading Result blocks the calling thread until the
    ''' task ends, which freezes the form if done on the UI thread. If the task faulted, Result
    ''' throws AggregateException.
    ''' </summary>
    Private Task_Option_Register As Task(Of Object)
    Private Task_Interpolation_Factor As Task(Of Object)
    Private Task_Sine_Offset_Compensation As Task(Of Object)
    Private Task_Cosine_Offset_Compensation As Task(Of Object)
    Private Task_Gain_Compensation As Task(Of Object)
    Private Task_Phase_Compensation As Task(Of Object)
    Private Task_Hysteresis As Task(Of Object)
    Private Task_SinCos_SinADC As Task(Of Object)
    Private Task_SinCos_CosADC As Task(Of Object)
    Private Task_SinCos_SignalA As Task(Of Object)
    Private Task_SinCos_SignalB As Task(Of Object)
    Private Task_SinCos_Theta As Task(Of Object)
    Private Task_SinCos_QEPOffset As Task(Of Object)
    ''' <summary>
    ''' Awaiting one task field tells nothing about any other. Code that needs several values must
    ''' await each one, or combine them with Task.WhenAll.
    ''' </summary>
    Private Task_Fundemental_Cycle_Cnt As Task(Of Object)
    Private Task_Absolute_SerialAbsSTBitLen As Task(Of Object)
    Private Task_Absolute_SerialAbsMTBitLen As Task(Of Object)
    Private Task_Absolute_AbsoluteEncoderOffset As Task(Of Object)
    Private Task_Absolute_AbsoluteSTOffset As Task(Of Object)
    Private Task_BiSSC_OptionReg As Task(Of Object)
    Private Task_BiSSC_BusFrequency As Task(Of Object)
    Private Task_BiSSC_DelayBitLen As Task(Of Object)
    Private Task_BiSSC_CRCBitLen As Task(Of Object)
    Private Task_BiSSC_ErrBitMask As Task(Of Object)
    Private Task_BiSSC_Timeout As Task(Of Object)
    Private Task_EnDAT_OptionReg As Task(Of Object)
    Private Task_EnDAT_BusFrequency As Task(Of Object)
    Private Task_EnDAT_DelayBitLen As Task(Of Object)
    Private Task_EnDAT_Timeout As Task(Of Object)
    Private Task_EnDAT_StatusRegister As Task(Of Object)

    ''' <summary>
    ''' Awaiting a task that has already completed returns its stored result at once without running
    ''' the work again.
    ''' </summary>
    Private Task_TAMAGAWA_OptionReg As Task(Of Object)
    Private Task_TAMAGAWA_ENID As Task(Of Object)
    Private Task_TAMAGAWA_ErrorFlagMask As Task(Of Object)
    Private Task_TAMAGAWA_InitMode As Task(Of Object)
    Private Task_TAMAGAWA_CFgBits As Task(Of Object)
    Private Task_TAMAGAWA_AbsEncSTZeroOffset As Task(Of Object)

    ''' <summary>
    ''' A task left faulted and never awaited or read keeps its exception unobserved. Its field
    ''' still holds it until the next assignment.
    ''' </summary>
    Private Task_EncErrorEventLimit_QuadraturePhaseError As Task(Of Object)
    Private Task_EncErrorEventLimit_BysBusy As Task(Of Object)
    Private Task_EncErrorEventLimit_Checksum As Task(Of Object)
    Private Task_EncErrorEventLimit_EncoderStatusMask As Task(Of Object)

    ''' <summary>
    ''' Reading Status does not block, so it can be checked on the UI thread before choosing whether
    ''' to await.
    ''' </summary>
    Private Task_Resolver_OptionReg As Task(Of Object)
    Private Task_Resolver_ClockPhase As Task(Of Object)

    ''' <summary>
    ''' A task's result is fixed when the task completes. Reading it later does not fetch a newer
    ''' value; a new Task must be assigned.
    ''' </summary>
    Private Task_Nikon_OptionReg As Task(Of Object)
    Private Task_Nikon_TimingStrap As Task(Of Object)
    Private Task_Nikon_Type As Task(Of Object)
    Private Task_Nikon_ErrBitMask As Task(Of Object)
    ''' <summary>
    ''' The order in which these fields are declared has no effect on when their tasks run. Ordering
    ''' comes only from when each Task is started and awaited.
    ''' </summary>
    Private Task_Nikon_OTPLim As Task(Of Object)

End Class
