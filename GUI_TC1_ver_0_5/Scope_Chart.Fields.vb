' Holds the state of an eight-channel scope chart form: unit name lists, per-channel scaling
' factors, pen colors and widths, sample buffers, axis limits, per-channel input controls, and
' mouse mark, drag, zoom and resize flags. Arrays declared with (7) have indices 0 to 7, one slot
' per channel, and the per-channel arrays share that index. Dispose releases the component
' container before the base form.
Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

    Private CtrlPanel(7) As Control_Type
    Private PosUnit() As String = {"cnt", "nm", "um", "mm", "m"}
    Private VelUnit() As String = {"cnt", "nm/s", "um/s", "mm/s", "m/s"}
    Private AccUnit() As String = {"cnt", "nm/s²", "um/s²", "mm/s²", "m/s²"}
    Private CurUnit() As String = {"mA", "A"}
    Private VolUnit() As String = {"mV", "V"}
    Private CntUnit() As String = {"cnt"}
    Private RadUnit() As String = {"Radian"}
    Private NoneUnit() As String = {""}
    ''' <summary>
    ''' VB array bounds are inclusive, so Length - 1 gives exactly one row per UnitList member; with
    ''' five members, New String(4)() yields rows 0 to 4, each Nothing until filled.
    ''' </summary>
    Private UnitTable As String()() = New String([Enum].GetValues(GetType(ModuleHeartBeat.UnitList)).Length - 1)() {}

    ''' <summary>
    ''' The defaults leave a channel's values unchanged until set: a unit factor of 1, an offset of
    ''' 0 and a multiplier of 1.
    ''' </summary>
    Private Factor_Unit() As Single = {1, 1, 1, 1, 1, 1, 1, 1}
    Private Factor_Add() As Single = {0, 0, 0, 0, 0, 0, 0, 0}
    Private Factor_Multi() As Single = {1, 1, 1, 1, 1, 1, 1, 1}

    '=============== 設定值 =================
    Private penWidths() As Integer = {1, 1, 1, 1, 1, 1, 1, 1}
    Private colors() As Color = {Color.Red, Color.Yellow, Color.DodgerBlue, Color.FromArgb(255, 128, 0),
                                 Color.Lime, Color.Magenta, Color.Aqua, Color.White}
    Private tempStore As Boolean = False 'Scope 總存擋控制旗標

    Private Time_Table() As String = {"us", "ms", "s"}

    Private Chart_P As New Chart_Type
    Private TimeCount As Long = -1
    Private Scope_On_Flag As Boolean = True


    ''' <summary>
    ''' Each element starts as Nothing, so a List must be assigned before a channel's samples can be
    ''' added.
    ''' </summary>
    Private X_Real(7) As List(Of Double)
    Private Y_Real(7) As List(Of Double)
    Private Y_Show(7) As List(Of Double)

    Private Ymax_Value As Double = 1000
    Private Ymin_Value As Double = -1000
    Private Xmax_Value As Single = 1000
    Private Xmin_Value As Single = -1000

    Private Chk_Channel() As CheckBox = New CheckBox(7) {}
    Private Lab_Channel() As Label = New Label(7) {}
    Private UnitCombo() As ComboBox = New ComboBox(7) {}
    Private AddMath() As TextBox = New TextBox(7) {}
    Private MultiMath() As TextBox = New TextBox(7) {}
    Private Pen_Width() As TextBox = New TextBox(7) {}
    '================= for mark and zoom property ===================
    Private markA As New PointF(0, 0)
    Private markB As New PointF(0, 0)
    Private sampleCount As Integer = 100
    Private TimeFactor As Integer = 1000
    Private drawingPadding As New Padding With {.Left = 60, .Top = 20, .Bottom = 30, .Right = 20}
    Private lblFont As Font = New Font("Arial", 10)

    'set graphics buffer expense
    Private currentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current

    Private draging As Boolean = False
    Private zooming As Boolean = False
    Private resizing As Boolean = False
    Private startP As New PointF(0, 0)
    Private endP As New PointF(0, 0)
    Private tsbHasTurnedOnFlag As Boolean = False
    Private activateXCH As Integer = -1
    Private LastPoint As Integer = 0

    ''' <summary>
    ''' Holds the same eight colors as colors, in the same order, stored as ARGB integers.
    ''' </summary>
    Private ColorList() As Integer = {Color.Red.ToArgb, Color.Yellow.ToArgb, Color.DodgerBlue.ToArgb, Color.FromArgb(255, 128, 0).ToArgb,
                                 Color.Lime.ToArgb, Color.Magenta.ToArgb, Color.Aqua.ToArgb, Color.White.ToArgb}

    Private emptyColumns As Object() = {"N/A", "N/A", "N/A", "N/A", "N/A", "N/A", "N/A", "N/A", "N/A"}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

End Class
