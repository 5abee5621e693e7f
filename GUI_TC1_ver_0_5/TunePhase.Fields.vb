' Shared state for a partial form: the RS232Agent singleton, text boxes, buffered graphics
' context, phasing data and flags, edge values keyed by string, and drawing padding and fonts; the
' constructor builds the designer controls and Dispose releases them.
Imports ComLib

Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Required by the Windows Form Designer

    Private agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Upper bound 17 gives 18 slots, indices 0 to 17.
    ''' </summary>
    Dim txtH_Array(17) As TextBox

    Friend currentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current

    'Store data
    Dim PhasingDataList As New List(Of PhasingData)

    'PhasingOn
    Dim PhasingOnFlag As Boolean = False
    Dim EdgeDic As New Dictionary(Of String, Single)

    Dim lastChooseType As Single = -2
    Dim oriPolepitchPair As UInt32 = 0

    'Drawing panel
    Dim drawingPadding = New Padding With {.Left = 40, .Top = 30, .Bottom = 50, .Right = 30}
    Dim lblFont As New Font("Arial", 10)
    Dim topLblFont As New Font("Arial", 8)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally runs the base Dispose even if releasing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
