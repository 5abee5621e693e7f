' Shows the drive's error history in a grid, rebuilding it from the drive's error records whenever
' the reported index or count changes.
Imports System.Windows.Forms
Imports ComLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ErrorLog
    Inherits Form
    Implements IActivate
#Region "IActivate Interface Properties"
    Private _name As String = "TabErrorLog"
    Public Property Name As String Implements IActivate.Name
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
#End Region
#Region "Error List View"
    Private Sub ckbClearOldErrorOnNewError_CheckedChanged(sender As Object, e As EventArgs)
        
    End Sub
#Region "Data Grid View"
    Private prevErrCnt As Integer
    Private prevErrIdx As Integer
    Private prvw As Boolean
    Private isBlink As Boolean

    ''' <summary>
    ''' Entries sit in a ring of 16 slots read from ErrorCode_1, ErrorTime_1 and ErrorDay_1 offset
    ''' by the slot. Entry i is slot (index + i) mod 16, so index 14 with count 4 reads slots 14,
    ''' 15, 0, 1; a count of 0 just clears the grid.
    ''' </summary>
    Private Async Sub UpdateErrorList()
        Dim index As Integer = CInt(Await ModuleDataReader.GetValueAsync(ODList.ErrorIndex))
        Dim count As Integer = CInt(Await ModuleDataReader.GetValueAsync(ODList.ErrorCount))
        If index <> errIndex OrElse count <> errCount Then
            ModuleCrossThreads.DataGridViewClear(dgvError)
            For i As Integer = 0 To count - 1
                Dim pos As Integer = i + index
                pos = pos Mod 16
                Dim code As ModuleErrorHandler.ErrorCode_List = CType(Await ModuleDataReader.GetValueAsync(CType(ODList.ErrorCode_1 + pos, ODList)), ModuleErrorHandler.ErrorCode_List)
                ' The timestamp is DriverStartTime plus the stored milliseconds, then plus the
                ' stored days.
                Dim errTime As DateTime = ModuleErrorHandler.DriverStartTime.AddMilliseconds(CDbl(Await ModuleDataReader.GetValueAsync(CType(ODList.ErrorTime_1 + pos, ODList))))
                Dim errDate As DateTime = errTime.AddDays(CDbl(Await ModuleDataReader.GetValueAsync(CType(ODList.ErrorDay_1 + pos, ODList))))
                Dim timeText As String = errDate.ToString("yyyy/MM/dd/HH:mm:ss")
                Dim row As Object() = New Object() {timeText, "0x" & Hex(code), ModuleErrorHandler.GetErrorName(code), ModuleErrorHandler.GetErrorDescription(code), ModuleErrorHandler.GetErrorAction(code)}
                ModuleCrossThreads.DataGridViewAdd(dgvError, row)
            Next
            ' Storing the values shown means later calls skip the rebuild until the drive reports
            ' a new index or count.
            errIndex = index
            errCount = count
        End If
    End Sub
#End Region
#End Region
End Class
