' Holds the Scope form's shared state and its lifecycle handlers: flags, gain tables, frequency
' tables, PP-mode motion targets and channel lists used by the form's other parts. The constructor
' fills the control arrays and allocates the GainSet rows, which other code can then index. On
' closing, the form detaches its handlers from the serial agent and from the heartbeat, logger,
' error and motor modules, and stops whichever capture the selected scope type runs. On close, it
' brings back Main if Main is hidden, and tab changes resize Panel1.
Imports GUI_TC1_ver_0_5.ModuleReadOnlyData.Constants
Imports GUI_TC1_ver_0_5.ModuleScopeLogger.enumScopeData
Imports GUI_TC1_ver_0_5.Scope
Imports GUI_TC1_ver_0_5.ModuleModuleDriver.enumDriverSatus
Imports GUI_TC1_ver_0_5.ModuleReadOnlyData.Strings
Imports System.Threading
Partial Public Class Scope
#Disable Warning IDE1006 ' Naming Styles
    Inherits System.Windows.Forms.Form
#Enable Warning IDE1006 ' Naming Styles


#Region "Indroduction"

    Private checkingMotor As Boolean = False
    Private Repeat_Flag As Boolean = False
    Private ChkRepeat_Flag As Boolean = False
    Private ChkHBData_Flag As Boolean = False
    Dim PlotList As New List(Of Scope_Chart)
    ''' <summary>
    ''' Jagged array with rows 0 to 2; the constructor gives each row seven Singles, indexes 0 to 6.
    ''' </summary>
    Private GainSet(2)() As Single
    ''' <summary>
    ''' Fourteen entries from "1" to "20000"; the rolling table below stops at "200" with eight
    ''' entries.
    ''' </summary>
    Private NormalFreq_Table() As String = {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000"}
    Private RollingFreq_Table() As String = {"1", "2", "5", "10", "20", "50", "100", "200"}
    Private Ch_List As New List(Of ModuleHeartBeat.ChShowList)
    Private triggerTypeIndex As Integer = 0
    Private gainIndex As Integer = -1
    Private GainOD() As ComLib.ODList = {&H323000, &H323100, &H323200, &H323A00, &H323B00}
    ''' <summary>
    ''' Seven entries, the same length as each GainSet row.
    ''' </summary>
    Private GainOD2() As ComLib.ODList = {&H325001, &H325002, &H325003, &H325004, &H325005, &H325006, &H325007}
    Private haveCode As Boolean = False

    ''' <summary>
    ''' Bound to the shared agent instance; its handlers are detached in Scope_FormClosing.
    ''' </summary>
    Private WithEvents agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    Private WithEvents currentDomain As AppDomain = AppDomain.CurrentDomain


    Private cbbChannels(7) As ComboBox
    Private scopeTypeSelectedIndex As ScopeType = ScopeType.Normal


    Private Data_Buf_size As Integer = 10
    Private Data_Buf_cnt As Integer = 0


    Private scopeCtrlsEnabled As Boolean = True


    'PP MODE//////////////////////////////////////////////////////////
    Private PPmovingType As PPmoveType = PPmoveType.Null
    Private dwellTime As Integer = 100
    Private timeCount As Integer = 1000000
    Private targetReach As targetReachType = targetReachType.WaitingReach
    Private recording As Boolean = False

    Private movingTarget As Single = 0
    Private targetA As Single = 0
    Private targetB As Single = 0
    Private UndoneList As New List(Of String)

    Private pp() As Integer = {40, 41, 42, 36, 45, 24, 23, 6}
    Private pv() As Integer = {44, 45, 23, 0, 0, 0, 0, 0}

    Private nSampleRateIndex As Integer = 9
    Private rSampleRateIndex As Integer = 7
    Private nSampleCountIndex As Integer = 0
    Private rSampleCountIndex As Integer = 4
#End Region

    Public Sub New()
        InitializeComponent()
        ReDim Combo_Ch(7)
        ' Index i holds the combo box for channel i+1, so code can loop over channels by position.
        Combo_Ch = {cbbCh1, cbbCh2, cbbCh3, cbbCh4, cbbCh5, cbbCh6, cbbCh7, cbbCh8}
        ' Three slots are made but only indexes 0 and 1 are filled; index 2 stays Nothing.
        ReDim Txt_TrigLvl(2)
        Txt_TrigLvl(0) = txtTriggerLevel1
        Txt_TrigLvl(1) = txtTriggerLevel2
        ' GainSet.Count is 3 here, so three rows are allocated.
        For i As Integer = 0 To GainSet.Count - 1
            GainSet(i) = New Single(6) {}
        Next
        ' The button text is taken from the TrialRun form so both forms show the same motor state.
        btnMotorON.Text = My.Forms.TrialRun.GetBtnText()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Messages with Msg 296 return before MyBase.WndProc, so the base form never sees them.
        If m.Msg = 296 Then Return
        MyBase.WndProc(m)
    End Sub

    Private Sub Scope_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If My.Forms.Statistics.Visible Then My.Forms.Statistics.Close()
        RemoveHandler agent.StatusChanged, AddressOf StatusChanged
        ' The NewData handler is detached only when the RS232 revision equals 2.
        If ModuleReadOnlyData.Revisions.RS232 = 2 Then RemoveHandler agent.NewData, AddressOf agent_NewData
        RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatNewBeat
        RemoveHandler ModuleScopeLogger.LogSts, AddressOf LogStsHandler
        RemoveHandler ModuleScopeLogger.NewLogData, AddressOf LogDataHandler
        RemoveHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler
        ' HeartBeat carries two handlers from this form, and each is removed separately.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        ' The choice depends on the combo text: "Normal" stops the logger, "Rolling" or "Scroll"
        ' stops heartbeat recording, and any other text stops neither.
        If cbbScopeType.Text = "Normal" Then
            ModuleScopeLogger.Stop_Log()
        ElseIf cbbScopeType.Text = "Rolling" OrElse cbbScopeType.Text = "Scroll" Then
            ModuleHeartBeat.StopRecording(500)
            ChkHBData_Flag = False
        End If
        timerEnable(timerPPmodeDwellTime, False)
    End Sub

    Private Sub Scope_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Main is shown and refreshed only when it is hidden; a visible Main is left alone.
        If Not My.Forms.Main.Visible Then
            My.Forms.Main.Show()
            My.Forms.Main.SelectForm("", True)
            My.Forms.Main.Main_CheckStatus()
        End If
    End Sub

    Private Sub Scope_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        UpdateMdiChildren()
    End Sub

    Private Sub Scope_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        UpdateMdiChildren()
    End Sub

    Private Sub Scope_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub

    Private Sub tceScope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tceScope.SelectedIndexChanged
        ' Nothing is resized while the form is hidden, disposing or disposed.
        If Not (Me.Visible AndAlso Not Me.Disposing) OrElse Me.IsDisposed Then Return
        ' While the collapse button shows "▼", the panel height is left as it is.
        If btnCollapse.Text = "▼" Then Return
        Dim tce As CSharpWin.TabControlEx = CType(sender, CSharpWin.TabControlEx)
        ' Tabs 0 and 2 shrink the panel to the button height, tab 1 sets 68 and tab 3 sets 90; any
        ' other index changes nothing.
        Select Case tce.SelectedIndex
            Case 0
                Panel1.Size = New Size(Panel1.Size.Width, btnCollapse.Size.Height)
            Case 1
                Panel1.Size = New Size(Panel1.Size.Width, 68)
            Case 2
                Panel1.Size = New Size(Panel1.Size.Width, btnCollapse.Size.Height)
            Case 3
                Panel1.Size = New Size(Panel1.Size.Width, 90)
        End Select
    End Sub
End Class
