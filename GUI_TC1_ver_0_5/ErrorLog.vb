' Shows the controller's fault records in a grid, refreshing on activation and once a second while
' a fault is reported. Activation does nothing unless the serial link is connected; otherwise it
' clears pending data requests, refreshes once, then hooks the timer and NewError events, which
' deactivation unhooks. A nonzero NewError code enables the clear button and starts the timer;
' zero stops it. refreshContent redraws only when the record index or count changed.
Imports System.Threading
Imports System.Timers
Imports ComLib

Public Class ErrorLog
    Inherits Form
    Implements IActivate

    ''' <summary>
    ''' errIndex and errCount hold the index and count last drawn, letting refreshContent skip
    ''' unchanged reads.
    ''' </summary>
    Private errIndex As Integer = 0
    Private errCount As Integer = 0
    ''' <summary>
    ''' Set to 1 while a refresh runs; changed only through Interlocked.
    ''' </summary>
    Private refreshing As Integer = 0
    Dim agent As RS232Agent = RS232Agent.Instance  'Single Instance 
    '以程式更新UI前掉
    Private WithEvents readTimer As New Timers.Timer With {.Enabled = True, .Interval = 1000}

    '強制元件再Active
    Public Sub ReActivate() Implements IActivate.ReActivate
        ErrorLog_Activated(Me, Nothing)
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
        ErrorLog_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize
    End Sub

    Private Sub ErrorLog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        '串口未連接返回
        If Not agent.IsConnected Then Exit Sub
        ModuleDataReader.clearRequestAndReceive()
        '刷新UI
        Call refreshContent()
        ' Removing before adding keeps exactly one subscription each, even when Activated fires
        ' repeatedly.
        RemoveHandler readTimer.Elapsed, AddressOf readTimer_Elapsed
        RemoveHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler
        AddHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler
        AddHandler readTimer.Elapsed, AddressOf readTimer_Elapsed
    End Sub

    Private Sub ErrorLog_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        '關閉所有事件處理器
        RemoveHandler readTimer.Elapsed, AddressOf readTimer_Elapsed
        RemoveHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler
    End Sub

    Private Sub dgvError_SelectionChanged(sender As Object, e As EventArgs) Handles dgvError.SelectionChanged
        ' Clearing on every selection change keeps rows permanently unselected.
        Me.dgvError.ClearSelection()
    End Sub

    Private Sub btnClearFault_Click(sender As Object, e As EventArgs) Handles btnClearFault.Click
        ModuleErrorHandler.ClearFault()
    End Sub

    Private Sub readTimer_Elapsed(sender As Object, e As ElapsedEventArgs)
        '刷新UI
        Call refreshContent()
    End Sub

    Private Sub NewErrorHandler(errCode As ErrorCode_List)
        Dim isErrOccured As Boolean = errCode <> 0

        ModuleCrossThreads.ControlEnabled(btnClearFault, errCode <> 0)
        If isErrOccured Then
            readTimer.Start()
        Else
            readTimer.Stop()
        End If
    End Sub

    Private Async Sub refreshContent()
        ' Timer ticks and awaits can overlap, so a call finding the flag already 1 simply returns.
        If Interlocked.CompareExchange(refreshing, 1, 0) <> 0 Then Exit Sub
        Try

            '更新Error Fault Raise & Record
            Dim uiErrIndex As Integer = CInt(Await GetValueAsync(ODList.FAULT_RECORD_INDEX))
            Dim uiErrCount As Integer = CInt(Await GetValueAsync(ODList.FAULT_RECORD_COUNT))
            If uiErrIndex <> errIndex OrElse uiErrCount <> errCount Then
                ModuleCrossThreads.DataGridViewClear(dgvError)

                For i = 0 To uiErrCount - 1
                    ' Records sit in a 16-slot ring; index 14 with count 4 reads slots 14, 15, 0,
                    ' 1.
                    Dim slot As Integer = (i + uiErrIndex) Mod 16
                    Dim errCode As ErrorCode_List = CType(CInt(Await GetValueAsync(ODList.FAULT_RECORD_TCU_CODE + slot)), ErrorCode_List)
                    ' Time is DriverStartTime plus the slot's LSW value as milliseconds plus its
                    ' MSW value as days.
                    Dim errDate = DriverStartTime.AddMilliseconds(CDbl(Await GetValueAsync(ODList.FAULT_RECORD_TCU_SYS_TIMESTAMP_LSW + slot))).AddDays(CDbl(Await GetValueAsync(ODList.FAULT_RECORD_TCU_SYS_TIMESTAMP_MSW + slot))).ToString("yyyy/MM/dd/HH:mm:ss")
                    ModuleCrossThreads.DataGridViewAdd(dgvError, errDate, "0x" + Hex(CInt(errCode)), ModuleErrorHandler.GetErrorName(errCode), ModuleErrorHandler.GetErrorDescription(errCode), ModuleErrorHandler.GetErrorAction(errCode))
                Next
                ' Stored only after every row is added, so a failed read leaves old values and
                ' forces a redraw next time.
                errIndex = uiErrIndex
                errCount = uiErrCount

            End If

        Catch ex As Exception
            DBG("ErrorLog : " & ex.Message, True)
        Finally
            ' Runs even after an exception, so refreshing never stays locked.
            Interlocked.Exchange(refreshing, 0)
        End Try

    End Sub

End Class
