Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Threading
Imports ComLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' The designer's container for non-control components such as the image lists and dialogs.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TBox_PositionTrackTime As System.Windows.Forms.TextBox
    Friend WithEvents TBox_PositionTrackWdw As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Node_VelocityTracking As System.Windows.Forms.TabPage
    Friend WithEvents GBx_VelocityTracking As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TBox_VelocityTrackTime As System.Windows.Forms.TextBox
    Friend WithEvents TBox_VelocityWdw As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Node_PositionLoopGain As System.Windows.Forms.TabPage
    Friend WithEvents GBx_PositionLoopG As System.Windows.Forms.GroupBox
    Friend WithEvents TBox_PosLoopKp As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Node_VelocityLoopGain As System.Windows.Forms.TabPage
    Friend WithEvents GBx_VelocityLoop As System.Windows.Forms.GroupBox
    Friend WithEvents TBox_VelLoopVi As System.Windows.Forms.TextBox
    Friend WithEvents TBox_VelLoopVp As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Node_CurrentLoopGain As System.Windows.Forms.TabPage
    Friend WithEvents GBx_CurrentLoop As System.Windows.Forms.GroupBox
    Friend WithEvents TBox_CurrLoopCi As System.Windows.Forms.TextBox
    Friend WithEvents TBox_CurrLoopCp As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Node_PositionMove As System.Windows.Forms.TabPage
    Friend WithEvents GBx_PositionMove As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_WaitForPosition As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RadioBt_Relative As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBt_Absolute As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioBt_Buffered As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBt_Immediately As System.Windows.Forms.RadioButton
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label_D1 As System.Windows.Forms.Label
    Friend WithEvents Label_A1 As System.Windows.Forms.Label
    Friend WithEvents Label_V1 As System.Windows.Forms.Label
    Friend WithEvents Label_P1 As System.Windows.Forms.Label
    Friend WithEvents TBox_PModeDeceleration As System.Windows.Forms.TextBox
    Friend WithEvents TBox_PModeAcceleration As System.Windows.Forms.TextBox
    Friend WithEvents TBox_PModeVelocity As System.Windows.Forms.TextBox
    Friend WithEvents TBox_Position As System.Windows.Forms.TextBox
    Friend WithEvents TBox_GSRegSetToVal As System.Windows.Forms.TextBox
    Friend WithEvents Label_GSRegEq As System.Windows.Forms.Label
    Friend WithEvents TBox_GSRegSetID As System.Windows.Forms.TextBox
    Friend WithEvents RadioBt_GSRegSet As System.Windows.Forms.RadioButton
    Friend WithEvents Label_GSRegRegister As System.Windows.Forms.Label
    Friend WithEvents TBox_GSRegGetToReg As System.Windows.Forms.TextBox
    Friend WithEvents Label_GSRegSaveTo As System.Windows.Forms.Label
    Friend WithEvents Label_GSRegGID As System.Windows.Forms.Label
    Friend WithEvents TBox_GSRegGetID As System.Windows.Forms.TextBox
    Friend WithEvents RadioBt_GSRegGet As System.Windows.Forms.RadioButton
    Friend WithEvents Node_DIn_Jump As System.Windows.Forms.TabPage
    Friend WithEvents GBox_DINJ As System.Windows.Forms.GroupBox
    Friend WithEvents Cbo_IOJ_HL As System.Windows.Forms.ComboBox
    Friend WithEvents Cbo_IOJ_DINP As System.Windows.Forms.ComboBox
    Friend WithEvents Cbo_IOJ_Label As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView_FunctionTree As System.Windows.Forms.TreeView
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_Mem As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ImageList_Break As System.Windows.Forms.ImageList
    Friend WithEvents ImageList_FunctionTree As System.Windows.Forms.ImageList
    Friend WithEvents sfdFLASHFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Node_Fault As System.Windows.Forms.TabPage
    Friend WithEvents gbFault As System.Windows.Forms.GroupBox
    Friend WithEvents RadioBt_FaultIgnore As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBt_FaultPause As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBt_ExitScript As System.Windows.Forms.RadioButton
    Friend WithEvents TBox_VelLoopFFAccGain As System.Windows.Forms.TextBox
    Friend WithEvents TBox_VelLoopFFVelGain As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents sfdPanelText As System.Windows.Forms.SaveFileDialog

#Region "Application Levels"

#Region "Script Global Parameters"
    ''' <summary>
    ''' With this factor, 2.5 becomes 2500 and 1 becomes 1000.
    ''' </summary>
    Private Const MMTOUM As Int32 = 1000 ' change display from mm to um.use in add user command, motor on set, get users.
    Private Const TABFUNCNUM As Int32 = 256 'the amount of the functions that contains in the tab.
    ''' <summary>
    ''' 256 functions times 8 parameters each is 2048, which equals this value. Changing TABFUNCNUM
    ''' or PARAMCOUNT without this one breaks that equality.
    ''' </summary>
    Private Const TABPARAMNUM As Int32 = 2048 'the amount of the parameters that contains in the tab.
    ''' <summary>
    ''' Eight parameters per function, so a function's parameters can be found at function index
    ''' times 8 plus 0 to 7 in a flat table of TABPARAMNUM entries.
    ''' </summary>
    Private Const PARAMCOUNT As Int32 = 8 'the amount of parameters inside of a function
    ''' <summary>
    ''' With 32 script tabs, valid tab indexes run from 0 to 31 in a zero-based TabControl.
    ''' </summary>
    Private Const SCRIPTNUM As Int32 = 32 '32 Tabs for the main script
    ''' <summary>
    ''' 1 &lt;&lt; 13 is 8192, a value with only bit 13 set.
    ''' </summary>
    Private Const BPNONACTIVE As Int32 = (1 << 13)
    'the flag to tell the title thread that there is not breakpoint function in the list.
    Private Const RECORDSTEP As Int32 = 5 '5 pre works for the dictionary count
    ''' <summary>
    ''' With VB's / operator the result is floating point, so 1500 counts gives 1.5 and 5000 gives
    ''' 5.
    ''' </summary>
    Private Const COUNTTONANO As Int32 = 1000 'number =(counts/COUNTTONANO).TAU
    ''' <summary>
    ''' As a Single, 0.001 is not exact in binary floating point, so products carry a small rounding
    ''' error. For example, 2500 * 0.001 gives about 2.5, not exactly 2.5.
    ''' </summary>
    Private Const mATOA As Single = 0.001
    Private Const MAXMACHINECODESIZE As Int32 = 16372
    ''' <summary>
    ''' 16372 + 12 = 16384, so the buffer holds twelve elements beyond the largest code size.
    ''' Changing MAXMACHINECODESIZE moves this size with it.
    ''' </summary>
    Private Const SIZE_MACHCODEARR As Int32 = (MAXMACHINECODESIZE + 12)
    ''' <summary>
    ''' There is no As clause, so the constant takes the type of its literal, Integer.
    ''' </summary>
    Private Const VIRTUAL_MACHINE_VERSION_NUM = 5

    ''' <summary>
    ''' An array declared without bounds is Nothing until ReDim or an assignment, so indexing IR
    ''' before then throws NullReferenceException.
    ''' </summary>
    Public IR() As Int32
    ''' <summary>
    ''' FR is Nothing until it is sized or assigned, just like IR.
    ''' </summary>
    Public FR() As Single
    ''' <summary>
    ''' StreamWriter buffers its output, so text reaches the file only after Flush, Close or
    ''' Dispose. A writer left open keeps the file locked.
    ''' </summary>
    Private textStreamWriter As StreamWriter   'add user command, step on click, record system delta
    ''' <summary>
    ''' This writer buffers and holds its file open until closed, the same as textStreamWriter.
    ''' </summary>
    Private tMValueWriter As StreamWriter  'toright command
    ''' <summary>
    ''' This writer buffers and holds its file open until closed, the same as textStreamWriter.
    ''' </summary>
    Private lnkfileWriter As StreamWriter  'get value

    Private preShowTabPage As TabPage ' used for the move, and it is the former page.
    Private strFunctionSelected As String
    ''' <summary>
    ''' The array is Nothing until sized or assigned.
    ''' </summary>
    Private machineArray() As Byte     '1 to the binary file array.
    ''' <summary>
    ''' Each UInt16 element here spans two bytes once laid out as Byte, so a Byte array holding the
    ''' same content needs twice as many elements.
    ''' </summary>
    Private mach16BitArr() As UInt16
    'the array is used when set all the structures in the c# into 2 bytes. then for the machinearray
    Private crc As UInt32
    ''' <summary>
    ''' Int32 fields start at 0, so this counter and the step fields below read 0 before anything
    ''' sets them.
    ''' </summary>
    Private sendMachineCode As Int32
    Private nowStep As Int32
    Private firstCh As Int32  'the start step. 1 normally. when add user command, from this number to count.

    ''' <summary>
    ''' The array is Nothing until sized or assigned, so a lookup before then throws.
    ''' </summary>
    Private bpList() As Int32
    'this list is used for all the full view. because the break point is need once we come to the index row. 
    'the address is instruction address. we will check one by one.
    Private IR_Pre() As Int32
    ''' <summary>
    ''' The element type matches FR, so values copy across without conversion.
    ''' </summary>
    Private FR_Pre() As Single

    '    When the 't needs to break, at the address, if the address is not current
    'address, then just change the color of the breakpointindex, if same then change the color to red
    'and stop the program and following the program. if there is not any active red(current) breakpoint then keep running to the end or breaked point.
    Private flag_CodeChangeInRun As Boolean 'Added 2012/04/02. 
    'It used for the Run. Because run will cancel the setstep value. 
    'We need to check this is occasional check when run continuous. Only do this check first time.

    Private firstClick As Int32
    Private isBlankScript As Boolean
    Private fSM As Int32
    Private haveCode As Int32
    Private codeType As Int32
    Private CurPeak As Single
    Private resolution As Single

    ''' <summary>
    ''' A new form starts with both limits at 0, because Int32 fields default to 0.
    ''' </summary>
    Private PosLim_Max As Int32
    Private PosLim_Min As Int32
    Private Velapp As Int32
    Private QckStopDec As Int32
    ''' <summary>
    ''' This field is UInt32 while the other limits are Int32. In VB, mixing UInt32 with Int32 in
    ''' arithmetic widens the result to Long, so assigning the result back to Int32 needs an
    ''' explicit conversion.
    ''' </summary>
    Private EncRes As UInt32


    ' all of the encoder ticks related to the unit
    Private unitToCount As Int32
    ''' <summary>
    ''' These scale factors are Single, so converted counts carry float rounding. Large positions
    ''' lose precision beyond about 7 significant digits.
    ''' </summary>
    Private Unit2Cnt_P As Single
    Private Unit2Cnt_V As Single
    Private Unit2Cnt_A As Single
    ''' <summary>
    ''' These factors are Single and round the same way as the Unit2Cnt factors.
    ''' </summary>
    Private Cnt2Unit_P As Single
    Private Cnt2Unit_V As Single
    Private Cnt2Unit_A As Single

    '    capability and detail improvement
    '2012/ 09 / 06


#End Region

#End Region

#Region "Form Point"
#End Region

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so raising it needs no
    ''' null check.
    ''' </summary>
    Public Event Close_Event As Close_EventEventHandler

End Class
