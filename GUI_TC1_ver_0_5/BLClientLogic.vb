Imports System.Xml
Imports System.IO.Ports
Imports System.Runtime.CompilerServices
Imports System.Threading

Public Class BLClientLogic
    Public COMPath As String
    Public FWFilePath As String
    ''' <summary>自定義屬性，將此元件與Form3整合，利用Form3送出進度百分比與顯示訊息到工作管理員.</summary>
    Public Progress As Integer
    Public CntDeviceProductNumber As UInteger
    Public FileDeviceName As String
    Public CntDeviceName As String
    Public FileHwVer As UInteger
    Public FileBlVer As UShort
    Public CntDeviceHwVer As UInteger
    Public CntDeviceBlVer As UInteger
    Const HeartbeatTimeout As Double = 2.5  'seconds
    Const WriteTimeout As Double = 5    'seconds
    Dim xd As New XmlDocument
    Dim RS232 As New SerialPort
    Dim worker As New System.ComponentModel.BackgroundWorker
    ''' <summary>FORM3將已開啟的SerialPort物件設定(傳遞)進BLClientLogic類別中.</summary>
    Public WriteOnly Property Set232() As SerialPort
        Set(value As SerialPort)
            RS232 = value
        End Set
    End Property

    '''--- Send a FSM single char command and look for and return the matched return byte. ---'
    Private Function SendCmd(ByVal c As Char) As Char
        Dim intret As Integer

        ' Stale bytes are dropped so the character read next is the reply to this command.
        RS232.DiscardInBuffer()     'clear old data

        RS232.ReadTimeout = 500     'set read timeout

        RS232.Write(c)      'Send cmd
        Thread.Sleep(1)

        Try
            intret = RS232.ReadChar()
        Catch ex As Exception
            ' Any read failure, a timeout included, is reported as the same message.
            Throw New Exception("Host communication time out")
        End Try

        Return Convert.ToChar(intret)
    End Function

    '''--- Send Data from a WTB to the host ---'
    Private Sub SendBuf(ByVal i As Integer, ByVal SlowMode As Boolean)
        Dim WTB As XmlNodeList
        Dim CmdRet As String
        Dim dataoffset As Integer, endoffset As Integer

        RS232.ReadTimeout = 500         'set read timeout

        WTB = xd.GetElementsByTagName("WriteTaskBlock")
        ' Each attempt first forces the host into READY, so a retry after a failed transfer starts
        ' from a known state.
        SetReady()           'Put cnt in Ready state
        CmdRet = SendCmd("B")
        If CmdRet <> "B" Then
            Throw New Exception("Can't enter BUFFER state" & CmdRet)
        End If

        Thread.Sleep(100)

        worker.ReportProgress(0, vbNewLine & "Sending data for WTB#" & i.ToString)

        Dim bs As Integer = 64  ' break into this size blocks
        If SlowMode Then
            Thread.Sleep(1000)
        End If

        Dim tstr As String = ""

        endoffset = WTB.Item(i).SelectSingleNode("Data").InnerText.Length - 1
        For dataoffset = 0 To endoffset Step bs           ' step by bs chars at a time

            RS232.DiscardInBuffer()
            ' This waits for the previous chunk to drain before queuing the next, so the host is
            ' never sent more than one chunk ahead.
            While RS232.BytesToWrite <> 0       'wait until write buffer is empty
            End While

            ' The last chunk is cut to the remaining length. For example, a 200-character string
            ' is sent as 64, 64, 64 and 8 characters, at offsets 0, 64, 128 and 192.
            tstr = WTB.Item(i).SelectSingleNode("Data").InnerText.Substring(dataoffset, Math.Min(bs, endoffset + 1 - dataoffset))
            RS232.Write(tstr)
            Thread.Sleep(1)
            ' Offsets are multiples of 64, so a dot is reported at offset 0 and then every 1600
            ' characters, which is every 25 chunks.
            If dataoffset Mod 1600 = 0 Then
                worker.ReportProgress(0, ".")
            End If
        Next

        While RS232.BytesToWrite <> 0       'wait until write buffer is empty
        End While

        Thread.Sleep(100)

        CmdRet = SendCmd("?")
        Select Case CmdRet
            Case "R"
                worker.ReportProgress(0, "complete")
            Case "B"
                Throw New Exception("error! Bytes missed")
            Case "F"
                Throw New Exception("error! Bad char sent")
            Case Else
                Throw New Exception("error! Reason unknown")
        End Select
    End Sub

    '''--- Send meta-data header from a WTB ---'
    Private Sub SendHeader(ByVal i As Integer)
        Dim WTB As XmlNodeList
        Dim CmdRet As String

        RS232.ReadTimeout = 500         'set read timeout

        WTB = xd.GetElementsByTagName("WriteTaskBlock")
        SetReady()           'Put cnt in Ready state
        CmdRet = SendCmd("H")
        If CmdRet <> "H" Then
            Throw New Exception("Can't enter HEADER state" & CmdRet)
        End If

        ' Unsent bytes from an earlier failed attempt are dropped before the header goes out.
        RS232.DiscardOutBuffer()

        ''' Send header
        worker.ReportProgress(0, vbNewLine & "Sending Header for WTB#" & i.ToString)
        ' Index, IV and Hash are written as raw text in this order, with no separators.
        RS232.Write(WTB.Item(i).SelectSingleNode("Index").InnerText.ToString)
        Thread.Sleep(1)
        RS232.Write(WTB.Item(i).SelectSingleNode("IV").InnerText.ToString)
        Thread.Sleep(1)
        RS232.Write(WTB.Item(i).SelectSingleNode("Hash").InnerText.ToString)
        Thread.Sleep(1)

        CmdRet = SendCmd("?")
        If (CmdRet <> "R") Then
            Throw New Exception("Host error: " & CmdRet)
        End If
        worker.ReportProgress(0, "...complete")
    End Sub

    '''--- Check if host firmware is ready to boot or not ---'
    Private Function CheckFirmware() As Integer
        Dim isOK As Integer

        SetReady()      'Put cnt in Ready state
        RS232.ReadTimeout = 1000    'set read timeout
        RS232.Write("C")        'Send chksum cmd
        Thread.Sleep(1)
        isOK = CInt(RS232.ReadChar())

        If Convert.ToChar(isOK) = "Y" Then
            Return 1                'good chksum
        ElseIf Convert.ToChar(isOK) = "N" Then
            Return 0
        Else
            Throw New Exception("Host FSM error " & Convert.ToChar(isOK))
        End If
    End Function

    '''--- Force the host device into the ready state.
    '''    throw an exception if it can't do this.
    Private Sub SetReady()
        Dim cmdRet As Char

        RS232.ReadTimeout = 1500          'set read timeout

        ' "R" means the host is already ready and "F" is a fault. Any other reply gets an explicit
        ' "R" command to force the READY state.
        cmdRet = SendCmd("?")

        Select Case cmdRet
            Case "R"
                Exit Select
            Case "F"
                Throw New Exception("Host is in FAULT state, power cycle and try again")
            Case Else
                cmdRet = SendCmd("R")
                If cmdRet <> "R" Then
                    Throw New Exception("Unable to transition to READY state ")
                End If
        End Select
    End Sub

    '''--- Get host ProductNumber, HardwareVersion, BootLoaderVersion, and Name ---'
    Private Sub GetHostInfo()
        Dim chrret As String = Nothing
        Dim SplitStr() As String

        RS232.ReadTimeout = 500         'set read timeout
        SetReady()

        '' Send host info command
        If SendCmd("V") <> "V" Then
            Throw New Exception("Unable to read host info, [Host state]")
        End If

        Dim ST As New Stopwatch
        ST.Restart()

        ' There is no end marker, so the reply is taken as complete when ReadChar times out. That
        ' happens after 500 ms of silence, because SendCmd sets that timeout.
        Do
            Try
                chrret = chrret & Convert.ToChar(RS232.ReadChar())
            Catch ex As Exception
                Exit Do
            End Try
            '' 資料讀取迴圈，最長存在時間5秒
            If (ST.ElapsedMilliseconds > 5000) Then
                Throw New Exception("Unable to read host info, [String too long]")
            End If
        Loop

        ' chrret stays Nothing when not a single character arrived before the first timeout.
        If chrret = Nothing Then
            Throw New Exception("Unable to read host info, [Host time out]")
        End If

        worker.ReportProgress(0, vbNewLine & "Host info: " & chrret)

        ' The reply is read as colon-separated fields: product number, hardware version and
        ' bootloader version, all in hex, then the name. For example, "1A:2:1:xx" gives product
        ' 26, hardware 2 and bootloader 1.
        SplitStr = chrret.Split(":")
        CntDeviceProductNumber = Convert.ToUInt32(SplitStr(0), 16)
        CntDeviceHwVer = Convert.ToUInt32(SplitStr(1), 16)
        CntDeviceBlVer = Convert.ToUInt16(SplitStr(2), 16)
        CntDeviceName = SplitStr(3)

        ' Only bootloader version 1 is accepted. Any other value stops the update here.
        Select Case CntDeviceBlVer
            Case 1
            Case Else
                Throw New Exception("Unsupported device bootloader version")
        End Select
    End Sub

    ''' <summary>
    ''' This runs on the BackgroundWorker thread. Text goes out through ReportProgress with a
    ''' percentage of 0, and the percentage itself is kept in the Progress field.
    ''' </summary>
    Public Sub blClientExe(ByVal w As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Progress = 0

        ' Assigning Nothing to a UInteger stores 0.
        CntDeviceProductNumber = Nothing
        FileDeviceName = ""
        CntDeviceName = ""
        CntDeviceHwVer = Nothing

        worker = w

        Try
            worker.ReportProgress(0, "Parsing " & FWFilePath)

            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' file.
            xd.XmlResolver = Nothing
            xd.Load(FWFilePath)

            '' Check file for validity
            ''' check device type string
            Dim xnl As XmlNodeList
            xnl = xd.GetElementsByTagName("TargetPlatform")
            If xnl.Count <> 1 Then
                Throw New Exception("File format invalid")
            End If
            FileDeviceName = xnl.Item(0).InnerText
            worker.ReportProgress(0, vbNewLine & "Taget Device: " & FileDeviceName)

            ''' check hardware version compatibility
            xnl = xd.GetElementsByTagName("HardwareVersion")
            If xnl.Count <> 1 Then
                Throw New Exception("File format invalid")
            End If
            ' This value is read as decimal. The device's hardware version is read as hex in
            ' GetHostInfo, and the two numbers are compared directly further down.
            FileHwVer = Convert.ToUInt32(xnl.Item(0).InnerText)
            worker.ReportProgress(0, vbNewLine & "Target Hardware Version: " & FileHwVer.ToString)

            ''' check bl client compatibility
            xnl = xd.GetElementsByTagName("BootloaderVersion")
            If xnl.Count <> 1 Then
                Throw New Exception("File format invalid")
            End If
            ' The hex value is parsed as UInt32 and stored in a UShort, so anything above FFFF
            ' throws an OverflowException here.
            FileBlVer = Convert.ToUInt32(xnl.Item(0).InnerText, 16)
            worker.ReportProgress(0, vbNewLine & "File Bootloader Version: " & FileBlVer)

            ''' find out how many wtbs are in the file
            xnl = xd.GetElementsByTagName("WTBCnt")
            Dim WTBCnt As UShort = 0
            If xnl.Count <> 1 Then
                Throw New Exception("File format invalid")
            End If
            WTBCnt = Convert.ToUInt16(xnl.Item(0).InnerText)
            worker.ReportProgress(0, vbNewLine & "WTBCnt: " & WTBCnt.ToString)

            ''' loop for each write task block found
            xnl = xd.GetElementsByTagName("WriteTaskBlock")
            ' WTBCnt must match the actual number of WriteTaskBlock elements, because the write
            ' loop indexes blocks 0 to WTBCnt - 1.
            If xnl.Count <> WTBCnt Then
                Throw New Exception("File format invalid")
            End If

            ''' make sure all data strings are a multiple of 16 bits
            Dim q As Short
            For q = 0 To xnl.Count - 1
                Dim datastrlen As Integer
                datastrlen = xnl.Item(q).SelectSingleNode("Data").InnerText.ToString.Length  'The length of hex string in characters
                ' Four hex characters make one 16-bit word. A Data string of 10 characters is
                ' rejected, and one of 12 is accepted.
                If (datastrlen Mod 4) <> 0 Then                                   '4 hex string = 16 bits
                    Throw New Exception("File format invalid")
                End If
            Next

            ''' we got it all now; start looking for the device 
            ''' set up serial port
            Dim ST As New Stopwatch                       '用來記錄30秒的時間
            Dim TM As New Stopwatch                       '用來記錄1秒的時間，時間到更新GUI
            Dim CmdRet As String = Nothing
            worker.ReportProgress(0, vbNewLine & "Connecting to drive on " & COMPath)

            ''' configure fixed (unmodifiable) serial port settings
            If RS232.IsOpen() Then
                Throw New Exception("Specified serial port open by another process")
            End If

            RS232.PortName = COMPath
            RS232.DataBits = 8
            RS232.StopBits = IO.Ports.StopBits.One
            RS232.BaudRate = 115200
            RS232.ReadTimeout = 500
            RS232.WriteTimeout = 500
            RS232.WriteBufferSize = (65536)      'change the write buffer size to 64kB
            RS232.ReadBufferSize = (65536)       'change the read buffer size to 64kB

            ''' Attempt to open the serial port using our settings
            If Not RS232.IsOpen() Then
                Try
                    RS232.Open()
                Catch ex As Exception
                    Throw New Exception("Unable to use specified serial port")
                End Try
            End If

            While Not RS232.IsOpen     'if port is closed stay in the loop
            End While

            RS232.DiscardInBuffer()         '清除接收緩衝區後，才開始接收訊息
            Progress = 10
            worker.ReportProgress(0, vbNewLine & "Please power cycle drive, waiting")            '提示使用者要重開Drive

            ''' Keep sending "BOOTLOAD" to drive until good response is
            ''' received or we time out
            Dim TempBuff(3) As Char
            Dim i As Integer, no As Long
            no = 0
            ' A short timeout keeps each unanswered byte to 50 ms, so BOOTLOAD is resent often
            ' while the user power cycles the drive.
            RS232.ReadTimeout = 50

            ST.Restart()                                '每一秒按照ST.Elapse是否大於30，判斷是否逾時
            TM.Restart()                                '每一秒按照TM.Elapse是否大於1,判斷是否要變換等待時的進度條提示字元
            While (1)
                ' BOOTLOAD is only resent after the previous copy has fully left the write buffer.
                If RS232.BytesToWrite = 0 Then                          '確認Buffer已經清空
                    While RS232.BytesToWrite <> 0
                    End While
                    While RS232.BytesToRead <> 0
                        RS232.DiscardInBuffer()                         '清除接收緩衝區
                    End While
                    Dim p As String
                    RS232.Write("BOOTLOAD")
                    Thread.Sleep(1)
                    While RS232.BytesToWrite <> 0
                    End While
                    ' The four reply bytes fill TempBuff in order, so the "boot" match can only
                    ' succeed on the fourth byte. A byte that times out leaves its old value in
                    ' the slot.
                    For i = 0 To 3
                        Try
                            TempBuff(i) = Convert.ToChar(RS232.ReadByte())
                            p = Convert.ToString(New String(TempBuff))
                            If (p.Equals("boot")) Then
                                RS232.DiscardOutBuffer()
                                worker.ReportProgress(0, vbNewLine & "Host bootloader now active")      '如果MCU有反應
                                RS232.DiscardInBuffer()
                                ST.Restart()
                                ' Elapsed.Seconds is only the whole-second part, so this drains
                                ' for about two seconds. Whatever the drive sends after its "boot"
                                ' reply is thrown away before the first command.
                                While Not (ST.Elapsed.Seconds > 1)                        '連續讀一秒後，將緩衝區清除
                                    Try
                                        RS232.ReadByte()
                                    Catch
                                    End Try
                                End While
                                ' This jumps out of both loops once the bootloader has answered.
                                GoTo L_Replied_boot
                            End If
                        Catch
                        End Try
                    Next
                End If
                If TM.Elapsed.Seconds >= 1 Then
                    TM.Restart()
                    worker.ReportProgress(0, ".")       '提示使用者要重開Drive
                End If
                ' A timeout closes the port and returns without an exception, leaving Progress at
                ' 10.
                If ST.Elapsed.Seconds >= 30 Then        '逾時，傳遞訊息至FORM3
                    worker.ReportProgress(0, vbNewLine & "Time out waiting for user action")
                    RS232.Close()
                    Exit Sub
                End If
            End While

L_Replied_boot:

            worker.ReportProgress(0, vbNewLine & "Checking Host status")
            GetHostInfo()

            ''' check if bl client vers match
            If (FileBlVer <> CntDeviceBlVer) Then
                Throw New Exception("File and connected device don't have matching bootloader version")
            End If

            ''' Check if the cnt has good firmware loaded
            Try
                If (CheckFirmware() <> 0) Then
                    worker.ReportProgress(0, vbNewLine & "Host firmware is ready to boot")
                Else
                    worker.ReportProgress(0, vbNewLine & "Host firmware is not ready to boot")
                End If
            Catch ex As Exception                                                                   'when a exception occurs in CheckFirmware()
                ' A failed checksum query is reported and ends the update without an exception.
                worker.ReportProgress(0, vbNewLine & ex.Message)
                RS232.Close()
                Exit Sub
            End Try                                                 'end of 'checking firmware part' 第一部分檢查韌體是否能夠配對

            ''' Drive type check
            ''' ====特殊狀態==== Compatiable between TC1 and WILL1
            Dim CmpDeviceName As String = CntDeviceName
            ' TC1 and Will1 names count as the same family. For example, device "TC1-A" against
            ' file "Will1-A" is compared as "Will1-A". Names shorter than the prefix do not match
            ' it.
            If CmpDeviceName.StartsWith("TC1", StringComparison.Ordinal) AndAlso FileDeviceName.StartsWith("Will1", StringComparison.Ordinal) Then     'CntDeviceName = TC1開頭: TC1系列; FileDevicName = Will1
                CmpDeviceName = "Will1" + CmpDeviceName.Remove(0, 3)    '將TC1移除後, 再串接Will1, 藉以完成比對
            End If
            ' This can't undo the swap above, because the file name can't start with both "TC1"
            ' and "Will1".
            If CmpDeviceName.StartsWith("Will1", StringComparison.Ordinal) AndAlso FileDeviceName.StartsWith("TC1", StringComparison.Ordinal) Then     '狀況同上
                CmpDeviceName = "TC1" + CmpDeviceName.Remove(0, 5)
            End If
            ''' ====特殊狀態==== 一般狀態
            If (CmpDeviceName <> FileDeviceName) Then
                worker.ReportProgress(0, vbNewLine & "Firmware file is not valid for connected device")
                Throw New Exception("Firmware file is not valid for connected device")
            End If

            ''' Hardware version type check

            ''' device and software type match, now check hardware revision compatibility
            If (CntDeviceHwVer <> FileHwVer) Then               'check hardware version
                worker.ReportProgress(0, vbNewLine & "Firmware file is not valid for connected device")
                Throw New Exception("Firmware file is not valid for connected device")
            End If

            ''' If we got this far, bootloader is there and FW files
            ''' are compatible.  Erase the host flash.
            ''' Erase the host flash
            worker.ReportProgress(0, vbNewLine & "Erasing flash")
            SetReady()
            CmdRet = SendCmd("E")
            If CmdRet <> "E" Then
                Throw New Exception("Unable to erase flash")
            End If

            '''--- Wait up to 60 secs for erase to complete ---'
            ST.Restart()                                '按照ST.Elapse是否大於60，判斷是否逾時
            ' The host answers "E" while it is still erasing and "R" when done. Any other reply
            ' leaves the loop and is treated as a fault below.
            While CmdRet = "E"
                CmdRet = SendCmd("?")

                If TM.Elapsed.Seconds >= 1 Then
                    TM.Restart()
                    worker.ReportProgress(0, ".")
                    ' This maps 0 to 59 seconds onto a Progress of 20 to 49. For example, 30
                    ' seconds gives 35.
                    Progress = 20 + (Math.Floor(ST.Elapsed.TotalSeconds) / 2)
                End If

                If ST.Elapsed.TotalSeconds >= 60 Then
                    Throw New Exception("Erase operation timed out")
                End If
            End While
            If CmdRet = "R" Then
                worker.ReportProgress(0, " complete")
            Else
                Throw New Exception("Host encountered a fault")
            End If

            ''' step through each write task block
            Progress = 50
            For i = 0 To WTBCnt - 1

                ' Each header and each data buffer gets up to six attempts: the first one plus
                ' five retries. The sixth failure throws.
                Dim retries As Integer = 0
                ''' Send a header
                While (1)
                    Try
                        SendHeader(i)
                        Exit While
                    Catch ex As Exception
                        If (retries >= 5) Then
                            Throw New Exception("Header transmit retry limit reached")
                        End If
                    End Try
                    retries = retries + 1
                End While

                ''' Send the data buf
                Dim slowMode As Boolean
                slowMode = False
                retries = 0
                While (1)
                    Try
                        SendBuf(i, slowMode)   'first time try with 'slow mode' off
                        Exit While
                    Catch ex As Exception
                        ' Once one attempt fails, every later attempt for this block waits an
                        ' extra second before sending data. The flag is cleared again for the next
                        ' block.
                        slowMode = True    'if failing go to 'slow mode'
                        worker.ReportProgress(0, ex.Message)

                        If (retries >= 5) Then
                            Throw New Exception("Data transmit retry limit reached")
                        End If
                    End Try
                    retries = retries + 1
                End While

                ''' Send the flash command
                worker.ReportProgress(0, vbNewLine & "Write to flash WTB#" & i.ToString)
                CmdRet = SendCmd("W")
                If CmdRet <> "W" Then
                    Throw New Exception("Write command failed")
                End If

                '''--- Wait up to 5 secs for write to complete ---'
                ST.Restart()                                '按照ST.Elapse是否大於5，判斷是否逾時
                TM.Restart()                                '每0.1秒按照TM.Elapse,判斷是否要變換等待時的進度條提示字元
                While CmdRet = "W"
                    Try
                        ' A timed-out status read is ignored, so a host that stays silent while
                        ' writing keeps this loop polling until the 5 second limit.
                        CmdRet = SendCmd("?")
                    Catch

                    End Try

                    If TM.ElapsedMilliseconds >= 100 Then
                        TM.Restart()
                        worker.ReportProgress(0, ".")
                    End If
                    If ST.Elapsed.Seconds >= WriteTimeout Then
                        Throw New Exception("Write operation timed out")
                    End If
                End While

                ' Only "F" is treated as a failure here. Any other status after the write is
                ' accepted.
                CmdRet = SendCmd("?")
                If CmdRet = "F" Then
                    Throw New Exception("Host encountered a fault")
                End If
                worker.ReportProgress(0, " complete")
                ' Progress runs from 50 to 100 across the blocks. For example, with WTBCnt 4,
                ' finishing block 1 gives 50 + 2/4 × 50 = 75.
                Progress = (50 + ((CDec(i + 1) / WTBCnt) * 50))
            Next

            ''' Verify checksum
            worker.ReportProgress(0, vbNewLine & "Checking Host firmware status")
            If CheckFirmware() <> 0 Then
                ''' Exit and let the firmware start executing
                Progress = 100
                worker.ReportProgress(0, vbNewLine & "Host firmware is ready to boot, ")
                worker.ReportProgress(0, "restarting under new firmware.")
                Try
                    ' The drive leaves the bootloader on "Q" and may not answer, so a read timeout
                    ' here is ignored.
                    SendCmd("Q")                                'jump to the host to run firmware
                Catch
                End Try
            Else
                Throw New Exception("Firmware update failed, try again or use different input file")
            End If
            RS232.Close()
        Catch ex As Exception
            RS232.Close()
            ' The caller receives a plain Exception carrying only the message. The original type
            ' and stack trace are not kept.
            Throw New Exception(ex.Message.ToString)
        End Try

    End Sub

End Class
