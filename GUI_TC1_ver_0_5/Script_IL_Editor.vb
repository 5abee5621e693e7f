' Edits scripts in tabs, compiles the selected one with the external CAss2Byte tool into byte.bin,
' and sends that byte code to the drive over the RS232 agent together with a gzip copy of the
' script source; it can also read that block back and restore the source into the editor. Compile
' must come before send, because compile deletes and regenerates byte.bin and send refuses to run
' without it. Send hands the packed array to byte_Writer, whose status events drive the progress
' window and, at 100, the breakpoint, CRC, save and verify writes. The agent's WriteOK for
' Verify_Prm then finishes the bar. The handlers share path, blTextchg and blConnectStatus, and
' always act on the selected tab's editor.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading
Imports System.Threading.Tasks
Imports System.IO.Ports
Imports System.IO.Compression
Imports ComLib
Imports ComLib.ODList

Public Class Script_IL_Editor
    Implements IActivate
    ''' <summary>
    ''' Path of the script file on disk. It is empty until a save or an import. When a save dialog
    ''' is cancelled it is set to flashByteCode, and compile then resets it to empty.
    ''' </summary>
    Dim path As String = ""
    Dim folderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\cpc"
    Dim exePath As String = My.Application.Info.DirectoryPath & "\CAss2Byte.exe"
    Dim bytePath As String = folderPath & "\byte.bin"
    Dim flashByteCode As String = folderPath & "\flashCode.txt"
    Dim gzCompressed As String = folderPath & "\ILcompress.gz"
    Dim sendpro As New Script_SendProgress
    ''' <summary>
    ''' 16-bit view of sendArr, built only to feed the CRC calculation after the send reaches 100.
    ''' </summary>
    Dim ushortArr() As UShort
    ''' <summary>
    ''' Line indexes of the breakpoint markers, filled by the send handler. It is sized BPNUMB+1 by
    ''' ReDim, but only the first BPNUMB slots are written to the drive.
    ''' </summary>
    Dim bpList() As Integer
    ''' <summary>
    ''' Byte file plus the appended gzip source and trailer. It stays alive after the click so the
    ''' CRC step can read it.
    ''' </summary>
    Dim sendArr() As Byte
    Dim crc32Cal As New CRC_32
    Dim crc As UInteger
    ''' <summary>
    ''' Set by every editor's TextChanged handler and cleared by WriteTxtFile; compile rewrites the
    ''' file first when it is set.
    ''' </summary>
    Dim blTextchg As Boolean = False
    Dim blConnectStatus As Boolean = False
    Private agent As RS232Agent = RS232Agent.Instance
    Private WithEvents byte_Writer As ScriptSendData = Nothing

    ''' <summary>
    ''' Upper limit, 16384-12 = 16372, for the code length plus the compressed source length.
    ''' </summary>
    Const BYTECODESIZE As Integer = 16384 - 12
    Const ILBYTECODESIZE As Integer = 16384
    Const VIRTUAL_MACHINE_VERSION_NUM As Integer = 5
    Const BPNUMB As Integer = 8
    ''' <summary>
    ''' Breakpoint lines must be below this; it is also the value written to clear every breakpoint
    ''' slot.
    ''' </summary>
    Const ILLMAX As Integer = 8192

    Private Sub IL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        byte_Writer = New ScriptSendData
        ' The compiler and the scratch files need the work folder, which a new user's profile lacks.
        Directory.CreateDirectory(folderPath)

        ' Starts the form with one empty script tab.
        AddAProgram()
        ReDim bpList(BPNUMB)

        ' Removing before adding keeps one subscription per handler if Load runs again; the same
        ' applies to the two pairs below.
        RemoveHandler ModuleBigData.BigDataProgress, AddressOf Me.ProgressLoad
        AddHandler ModuleBigData.BigDataProgress, AddressOf Me.ProgressLoad

        RemoveHandler agent.WriteOK, AddressOf Me.agent_WriteOK
        AddHandler agent.WriteOK, AddressOf Me.agent_WriteOK

        RemoveHandler ModuleBigData.ILByteData, AddressOf Me.VMILCode
        AddHandler ModuleBigData.ILByteData, AddressOf Me.VMILCode
    End Sub

    ''' <summary>
    ''' Progress from the big-data read. A negative value closes the window at once, and 100 or more
    ''' closes it after the bar is shown.
    ''' </summary>
    Private Sub ProgressLoad(ByVal Int As Integer)
        If Not Me.Visible Then Return
        If Int < 0 Then
            ClosePB()
            Return
        End If

        sendpro.ShowProgress(Int)

        If Int >= 100 Then
            ClosePB()
        End If
    End Sub

    ''' <summary>
    ''' Progress callbacks arrive off the UI thread, so the close is re-invoked on the window's
    ''' thread. An Invoke failure, such as a window that is already gone, is swallowed.
    ''' </summary>
    Private Sub ClosePB()
        If sendpro.InvokeRequired Then
            Try
                sendpro.Invoke(New EventHandler(AddressOf ClosePB))
            Catch ex As Exception

            End Try

        Else
            sendpro.ShowProgress(0)
            sendpro.Close()

        End If

    End Sub

    ''' <summary>
    ''' Status events from byte_Writer during the send. Only the final 100 starts the trailing
    ''' writes, so they run once per send.
    ''' </summary>
    Private Sub Progress(ByVal Cnt As Integer) Handles byte_Writer.ScriptSend_Status
        If Not Me.Visible Then Return
        sendpro.ShowProgress(Cnt)
        If Cnt = 100 Then
            ' The breakpoint lines To FLASH collected go to the drive with the code.
            SetBreakPT(True)
            Task.Factory.StartNew(Sub()
                                      ' CRC-32 is computed over 16-bit words of the whole sent
                                      ' array, trailer included.
                                      ushortArr = crc32Cal.ByteArrayTo16BitArray(sendArr)
                                      crc = crc32Cal.CRC32_GZIP(ushortArr, ushortArr.Count)
                                      agent.Write(ComLib.ODList.CRC_VM_Code, crc, False)
                                      ' Five 400 ms steps move the bar from 101 to 105 while the
                                      ' CRC write settles, before the save command goes out.
                                      For i As Integer = 1 To 5
                                          Threading.Thread.Sleep(400)
                                          sendpro.ShowProgress(100 + i)
                                      Next
                                      agent.Write(ComLib.ODList.Prg_Execute, ModuleProtoThread.PT_Func_List.Save_VMCode, False)
                                      agent.Write(ComLib.ODList.Verify_Prm, ModuleProtoThread.PT_Cmd_List.Init, False)
                                  End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Only a confirmed write of Verify_Prm matters here: it steps the bar from 106 to 110 over two
    ''' seconds and then closes it, ending the send sequence.
    ''' </summary>
    Private Sub agent_WriteOK(ByVal index As ComLib.ODList)
        Select Case index
            Case ComLib.ODList.Verify_Prm
                Task.Factory.StartNew(Sub()
                                          For i As Integer = 6 To 10
                                              Threading.Thread.Sleep(400)
                                              sendpro.ShowProgress(100 + i)
                                          Next
                                          ClosePB()
                                      End Sub)

        End Select

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExport.Click
        SaveFileDialog()
    End Sub

    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImport.Click
        ' The imported text replaces the selected tab's editor with a new one, so its TextChanged
        ' handler must be hooked again.
        OpenFileDia.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        If OpenFileDia.ShowDialog() = DialogResult.OK Then
            path = OpenFileDia.FileName
            If path IsNot Nothing Then
                Dim thePG As TabPage = TabC_Program.TabPages(TabC_Program.SelectedIndex)
                Dim theUC As New Script_UCProgArea
                Dim fileReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(path)
                theUC.tbCont.Text = fileReader.ReadToEnd
                fileReader.Close()
                AddHandler theUC.tbCont.TextChanged, Sub() blTextchg = True
                thePG.Controls.Clear()
                thePG.Controls.Add(theUC)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Packs byte.bin and the gzip of the saved source into one array and starts the transfer. It
    ''' checks in order: connection, a saved path, then a compiled byte file.
    ''' </summary>
    Private Sub SendByteCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveToFLASH.Click
        If blConnectStatus = False Then
            ShowWarning(Me, "Driver is disconnected.", True, "Warning")
            Exit Sub
        End If

        If path = "" Then
            ShowWarning(Me, "File should save first.", True, "Warning")
            Exit Sub
        End If

        ' A failed compile has deleted the byte file.
        If Not My.Computer.FileSystem.FileExists(bytePath) Then
            ShowWarning(Me, "File should compile first.", True, "Warning")
            Exit Sub
        End If

        Dim theUC As Script_UCProgArea = TabC_Program.TabPages(TabC_Program.SelectedIndex).Controls(0)
        Dim bpNum As Integer = 0
        ' Each list entry whose text equals the marker string marks a breakpoint on that line
        ' index. A ninth marker aborts the send before anything is read.
        For i As Integer = 0 To theUC.ListBP.Items.Count - 1
            If theUC.ListBP.Items(i) = "口" Then
                If bpNum > 7 Then
                    ShowWarning(Me, "Over 8 break points.", True, "Warning")
                    Exit Sub
                End If
                bpList(bpNum) = i
                bpNum += 1
            End If
        Next

        sendArr = My.Computer.FileSystem.ReadAllBytes(bytePath)
        ' vmCodeSize is the index found by CodeSize, and the compressed source starts two bytes
        ' after it. For code filling indexes 0 to 1000, CodeSize returns 999 and the zip goes at
        ' 1001.
        Dim vmCodeSize As Integer = CodeSize(sendArr)

        Dim sendSize As Integer = vmCodeSize + 2

        ' With an older drive firmware nothing is sent and no message is shown.
        If Revisions.VirtualMachine >= VIRTUAL_MACHINE_VERSION_NUM Then
            Dim virtualMachine_fs As FileStream = File.OpenRead(path)
            Dim compressed_fs As FileStream = File.Create(gzCompressed)

            ' leaveOpen is True, so the gzip stream is closed before the file stream; that order
            ' writes the gzip footer into the file.
            Dim gz_CompressionStream As New GZipStream(compressed_fs, CompressionMode.Compress, True)
            Dim FileByteArray As Byte() = My.Computer.FileSystem.ReadAllBytes(path)

            gz_CompressionStream.Write(FileByteArray, 0, FileByteArray.Length) '寫入會自動做完壓縮工作。

            gz_CompressionStream.Close()
            compressed_fs.Close()
            virtualMachine_fs.Close()


            'Add after vm code
            Threading.Thread.Sleep(100)
            Dim zipByte() As Byte = My.Computer.FileSystem.ReadAllBytes(gzCompressed)

            ' Example: code index 999 plus a 2000-byte zip gives 2999, well under 16372. Reaching
            ' 16372 aborts.
            vmCodeSize += zipByte.Length
            If vmCodeSize >= BYTECODESIZE Then
                ShowWarning(Me, "Over memory capacity.", True, "Warning")
                Exit Sub
            End If

            Dim sendArrIdx As Integer = sendSize

            ' The zip overwrites the tail of sendArr in place, which keeps the array the length of
            ' byte.bin.
            For i As Integer = 0 To zipByte.Length - 1
                sendArr(sendArrIdx + i) = zipByte(i)
            Next

            ' Trailer as little-endian UInt16 values counted from the end: Length-10 holds 1,
            ' Length-8 the zip offset, Length-6 the zip length, and Length-4 holds 1. VMILCode
            ' reads the same offsets back.
            Dim byteArr = BitConverter.GetBytes(CType(1, UInt16))
            byteArr.CopyTo(sendArr, sendArr.Length - 4)
            'add len at sust end
            byteArr = BitConverter.GetBytes(CType(zipByte.Length, UInt16))
            byteArr.CopyTo(sendArr, sendArr.Length - 6)
            byteArr = BitConverter.GetBytes(CType(sendSize, UInt16))
            byteArr.CopyTo(sendArr, sendArr.Length - 8)
            byteArr = BitConverter.GetBytes(CType(1, UInt16))
            byteArr.CopyTo(sendArr, sendArr.Length - 10)

            byte_Writer.Start_SendScript(sendArr)

            ' The progress window opens after the send starts; its updates come from Progress and
            ' agent_WriteOK.
            sendpro.Location = Me.Location + New Point(CInt(200), CInt(100))
            sendpro.Text = "Save to driver"
            sendpro.TopMost = True
            sendpro.Show()
        End If

    End Sub

    Private Sub SetBreakPT(ByVal onoff As Boolean)

        If onoff Then
            For i As Integer = 0 To BPNUMB - 1
                If bpList(i) > 0 And bpList(i) < ILLMAX Then
                    agent.Write(ComLib.ODList.Virtual_Machine_Control00 + i, bpList(i), False)
                End If

            Next
        Else

            For i As Integer = 0 To BPNUMB - 1
                agent.Write(ComLib.ODList.Virtual_Machine_Control00 + i, ILLMAX, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves first, asking for a path if there is none, then deletes byte.bin and the log so that
    ''' any file found afterwards comes from this run.
    ''' </summary>
    Private Sub CmopilerMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCompiler.Click
        If path = "" Then
            SaveFileDialog()
        ElseIf blTextchg Then
            WriteTxtFile()
        End If

        If My.Computer.FileSystem.FileExists(bytePath) Then
            My.Computer.FileSystem.DeleteFile(bytePath)
        End If

        tbLogM.Text = ""
        ' Quoted arguments are the compiler, the source file and the work folder, where it writes
        ' byte.bin and LogMsg.log.
        Dim cmdString As String = Chr(34) & exePath & Chr(34) & " " & Chr(34) & path & Chr(34) & " " & Chr(34) & folderPath & Chr(34)
        Dim logPath As String = folderPath & "\LogMsg.log"
        If My.Computer.FileSystem.FileExists(logPath) Then
            My.Computer.FileSystem.DeleteFile(logPath)
        End If

        ' Waits up to 5000 ms for the compiler; after that the code goes on and reads whatever log
        ' exists.
        Shell(cmdString, AppWinStyle.NormalFocus, True, 5000)

        ' A missing log leaves the message box empty.
        Try
            Dim fileReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(logPath)
            tbLogM.Text = fileReader.ReadToEnd
            fileReader.Close()
        Catch ex As Exception

        End Try

        ' A source saved to the fallback file counts as unsaved, so the next compile asks for a
        ' path again and send refuses to run.
        If path = flashByteCode Then
            path = ""
        End If

        Script.Initialize()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog still saves, to flashByteCode in the work folder, so the compiler
    ''' always has a file.
    ''' </summary>
    Private Sub SaveFileDialog()
        SaveFileDia.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        If SaveFileDia.ShowDialog() = DialogResult.OK Then
            path = SaveFileDia.FileName
            WriteTxtFile()
        Else
            path = flashByteCode
            WriteTxtFile()
        End If

    End Sub

    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveScript.Click
        WriteTxtFile()
    End Sub

    ''' <summary>
    ''' Always writes the selected tab's text, whichever tab the path was taken from.
    ''' </summary>
    Private Sub WriteTxtFile()
        If path IsNot Nothing Then
            Dim theUC As Script_UCProgArea = TabC_Program.TabPages(TabC_Program.SelectedIndex).Controls(0)
            Dim fileWriter As New System.IO.StreamWriter(path)
            fileWriter.Write(theUC.tbCont.Text)
            fileWriter.Close()
            blTextchg = False
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the connection flag that the send and load handlers check, and enables the drive
    ''' buttons to match.
    ''' </summary>
    Private Sub IL_Activated() Handles Me.Activated
        blConnectStatus = agent.IsConnected
        ToolStripButtonEnabled(Me, tsbRun, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbPause, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbStop, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbStep, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbViewer, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbLoad, blConnectStatus)
        ToolStripButtonEnabled(Me, tsbSaveToFLASH, blConnectStatus)
    End Sub

    ''' <summary>
    ''' Main.SelectForm calls this on every showing: under Mono, Activated does not come again for
    ''' a page brought back into view.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        IL_Activated()
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
    End Sub

    ''' <summary>
    ''' Drops all tabs and starts again with a single empty one.
    ''' </summary>
    Public Sub Initialize() Implements IActivate.Initialize
        TabC_Program.TabPages.Clear()
        AddAProgram()
        tbLogM.Text = ""
    End Sub

    ''' <summary>
    ''' Scans down from Length-3 for the last index where that byte and the next are both not 0xFF.
    ''' It returns 0 if none is found.
    ''' </summary>
    Private Function CodeSize(ByVal ByteArr() As Byte) As Integer

        Dim result As Integer = 0

        For i = ByteArr.Length - 3 To 0 Step -1
            If (ByteArr(i) <> &HFF And ByteArr(i + 1) <> &HFF) Then
                result = i
                Exit For
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Deletes the old restored file, asks the drive for ILBYTECODESIZE bytes of the code area on a
    ''' background task, and shows a progress bar.
    ''' </summary>
    Private Sub tsmi_LoadFromFLASH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLoad.Click
        If blConnectStatus = False Then
            ShowWarning(Me, "Driver is disconnected.", True, "Warning")
            Exit Sub
        End If

        If Revisions.VirtualMachine >= VIRTUAL_MACHINE_VERSION_NUM Then
            If My.Computer.FileSystem.FileExists(flashByteCode) Then
                My.Computer.FileSystem.DeleteFile(flashByteCode)
            End If

            Task.Factory.StartNew(Sub()
                                      Dim param As BigDataParam

                                      param.OD_Index = ComLib.ODList.IL_Byte_Data
                                      param.StartIndex = 0
                                      param.DataCnt = ILBYTECODESIZE
                                      param.ChCnt = 1
                                      ModuleBigData.Start_AskILCode(param)
                                  End Sub)

            sendpro.Location = Me.Location + New Point(CInt(200), CInt(100))
            sendpro.Text = "Load FLASH data"
            sendpro.Show()

            ' The bar is timed rather than driven by the transfer: ten 400 ms steps, then it
            ' closes.
            Task.Factory.StartNew(Sub()
                                      For i As Integer = 1 To 10
                                          Threading.Thread.Sleep(400)
                                          sendpro.ShowProgress(i * 10)
                                      Next
                                      ClosePB()
                                  End Sub)

        End If

    End Sub

    ''' <summary>
    ''' Handles the data read from FLASH by reading the trailer that the send wrote. A blank or
    ''' erased offset or length (0 or 0xFFFF) means no stored source, and the handler returns
    ''' silently.
    ''' </summary>
    Private Sub VMILCode(ByVal byte_Arr() As Byte)
        If Not Me.Visible Then Return
        StopGrabing()

        Dim fileoffset As UInt16 = BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 8)
        Dim filecnt As UInt16 = BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 6)
        ' The version is read at Length-2, while the send writes its values at Length-4 and below.
        Dim version As UInt16 = BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 2)
        Dim bytecode As UInt16 = BitConverter.ToUInt16(byte_Arr, byte_Arr.Length - 10)

        If fileoffset = 0 Or fileoffset = &HFFFF Or filecnt = 0 Or filecnt = &HFFFF Then
            Return
        End If

        If version <> VIRTUAL_MACHINE_VERSION_NUM Then
            ShowWarning(Me, "Firmware version is not match.", True, "Warning")
            Exit Sub
        End If
        If bytecode <> 1 Then
            ShowWarning(Me, "FLASH memory is not byte code.", True, "Warning")
            Exit Sub
        End If
        Dim vmStream As New System.IO.FileStream(gzCompressed, FileMode.Create)

        ' Extracts the stored zip bytes from their offset into a gz file, then decompresses it
        ' byte by byte into flashByteCode.
        vmStream.Write(byte_Arr, fileoffset, filecnt)

        vmStream.Close()

        Dim vmFilestream As FileStream = File.OpenRead(gzCompressed)
        Dim flashFile_fs As FileStream = File.Create(flashByteCode)
        Dim deCompress As New GZipStream(vmFilestream, CompressionMode.Decompress, True)

        Dim bt As Integer = 0
        Try
            bt = deCompress.ReadByte()
            While (bt <> -1)
                flashFile_fs.WriteByte(CType(bt, Byte))
                bt = deCompress.ReadByte()
            End While
        Catch ex As Exception
            ShowWarning(Me, "decompress gz file fail !", True, "Warning")
            Exit Sub
        Finally
            deCompress.Flush()
            deCompress.Dispose()
            vmFilestream.Flush()
            vmFilestream.Dispose()
            flashFile_fs.Flush()
            flashFile_fs.Dispose()
        End Try


        ' The restored source replaces the text of the selected tab.
        Dim theUC As Script_UCProgArea = TabC_Program.TabPages(TabC_Program.SelectedIndex).Controls(0)
        Dim fileReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(flashByteCode)
        Dim codeText As String = fileReader.ReadToEnd
        fileReader.Close()
        ControlText(theUC.tbCont, codeText)

    End Sub

    Private Sub tsbAddScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddScript.Click
        AddAProgram()
    End Sub

    Private Sub AddAProgram()
        Dim thePG As New TabPage
        ' Tabs are named from the current count, for example a third tab becomes "Script3".
        thePG.Text = "Script" & TabC_Program.TabCount + 1
        Dim TheUC As New Script_UCProgArea
        AddHandler TheUC.tbCont.TextChanged, Sub() blTextchg = True
        thePG.Controls.Add(TheUC)
        TabC_Program.TabPages.Add(thePG)
    End Sub

    Private Sub tsbDeleteScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteScript.Click
        If TabC_Program.SelectedIndex >= 0 Then TabC_Program.TabPages.RemoveAt(TabC_Program.SelectedIndex)
    End Sub

    Private Sub tsbNewScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewScript.Click
        ' Clears the selected editor's text, line numbers and breakpoint markers.
        Dim theUC As Script_UCProgArea = TabC_Program.TabPages(TabC_Program.SelectedIndex).Controls(0)
        ControlText(theUC.tbCont, "")
        theUC.ListColuNum.Items.Clear()
        theUC.ListBP.Items.Clear()
    End Sub

    Private Sub tsbRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRun.Click
        ' Each drive command is a plain write of a value to USR_Control.
        agent.Write(ComLib.ODList.USR_Control, 3, False)
    End Sub

    Private Sub tsbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        ' Stop writes four values in a fixed order: the stop value, a cleared VM flag, a cleared
        ' current id, then 0 to USR_Control.
        agent.Write(ComLib.ODList.USR_Control, 33, False)
        agent.Write(ComLib.ODList.VM_Flag_Control, 0, False)
        agent.Write(ComLib.ODList.Cur_Id, 0, False)
        agent.Write(ComLib.ODList.USR_Control, 0, False)
    End Sub

    Private Sub tsbPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPause.Click
        agent.Write(ComLib.ODList.USR_Control, 19, False)
    End Sub

    Private Sub tsbStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStep.Click
        ' Step sends the same value as Pause, followed by a second value.
        agent.Write(ComLib.ODList.USR_Control, 19, False)
        agent.Write(ComLib.ODList.USR_Control, 23, False)
    End Sub

End Class
