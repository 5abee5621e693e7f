' Declares the fieldbus settings form's shared fields (serial agent, save flag, text buffer, wait
' events) and its construction and disposal.
Imports System.Threading
Imports ComLib.Enums
Imports System.Windows.Forms.ComboBox
Imports System.Text
Partial Public Class SettingFieldbus
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Dim agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    Dim isSaving As Boolean = False
    Dim edsStr As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Created unsignaled, so a wait on it blocks until other code sets it.
    ''' </summary>
    Dim saveEvent As System.Threading.ManualResetEvent = New ManualResetEvent(False)
    ''' <summary>
    ''' VB sizes arrays by upper bound, so this holds nine strings, indexes 0 through 8.
    ''' </summary>
    Dim PersistentBaudCode(8) As String
    Dim firstLoad As Boolean = False

    Dim bitLengthData As List(Of String) = New List(Of String)


    '// FIELDBUS part
    Public FieldbusWriteEvent As System.Threading.ManualResetEvent = New System.Threading.ManualResetEvent(False)
    Dim breakBool As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
