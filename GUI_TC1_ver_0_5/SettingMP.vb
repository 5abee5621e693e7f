' Declares the controls and state of a settings form that inherits from Windows Forms Form and
' implements IActivate. The DesignerGenerated attribute marks this partial class as one whose
' members the Windows Forms Designer manages. The controls are grouped into group boxes and table
' layout panels for frequency, voltage, DC bus, external 5V ready time, current, range and driver
' temperature, along with the OTP labels, text box and mode combo box. Besides the controls, the
' form holds a WinForms Timer, the RS232Agent instance shared with the other pages, an integer
' velApp and a timerDone flag. Only agent gets a value at declaration; every other field starts at
' its type's default.
Imports System.ComponentModel
Imports System.Threading
Imports ComLib
Imports CSharpWin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SettingMP
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the assembly reach these controls. Because they are WithEvents,
    ''' assigning a new control to one of these fields detaches every Handles-clause handler from
    ''' the old control and attaches it to the new one, so replacing a control keeps its event
    ''' wiring.
    ''' </summary>
    Friend WithEvents lblOTPTrip As System.Windows.Forms.Label
    Friend WithEvents lblOTPClear As System.Windows.Forms.Label
    Friend WithEvents txtTempAnaInput As System.Windows.Forms.TextBox
    Friend WithEvents cbOTPMode As System.Windows.Forms.ComboBox
    Friend WithEvents gbFreq As System.Windows.Forms.GroupBox
    Friend WithEvents tlpFreqlevel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents lblOVFreqL As System.Windows.Forms.Label
    Friend WithEvents lblUFreqL As System.Windows.Forms.Label
    Friend WithEvents txtACFreq As System.Windows.Forms.TextBox
    Friend WithEvents txtOverFreqLel As System.Windows.Forms.TextBox
    Friend WithEvents txtUnderFreqLel As System.Windows.Forms.TextBox
    Friend WithEvents tlp5VReadyTime As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl5VReadTime As System.Windows.Forms.Label
    Friend WithEvents lblTimeoutUnit As System.Windows.Forms.Label
    Friend WithEvents txtReadyTime As System.Windows.Forms.TextBox
    Friend WithEvents gbVoltage As System.Windows.Forms.GroupBox
    Friend WithEvents tlpVoltage As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTripVoltageLow As System.Windows.Forms.TextBox
    Friend WithEvents lblTripVoltageHigh As System.Windows.Forms.Label
    Friend WithEvents lblTripVoltageLow As System.Windows.Forms.Label
    Friend WithEvents txtTripVoltageHigh As System.Windows.Forms.TextBox
    Friend WithEvents gbDCBus As System.Windows.Forms.GroupBox
    Friend WithEvents tlpAdvancedOption As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUVPLim As System.Windows.Forms.Label
    Friend WithEvents lblOVPLim As System.Windows.Forms.Label
    Friend WithEvents txtUVPLim As System.Windows.Forms.TextBox
    Friend WithEvents lblVDCF As System.Windows.Forms.Label
    Friend WithEvents txtOVPLim As System.Windows.Forms.TextBox
    Friend WithEvents txtVDC As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread that owns the form, so a Tick handler can
    ''' read and write the text boxes and labels directly without Invoke. It only fires while
    ''' Enabled is True.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Unlike the other controls here, this is a TabPage, so it only shows once it is added to a
    ''' TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents tpModulo As System.Windows.Forms.TabPage
    Friend WithEvents tlpRange As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRangeMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblRangeMax As System.Windows.Forms.Label
    Friend WithEvents lblRangeMin As System.Windows.Forms.Label
    Friend WithEvents lblRangeMinUnit As System.Windows.Forms.Label
    Friend WithEvents txtRangeMin As System.Windows.Forms.TextBox
    Friend WithEvents txtRangeMax As System.Windows.Forms.TextBox
    Friend WithEvents gbExtrn5V As System.Windows.Forms.GroupBox
    Friend WithEvents tlpDriverTemperature As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDriverTemperature As System.Windows.Forms.Label
    Friend WithEvents lblDriverTemperatureUnit As System.Windows.Forms.Label
    Friend WithEvents txtDriverTemperature As System.Windows.Forms.TextBox
    Friend WithEvents tlpCurrent As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMotorPeakCurrent As System.Windows.Forms.Label
    Friend WithEvents lblMotorPeakCurrentUnit As System.Windows.Forms.Label
    Friend WithEvents txtMotorPeakCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblMotorContinuousCurrentUnit As System.Windows.Forms.Label
    Friend WithEvents lblCurrentReachWindow As System.Windows.Forms.Label
    Friend WithEvents lblMotorPeakCurrentTimeUnit As System.Windows.Forms.Label
    Friend WithEvents lblMotorPeakCurrentTime As System.Windows.Forms.Label
    Friend WithEvents lblCurrentReachWindowUnit As System.Windows.Forms.Label
    Friend WithEvents lblCurrentReachTimeout As System.Windows.Forms.Label
    Friend WithEvents lblCurrentReachTimeoutUnit As System.Windows.Forms.Label
    Friend WithEvents lblMotorContinuousCurrent As System.Windows.Forms.Label
    Friend WithEvents txtCurrentReachTimeout As System.Windows.Forms.TextBox
    Friend WithEvents txtMotorPeakCurrentTime As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrentReachWindow As System.Windows.Forms.TextBox
    Friend WithEvents txtMotorContinuousCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentLimtSectionValue As System.Windows.Forms.Label
    Friend WithEvents txtCurrentLimtSectionValue As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentLimtSectionValueUnit As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim is Private, so this link is reachable only from inside the form. It is the
    ''' shared agent, as on the other pages.
    ''' </summary>
    Dim agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' A class-level Dim is Private, like agent above, and an Integer starts at 0 until it is
    ''' assigned.
    ''' </summary>
    Dim velApp As Integer
    ''' <summary>
    ''' A Boolean starts as False, so this flag reads as not done until code explicitly sets it.
    ''' Private here has the same effect as the Dim on velApp.
    ''' </summary>
    Private timerDone As Boolean
End Class
