' Declares the state of the Scope form, which inherits Windows Forms Form: controls for repetitive
' relative moves, absolute moves between positions A and B, repeat dwell time and a stop button,
' plus constants, control arrays, a MotorData field, a chart data buffer, a heartbeat VmSTW field
' and four public events. The Imports let ComLib and its two modules' members be named without
' qualification.
Imports ComLib.ModuleHeartBeat
Imports ComLib.ModuleScope
Imports ComLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Scope
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '=======================Control Panel=======================
    '速度介面------------------
    '電流介面------------------
    '軌跡，絕對動作------------
    '軌跡，速度------------
    '軌跡，電流------------
    '------禁能設定-------------
    '------增益設定---------
    '---------------------------
    '-----------Tracking cycle time----------
    '---------------------------------------
    '=======================Control Panel=======================

    Friend WithEvents chkPPRelativeRepetitive As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' WithEvents lets methods bind to these controls with Handles clauses, and assigning a new
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPPTP As System.Windows.Forms.Label
    Friend WithEvents txtPPTargetPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblPPTPUnit As System.Windows.Forms.Label
    ''' <summary>
    ''' Positions A and B each get a text box, a unit label, a set button and a move button, grouped
    ''' in their own table panel.
    ''' </summary>
    Friend WithEvents gbPPMoveAbsolute As System.Windows.Forms.GroupBox
    Friend WithEvents chkPPAbsoluteRepetitive As System.Windows.Forms.CheckBox
    Friend WithEvents btnPP_AbsMoveToPosB As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPP_AbsPosB As System.Windows.Forms.Label
    Friend WithEvents txtPP_AbsPosB As System.Windows.Forms.TextBox
    Friend WithEvents lblPP_AbsPosBUnit As System.Windows.Forms.Label
    Friend WithEvents btnPP_AbsSetPosB As System.Windows.Forms.Button
    Friend WithEvents btnPP_AbsMoveToPosA As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPP_AbsPosA As System.Windows.Forms.Label
    Friend WithEvents txtPP_AbsPosA As System.Windows.Forms.TextBox
    Friend WithEvents lblPP_AbsPosAUnit As System.Windows.Forms.Label
    Friend WithEvents btnPP_AbsSetPosA As System.Windows.Forms.Button
    Friend WithEvents gbPPRepeat As System.Windows.Forms.GroupBox
    Friend WithEvents txtPPDwellTime As System.Windows.Forms.TextBox
    Friend WithEvents btnPP_MoveStop As System.Windows.Forms.Button

#Region "Scope Variables"

#Region "Constant Varaiables"

    ''' <summary>
    ''' Const values are fixed when compiled and cannot be assigned at run time.
    ''' </summary>
    Const Ch_Number As Integer = 8
    Const PLOT_WINDOW_LIMIT As Integer = 4
    Const Precision As Integer = 3

#End Region

#Region "Variavles"

    ''' <summary>
    ''' These arrays have no bounds, so they stay Nothing until assigned or ReDim'd, and indexing
    ''' them before that throws.
    ''' </summary>
    Private Combo_Ch() As ComboBox
    Private Txt_TrigLvl() As TextBox
    Private MD As MotorData    '整合所有馬達資料  


    ''' <summary>
    ''' Unlike the WithEvents fields, these text boxes accept no Handles clauses, so any handler
    ''' must be attached with AddHandler.
    ''' </summary>
    Private txtTarget As TextBox
    Private Txt_VelPrfl As TextBox
    Private Txt_AccPrfl As TextBox
    Private Txt_DecPrfl As TextBox

#End Region

#End Region

#Region "Scope Collection"

    ''' <summary>
    ''' Raising any of these events with no subscriber does nothing.
    ''' </summary>
    Public Event PlotXY As PlotXYEventHandler
    Public Event ChangeCh As ChangeChEventHandler
    Public Event Set_Chart As Set_ChartEventHandler
    Public Event ScopeStop As ScopeStopEventHandler

#End Region

#Region "Scope Control"

#Region "Create Variables and Methods"
    Private Data_Buf As Scope_Chart.ChartData_Type            '放置抓取到的資料

    Private VM_STW As ModuleHeartBeat.VmSTW            'Scope HeartBeat 暫存器顯示頁面


#End Region

#End Region

#Region "Scope function"


    ''' <summary>
    ''' Holds zero until code assigns it.
    ''' </summary>
    Private SizeY As Integer
#End Region

End Class
