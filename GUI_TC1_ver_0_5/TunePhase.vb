' Declares the controls and shared fields of a designer-generated Windows Forms form that
' implements IActivate: tab pages for Abs, SinCos and Hall content, a plot panel, manual
' start/stop controls and automatic edge search/apply buttons. The remaining fields hold state
' that the form's other partial-class code can share.
Imports ComLib
Imports TabControlEx
Imports System.Threading.Tasks
Imports ComLib.ExtensionMethods
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Holds the designer's components so that they can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents tpAbs As System.Windows.Forms.TabPage
    Friend WithEvents tpUnknown As System.Windows.Forms.TabPage
    Friend WithEvents lblUnknown As System.Windows.Forms.Label
    Friend WithEvents tpSinCos As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSinCosOffset As System.Windows.Forms.Label
    Friend WithEvents txtSinCosOffset As System.Windows.Forms.TextBox
    Friend WithEvents lblSinCosRatio As System.Windows.Forms.Label
    Friend WithEvents txtSinCosRatio As System.Windows.Forms.TextBox
    Friend WithEvents tcHall As System.Windows.Forms.TabControl
    Friend WithEvents tpHallTable As System.Windows.Forms.TabPage
    Friend WithEvents tpHallCheck As System.Windows.Forms.TabPage
    Friend WithEvents pnlPlot As System.Windows.Forms.Panel
    Friend WithEvents lblThetaSweepVelocityUnit As System.Windows.Forms.Label
    Friend WithEvents txtThetaSweepVelocity As System.Windows.Forms.TextBox
    Friend WithEvents lblThetaSweepVelocity As System.Windows.Forms.Label
    Friend WithEvents tlpManualBar As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblManualXValue As System.Windows.Forms.Label
    Friend WithEvents btnManualStop As System.Windows.Forms.Button
    Friend WithEvents btnManualStart As System.Windows.Forms.Button
    Friend WithEvents txtManualXValue As System.Windows.Forms.TextBox
    Friend WithEvents lblManualXValueUnit As System.Windows.Forms.Label
    Friend WithEvents chkRotaryPolepitch As System.Windows.Forms.CheckBox
    Friend WithEvents btnAutoSearchEdge As System.Windows.Forms.Button
    Friend WithEvents lblAuto As System.Windows.Forms.Label
    Friend WithEvents lblManual As System.Windows.Forms.Label
    Friend WithEvents btnAutoApplyEdge As System.Windows.Forms.Button

    ''' <summary>
    ''' Unsigned 16-bit field, so its range is 0 to 65535.
    ''' </summary>
    Private cfgBits As UInt16
    Private polePitch As Single

    Private Task_InitMode As Task(Of Object)
    Private Task_HallSource As Task(Of Object)

    ''' <summary>
    ''' BufferedGraphics draws to an off-screen buffer, and its Render call copies the finished
    ''' image to the target surface.
    ''' </summary>
    Private plotBuffer As BufferedGraphics

    ''' <summary>
    ''' Stays Nothing until an array is assigned, so reads before then must allow for that.
    ''' </summary>
    Private HallEdgeArray() As HallEdge

    ''' <summary>
    ''' A Const without a modifier is Private inside a class.
    ''' </summary>
    Const UNKNOWN As String = "Unknown"

    Private previousPoint As PhasingData

End Class
