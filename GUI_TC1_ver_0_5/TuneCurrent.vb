' Declares a Windows form's controls and its private state: three charts with zoom, reset and
' collapse buttons, layout panels, text boxes with matching labels for coefficients, offsets,
' dead-time magnitude and threshold and a factor, labels for three resistances and a balance
' result, a wave-type combo box and two check boxes. The form takes the shared singleton serial
' agent and keeps Bode-plot and trace data in types defined in ModuleBodePlot and ModuleTrace. It
' also imports a millisecond counter from winmm.dll. The imports bring in file streams,
' BackgroundWorker, tasks, culture-aware parsing, interop and charting.
Imports System.IO                   'To use StreamReader, StreamWriter
Imports System.ComponentModel       'For BackgroundWorker
Imports System.Threading.Tasks      'For Task
Imports System.Globalization        'For Parsing with Its Culture
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TuneCurrent
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control here is Friend WithEvents, so handlers in this class can attach with Handles
    ''' clauses, and other code in the same assembly can reach the controls. Assigning a different
    ''' control to one of these fields moves those handlers onto the new instance.
    ''' </summary>
    Friend WithEvents btnCollapseToLeft As System.Windows.Forms.Button
    Friend WithEvents btnZoomReset As System.Windows.Forms.Button
    Friend WithEvents chkShowPreValue As System.Windows.Forms.CheckBox
    Friend WithEvents tlpTimeResponse As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCollapseToRight As System.Windows.Forms.Button
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tlpFrequencyResponse As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpFRcontrol As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnZoom As System.Windows.Forms.Button
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tlpAdvancedOption As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Each label pairs with the text box of the same suffix declared below. Text box contents are
    ''' strings, so any numeric use of them has to parse them first.
    ''' </summary>
    Friend WithEvents lblIFdbLPFCoeff As System.Windows.Forms.Label
    Friend WithEvents lblVDCLPFCoeff As System.Windows.Forms.Label
    Friend WithEvents lblVIn0LPFCoeff As System.Windows.Forms.Label
    Friend WithEvents lblVIn0Offset As System.Windows.Forms.Label
    Friend WithEvents lblVIn1LPFCoeff As System.Windows.Forms.Label
    Friend WithEvents lblVIn1Offset As System.Windows.Forms.Label
    Friend WithEvents txtIFdbLPFCoeff As System.Windows.Forms.TextBox
    Friend WithEvents txtVDCLPFCoeff As System.Windows.Forms.TextBox
    Friend WithEvents txtVIn0LPFCoeff As System.Windows.Forms.TextBox
    Friend WithEvents txtVIn0Offset As System.Windows.Forms.TextBox
    Friend WithEvents txtVIn1LPFCoeff As System.Windows.Forms.TextBox
    Friend WithEvents txtVIn1Offset As System.Windows.Forms.TextBox
    Friend WithEvents tlpDeadTimeComp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDeadTimeMag As System.Windows.Forms.Label
    Friend WithEvents lblDeadTimeMagUnit As System.Windows.Forms.Label
    Friend WithEvents lblDeadTimeThrld As System.Windows.Forms.Label
    Friend WithEvents lblDeadTimeShrldUnit As System.Windows.Forms.Label
    Friend WithEvents txtDeadTimeMag As System.Windows.Forms.TextBox
    Friend WithEvents txtDeadTimeThrld As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveBodePlot As System.Windows.Forms.Button
    Friend WithEvents tlpTRcontrol As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSaveTrace As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWaveType As System.Windows.Forms.Label
    Friend WithEvents cbbWaveType As System.Windows.Forms.ComboBox
    Friend WithEvents tlpNLfactor As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNLfactor As System.Windows.Forms.Label
    Friend WithEvents lblNLfactorUnit As System.Windows.Forms.Label
    Friend WithEvents txtNLfactor As System.Windows.Forms.TextBox
    Friend WithEvents lblResistanceW As System.Windows.Forms.Label
    Friend WithEvents lblResistanceV As System.Windows.Forms.Label
    Friend WithEvents lblResistanceU As System.Windows.Forms.Label
    Friend WithEvents pnlPhaseBalance As System.Windows.Forms.Panel
    Friend WithEvents lblPhaseBalanceTitle As System.Windows.Forms.Label
    Friend WithEvents lblPhaseResistanceTitle As System.Windows.Forms.Label
    Friend WithEvents lblPhaseBalanceResult As System.Windows.Forms.Label
    Friend WithEvents chkOPflag As System.Windows.Forms.CheckBox

#Region "부속루틴"

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this form. agent is the one serial
    ''' link every page shares; the others start as Nothing, zero or False.
    ''' </summary>
    Dim agent                               As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    ''' <summary>
    ''' Unsigned 16-bit value that starts at zero and holds 0 to 65535. With VB's default overflow
    ''' checking, arithmetic that goes past that range throws OverflowException instead of wrapping.
    ''' </summary>
    Dim ctrlBits                            As UInt16
    Dim bodePlotData As ModuleBodePlot.BodePlotData
    Dim tracePlotData As ModuleTrace.Trace_Data
    Dim HitRecover As Boolean
    Dim ttime As Double

    ''' <summary>
    ''' Declared through Declare, it returns the milliseconds since Windows started as an unsigned
    ''' 32-bit count, so it wraps to zero after 2^32 ms, about 49.7 days. With default overflow
    ''' checks, subtracting an earlier reading from a later one that has wrapped throws instead of
    ''' giving the elapsed time.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" () As UInteger

#End Region
End Class
