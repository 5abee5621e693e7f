' Holds the state of a value-change wizard form: a shared serial agent, a step signal, new and
' original sets of count-to-unit and unit-to-count factors for P, V and A, and the page texts. The
' constructor only builds designer controls.
Imports System.Text
Imports System.Threading
Imports ComLib

Partial Public Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    '---------------------------------------------------------------------------------------
    ' Variable
    '---------------------------------------------------------------------------------------
#Region "Variable"

    Private agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Starts unsignaled, so a wait blocks until Set; each Set releases one waiter and resets.
    ''' </summary>
    Private stepEvent As New AutoResetEvent(False)

    ''' <summary>
    ''' Factors of 1.0 leave values unchanged until they are set.
    ''' </summary>
    Private New_cntToUnitP As Double = 1.0
    Private New_cntToUnitV As Double = 1.0
    Private New_cntToUnitA As Double = 1.0
    Private New_unitToCntP As Double = 1.0
    Private New_unitToCntV As Double = 1.0
    Private New_unitToCntA As Double = 1.0

    ''' <summary>
    ''' Kept apart from the New_ set so old and new factors coexist.
    ''' </summary>
    Private Ori_cntToUnitP As Double = 1.0
    Private Ori_cntToUnitV As Double = 1.0
    Private Ori_cntToUnitA As Double = 1.0
    Private Ori_unitToCntP As Double = 1.0
    Private Ori_unitToCntV As Double = 1.0
    Private Ori_unitToCntA As Double = 1.0


    Private describe_MT As String = "Please select motor type and encoder type. "
    Private describe_FB As String = "This table shows the transition after new revolution applied." & vbCrLf & _
                                    "If you want to modified individual value, please do so after revolution " & _
                                    " being filled in."
    Private postscript_FB As String = "The textbox with a yellow background color means the transformed value is out of range."

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
