' Declares the controls and private state of a Windows Forms chart window. The controls include
' cursor readout labels and a digital-bus tab whose grid has three columns and a delete/clear
' context menu. There are also separate panels and toolstrips for normal, FFT and XY views, save
' and colour dialogs, and a background worker with a progress bar. The private fields hold axis
' limits saved for restoring, temporary axis arrays and buffered drawing state. No methods appear
' here, so the fields only carry state between handlers.
Imports TabControlEx
Imports ComLib.Extension.ControlExt
Imports ComLib.Functions
Imports ComLib
Imports ComLib.ControlCore


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers elsewhere in the class bind to these controls with Handles
    ''' clauses, and rebinding happens automatically if a field is reassigned.
    ''' </summary>
    Friend WithEvents lblCH7B As System.Windows.Forms.Label
    Friend WithEvents lblCH8B As System.Windows.Forms.Label
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents lblY As System.Windows.Forms.Label
    ''' <summary>
    ''' The A and B label pairs sit beside the tsbMarkA and tsbMarkB buttons, which gives two sets
    ''' of X/Y readouts.
    ''' </summary>
    Friend WithEvents lblAX As System.Windows.Forms.Label
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents lblBX As System.Windows.Forms.Label
    Friend WithEvents lblBY As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblDeltaX As System.Windows.Forms.Label
    Friend WithEvents lblDeltaY As System.Windows.Forms.Label
    ''' <summary>
    ''' There are eight delta labels, numbered 1 to 8, alongside lblDeltaX and lblDeltaY.
    ''' </summary>
    Friend WithEvents lblDelta1 As System.Windows.Forms.Label
    Friend WithEvents lblDelta2 As System.Windows.Forms.Label
    Friend WithEvents lblDelta3 As System.Windows.Forms.Label
    Friend WithEvents lblDelta4 As System.Windows.Forms.Label
    Friend WithEvents lblDelta5 As System.Windows.Forms.Label
    Friend WithEvents lblDelta6 As System.Windows.Forms.Label
    Friend WithEvents lblDelta7 As System.Windows.Forms.Label
    Friend WithEvents lblDelta8 As System.Windows.Forms.Label
    Friend WithEvents tpDB As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Rows are shown through Column1 to Column3, and cmsDGV supplies the delete and clear items.
    ''' </summary>
    Friend WithEvents dgvDigitalBus As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbbBusChannel As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddBits As System.Windows.Forms.Button
    Friend WithEvents txtMask As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pnlNormal As System.Windows.Forms.Panel
    Friend WithEvents pnlFFT As System.Windows.Forms.Panel
    Friend WithEvents lblWindowSize As System.Windows.Forms.Label
    ''' <summary>
    ''' Any update from bwDFT should go through its ProgressChanged or RunWorkerCompleted events,
    ''' because DoWork runs off the UI thread and cannot touch this bar directly.
    ''' </summary>
    Friend WithEvents pbDFT As Framework.Controls.XpProgressBar
    Friend WithEvents chartDFT As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tsFFT As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscbXAxisType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscbYAxisType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnlPlotXY As System.Windows.Forms.Panel
    Friend WithEvents chkFixedRatio As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlpha As System.Windows.Forms.CheckBox
    Friend WithEvents tsXYTrigger As System.Windows.Forms.ToolStrip
    Friend WithEvents tslXAxis As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscXAxis As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsTools As System.Windows.Forms.ToolStrip
    Friend WithEvents btnClip As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Offers Normal, FFT, PlotXY and Statistics items, which pair with the pnlNormal, pnlFFT and
    ''' pnlPlotXY panels.
    ''' </summary>
    Friend WithEvents tsbPaintingType As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFFT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPlotXY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SavetxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavejpgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbScope As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbResetZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearPlot As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMarkA As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMarkB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearMark As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmsDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Runs its DoWork handler on a thread-pool thread, so chartDFT and pbDFT must not be touched
    ''' from inside it.
    ''' </summary>
    Friend WithEvents bwDFT As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtYMax As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Constant Value"

    ''' <summary>
    ''' A Const is fixed at compile time, so every use takes the value 7.
    ''' </summary>
    Private Const CH_NUMBER As Integer = 7

#End Region

#Region "Init"


#End Region

#Region "Variable"

    ''' <summary>
    ''' These arrays are Nothing until assigned, so indexing any of them before setup throws
    ''' NullReferenceException.
    ''' </summary>
    Private marksCH() As Label
    Private marksA() As Label
    Private marksB() As Label
    Private deltas() As Label

    ''' <summary>
    ''' BufferedGraphics draws off-screen and then renders to the target in one step, which avoids
    ''' flicker. It is IDisposable and owns its drawing surface.
    ''' </summary>
    Dim ScrollBuffer As BufferedGraphics

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached.
    ''' </summary>
    Public Event PlotClose As PlotCloseEventHandler ' Copied from previous SCOPE: Dialog

    Public Event DrawDone As DrawDoneEventHandler


    '========== COPY FROM PROTOTYPE ==================================
    Dim Xmax, Xmin As Single
    Dim originalSize As Size


    ''===================================================
    ''' <summary>
    ''' These match the Double type of Ymax_Value and Ymin_Value, so restoring them loses nothing.
    ''' </summary>
    Private origYmax As Double, origYmin As Double
    ''' <summary>
    ''' Kept as Single to match Xmax and Xmin, so storing and restoring them involves no conversion.
    ''' </summary>
    Private origXmax As Single, origXmin As Single

    ''' <summary>
    ''' X values are Single and Y values are Double, so code that copies between these arrays and
    ''' the chart must convert the types separately.
    ''' </summary>
    Private xAxisTemp() As Single       ' value to temporarily store X-Axis value
    Private yAxisTemp() As Double       ' value to temporarily store Y-Axis value

    ''=================== START: For chart real time filter module ======================================
    Private tempChannelP() As Control_Type
    ''' <summary>
    ''' Paired with tempChannelP under the real-time filter section and holds a single Chart_Type
    ''' value.
    ''' </summary>
    Private tempChartP As Chart_Type
    ''====================================================================================================================

#End Region

End Class
