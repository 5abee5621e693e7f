' Saves the compiled script to the drive's flash and checks the result, and declares the value
' types used for script steps, tab pages, paste buffers, edit records and object entries. The save
' button makes sure a flash start address is known, regenerates the machine code, starts sending
' it and shows a progress window. When the device confirms the STX save, agent_WriteOK asks
' whether code is now present and sets the toolbar to match. agent_WriteOK acts only while
' checkSaving is set, and it clears that flag so one confirmation leads to one verification.
Imports System.Runtime.InteropServices
Imports ComLib
Imports System.Math
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Type

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'New flag to control when must check Saving STX

    '-----------------------------------------------------------------------------------------------
    ' Called after STX is saved successfully in VM:
    ' - Immediately verify the STX available
    '-----------------------------------------------------------------------------------------------
    Private Sub agent_WriteOK(ByVal index As ODList)

        ' Only the STX program-save confirmation is handled; any other index does nothing.
        Select Case index
            Case ODList.ProgarmSTXSave
                ' The flag is cleared before the background work starts, so a repeated
                ' confirmation cannot start a second verification.
                If checkSaving Then
                    checkSaving = False
                    'Flash -> Verify the code available
                    Task.Factory.StartNew(Async Function()
                                              ' Five 400 ms steps (i = 6 to 10) move the progress
                                              ' display from 106 to 110, about two seconds before
                                              ' the device is queried.
                                              For i As Integer = 6 To 10
                                                  Thread.Sleep(400)
                                                  sendProgress.ShowProgress(100 + i)
                                              Next

                                              haveCode = Await GetValueAsync(ODList.haveStxCode)


                                              ' The code type is read only from VM revision 5
                                              ' onward; on older revisions codeType keeps whatever
                                              ' value it already had.
                                              If Revisions.VirtualMachine >= 5 Then
                                                  codeType = Await GetValueAsync(ODList.checkStxType)
                                              End If

                                              ' With code present the script becomes runnable:
                                              ' save is turned off, run, step, memory and help are
                                              ' turned on, and stop and pause stay off until
                                              ' execution starts.
                                              If haveCode Then
                                                  ToolStripButtonEnabled(Me, tsbSaveToRom, False)
                                                  ToolStripButtonEnabled(Me, StripBtn_Memory, True)
                                                  ToolStripButtonEnabled(Me, tsbRun, True)
                                                  ToolStripButtonEnabled(Me, tsbStep, True)
                                                  ToolStripButtonEnabled(Me, tsbStop, False)
                                                  ToolStripButtonEnabled(Me, tsbPause, False)
                                                  ToolStripButtonEnabled(Me, tsbHelp, True)

                                                  isBlankScript = False
                                                  fileIsNonReady = False
                                                  ' Resetting the warning records that flash now holds
                                                  ' usable code.
                                                  flashWrn = FLASH_Warn.No_Warn
                                                  'Copy the VM ImplementationFile to Flash file ....
                                                  ' An empty path means the script came from the flash
                                                  ' copy itself, which already matches the drive.
                                                  If Not String.IsNullOrEmpty(functionPath) Then
                                                      Dim Acc1 As New System.IO.FileInfo(functionPath)
                                                      ' Overwrites flashCodeFile with the current function
                                                      ' file so the local flash copy matches what was
                                                      ' written.
                                                      Acc1.CopyTo(flashCodeFile, True)
                                                  End If
                                                  closePb()
                                              Else
                                                  ' Without code, save is turned back on so the user
                                                  ' can retry, every run control is turned off, and
                                                  ' the empty-flash warning is recorded.
                                                  ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                                                  ToolStripButtonEnabled(Me, StripBtn_Memory, False)
                                                  ToolStripButtonEnabled(Me, tsbRun, False)
                                                  ToolStripButtonEnabled(Me, tsbStep, False)
                                                  ToolStripButtonEnabled(Me, tsbStop, False)
                                                  ToolStripButtonEnabled(Me, tsbPause, False)
                                                  flashWrn = FLASH_Warn.EmptyVM_InFLASH
                                                  closePb()
                                              End If
                                          End Function)
                    Exit Select
                End If
        End Select
    End Sub


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Async Sub UpdateRegister()
        ' Reads 32 integer and 32 float registers by offset from their R00 entries, so i = 5 reads
        ' R00Var1int + 5; the ODList entries must stay contiguous. GetRegisterValue runs only
        ' after all 64 reads finish.
        For i As Integer = 0 To 31
            IR(i) = Await GetValueAsync(CType(ODList.R00Var1int + i, ODList))
            FR(i) = Await GetValueAsync(CType(ODList.R00Var1float + i, ODList))
        Next
        GetRegisterValue()
    End Sub


    ' Refresh machinecode befor save to flash
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Async Sub ToolBtn_SaveToRom_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles tsbSaveToRom.Click
        Dim sptarr() As String

        ' A value of "0" means the flash start address is unknown. Passes 0 to 3 each retry
        ' GetFlashMemAddre and leave as soon as the value changes; if it is still "0" on pass 4,
        ' the save is abandoned and the button turned back on.
        If flashBegin = "0" Then
            For i As Integer = 0 To 4
                If i = 4 And flashBegin = "0" Then
                    ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                    ShowWarning(Me, "FLASH address is not correct,  rebuild or reopen GUI.", True, "Warning")
                    Exit Sub
                ElseIf flashBegin = "0" Then
                    Await GetFlashMemAddre()
                Else
                    Exit For
                End If
            Next
        End If

        ' Machine code is rebuilt first so machineArray matches the current script before sending
        ' starts.
        ExecMachineCode()
        firstClick = 3
        Byte_Write.Start_SendScript(machineArray)

        ' Places the progress window 200 by 100 pixels from the form's corner and keeps it above
        ' other windows.
        sendProgress.Location = Location + New Size(200, 100)
        sendProgress.Text = "Save to driver"
        sendProgress.TopMost = True
        sendProgress.Show()
        ' Remove old selection in list view before Save to Rom
        Dim tabPage As GUI_TC1_ver_0_5.Script.ScriptTabPage
        ' ScriptTabPage is a structure, so this is a copy; FunctionText still refers to the live
        ' ListView, so clearing its selection changes the control.
        tabPage = TabPage_List(TabControl_ScriptNumber.SelectedIndex)
        Dim lvicol As System.Windows.Forms.ListView.SelectedListViewItemCollection
        lvicol = tabPage.FunctionText.SelectedItems
        If lvicol.Count > 0 Then
            lvicol.Clear()
        End If
        ClrGraphicBP(tcScriptNumberSelectedIndex)
        ' Writes the copy back so any change to the structure's own fields is kept in the list.
        TabPage_List(TabControl_ScriptNumber.SelectedIndex) = tabPage
        flag_CodeChangeInRun = False
        isPause = False
        ' When the script was loaded from the flash copy itself, clearing the path makes
        ' agent_WriteOK skip copying that file onto itself.
        If functionPath = flashCodeFile Then
            functionPath = ""
        End If
        Script_IL_Editor.Initialize()
    End Sub

    ''' <summary>
    ''' Describes one object entry: its name, object code, entry count and per-entry data type and
    ''' read/write arrays.
    ''' </summary>
    Public Structure CELL
        Dim Name As String
        Dim ObjectCode As ODTable.OBType
        Dim EntrySize As Integer
        Dim DataType() As ODTable.DType
        Dim R_W() As ODTable.R_WType
    End Structure

    ''' <summary>
    ''' Status of the flash contents kept in flashWrn; this file sets No_Warn after code is
    ''' confirmed and EmptyVM_InFLASH when none is found.
    ''' </summary>
    Private Enum FLASH_Warn
        No_Warn
        Version_NotMatch
        EmptyVM_InFLASH
        Format_NotCorrect
        CRC_NotMatch
        Over_Memory
    End Enum

    ''' <summary>
    ''' Ties a jump label to the step index it resolves to.
    ''' </summary>
    Structure Label2Step
        Public Label As String
        Public JumpStep As Integer
    End Structure

    ''' <summary>
    ''' Holds a Back and a Forth set of step fields (function, eight parameters, jump target,
    ''' breakpoint) together with the list row and column they apply to.
    ''' </summary>
    Structure Operator_t
        Public Operate As String
        Public PopN As Integer
        Public SptSelectIndex As Integer
        Public ColumnL As Integer
        Public Func As String
        Public Back_Param1 As String
        Public Back_Param2 As String
        Public Back_Param3 As String
        Public Back_Param4 As String
        Public Back_Param5 As String
        Public Back_Param6 As String
        Public Back_Param7 As String
        Public Back_Param8 As String
        Public Forth_Param1 As String
        Public Forth_Param2 As String
        Public Forth_Param3 As String
        Public Forth_Param4 As String
        Public Forth_Param5 As String
        Public Forth_Param6 As String
        Public Forth_Param7 As String
        Public Forth_Param8 As String
        Public Back_JumpTo As String
        Public Forth_JumpTo As String
        Public Back_BreakPoint As Boolean
        Public Forth_BreakPoint As Boolean

    End Structure

    ''' <summary>
    ''' One script step: an optional jump label, a function name, up to eight parameters and a
    ''' breakpoint flag.
    ''' </summary>
    Structure Step_t
        Public JumpTO As String
        Public Func As String
        Public Param1 As String
        Public Param2 As String
        Public Param3 As String
        Public Param4 As String
        Public Param5 As String
        Public Param6 As String
        Public Param7 As String
        Public Param8 As String
        Public BreakPoint As Boolean
    End Structure

    ''' <summary>
    ''' Per-tab script state; being a structure it is copied on assignment, so changes must be
    ''' stored back into TabPage_List.
    ''' </summary>
    Structure ScriptTabPage
        Dim Name As String
        Dim Page As TabPage
        Dim FunctionText As ListView
        Dim StepSize As Integer
        Dim Memory As Integer
        Dim TruePage() As Script.Step_t
        Dim arrayFunc() As String
        Dim arrayParam() As String
        Dim LastShow As Integer
    End Structure


    ''' <summary>
    ''' Clipboard contents as parallel arrays of functions, parameters and jump targets, with
    ''' NumItem giving the count and CanPaste whether pasting is allowed.
    ''' </summary>
    Public Structure PasteItem
        Dim NumItem As Integer
        Dim Func() As String
        Dim Param() As String
        Dim CanPaste As Boolean
        Dim JumpTo() As String
    End Structure
    ''' <summary>
    ''' Display units for position values, from raw counts to metric lengths and degrees.
    ''' </summary>
    Private Enum Unit
        Cnt
        mm

        um
        nm
        m
        Degree
    End Enum
    Public Delegate Sub Close_EventEventHandler()
    ''' <summary>
    ''' Lets a caller fetch a ListView item's image index through a delegate, for example when
    ''' invoking across threads.
    ''' </summary>
    Public Delegate Function listviewImageIndexDelegate(ByVal listview As ListView, ByVal idx As Integer) As Object
End Class
