Option Strict On
Imports ComLib
Imports ComLib.Enums
Imports ComLib.Entities
Imports ComLib.Arguments
Imports System.ComponentModel

''' <summary>
''' The form is used to tune the velocity loop.
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TuneVelocity
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer

    Friend WithEvents btnSaveBodePlot As System.Windows.Forms.Button
    Friend WithEvents tlpFilterDepth As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txt3rdDepth As System.Windows.Forms.TextBox
    Friend WithEvents txt2ndDepth As System.Windows.Forms.TextBox
    Friend WithEvents txt1stDepth As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents txtGSFactor As System.Windows.Forms.TextBox
    Friend WithEvents chkShowSimulator As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPflag As System.Windows.Forms.CheckBox

#Region "Parameters"

    ''' <summary>
    ''' Updating Parameters
    ''' </summary>
    ''' <remarks></remarks>
    Dim ctrlBits As UShort

    ''' <summary>
    ''' Bode Plot Variables
    ''' </summary>
    ''' <remarks></remarks>
    Dim bodePlotData As ModuleBodePlot.BodePlotData
    Dim tracePlotData As ModuleTrace.Trace_Data

    ''' <summary>
    ''' Variables For Sprial-Test
    ''' </summary>
    ''' <remarks></remarks>
    Dim polePitch As Single
    Dim velApp As Integer
    Dim qckStopDec As Integer

    Dim freqOffset As Single
    Dim velFreqSet As Single
    Dim velFreqMax As Single

#End Region

End Class
