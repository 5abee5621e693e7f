' Event handlers for the Script editor form. Script_Load and ANewBegin rebuild a single empty tab,
' Script0, and reset registers, limits, text boxes and toolbar buttons. byteArr2VMC takes VM code
' read back from the device, checks a trailer at the end of the buffer, and writes the payload to
' flashCodeFile, gunzipping it first on VM revision 5 and later; it then shows a save dialog whose
' FileOk handler copies and loads that file. HB_NewBeat marks the executing step in the selected
' tab's list view. Progress finishes a send and may start the save-to-device sequence.
' TabPage_List and Paste_List hold one entry per tab, indexed like TabControl_ScriptNumber's
' pages.
Imports ComLib.RS232Agent
Imports System.IO
Imports System.Threading
Imports System.Linq.Enumerable

Partial Public Class Script
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' occurs when the form load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Script_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Progress is attached to this object's ScriptSend_Status event through a Handles clause,
        ' so creating the object here is what connects the send-status callbacks.
        Byte_Write = New ScriptSendData

        ' ANewBegin returns at once while TabPage_List is empty; in that case the page setup below
        ' is what builds Script0.
        ANewBegin()
        InitialButton()

        'Initial for the main new Script
        functionPath = ""

        Ini_Operator = False


        tip.Set_ToolTip(btnFunctionAdd, "Add selected function to final line")
        tip.Set_ToolTip(btnFunctionInsert, "Insert selected function")

        ' ScriptTabPage is filled field by field without New, so it is a value type. A copy read
        ' from TabPage_List must be stored back to keep changes, as HB_NewBeat and ANewBegin do.
        Dim firstPage As ScriptTabPage
        firstPage.Page = New TabPage
        firstPage.Page.Text = "Script0"
        firstPage.Name = "Script0"
        firstPage.StepSize = 0
        firstPage.FunctionText = New ListView
        ' The page's list is the form's existing ListView_Step control, moved onto the new tab
        ' page.
        firstPage.FunctionText = ListView_Step
        firstPage.Page.Controls.Add(firstPage.FunctionText)
        firstPage.LastShow = 0

        ' New String(n) {} gives indices 0 to n. There are MAXSTEPS_ + 1 step slots, and the
        ' parameter array has 2 * MAXSTEPS_ + 1 slots.
        firstPage.arrayFunc = New String(MAXSTEPS_) {}
        firstPage.arrayParam = New String(2 * MAXSTEPS_) {}
        firstPage.TruePage = New Step_t(MAXSTEPS_) {}


        ' A PasteItem holds a page's copy buffer; Paste_List gets one entry for each entry added
        ' to TabPage_List.
        Dim pasteTmp As PasteItem
        pasteTmp.CanPaste = False
        pasteTmp.NumItem = 0
        pasteTmp.Func = New String(MAXSTEPS_) {}
        pasteTmp.Param = New String(2 * MAXSTEPS_) {}
        pasteTmp.JumpTo = New String(MAXSTEPS_) {}


        ' Removing the designer pages leaves only the pages tracked in TabPage_List, so a tab
        ' index can be used directly as a TabPage_List index.
        TabControl_ScriptNumber.TabPages.Clear()

        'ADD to the memory
        TabPage_List.Add(firstPage)
        Paste_List.Add(pasteTmp)

        'ADD a new page to tabcontrol
        TabControl_ScriptNumber.TabPages.Add(firstPage.Page)

        'Initial for all the text box
        IniAllTBox()

        'Initial for send machine code
        sendMachineCode = GUI_TC1_ver_0_5.MACHINECODE.NULLClass

        'Init for Breakpoint list
        bpList = New Integer(8) {}

        'Init Script Run Time REGISTER
        ReDim IR(0 To 32)
        ' Each array has 33 elements, but the loop shows 32 rows, numbered in hex from regR + 1:
        ' regR = 9 gives "IRA" and "FRA", and regR = 31 gives "IR20" and "FR20".
        ReDim FR(0 To 32)

        For regR As Integer = 0 To 31
            viewer.AddRow("IR" + (regR + 1).ToString("X"), IR(regR), "FR" + (regR + 1).ToString("X"), FR(regR))
        Next

        'For ScriptForm
        clearAllBreakPoints()
        TreeView_FunctionTree.ExpandAll()

        'For Runtime load
        Ini_Operator = False

        'Initial for Script Function
        isBlankScript = True
        ' firstClick is compared with SAVECLICK3 in Progress; zero keeps a finished send from
        ' starting the save sequence.
        firstClick = 0
        unitToCount = 1

        ' Unit 0 is the count unit, matching unit_VM = "Count" and unitToCount = 1.
        Call UnitLabel(0) 'Change to 0 is count
        unit_VM = "Count"

        Call InitialButton()

        ' 5.0F * 1000 gives 5000.
        CurPeak = 5.0F * 1000


        ' 100 * 1000000 = 100000000 and 10 * 1000000 = 10000000, the same values IniAllTBox puts
        ' in the position-limit and velocity-limit boxes; QckStopDec is 50000000.
        PosLim_Max = 100 * 1000000
        PosLim_Min = 0
        Velapp = 10 * 1000000
        QckStopDec = 10 * 5000000


        ' These set strAssemblyPath, next to the executable, and machineCodePath, under the
        ' roaming application-data folder.
        Call GetProgramFilecpcPath() ' Ham them vao
        Call GetMyDocumentcpcPath() ' Ham them vao
        tsbSaveToRom.Enabled = False
    End Sub

    ''' <summary>
    ''' Handler for VMCodeData. The buffer ends with a trailer read with BitConverter in machine
    ''' byte order: format word at Length-10, start offset at Length-8, payload length at Length-6,
    ''' version at Length-2. For a 1000-byte array these are bytes 990, 992, 994 and 998.
    ''' flashCodeFile and ZipFilePath are the paths assigned in MakeLinkfile.
    ''' </summary>
    Private Sub byteArr2VMC(ByVal byte_Arr() As Byte)
        ' Nothing is done while the form is hidden, and VM revisions below 4 are ignored.
        If Me.Visible = False Then Exit Sub
        If Revisions.VirtualMachine < 4 Then Exit Sub
        ModuleBigData.StopGrabing()

        Dim VMstart As UInt16 = System.BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 8)
        Dim VMLength As UInt16 = System.BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 6)
        Dim currVersion As UInt16 = System.BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 2)

        'Warning for emtry flash
        If ((VMstart = 0) Or (VMstart = 65535) Or (VMLength = 0) Or (VMLength = 65535)) Then
            flashWrn = FLASH_Warn.EmptyVM_InFLASH

            If (My.Computer.FileSystem.FileExists(flashCodeFile)) Then
                My.Computer.FileSystem.DeleteFile(flashCodeFile)
            End If
            Exit Sub
        End If

        'Check version
        If currVersion <> 5 Then
            flashWrn = FLASH_Warn.Version_NotMatch

            If (My.Computer.FileSystem.FileExists(flashCodeFile)) Then
                My.Computer.FileSystem.DeleteFile(flashCodeFile)
            End If
            Exit Sub
        End If

        'Check Format TC5
        ' > TC5
        If Revisions.VirtualMachine >= 5 Then
            ' From revision 5 on, the format word must also be 0.
            Dim Format As UInt16 = System.BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 10)
            If Format <> 0 Then
                flashWrn = FLASH_Warn.Format_NotCorrect
                If (My.Computer.FileSystem.FileExists(flashCodeFile)) Then
                    My.Computer.FileSystem.DeleteFile(flashCodeFile)
                End If
                Exit Sub
            End If
        End If

        If Revisions.VirtualMachine >= 5 Then
            'Decompress data
            Dim FSwrite As New FileStream(ZipFilePath, FileMode.Create)
            FSwrite.Write(byte_Arr, VMstart, VMLength)
            FSwrite.Close()

            Dim fs As FileStream = File.OpenRead(ZipFilePath)
            Dim fs2 As FileStream = File.Create(flashCodeFile)

            ' leaveOpen is True, so disposing gz leaves fs open; fs is disposed on its own in the
            ' Finally block. The Finally block also runs after the Exit Sub in Catch.
            Dim gz As New System.IO.Compression.GZipStream(fs, Compression.CompressionMode.Decompress, True)
            Dim b As Integer = 0
            Try
                b = gz.ReadByte()
                While b <> -1
                    fs2.WriteByte(CType(b, Byte))
                    b = gz.ReadByte()
                End While
            Catch ex As Exception
                ShowWarning(Me, "decompress gz file fail !", True, "Warning")
                Exit Sub
            Finally
                gz.Flush()
                gz.Dispose()

                fs.Flush()
                fs.Dispose()

                fs2.Flush()
                fs2.Dispose()
            End Try

        Else
            'Create flashCodeFile
            Dim FS_Write As New FileStream(flashCodeFile, FileMode.Create)
            ' Before revision 5 the payload is stored uncompressed.
            FS_Write.Write(byte_Arr, VMstart, VMLength)
            FS_Write.Close()

        End If

        ' The Help button is enabled only while the device is connected.
        If flag_ConnectStatus Then
            ToolStripButtonEnabled(Me, tsbHelp, True)
        End If

        'Store to asm file
        sfdFLASHFile.Filter = "txt files (*.txt)|*.txt"
        sfdFLASHFile.FilterIndex = 2
        sfdFLASHFile.RestoreDirectory = True
        sfdFLASHFile.Title = "Save FLASH VM code"

        'Save the .txt File
        sfdFLASHFile.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The file read back from flash is copied over the chosen file name, and functionPath then
    ''' points at that copy before LoadFunctions2 runs. A load failure clears functionPath again.
    ''' </summary>
    Private Sub sfdFLASHFile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdFLASHFile.FileOk
        If Not My.Computer.FileSystem.FileExists(flashCodeFile) Then
            ShowWarning(Me, "FLASH data have't load complete !", True, "Warning")
        Else
            functionPath = sfdFLASHFile.FileName
            Dim FI As FileInfo = New FileInfo(flashCodeFile)
            FI.CopyTo(functionPath, True)

            'Load the FLASH data
            Try
                LoadFunctions2()
            Catch ex As Exception
                ShowWarning(Me, "File format is not correct !", True, "Warning")
                functionPath = ""
                Exit Sub
            End Try

            'If Script is run
            If (fSM And 1) = 1 Then
                ToolStripButtonEnabled(Me, tsbPause, Not ((fSM And 16) = 16))
                ToolStripButtonEnabled(Me, tsbRun, (fSM And 16) = 16)
                ToolStripButtonEnabled(Me, tsbStep, False)
                ToolStripButtonEnabled(Me, tsbStop, True)
                ToolStripButtonEnabled(Me, tsbSaveToRom, False)
                ' canlisten lets HB_NewBeat act on heartbeats again.
                canlisten = True

                'If Script is stop (Run/Pause)
            Else

                ' When not running, the buttons change only if connected; otherwise they keep
                ' their current state.
                If flag_ConnectStatus Then
                    ToolStripButtonEnabled(Me, tsbRun, True)
                    ToolStripButtonEnabled(Me, tsbStep, True)

                    ToolStripButtonEnabled(Me, tsbStop, False)
                    ToolStripButtonEnabled(Me, tsbPause, False)
                    ToolStripButtonEnabled(Me, tsbSaveToRom, False)
                End If

            End If


            'Allow Save WhenClosing
            isBlankScript = False
            ' The loaded program counts as saved, so Script_Deactivate will not ask to save it.
            askSaveFile = False

        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' occurs when the form inactive
    ''' </summary>
    ''' <remarks></remarks>
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub Script_Deactivate() Handles MyBase.Deactivate
        ' CheckForIllegalCrossThreadCalls is a shared setting, so it applies to every control in
        ' the process, not only this form.
        CheckForIllegalCrossThreadCalls = True

        ' The device events are unhooked first, so heartbeats, VM code and progress no longer
        ' reach this form once it is inactive.
        RemoveHandler HeartBeat, AddressOf HB_NewBeat
        RemoveHandler VMCodeData, AddressOf byteArr2VMC

        RemoveHandler agent.StatusChanged, AddressOf DriverStatusChanged
        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
        RemoveHandler BigDataProgress, AddressOf ProgressLoad

        ' OK calls SaveFile without raising Close_Event here, Cancel raises Close_Event without
        ' saving, and any other result does neither; agent.SetCIAndRP(0) runs in every case.
        If askSaveFile Then
            ShowWarning(Me, "Do you want to save program before closing script ?", False, "Script")

            If MyWarning.DialogResult = Windows.Forms.DialogResult.OK Then

                Call SaveFile()

            ElseIf MyWarning.DialogResult = Windows.Forms.DialogResult.Cancel Then
                RaiseEvent Close_Event()
            End If
        Else

            sendMachineCode = MACHINECODE.NULLClass

            RaiseEvent Close_Event()
        End If

        Call agent.SetCIAndRP(0)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Any open warning is closed first; flag_ConnectStatus then controls which toolbar buttons the
    ''' other handlers enable.
    ''' </summary>
    Private Sub DriverStatusChanged(ByVal flag As Boolean, ByVal manualClose As Boolean)
        closeWarning()
        flag_ConnectStatus = flag
    End Sub

    ''' <summary>
    ''' Off the UI thread, the Invoke calls this same method again on MyWarning's thread, where the
    ''' Visible check and Close run; exceptions from Invoke are ignored.
    ''' </summary>
    Private Sub closeWarning()
        If (MyWarning.InvokeRequired) Then
            Try
                MyWarning.Invoke(New EventHandler(Sub() closeWarning()))
            Catch ex As Exception

            End Try
        Else
            If (MyWarning.Visible) Then
                MyWarning.Close()
            End If
        End If
    End Sub


    ''' <summary>
    ''' This is the editing state: the run controls, Save to ROM, Memory and undo are disabled,
    ''' while file, edit and Add stay enabled. Insert starts disabled.
    ''' </summary>
    Public Sub InitialButton()

        ToolStripButtonEnabled(Me, tsbRun, False)
        ToolStripButtonEnabled(Me, tsbStop, False)
        ToolStripButtonEnabled(Me, tsbPause, False)
        ToolStripButtonEnabled(Me, tsbStep, False)
        tsbSaveToRom.Enabled = False
        ToolStripButtonEnabled(Me, StripBtn_Memory, False)

        ToolStripButtonEnabled(Me, tsbExport, True)
        ToolStripButtonEnabled(Me, tsbImport, True)
        ToolStripButtonEnabled(Me, tsbSaveScript, True)
        ToolStripButtonEnabled(Me, tsbNewScript, True)
        ToolStripButtonEnabled(Me, tsbViewer, True)

        ControlEnabled(btnFunctionAdd, True)
        ControlEnabled(btnFunctionInsert, False)

        ToolStripButtonEnabled(Me, StripBtn_Delete, True)
        ToolStripButtonEnabled(Me, StripBtn_Cut, True)
        ToolStripButtonEnabled(Me, StripBtn_Copy, True)
        ToolStripButtonEnabled(Me, StripBtn_Paste, True)
        ToolStripButtonEnabled(Me, StripBtn_MoveUp, True)
        ToolStripButtonEnabled(Me, StripBtn_MoveDown, True)

        ToolStripButtonEnabled(Me, StripBtn_Undo, False)
        ToolStripButtonEnabled(Me, StripBtn_CaclUndo, False)

    End Sub

    'Add: To lnk File path
    Private Sub GetProgramFilecpcPath()
        strAssemblyPath = My.Application.Info.DirectoryPath & "\OutputScriptAsm2.exe"
    End Sub

    'Add: To machineFile path
    Private Sub GetMyDocumentcpcPath()
        ' The machine-code file lives under the "cpc" folder in the roaming application-data
        ' folder.
        machineCodePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\cpc\MachineBin.bin"
    End Sub

    ''' <summary>
    ''' Assigns flashBegin and the working paths under the application-data "talsalia" folder,
    ''' creating that folder if missing, then writes a linker command file there. Both arguments are
    ''' inserted after "0x", so callers pass bare hex digits: VMFlash_Add "3F0000" becomes "origin =
    ''' 0x3F0000". The return value is always Nothing.
    ''' </summary>
    Private Function MakeLinkfile(ByVal VMFlash_Add As String, ByVal Flash_Dummy As String) As Object
        flashBegin = VMFlash_Add
        lnkPathFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        lnkPath = lnkPathFolder & "\talsalia\AsmLnk.cmd"
        flashCodeFile = lnkPathFolder & "\talsalia\FLASHCode.txt"
        ZipFilePath = lnkPathFolder & "\talsalia\CompressCode.gz"

        ' Dir returns an empty string when no directory of that name exists.
        If Dir(lnkPathFolder & "\talsalia", FileAttribute.Directory) = "" Then
            MkDir(lnkPathFolder & "\talsalia")
        End If

        ' False makes each call replace the previous command file rather than append to it.
        lnkfileWriter = New System.IO.StreamWriter(lnkPath, False)  'false is to overwrite- not to append
        Dim temp As String
        temp = """" & lnkPathFolder & "\talsalia\scriptAsmObj.obj""  /* Input obj file*/"
        lnkfileWriter.WriteLine(temp)
        temp = "--output_file=""" & lnkPathFolder & "\talsalia\scriptOut.out""  /*Option*/"
        lnkfileWriter.WriteLine(temp)

        ' WriteLine adds its own line end after the two vbCrLf, so blank lines separate the file
        ' names from the MEMORY block.
        lnkfileWriter.WriteLine(vbCrLf & vbCrLf)
        temp = "MEMORY"
        lnkfileWriter.WriteLine(temp)
        temp = "{" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "PAGE 0 :" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "   FLASH_DUMMY:   origin = 0x" & Flash_Dummy & ",    length = 0x00A2,  fill=0x0000" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "   FLASH_VM: origin = 0x" & VMFlash_Add & ",    length = 0x002000,  fill=0xFFFF" & vbCrLf
        lnkfileWriter.WriteLine(temp)

        temp = "PAGE 1 :" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "   RAM_VM: o = 0x00FB00,    l = 0x000A2" & vbCrLf
        lnkfileWriter.WriteLine(temp)

        temp = "}" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "SECTIONS"
        lnkfileWriter.WriteLine(temp)
        temp = "{" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        ' VMData is placed in RAM_VM on page 1, and VMCode in FLASH_VM on page 0, the regions
        ' defined above.
        temp = "  VMData:    LOAD = RAM_VM PAGE = 1" & vbCrLf
        lnkfileWriter.WriteLine(temp)
        temp = "  VMCode:    LOAD = FLASH_VM PAGE = 0" & vbCrLf
        lnkfileWriter.WriteLine(temp)

        temp = "}" & vbCrLf
        lnkfileWriter.WriteLine(temp)

        lnkfileWriter.Close()   'Create the lnk file

        Return Nothing
    End Function

    ''' <summary>
    ''' Handler for BigDataProgress. A negative value closes the progress window, 0 to 99 updates
    ''' it, and 100 or more shows the value and then closes it.
    ''' </summary>
    Private Sub ProgressLoad(ByVal Int As Integer)
        If Me.Visible = False Then Exit Sub
        If Int < 0 Then
            closePb()
        Else
            sendProgress.ShowProgress(Int)
            If Int >= 100 Then
                closePb()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sent function list
    ''' </summary>
    ''' <param name="Cnt">the count of the data sent</param>
    ''' <remarks></remarks>
    Private Sub Progress(ByVal Cnt As Integer) Handles Byte_Write.ScriptSend_Status
        If Me.Visible = False Then Exit Sub

        sendProgress.ShowProgress(Cnt)

        ' The breakpoint list is built only on the first completion at exactly 100, because
        ' breakpointSend stays True afterwards.
        If Cnt = 100 Then

            If breakpointSend = False Then
                breakpointSend = True
                Call GraphicBPToBPList()
            End If


            'If Script_SaveVMCode then save and compile
            Select Case firstClick
                Case GUI_TC1_ver_0_5.FIRST_THREE_CLICKS.SAVECLICK3
                    ' Runs on a pool thread so the UI is not blocked by the sleeps. The CRC of
                    ' machineArray, taken as 16-bit words, is written to the device before the
                    ' Save_VMCode and Init commands. Progress then shows 101 to 105 over about two
                    ' seconds.
                    Task.Factory.StartNew(Sub()

                                              mach16BitArr = crcCalculator.ByteArrayTo16BitArray(machineArray)
                                              ' Count is Enumerable.Count, brought in by the
                                              ' Imports of System.Linq.Enumerable, so it is the
                                              ' number of 16-bit words.
                                              crc = crcCalculator.CRC32_GZIP(mach16BitArr, Count(mach16BitArr))
                                              agent.Write(ComLib.ODList.PRCI_VmCodeCrc, crc, False)


                                              For i As Integer = 1 To 5
                                                  Thread.Sleep(400)
                                                  sendProgress.ShowProgress(100 + i)
                                              Next i

                                              checkSaving = True

                                              agent.Write(ComLib.ODList.PTF_State, PT_Func_List.Save_VMCode, False)
                                              agent.Write(ComLib.ODList.PTC_State, PT_Cmd_List.Init, False)


                                              If flag_DeleteGenFile Then
                                                  DeletePreviousFiles()
                                              End If


                                          End Sub)



            End Select

        End If

    End Sub


    ''' <summary>
    ''' Off the UI thread, the Invoke runs the getter there and returns its result. If the Invoke
    ''' fails, the function returns Nothing, which is 0 as an Integer.
    ''' </summary>
    Private Function tcScriptNumberSelectedIndex() As Integer
        If TabControl_ScriptNumber.InvokeRequired Then
            Try
                Return CInt(TabControl_ScriptNumber.Invoke(New Func(Of Integer)(AddressOf tcScriptNumberSelectedIndex)))
            Catch ex As Exception

            End Try
        Else
            Return TabControl_ScriptNumber.SelectedIndex
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' StateImageIndex pairs normal and current images: 0 with 3, and 1 with 2. Reaching a step
    ''' whose image is 1 or 2 runs the pause handling. With StepSize 5 and currentStep 2, item 2
    ''' goes from 0 to 3 and other items go from 3 back to 0 or from 2 back to 1.
    ''' </summary>
    Private Sub HB_NewBeat(ByVal beat As HbData)
        If Not Me.Visible Then Exit Sub
        If Not canlisten Then Exit Sub

        Dim stwStep = beat.VmSTW.StepNumber
        Dim nowTable As ScriptTabPage
        ' nowTable is a copy of the stored structure; it is written back at the end of the method.
        nowTable = TabPage_List.Item(tcScriptNumberSelectedIndex)
        Dim currentStep As Integer = SptColumnCvert(stwStep)

        If nowTable.FunctionText.Items IsNot Nothing Then
            If nowTable.FunctionText.Items.Count > 0 Then

                ' nowStep is one less than the step index taken from the heartbeat.
                nowStep = currentStep - 1

                ' Only indices below StepSize are checked, so a currentStep outside that range
                ' marks no item as current.
                For i = 0 To nowTable.StepSize - 1
                    If i = currentStep Then
                        Try
                            Select Case nowTable.FunctionText.Items.Item(i).StateImageIndex
                                Case 0
                                    nowTable.FunctionText.Items.Item(i).StateImageIndex = 3
                                Case 1
                                    nowTable.FunctionText.Items.Item(i).StateImageIndex = 2
                                    StepMultipSelect(True)

                                    'Clear breakpoint
                                    ClrGraphicBP(tcScriptNumberSelectedIndex)

                                    If flag_UpdateReg = False Then
                                        Call UpdateRegister()
                                        flag_UpdateReg = True
                                    End If
                                    isPause = False

                                    ToolStripButtonEnabled(Me, tsbRun, True)
                                    ToolStripButtonEnabled(Me, tsbStop, True)
                                    ToolStripButtonEnabled(Me, tsbStep, True)
                                    ToolStripButtonEnabled(Me, tsbPause, False)
                                    ToolStripButtonEnabled(Me, tsbSaveToRom, False)


                                Case 2
                                    StepMultipSelect(True)

                                    'Clear breakpoint
                                    ClrGraphicBP(tcScriptNumberSelectedIndex)

                                    If flag_UpdateReg = False Then
                                        Call UpdateRegister()
                                        flag_UpdateReg = True
                                    End If

                                    ToolStripButtonEnabled(Me, tsbRun, True)
                                    ToolStripButtonEnabled(Me, tsbStop, True)
                                    ToolStripButtonEnabled(Me, tsbStep, True)
                                    ToolStripButtonEnabled(Me, tsbPause, False)
                                    ToolStripButtonEnabled(Me, tsbSaveToRom, False)

                                Case Else
                                    nowTable.FunctionText.Items.Item(i).StateImageIndex = 3
                            End Select
                        Catch ex As Exception
                            DBG("script_green_point ^" & ex.Message, True)
                        End Try
                    Else
                        Try
                            Select Case nowTable.FunctionText.Items.Item(i).StateImageIndex
                                Case 2
                                    nowTable.FunctionText.Items.Item(i).StateImageIndex = 1
                                Case 3
                                    nowTable.FunctionText.Items.Item(i).StateImageIndex = 0
                            End Select
                        Catch ex As Exception
                            DBG("script_green_point " & ex.Message, True)
                        End Try
                    End If
                Next

                ' currentStep equal to StepSize means execution has passed the page's last step.
                ' If a later tab exists, that tab is selected and its first item is marked the
                ' same way.
                If currentStep = nowTable.StepSize Then

                    'check true last page
                    If tcScriptNumberSelectedIndex() <> TabPage_List.Count - 1 Then

                        'Clear breakpoint
                        ClrGraphicBP(tcScriptNumberSelectedIndex)

                        'Jump to next Script
                        TabControl_ScriptNumber.SelectedIndex = TabControl_ScriptNumber.SelectedIndex + 1
                        nowTable = TabPage_List.Item(tcScriptNumberSelectedIndex)

                        'First step of script
                        Select Case nowTable.FunctionText.Items.Item(0).StateImageIndex
                            Case 0
                                nowTable.FunctionText.Items.Item(0).StateImageIndex = 3
                            Case 1
                                nowTable.FunctionText.Items.Item(0).StateImageIndex = 2
                                StepMultipSelect(True)

                                'Clear breakpoint
                                ClrGraphicBP(tcScriptNumberSelectedIndex)

                                If flag_UpdateReg = False Then
                                    Call UpdateRegister()
                                    flag_UpdateReg = True
                                End If
                                isPause = False


                                ToolStripButtonEnabled(Me, tsbRun, True)
                                ToolStripButtonEnabled(Me, tsbStop, True)
                                ToolStripButtonEnabled(Me, tsbStep, True)
                                ToolStripButtonEnabled(Me, tsbPause, False)
                                ToolStripButtonEnabled(Me, tsbSaveToRom, False)

                            Case 2
                                StepMultipSelect(True)

                                'Clear breakpoint
                                ClrGraphicBP(tcScriptNumberSelectedIndex)

                                If flag_UpdateReg = False Then
                                    Call UpdateRegister()
                                    flag_UpdateReg = True
                                End If


                                ToolStripButtonEnabled(Me, tsbRun, True)
                                ToolStripButtonEnabled(Me, tsbStop, True)
                                ToolStripButtonEnabled(Me, tsbStep, True)
                                ToolStripButtonEnabled(Me, tsbPause, False)
                                ToolStripButtonEnabled(Me, tsbSaveToRom, False)

                        End Select
                    End If
                End If
            End If

            ' The index is read again here, so after a tab change the copy is stored under the
            ' newly selected tab.
            TabPage_List.Item(tcScriptNumberSelectedIndex) = nowTable
        End If
    End Sub

    ''' <summary>
    ''' Uses the same marshal-and-recurse pattern as closeWarning, for the progress window.
    ''' </summary>
    Private Sub closePb()
        If sendProgress.InvokeRequired Then
            Try
                sendProgress.Invoke(New EventHandler(Sub() closePb()))
            Catch ex As Exception

            End Try
        Else
            sendProgress.Close()
        End If
    End Sub


    Private Sub ToolBtn_ANew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewScript.Click
        ' functionPath is cleared so a later save cannot overwrite the previous file.
        functionPath = ""
        ANewBegin()
        InitialButton()
    End Sub

    ''' <summary>
    ''' Clears the selected page's list items, then empties TabPage_List, the tab control and both
    ''' stacks, and rebuilds a single Script0 page. It finishes by resetting breakpoints, run flags
    ''' and the memory gauge.
    ''' </summary>
    Private Sub ANewBegin()
        If TabPage_List.Count = 0 Then Exit Sub
        Dim currentPage As ScriptTabPage
        currentPage = TabPage_List.Item(tcScriptNumberSelectedIndex)
        currentPage.FunctionText.Items.Clear()
        TabPage_List.Item(tcScriptNumberSelectedIndex) = currentPage

        TabPage_List.Clear()
        Operate_Stack.Clear()

        'Clear all the label
        Lab_Clear()

        'Clear all the operator
        TabControl_ScriptNumber.TabPages.Clear()

        'Add Script label into first step
        Forward_Stack.Clear()
        Operate_Stack.Clear()


        Dim newPage As ScriptTabPage
        newPage.Page = New TabPage
        newPage.Page.Text = "Script0"
        newPage.Name = "Script0"
        newPage.StepSize = 0
        newPage.FunctionText = New ListView
        newPage.FunctionText = ListView_Step
        ' ListView_Step still holds the old Script0's steps when another page was selected or a
        ' file was loaded since.
        newPage.FunctionText.Items.Clear()
        newPage.Page.Controls.Add(newPage.FunctionText)
        newPage.LastShow = 0
        newPage.arrayFunc = New String(MAXSTEPS_) {}
        newPage.arrayParam = New String(2 * MAXSTEPS_) {}
        newPage.TruePage = New Step_t(MAXSTEPS_) {}

        Dim pasteTmp As PasteItem
        pasteTmp.CanPaste = False
        pasteTmp.NumItem = 0
        pasteTmp.Func = New String(MAXSTEPS_) {}
        pasteTmp.Param = New String(2 * MAXSTEPS_) {}
        pasteTmp.JumpTo = New String(MAXSTEPS_) {}

        TabControl_ScriptNumber.TabPages.Clear()

        'ADD to the memory
        TabPage_List.Add(newPage)

        'ADD a new page to tabcontrol
        tabControlAdd(TabControl_ScriptNumber, newPage.Page)

        TBox_SptName.Text = "Script0"
        sendMachineCode = 0

        ' Nine breakpoint slots, indices 0 to 8, and bpListAct goes back to 0.
        bpList = New Integer(8) {}
        clearAllBreakPoints()

        bpListAct = 0

        'Script mode reset
        canlisten = False

        'Code Change reset
        flag_CodeChangeInRun = False

        'Pause reset
        isPause = False


        'Progress bar mem resets
        StatusLabel_Mem.Text = "Script Memory usage: 0%"
        ProgressBar1.Value = 0

        'File save rest for get new file
        isBlankScript = True
    End Sub

    ''' <summary>
    ''' Integer values are assigned to Text properties here, which compiles only with Option Strict
    ''' Off. The position-limit maximum of 100000000 and the velocity limit of 10000000 match
    ''' PosLim_Max and Velapp set in Script_Load.
    ''' </summary>
    Private Sub IniAllTBox()
        TBox_WaitMoveDone.Text = 0
        TBox_WaitPosPosition.Text = 0
        TBox_WaitPosTimeOut.Text = 0
        TBox_CurrPeakLimit.Text = "0"
        TBox_CurrI2TLimit.Text = "0"
        TBox_CurrCntLimit.Text = "0"
        TBox_CurrLoopCp.Text = "0"
        TBox_CurrLoopCi.Text = "0"
        TBox_Current.Text = "0"
        TBox_CurrentRamp.Text = "0"
        TBox_HomeAccDec.Text = 0
        TBox_HomeCurrentLimit.Text = "0"
        TBox_HomeDelayTime.Text = 0
        TBox_HomeFastVel.Text = 0
        TBox_HomeOffset.Text = 0
        TBox_HomeSlowVel.Text = 0
        TBox_PosLimitMax.Text = 100000000
        TBox_PosLimitMin.Text = 0
        TBox_VelocityLimit.Text = 10000000
        TBox_PosLoopKp.Text = "0"
        TBox_VelLoopFFAccGain.Text = "0"
        TBox_VelLoopFFVelGain.Text = "0"
        RadioBt_Relative.Checked = True
        RadioBt_Buffered.Checked = True
        TBox_Position.Text = 0
        TBox_PModeAcceleration.Text = 0
        TBox_PModeDeceleration.Text = "0"
        TBox_PModeVelocity.Text = 0
        TBox_PositionTrackWdw.Text = 0
        TBox_PositionTrackTime.Text = 0
        TBox_PositionFollowWdw.Text = 0
        TBox_PositionFollowTime.Text = 0
        TBox_VelocityLimit.Text = 10000000
        TBox_VelLoopVp.Text = "0"
        TBox_VelLoopVi.Text = "0"
        TBox_VModeVelocity.Text = 0
        TBox_VModeAcceleration.Text = 0
        TBox_VModeDeceleration.Text = 0
        TBox_WaitTime.Text = 0
        TBox_DirectVelocity.Text = 0
        TBox_VelocityWdw.Text = 0
        TBox_VelocityTrackTime.Text = 0
        TBox_WaitPosTimeOut.Text = 0

        ' Index 0 selects each combo box's first item, so both boxes must already contain items.
        ComboBox_MotorOn.SelectedIndex = 0
        ComboBox_WaitPosMoreLess.SelectedIndex = 0


        TBox_DirPosition.Text = 0
        TBox_DirTorqIq.Text = 0
        TBox_DirVoltVd.Text = 0
        TBox_DirVoltVq.Text = 0
        ' The loop counter starts at 1, while the other numeric fields start at 0.
        TBox_ForLoopCntN.Text = 1
        TBox_Label.Text = "LABEL"

    End Sub

End Class
