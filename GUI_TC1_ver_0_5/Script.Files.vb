' Saves, checks, loads and builds the scripts edited on this form's tab pages. Each page keeps its
' steps in arrayFunc, as a function name plus parameter count, with eight arrayParam slots per
' step. WriteToFile turns every page into a "#New" header line followed by one space-separated
' line per step; SaveFile picks the path, and the two toolbar handlers call one of them and then
' drop the undo and redo stacks. CheckFileFormat validates such a file and LoadFunctions2 reads it
' back, staging all steps in page 0 and dealing them out to pages at each "Script_Exit 1" step.
' ExecMachineCode saves first, runs the external assembler on functionPath, and appends the script
' source and a trailer to the machine code bytes, with success passed between methods through the
' shared fileIsNonReady flag and functionPath.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Environment
Imports System.Threading.Tasks
Imports System.Numerics
Imports System.Windows.Forms
Imports ComLib
Imports System.Linq
Imports System.Collections.Generic

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Variables"
    'public variables


    ' Below variables are private

#End Region

#Region "Form Controls"
    '另存为
    Private Sub ToolStripButton_Save_Click(sender As Object, e As EventArgs) Handles tsbExport.Click

        '保存文件
        If Not SaveFile() Then Exit Sub

        ' Undo and redo history is dropped only after a successful save. The direct save below
        ' does the same.
        Forward_Stack.Clear()
        Operate_Stack.Clear()
        ToolStripButtonEnabled(Me, StripBtn_CaclUndo, False)
        ToolStripButtonEnabled(Me, StripBtn_Undo, False)

        ' Only while connected does a save change the run controls: ROM save is enabled while Run
        ' and Step are turned off. When disconnected these buttons keep their state.
        If flag_ConnectStatus Then
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
            ToolStripButtonEnabled(Me, tsbRun, False)
            ToolStripButtonEnabled(Me, tsbStep, False)
        End If

    End Sub

    '保存
    Private Sub ToolBtn_DirSave_Click(sender As Object, e As EventArgs) Handles tsbSaveScript.Click

        ' A path that is already known is written in place without a dialog. VB treats a Nothing
        ' string as equal to "", so both tests run without error even though And evaluates both
        ' sides.
        If functionPath IsNot Nothing And Not functionPath = "" Then
            '保存文件
            fileIsNonReady = False
            ' fileIsNonReady was cleared just before this call because WriteToFile only ever sets
            ' it on failure; a True left from an earlier failed save would otherwise abort this
            ' one.
            WriteToFile()
            If fileIsNonReady Then Exit Sub
        Else
            ' Without a path, SaveFile asks for one; its False return, including a cancelled
            ' dialog, leaves the undo history untouched.
            If Not SaveFile() Then Exit Sub
        End If

        Forward_Stack.Clear()
        Operate_Stack.Clear()
        StripBtn_CaclUndo.Enabled = False
        StripBtn_Undo.Enabled = False

        If flag_ConnectStatus Then
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
            ToolStripButtonEnabled(Me, tsbRun, False)
            ToolStripButtonEnabled(Me, tsbStep, False)
        End If

    End Sub

#End Region

#Region "Functions"
    '打开文件
    Private Sub CheckFileFormat()
        '是否VM>4： 是的话，#New 5 ；  不是的话，#New 2

        Dim ReadFile As System.IO.StreamReader
        Dim line As String
        Dim nameFromFile As String

        ' Validates functionPath without loading it. The header line must fit the connected
        ' virtual machine, and each step line must name a function that Chk_FunctionName accepts
        ' and use register references in range. A rejected file ends in an ApplicationException
        ' thrown to the caller; fileFormatNotCorrect is set only for a bad header.
        ReadFile = My.Computer.FileSystem.OpenTextFileReader(functionPath)

        If (ReadFile.EndOfStream = False) Then
            line = ReadFile.ReadLine

            ' Only the first six characters are compared, so "#New 5 Main Text ..." gives "#New
            ' 5".
            nameFromFile = Mid(line, 1, 6)      '第一行只能是"#New 5"或者是"#New 2"

            ' A "#New 2" header is accepted on any virtual machine, a "#New 5" header only when
            ' VirtualMachine is 4 or later.
            If ((Revisions.VirtualMachine >= 4 And nameFromFile = "#New 5") Or           '如果是"#New 5"，可能是TC1box连接上，也可能是其他情况
                (nameFromFile = "#New 2")) Then                                 '如果是"#New 2"，可能是TC1box连接上，也可能是其他情况
            Else
                ' Any other header still passes when disconnected with VirtualMachine at 0.
                If ((flag_ConnectStatus = False) And (Revisions.VirtualMachine = 0)) Then
                Else
                    fileFormatNotCorrect = True
                    ' The reader is closed by hand here because the Try/Finally that closes it
                    ' only begins after this header check.
                    ReadFile.Close()
                    Throw New ApplicationException
                End If
            End If
        End If
        Try
        Do While ReadFile.EndOfStream = False
            line = ReadFile.ReadLine
            ' Tokens follow the layout WriteToFile writes: function name, parameter count, then
            ' the parameters, so "End 1 0" splits into "End", "1" and "0".
            Dim str_array() As String = Split(line, " ")
            Dim str As String
            ' Each later script page starts with its own "#New" header line.
            If str_array(0) = "#New" Then Continue Do


            ' Name and count are joined back into the key form Chk_FunctionName checks, such as
            ' "End 1".
            Dim str_Function As String = str_array(0) & " " & str_array(1)

            If Not Chk_FunctionName(str_Function) Then Throw New ApplicationException

            Dim num As Integer
            Dim i As Integer
            num = Val(str_array(1))
            For i = 1 To num
                If IsNumeric(str_array(i)) = False Then
                    ' A register token is a two-letter prefix followed by an index: "IR12" gives
                    ' prefix "IR" and index 12, which passes when SCRIPTNUM is at least 12, while
                    ' "IRx" gives Val("x") = 0 and fails the range check.
                    str = Mid(str_array(i), 1, 2)
                    ' The characters after the two-letter prefix are read as the index.
                    num = Val(Mid(str_array(i), 3))
                    If str <> "IR" And str <> "FR" Then Throw New ApplicationException
                    If num < 1 Or num > SCRIPTNUM Then Throw New ApplicationException
                    GoTo check
                End If
            Next i

        Loop
check:
        Finally
            ' Runs whether the loop ends, jumps to check or throws from a step check.
            ReadFile.Close()
            ReadFile.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads functionPath into the form in two passes. First every step of the file is staged, in
    ''' order and across all pages, in page 0's arrayFunc and arrayParam, while the name and
    ''' description from each "#New" header are collected; then the tabs are rebuilt and the staged
    ''' steps are dealt out to the pages.
    ''' </summary>
    Private Sub LoadFunctions2()
        Dim currentpage = New ScriptTabPage
        currentpage = TabPage_List.Item(0)
        Dim n As Integer


        ' Page 0's list is emptied from the front, one item per current step, and the arrays for
        ' those steps are blanked so they can serve as the staging buffer.
        For n = 0 To (currentpage.StepSize - 1)
            currentpage.FunctionText.Items.RemoveAt(0)

            currentpage.arrayFunc(n) = ""
            currentpage.arrayParam(n * 8 + 0) = ""
            currentpage.arrayParam(n * 8 + 1) = ""
            currentpage.arrayParam(n * 8 + 2) = ""
            currentpage.arrayParam(n * 8 + 3) = ""
            currentpage.arrayParam(n * 8 + 4) = ""
            currentpage.arrayParam(n * 8 + 5) = ""
            currentpage.arrayParam(n * 8 + 6) = ""
            currentpage.arrayParam(n * 8 + 7) = ""
        Next

        ' Slots past StepSize that were ever assigned are blanked too, stopping at the first
        ' Nothing slot or at slot 255.
        For n = currentpage.StepSize To 255
            If (currentpage.arrayFunc(n) Is Nothing) Then Exit For

            currentpage.arrayFunc(n) = ""
            currentpage.arrayParam(n * 8 + 0) = ""
            currentpage.arrayParam(n * 8 + 1) = ""
            currentpage.arrayParam(n * 8 + 2) = ""
            currentpage.arrayParam(n * 8 + 3) = ""
            currentpage.arrayParam(n * 8 + 4) = ""
            currentpage.arrayParam(n * 8 + 5) = ""
            currentpage.arrayParam(n * 8 + 6) = ""
            currentpage.arrayParam(n * 8 + 7) = ""
        Next

        currentpage.StepSize = 0
        TabPage_List.Item(0) = currentpage

        '###开始将数据读入List###
        Dim ReadFile As System.IO.StreamReader
        Dim line As String

        ReadFile = My.Computer.FileSystem.OpenTextFileReader(functionPath)

        Dim str_nametemp As New List(Of String)
        Dim str_desctemp As New List(Of String)

        Dim str(8) As String

        Dim str_array() As String
        Dim str_num As String, num As Integer
        Dim ParamNum As Integer

        Dim m As Integer

        'Read sptNames and sptDescribtions at first. Then add function... accordingly

        m = 0

        Try
        Do While ReadFile.EndOfStream = False
            line = ReadFile.ReadLine
            str_array = Split(line, " ")
            str_num = str_array(0)
            ParamNum = str_array(1)
            num = Val(ParamNum)

            ' Header lines only supply the page name (token 2) and description (token 3); they
            ' take no step slot, so m counts steps only.
            If (str_num = "#New") Then
                str_nametemp.Add(str_array(2))
                str_desctemp.Add(str_array(3))
            Else
                ' Exactly eight parameter slots are filled per step: the first count tokens after
                ' name and count, then "" for the rest. "Label 2 a b" stores "a" and "b" followed
                ' by six blanks.
                For n = 0 To 7
                    'if str_array(n + 2) = Empty, make it empty
                    If n < num Then
                        If (str_array(n + 2) <> "") Then
                            str(n) = str_array(n + 2)
                        Else
                            str(n) = ""
                        End If
                    Else
                        str(n) = ""
                    End If
                Next
                ' The function key is rebuilt as name plus count, the same string the Select Case
                ' below and WriteToFile use.
                currentpage.arrayFunc(m) = str_num & " " & ParamNum
                For n = 0 To 7
                    currentpage.arrayParam(8 * m + n) = str(n)
                Next
                m = m + 1
            End If
        Loop
        Finally
            ReadFile.Close()
        End Try

        'pre-handle file finished. Now initialize form, add tabs and add functions...
        If str_nametemp.Count = 0 Or str_desctemp.Count = 0 Then
            ' A file with no "#New" header is refused before the tabs are cleared.
            ShowWarning(Me, "File format is not correct !", True, "Warning")
            fileFormatNotCorrect = True
            Exit Sub
        End If

        ' StepSize now counts every staged step of the whole file, which bounds both loops below.
        currentpage.StepSize = m
        ' Old tabs, page list, undo stack and labels are dropped here; currentpage still holds the
        ' staged steps.
        TabControl_ScriptNumber.TabPages.Clear()
        TabPage_List.Clear()
        Operate_Stack.Clear()
        Lab_Clear()

        AddSptPage(str_nametemp(0), str_desctemp(0))

        Dim sptPageNum As Integer = 0

        ' Each "Script_Exit 1" closes one page, so there is one page more than their number. Steps
        ' A1 A2 Script_Exit B1 End give sptPageNum = 1 and pages named from headers 0 and 1.
        For m = 0 To currentpage.StepSize - 1
            If currentpage.arrayFunc(m) = "Script_Exit 1" Then
                sptPageNum = sptPageNum + 1
            End If
        Next

        For m = 1 To sptPageNum
            AddSptPage(str_nametemp(m), str_desctemp(m))
        Next

        'Add step to tabpages
        Dim page_tmp = New ScriptTabPage
        Dim labeltmp = New Label2Step

        Dim k As Integer = 0
        Dim text As String = ""
        Dim Localstep As Integer

        ' k is the page receiving step n; it moves on only after the Script_Exit step has been
        ' placed, so that step stays the last one of its page.
        For n = 0 To currentpage.StepSize - 1

            page_tmp = TabPage_List.Item(k)

            Dim lst As ListViewItem

            If (k = 0) Then
                page_tmp.arrayFunc(n) = currentpage.arrayFunc(n)
                page_tmp.arrayParam(8 * n + 0) = currentpage.arrayParam(8 * n + 0)
                page_tmp.arrayParam(8 * n + 1) = currentpage.arrayParam(8 * n + 1)
                page_tmp.arrayParam(8 * n + 2) = currentpage.arrayParam(8 * n + 2)
                page_tmp.arrayParam(8 * n + 3) = currentpage.arrayParam(8 * n + 3)
                page_tmp.arrayParam(8 * n + 4) = currentpage.arrayParam(8 * n + 4)
                page_tmp.arrayParam(8 * n + 5) = currentpage.arrayParam(8 * n + 5)
                page_tmp.arrayParam(8 * n + 6) = currentpage.arrayParam(8 * n + 6)
                page_tmp.arrayParam(8 * n + 7) = currentpage.arrayParam(8 * n + 7)

                ' StepSize grows with each step placed, so it ends at the page's full count.
                page_tmp.StepSize = n + 1

                Localstep = n
            Else
                ' On later pages the local index is n minus the steps of all earlier pages: with
                ' page 0 holding four steps, file step 5 becomes step 1 of page 1.
                Dim pagestepsum = 0
                For m = 0 To k - 1
                    pagestepsum = pagestepsum + TabPage_List.Item(m).StepSize
                Next

                Localstep = n - pagestepsum

                page_tmp.arrayFunc(Localstep) = currentpage.arrayFunc(n)
                page_tmp.arrayParam(8 * Localstep + 0) = currentpage.arrayParam(8 * n + 0)
                page_tmp.arrayParam(8 * Localstep + 1) = currentpage.arrayParam(8 * n + 1)
                page_tmp.arrayParam(8 * Localstep + 2) = currentpage.arrayParam(8 * n + 2)
                page_tmp.arrayParam(8 * Localstep + 3) = currentpage.arrayParam(8 * n + 3)
                page_tmp.arrayParam(8 * Localstep + 4) = currentpage.arrayParam(8 * n + 4)
                page_tmp.arrayParam(8 * Localstep + 5) = currentpage.arrayParam(8 * n + 5)
                page_tmp.arrayParam(8 * Localstep + 6) = currentpage.arrayParam(8 * n + 6)
                page_tmp.arrayParam(8 * Localstep + 7) = currentpage.arrayParam(8 * n + 7)

                page_tmp.StepSize = Localstep + 1
            End If

            'Localstep is the step in each page...

            lst = New ListViewItem
            ' JumpTO is cleared for every step, then set for jump-type functions from their last
            ' parameter, index count minus one: "WaitPosition 5" reads slot 4 and "DIn_Jump 4"
            ' reads slot 3.
            page_tmp.TruePage(Localstep).JumpTO = ""

            Select Case currentpage.arrayFunc(n)
                Case "Script_Exit 1"
                    ' Script_Exit and End steps are drawn in brown.
                    lst.ForeColor = Color.Brown
                Case "End 1"
                    lst.ForeColor = Color.Brown
                Case "Label 2"
                    ' A label step registers its name from parameter slot 1 with JumpStep 0.
                    labeltmp.Label = currentpage.arrayParam(8 * n + 1)
                    labeltmp.JumpStep = 0
                    Lab_Add(labeltmp)
                Case "WaitMoveDone 3"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 2)
                Case "WaitPosition 5"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 4)
                Case "Unconditional_Jump 4"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 3)
                Case "ForLoop_Jump 5"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 4)
                Case "Conditional_Jump_Int 6"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 5)
                Case "Conditional_Jump_Float 6"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 5)
                Case "DIn_Jump 4"
                    page_tmp.TruePage(Localstep).JumpTO = page_tmp.arrayParam(8 * Localstep + 3)
            End Select
            ' The display text is built from the page's own copy at Localstep; the first column
            ' stays blank and the text goes in the subitem.
            text = Text_GenLineTxt(currentpage.arrayFunc(n), page_tmp, Localstep)
            lst.Text = ""
            lst.SubItems.Add(text)
            lst.StateImageIndex = 0

            page_tmp.FunctionText.Items.Add(lst)

            TabPage_List.Item(k) = page_tmp

            If currentpage.arrayFunc(n) = "Script_Exit 1" Then
                k = k + 1
            End If
        Next
        clearAllBreakPoints()

    End Sub

    ''' <summary>
    ''' Makes sure the last page ends with an "End 1" step by appending one when its final step is
    ''' anything else; the other pages are not checked.
    ''' </summary>
    Private Sub AutoSetEnd()
        'final check list: if the last item is not END 1, add one END 1. 

        Dim lst As New ListViewItem
        Dim text As String
        Dim TabPage_AutoEnd As ScriptTabPage
        TabPage_AutoEnd = Nothing
        TabPage_AutoEnd = TabPage_List.Item(TabPage_List.Count - 1)

        If (TabPage_AutoEnd.arrayFunc(TabPage_AutoEnd.StepSize - 1) = "End 1") Then
        Else

            ' The new step goes at index StepSize, just past the last one, with no jump target and
            ' no breakpoint, parameter 0 set to "0" and the other seven blank, as a loaded "End 1
            ' 0" line would give.
            TabPage_AutoEnd.TruePage(TabPage_AutoEnd.StepSize).JumpTO = ""
            TabPage_AutoEnd.TruePage(TabPage_AutoEnd.StepSize).BreakPoint = False

            TabPage_AutoEnd.arrayFunc(TabPage_AutoEnd.StepSize) = "End 1"
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 0) = "0"
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 1) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 2) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 3) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 4) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 5) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 6) = ""
            TabPage_AutoEnd.arrayParam(8 * TabPage_AutoEnd.StepSize + 7) = ""

            ' The text is generated before StepSize is raised, since Text_GenLineTxt is given the
            ' new step's index, which is still the old StepSize.
            text = Text_GenLineTxt("End 1", TabPage_AutoEnd, TabPage_AutoEnd.StepSize)

            TabPage_AutoEnd.StepSize = TabPage_AutoEnd.StepSize + 1

            lst.Text = ""
            lst.SubItems.Add(text)
            lst.StateImageIndex = 0
            TabPage_AutoEnd.FunctionText.Items.Add(lst)

            TabPage_List.Item(TabPage_List.Count - 1) = TabPage_AutoEnd
        End If
    End Sub

    ''' <summary>
    ''' Removes the output files of an earlier build from the cpc folder under lnkPathFolder; each
    ''' is deleted only if it exists, so a first build passes without errors.
    ''' </summary>
    Private Sub DeletePreviousFiles()
        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\scriptOut.out") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\scriptOut.out")
        End If

        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\scriptOut.m10") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\scriptOut.m10")
        End If

        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\scriptOut.m00") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\scriptOut.m00")
        End If

        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\scriptAsmObj.obj") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\scriptAsmObj.obj")
        End If

        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\scriptAsmObj.asm") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\scriptAsmObj.asm")
        End If

        If My.Computer.FileSystem.FileExists(lnkPathFolder & "\cpc\MachineBin.bin") Then
            My.Computer.FileSystem.DeleteFile(lnkPathFolder & "\cpc\MachineBin.bin")
        End If
    End Sub

    ''' <summary>
    ''' Builds the machine code for the script. It stops the motor, saves the script, runs the
    ''' assembler and, on virtual machine 4 and later, appends the script source and a trailer to
    ''' machineArray before showing memory use. Each early exit re-enables the ROM save button.
    ''' </summary>
    Private Sub ExecMachineCode()

        Dim paramStr As String
        Dim i As Integer
        Dim memUage As Integer
        Dim cur_ScriptSize As Integer

        MotorOff(False)

        ' The stop command and task cancel run on a background task that is not awaited, so the
        ' build below goes on at once.
        Task.Factory.StartNew(Sub()
                                  agent.Write(ODList.Stop, 0, False)
                                  CancelTask(False)
                              End Sub)

        tsbSaveToRom.Enabled = False
        StripBtn_Memory.Enabled = False

        '是否连接
        If flag_ConnectStatus = False Then
            ShowWarning(Me, "Driver or Com disconnect.", True, "Warning")
            tsbSaveToRom.Enabled = True
            StripBtn_Memory.Enabled = True
            Exit Sub
        End If


        '保存文件
        TBOX_Save()

        '文件是否保存了？没有，则调用saveFile()，进行文件保存
        If functionPath Is Nothing Or functionPath = "" Then
            ' SaveFile's return value is ignored; success is read from fileIsNonReady below. If
            ' its dialog is cancelled, it writes to flashCodeFile and points functionPath there,
            ' so the build uses that file.
            SaveFile()
        Else
            WriteToFile()
        End If

        '保存文件后，如果文件不符合要求，退出
        If fileIsNonReady = True Then
            tsbSaveToRom.Enabled = True
            StripBtn_Memory.Enabled = True
            ' The flag is cleared after reporting so the next attempt does not see an old failure.
            fileIsNonReady = False
            Exit Sub
        End If

        DeletePreviousFiles()

        ' The command line is the quoted assembler path, the quoted script path, the output folder
        ' lnkPathFolder\cpc and flashBegin, separated by spaces.
        paramStr = """" & strAssemblyPath & """"
        paramStr = paramStr & " """ & functionPath & """ "
        paramStr = paramStr & lnkPathFolder & "\cpc" & " " & flashBegin

        Try
            ' Shell waits up to 5000 ms for the assembler. A launch error is only logged; a
            ' missing machine code file is caught by the read below.
            Shell(paramStr, AppWinStyle.NormalFocus, True, 5000)
        Catch ex As Exception
            DBG(ex.Message, True)
        End Try

        Try
            machineArray = My.Computer.FileSystem.ReadAllBytes(machineCodePath)
        Catch ex As FileNotFoundException
            ShowWarning(Me, "Machine code file not found.", True, "Warning")
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
            Exit Sub
        End Try

        cur_ScriptSize = CodeSize(machineArray)
        ' memUage is the offset where the script source is placed, two bytes past the end of the
        ' code: with 1000 bytes of code it is 1002.
        memUage = cur_ScriptSize + 2

        If cur_ScriptSize >= MAXMACHINECODESIZE Then
            ShowWarning(Me, "Over memory capacity.", True, "Warning")
            ToolStripButtonEnabled(Me, tsbSaveToRom, True)
        Else
            If Revisions.VirtualMachine >= 4 Then

                If Revisions.VirtualMachine >= 5 Then
                    ' From virtual machine 5 the script source is gzip-compressed into
                    ' ZipFilePath. The GZipStream is created with leaveOpen True, so it is closed
                    ' first to flush the gzip footer, and the file stream is then closed on its
                    ' own.
                    Dim _fs = File.OpenRead(functionPath)

                    Dim _zipStream = File.Create(ZipFilePath)

                    Dim _compress = New System.IO.Compression.GZipStream(_zipStream,
                                                                        System.IO.Compression.CompressionMode.Compress, True)

                    Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(functionPath)
                    _compress.Write(bytes, 0, bytes.Length)

                    _compress.Close()
                    _zipStream.Close()
                    _fs.Close()
                    Thread.Sleep(100)
                End If

                Dim bytesToWrite() As Byte
                If Revisions.VirtualMachine >= 5 Then
                    bytesToWrite = My.Computer.FileSystem.ReadAllBytes(ZipFilePath)
                Else
                    bytesToWrite = My.Computer.FileSystem.ReadAllBytes(functionPath)
                End If


                ' The size check now counts code plus source. Continuing the example, 300 source
                ' bytes give 1300 and are copied to offsets 1002 to 1301.
                cur_ScriptSize = cur_ScriptSize + bytesToWrite.Length

                If cur_ScriptSize >= MAXMACHINECODESIZE Then
                    ShowWarning(Me, "Over memory capacity.", True, "Warning")
                    ToolStripButtonEnabled(Me, tsbSaveToRom, True)
                    Exit Sub
                Else
                    For i = 0 To bytesToWrite.Length - 1
                        machineArray(memUage + i) = bytesToWrite(i)
                    Next

                End If

                ' A trailer is written backwards from the end of machineArray: the virtual machine
                ' number at Length-2, the constant 1 at Length-4, then the source length, the
                ' source offset memUage and, from version 5, a zero, these as UShorts in the
                ' machine's byte order. In the example the length field holds 300 and the offset
                ' 1002.
                Dim bytesToStore() As Byte
                bytesToStore = BitConverter.GetBytes(Revisions.VirtualMachine)
                bytesToStore.CopyTo(machineArray, machineArray.Length - 2)

                bytesToStore = BitConverter.GetBytes(CUShort(1))
                bytesToStore.CopyTo(machineArray, machineArray.Length - 4)

                bytesToStore = BitConverter.GetBytes(CUShort(bytesToWrite.Length))
                bytesToStore.CopyTo(machineArray, machineArray.Length - 6)

                bytesToStore = BitConverter.GetBytes(CUShort(memUage))
                bytesToStore.CopyTo(machineArray, machineArray.Length - 8)

                If Revisions.VirtualMachine >= 5 Then
                    bytesToStore = BitConverter.GetBytes(CUShort(0))
                    bytesToStore.CopyTo(machineArray, machineArray.Length - 10)
                End If
            End If

            ' Usage is shown against 16384 bytes, raised by 0.5 before rounding: 1300 bytes give
            ' 7.93 + 0.5 = 8.43, shown as 8%.
            cur_ScriptSize = Math.Round(cur_ScriptSize * 100 / 16384 + 0.5)
            StatusLabel_Mem.Text = "Script Memory usage: " & cur_ScriptSize.ToString & "%"
            ProgressBar1.Value = cur_ScriptSize
        End If
    End Sub

    '文件保存
    Private Function SaveFile() As Boolean

        ' Asks for a target file and writes the script there, returning True only when that write
        ' succeeded. A blank first page is refused before any dialog opens.
        If TabPage_List(0).StepSize = 0 Then
            ShowWarning(Me, "Script is blank !", True, "Warning")
            fileIsNonReady = True
            Return False
        End If

        Dim SaveFileDialog As New SaveFileDialog

        'default behavior... folder，initialize文件名，每个之间分开的符号，default显示，菜单标题
        SaveFileDialog.Filter = "txt files (*.txt)|*.txt"
        SaveFileDialog.FilterIndex = 2
        SaveFileDialog.RestoreDirectory = True
        SaveFileDialog.Title = "Save"

        If (SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' The chosen path becomes functionPath, so later direct saves and builds reuse it.
            functionPath = SaveFileDialog.FileName
            If functionPath IsNot Nothing Then
                fileIsNonReady = False
                WriteToFile()
            End If

        Else
            ' Cancelling the dialog still saves, to flashCodeFile, but returns False, since the
            ' chosen file was not saved.
            functionPath = flashCodeFile
            WriteToFile()
            Return False
        End If

        ' WriteToFile reports problems only through fileIsNonReady, which was reset just before it
        ' ran.
        Return Not fileIsNonReady

    End Function
    '保存文件流程
    Private Sub WriteToFile()

        Dim str As String
        Dim i As Integer
        Dim j As Integer
        Dim len As Integer
        Dim pagecount As Integer
        Dim TheName As String

        ' Writes every page to functionPath, replacing its contents; on any problem it warns, sets
        ' fileIsNonReady and returns with the file closed. Cal_LabelToStep runs before anything is
        ' written.
        Cal_LabelToStep()

        Try
            ' Append is False, so an existing file is overwritten. Any open failure is reported as
            ' the file being occupied.
            textStreamWriter = New StreamWriter(functionPath, False)
        Catch ex As Exception
            ShowWarning(Me, "Script txt file is occupied ! ", True, "Warning")
            fileIsNonReady = True
            Exit Sub
        Finally

        End Try


        ' The file has already been opened and emptied when this check runs.
        If TabPage_List(0).StepSize = 0 Then
            ShowWarning(Me, "Script is blank !", True, "Warning")
            fileIsNonReady = True
            textStreamWriter.Close()
            Exit Sub
        End If

        'check steplist number.
        pagecount = TabPage_List.Count
        For j = 0 To pagecount - 1
            'Up to version 1.90, we add "#New 2" to the file. Otherwise, we add "#New 5"


            If (Revisions.VirtualMachine >= 4 Or flag_ConnectStatus = False) Then
                ' The long header is written for virtual machine 4 and later and also whenever
                ' disconnected. It carries Version_5, a resolution tag chosen by motor type and
                ' rounded to four decimals, and the unit, while older connected machines get "#New
                ' 2" with only name and text.
                str = "#New 5 "
                ' Name and page text are single tokens that LoadFunctions2 reads back as tokens 2
                ' and 3, so a space inside either would shift them.
                str = str & TabPage_List(j).Name & " "
                str = str & TabPage_List(j).Page.Text & " "
                str = str & "Version_" & 5 & " "


                If Revisions.ControlFunction > 5 And MotTyp = MotorType.Linear Then
                    str = str & "Resolution_CntsPerMeter_" & Math.Round(resolution, 4) & " "
                ElseIf MotTyp = MotorType.Rotary Then
                    str = str & "Resolution_CntsPerRev_" & Math.Round(resolution, 4) & " "
                Else
                    str = str & "Resolution_" & Math.Round(resolution, 4) & " "
                End If

                str = str & "Unit_" & unit_VM
            Else
                str = "#New 2 "
                str = str & TabPage_List(j).Name & " "
                str = str & TabPage_List(j).Page.Text
            End If

            textStreamWriter.WriteLine(str)


            'write each step in each pages
            len = TabPage_List(j).StepSize

            ' A blank page stops the write, with earlier pages already in the file and the file
            ' closed.
            If len = 0 Then
                TheName = TabPage_List(j).Name
                ShowWarning(Me, TheName & " is a blank script", True, "Warning")
                fileIsNonReady = True
                textStreamWriter.Close()
                Exit Sub
            End If

            ' Each step is its function key followed by all eight parameters, blanks included, so
            ' "End 1" with parameter "0" becomes "End 1 0" plus seven trailing spaces. The
            ' loader's count keeps those blanks out.
            For i = 0 To len - 1
                str = TabPage_List(j).arrayFunc(i)

                For k = 0 To 7
                    str = str & " " & TabPage_List(j).arrayParam(8 * i + k)
                Next
                textStreamWriter.WriteLine(str)
            Next
        Next

        textStreamWriter.Close()
        textStreamWriter.Dispose()

        ' askSaveFile is cleared only after a complete write.
        askSaveFile = False

    End Sub
#End Region

End Class
