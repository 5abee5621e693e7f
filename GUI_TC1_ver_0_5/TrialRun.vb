' Declares the fields of a designer-generated partial Windows Forms form that implements
' IActivate: the component container, WithEvents controls whose events can be bound with Handles,
' four Single values, three Boolean flags and a BitArray, with no methods in this part.
#Region "Import Namespace"
Imports System.Threading
Imports System.ComponentModel
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TrialRun
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Designer container for non-visual components; it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkPPRelativeRepetitive As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents timerPPmodeDwellTime As System.Windows.Forms.Timer
    Friend WithEvents gbPPRepeat As System.Windows.Forms.GroupBox
    Friend WithEvents chkPPAbsoluteRepetitive As System.Windows.Forms.CheckBox
    Friend WithEvents lblCostingTimeTitle As System.Windows.Forms.Label
    Friend WithEvents txtCostingTime As System.Windows.Forms.TextBox
    Friend WithEvents lblCh8Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh7Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh6Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh5Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh4Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh3Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh2Unit As System.Windows.Forms.Label
    Friend WithEvents lblCh1Unit As System.Windows.Forms.Label
    Friend WithEvents lblUnitL As System.Windows.Forms.Label
    Friend WithEvents lblUnitR As System.Windows.Forms.Label

    ''' <summary>
    ''' Single fields start at 0.
    ''' </summary>
    Private curCont As Single
    Private curPeak As Single
    Private CurPeakF32 As Single
    Private CurContF32 As Single

    ''' <summary>
    ''' Dim at class level declares Private fields; these flags start False.
    ''' </summary>
    Dim flag_Move As Boolean
    Dim flag_PauTime As Boolean
    Dim flag_4SecW As Boolean
    ''' <summary>
    ''' Starts as Nothing, so it must be created before any access or a NullReferenceException
    ''' follows.
    ''' </summary>
    Dim ba As System.Collections.BitArray

End Class
