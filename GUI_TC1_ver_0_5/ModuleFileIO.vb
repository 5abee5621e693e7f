' Saves the connected drive's configuration objects to an XML config file, and loads such a file
' either into the drive or, when no drive is connected, into the offline dictionary. It also keeps
' an exception log in the per-user application folder. Both transfers run on background tasks and
' report only through the IOProgress and IOCancel events. Their loops poll the shared IOflag, so
' setIOflag(False) stops either one. Saving walks an embedded filter list, keeps the entries that
' match the drive's feature revisions and reads each value from the drive. Loading applies the
' same kind of revision filter, converts velocity-loop gains between their legacy and current
' forms, and writes each value back.
Imports System.IO
Imports System.Threading
Imports System.Xml
Imports ComLib

Module ModuleFileIO
    ''' <summary>
    ''' Used only to look up an object's data type: the high byte of the object index selects the
    ''' Index_LUT group and the low byte selects the entry in it.
    ''' </summary>
    Dim table As New ODTable
    ''' <summary>
    ''' Shared serial agent. Values are read through ModuleDataReader.GetValueAsync, but every write
    ''' in this module goes straight through agent.Write.
    ''' </summary>
    Dim agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Text the XmlReader returns right after an empty Feature tag in the indented filter XML: a
    ''' line feed plus four spaces of indentation. Entries whose feature reads as this are kept
    ''' without any revision check.
    ''' </summary>
    Const EMPTY_TAG = vbLf & "    "
    Dim saveDone As Boolean = False
    ''' <summary>
    ''' Set by agent_WriteOK. Being auto-reset, each WaitOne consumes one signal. The waits in the
    ''' online load have timeouts and carry on when they expire; only the Kp wait checks the result.
    ''' </summary>
    Dim writeOkEvent As New AutoResetEvent(False)
    ''' <summary>
    ''' Set by the offline load from the file's FileVersion element and reset to 0 before each
    ''' offline load. A value below 2 makes that load refuse the file.
    ''' </summary>
    Public FileVersion As Integer = 2
    ''' <summary>
    ''' Written into the FileVersion element of every saved file.
    ''' </summary>
    Const NewestFileVersion As Integer = 2
    ''' <summary>
    ''' Shared cancel flag for save and load. It stays True while an operation runs normally.
    ''' setIOflag(False) asks the running loops to stop, and each operation sets it back to True
    ''' when it starts and when it ends.
    ''' </summary>
    Dim IOflag As Boolean = True
    ''' <summary>
    ''' Holds the embedded ODListFilter.xml resource that the save reads twice.
    ''' </summary>
    Dim _assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()

    ''' <summary>
    ''' Progress is a whole percentage from 0 to 100, tagged with the operation that produced it.
    ''' </summary>
    Public Event IOProgress(progress As Integer, op As IOOperation)
    ''' <summary>
    ''' Raised when the offline load rejects a file, when a save or online load catches an
    ''' exception, and on every call to setIOflag.
    ''' </summary>
    Public Event IOCancel()

    Public Enum IOOperation
        None = 0
        LoadFromFile = 1
        SaveToFile = 2
    End Enum

    ''' <summary>
    ''' Attached only while the online load writes values. It signals writeOkEvent only for the SV
    ''' memory save/load, EM save/load and velocity-loop Kp confirmations, so other write
    ''' confirmations cannot release a pending wait early.
    ''' </summary>
    Private Sub agent_WriteOK(ByVal index As ComLib.ODList)
        Select Case index
            Case ComLib.ODList.AppMemorySaveSVMemory, ComLib.ODList.AppMemoryLoadSVMemory, ComLib.ODList.AppMemorySaveEM, ComLib.ODList.AppMemoryLoadEM, ComLib.ODList.VelocityLoop_Kp
                writeOkEvent.Set()
        End Select
    End Sub

    Sub New()
        ' AppFolder ends in a separator, so GetParent of it returns the folder itself. This line
        ' therefore creates the application folder on first use.
        If Not IO.Directory.GetParent(AppFolder).Exists Then IO.Directory.CreateDirectory(IO.Directory.GetParent(AppFolder).ToString)
    End Sub
#Region "Logger"

    ''' <summary>
    ''' Appends one entry: a timestamp line, then the content on the following line. The file is
    ''' created if it is missing.
    ''' </summary>
    Public Sub WriteLogger(content As String)
        Using sw As New StreamWriter(LoggerPath, True)
            sw.WriteLine(DateTime.Now.ToString("yyyy/MM/dd/HH:mm:ss") + vbCr + vbLf + content)
        End Using
    End Sub
    ''' <summary>
    ''' Truncates the log to empty, creating the file if it does not exist.
    ''' </summary>
    Public Sub ClearLogger()
        File.WriteAllText(LoggerPath, "")
    End Sub

    ''' <summary>
    ''' Trims the log by size. It is an Async Sub, so the caller cannot await it or observe its
    ''' errors. Above about 1,000,000 bytes the log is emptied; above about 200,000 bytes only
    ''' roughly its second half is kept.
    ''' </summary>
    Async Sub CheckLogger() '由外部呼叫, 做記錄檔長度檢查
        If File.Exists(LoggerPath) Then
            Dim tmp1 As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(ModuleFileIO.LoggerPath)
            Dim a As String, b() As String, c As Integer, d As Integer

            ' FileInfo.Length is in bytes, so dividing by 1000 compares against thousands of
            ' bytes, not KiB.
            If tmp1.Length / 1000 > 1000 Then
                ClearLogger()
            End If

            '超過200KB自動刪除最早的那筆log
            If tmp1.Length / 1000 > 200 Then
                a = Await ReadLogger()
                b = a.Split(vbCrLf)
                ' The scan starts at the middle piece. With 10 pieces, c is 5 and d is 9, so
                ' pieces 5 through 9 are candidates for the cut.
                c = b.Count / 2
                d = b.Count - 1
                For i = c To d
                    ' The cut starts at the first candidate that is a bare line feed or contains a
                    ' colon. Timestamp lines written by WriteLogger contain colons, but so do many
                    ' exception lines, so the kept tail does not always begin on an entry header.
                    If b(i) = vbLf OrElse b(i).IndexOf(":") > -1 Then
                        Dim str As String = ""
                        For j = i To b.Count - 1
                            str = str + b(j) + vbCrLf
                        Next
                        ' The log is emptied and then rewritten with the kept tail. Exit For makes
                        ' this rewrite happen once per check.
                        ClearLogger()
                        Using sw As New StreamWriter(LoggerPath, True)
                            sw.WriteLine(str)
                        End Using
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole log on a worker task, so a large log does not block the caller. Returns an
    ''' empty string when no log exists.
    ''' </summary>
    Public Async Function ReadLogger() As Task(Of String)
        If File.Exists(LoggerPath) Then
            Return Await Task.Factory.StartNew(Function() File.ReadAllText(LoggerPath))
        Else
            Return ""
        End If
    End Function
#End Region

#Region "Save to file"
    ''' <summary>
    ''' Starts the save on a thread-pool task and returns at once. Completion, progress and failure
    ''' are reported only through IOProgress and IOCancel. The XML is written to a temporary file of
    ''' the same name inside AppFolder, and copied to filePath only if the save was not cancelled.
    ''' </summary>
    Public Sub SaveToFile(filePath As String)
        Task.Factory.StartNew(
        Async Function()
            ' Clears any earlier cancel request so that a stale False does not end this save
            ' immediately.
            IOflag = True
            ' The current password and FOE settings are read first so they can be written back on
            ' completion, on cancel and in the Catch. While the save runs, the drive holds the
            ' fixed values written next.
            Dim NewPassword As Integer = Await ModuleDataReader.GetValueAsync(ODList.NewPassword)
            Dim FOE_Support As Integer = Await ModuleDataReader.GetValueAsync(ODList.FOE_Support)
            agent.Write(ODList.NewPassword, 1000, False)
            agent.Write(ODList.FOE_Support, 0, False)
            Try

            ' Holds one code per encoder media type the drive supports, from 0 for Linear to 6 for
            ' Thales_Rotary. The EncoderFeedback filter below tests membership of these codes.
            Dim inclList As New List(Of Integer)

            '要存或讀取的ODList
            If ModuleReadOnlyData.Revisions.EncoderFeedback > 4 Then
                For i As Integer = 0 To SupportEncoder_LUT.Count - 1
                    Select Case SupportEncoder_LUT(i)
                        Case MediaType.Linear
                            inclList.Add(0)
                        Case MediaType.BiSS_Rotary
                            inclList.Add(1)
                        Case MediaType.Hall_Venus
                            inclList.Add(2)
                        Case MediaType.Mercury_Incremental
                            inclList.Add(3)
                        Case MediaType.Mercury_Absolute
                            inclList.Add(4)
                        Case MediaType.Thales_Linear
                            inclList.Add(5)
                        Case MediaType.Thales_Rotary
                            inclList.Add(6)
                    End Select
                Next
            End If

            ' Splits on both separator kinds, so the last piece is the bare file name. That name
            ' is reused for the temporary copy in AppFolder.
            Dim str_arr As String() = filePath.Split("\"c, "/"c)
            Dim count As Integer = 0
            Dim ignoreCount As Integer = 0
            ' First pass over the filter, which only counts ODList entries. The count becomes the
            ' denominator for the progress percentage.
            Using ODTReader As XmlReader = XmlReader.Create(_assembly.GetManifestResourceStream("GUI_TC1_ver_0_5.ODListFilter.xml"))
                While ODTReader.Read
                    If ODTReader.IsStartElement AndAlso ODTReader.Name = "ODList" Then
                        count += 1
                    End If
                End While
            End Using

            Dim incEmTable As New List(Of ODList)

            ' The drive reports how many EM pattern objects and EM output objects are in use. The
            ' save then writes exactly that many, counted up from EM_Table_Pattern1_Profile1 and
            ' EM_Table_Neg1. For example, a count of 3 selects Profile1, Profile1+1 and
            ' Profile1+2.
            Dim numOfEMtable1 As Integer = Await ModuleDataReader.GetValueAsync(ODList.EM_Table_Count)
            For i As Integer = 0 To numOfEMtable1 - 1 Step +1
                incEmTable.Add(CType(ODList.EM_Table_Pattern1_Profile1 + i, ODList))
            Next
            Dim numOfEMtable2 As Integer = Await ModuleDataReader.GetValueAsync(ODList.EM_Table_Length)
            For i As Integer = 0 To numOfEMtable2 - 1 Step +1
                incEmTable.Add(CType(ODList.EM_Table_Neg1 + i, ODList))
            Next
            count += incEmTable.Count

            ' A VM code size of zero means the drive holds no VM program. The save then writes an
            ' all-0xFF image instead of reading the 256 VM memory objects.
            Dim vmCodeSize As Integer = Await ModuleDataReader.GetValueAsync(ODList.VMCode_Size)
            ' Adds the 256 VM memory chunk reads and the 17 EM memory chunk reads to the
            ' denominator. For example, 700 filter entries plus 20 EM objects gives 993, and
            ' progress is ignoreCount/992 rounded down.
            count += 256
            count += 17

            Using sReader As XmlReader = XmlReader.Create(_assembly.GetManifestResourceStream("GUI_TC1_ver_0_5.ODListFilter.xml"))
                ' Indentation matters on reload: the load relies on the layout this writer
                ' produces, including the whitespace that EMPTY_TAG matches.
                Using sWriter As XmlWriter = XmlWriter.Create(AppFolder + str_arr.Last, New XmlWriterSettings With {.Indent = True})

                    Dim mainVer As Integer, revisionVer As Integer, ver As String

                    'The file version should be written into the file when saving a config file, for later parsing.
                    sWriter.WriteStartDocument()
                    sWriter.WriteStartElement("ODLists")
                    ' Second pass over the filter. The header elements describing the connected
                    ' drive are written inside this loop, before the reader reaches ODLists.
                    While sReader.Read()
                        sWriter.WriteStartElement("FileVersion")
                        sWriter.WriteElementString("Value", NewestFileVersion)
                        sWriter.WriteEndElement() '</FileVersion>

                        'Store the model name of config in xml-file
                        sWriter.WriteStartElement("ModelName")
                        ' The model name and firmware version come from the drive's read-only
                        ' data. The offline load restores them into ModelName and FirmwareVersion.
                        sWriter.WriteElementString("Value", RODic(ODList.ModelName))
                        sWriter.WriteEndElement()

                        'Store the firmware version of config in xml-file
                        Dim fwVer As Integer = RODic(ODList.FirmwareVersion)
                        ' The firmware number is split into three dotted parts. For example, 12345
                        ' gives main 3 ((345) \ 100), revision 45 (345 Mod 100) and leading part
                        ' 12 (Fix(12.345)), so the written text is 12.3.45.
                        mainVer = (fwVer Mod 1000) \ 100
                        revisionVer = (fwVer Mod 1000) Mod 100
                        ver = mainVer & "." & revisionVer
                        sWriter.WriteStartElement("FirmwareVersion")
                        sWriter.WriteElementString("Value", Fix(fwVer / 1000) & "." & ver)
                        sWriter.WriteEndElement() '</FirmwareVersion>

                        Dim tmpStr As String = ""
                        ' Every public field of DriverFeatureRevision is written from Revisions as
                        ' Name=value pairs joined by commas. offlineSetFeatureVersion parses this
                        ' string back when the file is browsed offline.
                        Dim tmpType As Type = GetType(ModuleReadOnlyData.DriverFeatureRevision)
                        Dim tmpFi = tmpType.GetFields
                        For i As Integer = 0 To tmpFi.Length - 1
                            tmpStr &= tmpFi(i).Name & "=" & tmpFi(i).GetValue(ModuleReadOnlyData.Revisions) & ","
                        Next
                        ' Trim removes the trailing comma left by the loop, and would also remove
                        ' a leading one.
                        tmpStr = tmpStr.Trim(",")

                        sWriter.WriteStartElement("FeatureVersion")
                        sWriter.WriteElementString("Value", tmpStr)
                        sWriter.WriteEndElement()

                        sWriter.WriteStartElement("DInPinCnt")
                        ' Pin counts are labelled by position, for example
                        ' DI0_Pin_Cnt=8,DI1_Pin_Cnt=4. DInPinCnt is indexed against these three
                        ' fixed labels.
                        Dim DIname() As String = {"DI0_Pin_Cnt", "DI1_Pin_Cnt", "DI2_Pin_Cnt"}
                        tmpStr = ""
                        For i As Integer = 0 To ModuleReadOnlyData.DInPinCnt.Length - 1
                            tmpStr &= DIname(i) & "=" & ModuleReadOnlyData.DInPinCnt(i).ToString & ","
                        Next
                        tmpStr = tmpStr.Trim(",")
                        sWriter.WriteElementString("Value", tmpStr)
                        sWriter.WriteEndElement()

                        sWriter.WriteStartElement("DInFunctionNames")
                        tmpStr = ""
                        For i As Integer = 0 To ModuleReadOnlyData.DIFuncName_LUT.Length - 1
                            ' Function names are written as a plain comma-separated list, in the
                            ' order of the lookup table.
                            tmpStr &= ModuleReadOnlyData.DIFuncName_LUT(i) & ","
                        Next
                        tmpStr = tmpStr.Trim(",")
                        sWriter.WriteElementString("Value", tmpStr)
                        sWriter.WriteEndElement()

                        sWriter.WriteStartElement("DOutPinCnt")
                        Dim DOname() As String = {"DO0_Pin_Cnt", "DO1_Pin_Cnt", "DO2_Pin_Cnt"}
                        tmpStr = ""
                        For i As Integer = 0 To ModuleReadOnlyData.DOutPinCnt.Length - 1
                            tmpStr &= DOname(i) & "=" & ModuleReadOnlyData.DOutPinCnt(i).ToString & ","
                        Next
                        tmpStr = tmpStr.Trim(",")
                        sWriter.WriteElementString("Value", tmpStr)
                        sWriter.WriteEndElement()

                        sWriter.WriteStartElement("DOutFunctionNames")
                        tmpStr = ""
                        For i As Integer = 0 To ModuleReadOnlyData.DOFuncName_LUT.Length - 1
                            tmpStr &= ModuleReadOnlyData.DOFuncName_LUT(i) & ","
                        Next
                        tmpStr = tmpStr.Trim(",")
                        sWriter.WriteElementString("Value", tmpStr)
                        sWriter.WriteEndElement()

                        ' Once the reader is on the ODLists root, this inner loop consumes the
                        ' rest of the filter, so the outer loop ends right after it.
                        If (sReader.IsStartElement) AndAlso (sReader.Name = "ODLists") Then
                            While sReader.Read()
                                ' A cancel request leaves the filter pass here. The EM loop below
                                ' then sees the flag, deletes the temporary file and restores the
                                ' drive settings.
                                If IOflag = False Then
                                    Exit While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "ODList") Then

                                    Dim tmpODListIndex As ODList = 0
                                    Dim tmpODListValue As String = ""
                                    Dim tmpODListFeature As String = ""
                                    Dim tmpODListVersion As String = ""
                                    Dim tmpTagName As String

                                    ' Reads the children of one filter entry until Version.
                                    ' Version ends the scan, so it must be the last child the code
                                    ' relies on. The reader then sits just after the Version text.
                                    While sReader.Read()
                                        If sReader.IsStartElement Then
                                            tmpTagName = sReader.Name
                                            Select Case tmpTagName
                                                Case "Index"
                                                    ' After Read the reader is on the element's text
                                                    ' node, so Value is the entry's text. The index is
                                                    ' converted through UInteger into the ODList enum.
                                                    If sReader.Read Then tmpODListIndex = CUInt(sReader.Value)
                                                Case "Name"
                                                    If sReader.Read Then tmpODListValue = sReader.Value
                                                Case "Feature"
                                                    If sReader.Read Then tmpODListFeature = sReader.Value
                                                Case "Version"
                                                    If sReader.Read Then tmpODListVersion = sReader.Value
                                                    Exit While
                                            End Select
                                        End If
                                    End While

                                    Dim inODlist As Boolean = False
                                    ' Decides from the entry's feature name and version rule
                                    ' whether the connected drive has this object. Feature names
                                    ' not listed here are excluded.
                                    Select Case tmpODListFeature

                                        Case EMPTY_TAG
                                            inODlist = True

                                        Case "Autotuner"
                                            ' judgeVersion compares the entry's version rule, such
                                            ' as 3+ or 1,2, with the drive's revision number for
                                            ' that feature.
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.Autotuner)

                                        Case "DigitalInput"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.DigitalInput)

                                        Case "DigitalOutput"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.DigitalOutput)

                                        Case "ControlFunction"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ControlFunction)

                                        Case "VirtualMachine"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.VirtualMachine)

                                        Case "ErrorMapping"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ErrorMapping)

                                        Case "ControlLoop"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ControlLoop)

                                        Case "Commutation"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.Commutation)

                                        Case "PowerStage"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.PowerStage)

                                        Case "CoggingCompensator"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.CoggingCompensator)

                                        Case "AuxiliaryCommand"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.AuxiliaryCommand)

                                        Case "PositionComparator"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.PositionComparator)

                                        Case "EncoderFeedback"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.EncoderFeedback)
                                            ' Further narrows encoder settings by supported media.
                                            ' For example, if the drive supports only BiSS_Rotary
                                            ' (code 1), BissGemini_Rotary_Setting is kept and the
                                            ' LinearHall and PWM settings are dropped. An index
                                            ' outside every listed range keeps the revision
                                            ' result.
                                            If inODlist And Revisions.EncoderFeedback > 4 Then
                                                Select Case tmpODListIndex
                                                    Case ODList.EncoderFeedback_Param_Table
                                                        inODlist = IIf(inclList.Contains(0), True, False)
                                                    ' Case ranges are inclusive and rely on the ODList
                                                    ' enum values of each group being consecutive.
                                                    Case ODList.BissRotary_Rev4G1_Setting To ODList.BissRotary_Rev2G1_Setting
                                                        inODlist = IIf(inclList.Contains(2) Or inclList.Contains(3) Or inclList.Contains(4) Or inclList.Contains(6), True, False)
                                                    Case ODList.BissLinear_2F1_Setting To ODList.BissLinear_2G1_Setting
                                                        inODlist = IIf(inclList.Contains(2) Or inclList.Contains(3) Or inclList.Contains(4), True, False)
                                                    Case ODList.BissGemini_Rotary_Setting 'GEMINI to the superior
                                                        inODlist = IIf(inclList.Contains(1), True, False)
                                                    Case ODList.BissGemini_Linear_Setting To ODList.HallSinCos_Setting
                                                        inODlist = IIf(inclList.Contains(1) OrElse inclList.Contains(5), True, False)
                                                    Case ODList.LinearHall1_Setting To ODList.LinearHall2_Setting
                                                        inODlist = IIf(inclList.Contains(2), True, False)
                                                    Case ODList.PWMAbsolute_Setting To ODList.PWMAbsolute_Setting + 2
                                                        inODlist = IIf(inclList.Contains(3), True, False)
                                                    Case ODList.PWMAbsoluteSecond_Setting To ODList.PWMAbsoluteSecond_Setting + 3
                                                        inODlist = IIf(inclList.Contains(4), True, False)
                                                    Case ODList.QuadratureABI_Setting
                                                        inODlist = IIf(inclList.Contains(4), True, False)
                                                    Case ODList.PWMLinear_Setting To ODList.PWMLinear_Setting + 1
                                                        inODlist = IIf(inclList.Contains(5), True, False)
                                                    Case ODList.PWMLinear_Setting2 To ODList.PWMLinear_Setting2 + 3
                                                        inODlist = IIf(inclList.Contains(6), True, False)
                                                End Select
                                            End If

                                        Case Else
                                            inODlist = False
                                    End Select

                                    ' Only entries that pass the filter are written. Progress
                                    ' advances for every filter entry either way, so the bar
                                    ' reaches the end even when many are skipped.
                                    If inODlist Then

                                        sWriter.WriteStartElement("ODList")
                                        sWriter.WriteElementString("Index", CStr(tmpODListIndex))
                                        sWriter.WriteElementString("Name", tmpODListValue)

                                        Select Case tmpODListIndex
                                            Case ODList.VMCode_SystemMemory
                                                If vmCodeSize = 0 Then
                                                    ' 16,384 bytes of 0xFF stand for an empty VM
                                                    ' program. The online load recognises this image
                                                    ' because its first four bytes read as the Int32
                                                    ' value -1, and then erases instead of writing.
                                                    Dim tmpBytes(16383) As Byte
                                                    For i As Integer = 0 To tmpBytes.Count - 1
                                                        tmpBytes(i) = 255
                                                    Next
                                                    ' Credits the 256 chunk reads that were skipped, so
                                                    ' the progress denominator set above still matches.
                                                    ignoreCount += 256
                                                    sWriter.WriteElementString("Value", Convert.ToBase64String(tmpBytes))
                                                Else
                                                    Dim tmpByteList As New List(Of Byte)
                                                    ' The VM image is read as two banks of 128 objects:
                                                    ' indexes VMCode_SystemMemory+0..127, then
                                                    ' +256..+383, concatenated in that order. The online
                                                    ' load writes the chunks back using the same
                                                    ' two-bank layout.
                                                    For i As Integer = 0 To 127 Step +1
                                                        tmpByteList.AddRange(Await ModuleDataReader.GetValueAsync(CType(ODList.VMCode_SystemMemory + i, ODList)))
                                                        ignoreCount += 1
                                                        RaiseEvent IOProgress(Math.Floor(ignoreCount / (count - 1) * 100), IOOperation.SaveToFile)
                                                    Next
                                                    For i As Integer = 0 To 127 Step +1
                                                        tmpByteList.AddRange(Await ModuleDataReader.GetValueAsync(CType(ODList.VMCode_SystemMemory + 256 + i, ODList)))
                                                        ignoreCount += 1
                                                        RaiseEvent IOProgress(Math.Floor(ignoreCount / (count - 1) * 100), IOOperation.SaveToFile)
                                                    Next
                                                    sWriter.WriteElementString("Value", Convert.ToBase64String(tmpByteList.ToArray))
                                                End If
                                            ' The EM system memory is read as 17 consecutive
                                            ' objects. Their bytes are concatenated and stored as
                                            ' one Base64 value.
                                            Case ODList.EMTable_SystemMemory
                                                Dim tmpByteList As New List(Of Byte)
                                                For i As Integer = 0 To 16 Step +1
                                                    tmpByteList.AddRange(Await ModuleDataReader.GetValueAsync(CType(ODList.EMTable_SystemMemory + i, ODList)))
                                                    ignoreCount += 1
                                                    RaiseEvent IOProgress(Math.Floor(ignoreCount / (count - 1) * 100), IOOperation.SaveToFile)
                                                Next
                                                sWriter.WriteElementString("Value", Convert.ToBase64String(tmpByteList.ToArray))
                                            Case Else
                                                ' Value holds the value as ModuleDataReader returns
                                                ' it. For real_Hex objects the raw IEEE bits are
                                                ' also stored in HexValue, so a reload can rebuild
                                                ' the exact double instead of reparsing rounded
                                                ' text.
                                                sWriter.WriteElementString("Value", Await ModuleDataReader.GetValueAsync(tmpODListIndex))
                                                ' The index splits into group and entry. For
                                                ' example, an index of &H1203 looks up group &H12,
                                                ' entry 3.
                                                If table.Index_LUT(tmpODListIndex >> 8).DataType(tmpODListIndex And 255) = ODTable.DType.real_Hex Then
                                                    ' The value is read a second time and its double
                                                    ' bits are formatted as hex. For example, 1.5
                                                    ' becomes 3FF8000000000000.
                                                    Dim tmpVal = BitConverter.DoubleToInt64Bits(Double.Parse((Await ModuleDataReader.GetValueAsync(tmpODListIndex)).ToString))
                                                    sWriter.WriteElementString("HexValue", tmpVal.ToString("X"))
                                                End If
                                        End Select

                                        sWriter.WriteElementString("Feature", tmpODListFeature)
                                        sWriter.WriteElementString("Version", tmpODListVersion)
                                        sWriter.WriteEndElement()

                                    End If
                                    ' Progress is raised before ignoreCount increases, so each
                                    ' report shows the entries finished before this one.
                                    RaiseEvent IOProgress(Math.Floor(ignoreCount / (count - 1) * 100), IOOperation.SaveToFile)
                                    ignoreCount += 1

                                End If
                            End While 'Read source until end of root node.
                        End If
                    End While

                    'Save the EMTable
                    For Each tmpODList In incEmTable
                        ' A cancel during the filter pass leaves that loop and arrives here. The
                        ' temporary file is then deleted and the drive given back its password.
                        If IOflag = False Then
                            sWriter.Close()

                            File.Delete(AppFolder + str_arr.Last)
                            IOflag = True
                            agent.Write(ODList.NewPassword, NewPassword, False)
                            agent.Write(ODList.FOE_Support, FOE_Support, False)

                            Exit Function
                        End If
                        sWriter.WriteStartElement("ODList")
                        sWriter.WriteElementString("Index", CStr(tmpODList))
                        ' The element name is taken from the ODList enum name of the object.
                        sWriter.WriteElementString("Name", System.Enum.GetName(GetType(ODList), tmpODList))
                        sWriter.WriteElementString("Value", Await ModuleDataReader.GetValueAsync(tmpODList))

                        Select Case tmpODList
                            Case ODList.EM_Table_Pattern1_Profile1 To ODList.EM_Table_Pattern1_Profile32
                                sWriter.WriteElementString("Feature", "InputPins")
                            Case ODList.EM_Table_Neg1 To ODList.EM_Table_Neg32
                                sWriter.WriteElementString("Feature", "OutputPins")
                        End Select
                        sWriter.WriteElementString("Version", "")
                        sWriter.WriteEndElement()
                        RaiseEvent IOProgress(Math.Floor(ignoreCount / (count - 1) * 100), IOOperation.SaveToFile)
                        ignoreCount += 1
                    Next

                    ' Closes the ODLists root. The Using blocks then flush and close the temporary
                    ' file before it is copied.
                    sWriter.WriteEndElement() '</ODLists>
                    sWriter.WriteEndDocument()
                End Using
            End Using
            ' Gives the drive back the password and FOE values captured at the start.
            agent.Write(ODList.NewPassword, NewPassword, False)
            agent.Write(ODList.FOE_Support, FOE_Support, False)
            ' The finished file replaces any existing file at filePath, and the temporary copy is
            ' removed. After a cancel that reaches this point, nothing is copied.
            If IOflag Then
                File.Copy(AppFolder + str_arr.Last, filePath, True)
                File.Delete(AppFolder + str_arr.Last)
            End If
            IOflag = True
            Catch ex As Exception
                agent.Write(ODList.NewPassword, NewPassword, False)
                agent.Write(ODList.FOE_Support, FOE_Support, False)
                IOflag = True
                ' The failure goes to the exception log, and IOCancel tells the UI the save ended
                ' early.
                WriteLogger(ex.ToString)
                RaiseEvent IOCancel()
            End Try
        End Function)
    End Sub

#End Region

#Region "Load from file"

    ''' <summary>
    ''' Header values from the most recently loaded file. Each load resets them to empty first.
    ''' </summary>
    Public ModelName As String = "", FirmwareVersion As String = ""

    ''' <summary>
    ''' Starts the load on a thread-pool task and returns at once. With no connection, the file
    ''' fills the offline dictionary for browsing. With a connection, the filtered values are
    ''' written to the drive and then committed with a memory-save command.
    ''' </summary>
    Public Sub LoadFromFile(filepath As String)
        Task.Factory.StartNew(
        Async Function()
            If Not agent.IsConnected Then
                IOflag = True
                ' The names of every AccessFlag value. A stored value containing "Read, " followed
                ' by one of these names marks an object whose read failed when the file was saved.
                Dim tmpAccessList As String() = [Enum].GetNames(GetType(RS232Agent.AccessFlag))
                FileVersion = 0
                ModelName = ""
                FirmwareVersion = ""
                Dim tmpODListDic As New Dictionary(Of ODList, Object)

                ' The offline dictionary is cleared before parsing, so values from a previously
                ' browsed file do not mix with this one.
                ModuleOfflineReader.clearOfflineDic()

                Using sReader As XmlReader = XmlReader.Create(filepath)
                    While sReader.Read()
                        If (sReader.IsStartElement) AndAlso (sReader.Name = "ODLists") Then
                            While sReader.Read()
                                If IOflag = False Then
                                    IOflag = True
                                    Exit Function
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "FileVersion") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            FileVersion = CInt(sReader.Value)
                                            ' Files older than version 2 are refused. IOflag is
                                            ' left False here; the next save or load sets it back
                                            ' to True when it starts.
                                            If FileVersion < 2 Then
                                                IOflag = False
                                                RaiseEvent IOCancel()
                                                ' The warning is shown through ModuleCrossThreads
                                                ' because this code runs on a worker task, not on
                                                ' the UI thread.
                                                ModuleCrossThreads.ShowWarning(Application.OpenForms("Main"), "This version of config file can't support offline browsing.", True, "Warning")
                                                Exit Function
                                            End If
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "ModelName") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            ModelName = sReader.Value
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "FirmwareVersion") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            FirmwareVersion = sReader.Value
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "FeatureVersion") Then
                                    While sReader.Read
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            ' The Name=value string written from
                                            ' DriverFeatureRevision is handed over for offline
                                            ' use. The pin counts and function names below follow
                                            ' the same pattern.
                                            offlineSetFeatureVersion(sReader.Value)
                                            Exit While
                                        End If
                                    End While

                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "DInPinCnt") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            offlineSetDInPinCount(sReader.Value)
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "DInFunctionNames") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            offlineSetDInNames(sReader.Value)
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "DOutPinCnt") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            offlineSetDOutPinCount(sReader.Value)
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "DOutFunctionNames") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            offlineSetDOutNames(sReader.Value)
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "ODList") Then
                                    Dim tmpODListIndex As ODList = 0
                                    Dim tmpODListValue = Nothing
                                    Dim tmpODListFeature As String = ""
                                    Dim tmpODListVersion As String = ""
                                    Dim tmpTagName As String

                                    ' HexValue follows Value in saved entries, so with FileVersion
                                    ' above 0 the hex bits overwrite the plain text and are
                                    ' decoded later. Version ends the scan, so any tag after it is
                                    ' ignored.
                                    While sReader.Read()
                                        If sReader.IsStartElement Then
                                            tmpTagName = sReader.Name
                                            Select Case tmpTagName
                                                Case "Index"
                                                    If sReader.Read Then
                                                        tmpODListIndex = CUInt(sReader.Value)
                                                        ' Logs each parsed index for debugging.
                                                        ModuleDebug.DBG(tmpODListIndex)
                                                    End If

                                                Case "Value"
                                                    If sReader.Read Then tmpODListValue = sReader.Value

                                                Case "Feature"
                                                    If sReader.Read Then tmpODListFeature = sReader.Value

                                                Case "Version"
                                                    If sReader.Read Then tmpODListVersion = sReader.Value
                                                    Exit While

                                                Case "HexValue"
                                                    If FileVersion > 0 Then
                                                        If sReader.Read Then tmpODListValue = sReader.Value
                                                    End If

                                            End Select
                                        End If
                                    End While

                                    ' When an index appears more than once, the first occurrence
                                    ' wins.
                                    If Not tmpODListDic.ContainsKey(tmpODListIndex) Then
                                        tmpODListDic.Add(tmpODListIndex, tmpODListValue)
                                    End If
                                End If
                            End While  'Read source until end of root node.
                        End If
                    End While
                End Using


                ' A file holding only legacy gains is converted to the current form. Kp =
                ' KpLegacy/1000 and Ki = KiLegacy/1000 × Kp. For example, legacy 5000 and 2000
                ' give Kp 5 and Ki 10.
                If (tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp_Legacy) AndAlso tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki_Legacy)) Then

                    If Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp) AndAlso Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki) Then
                        tmpODListDic.Add(ODList.VelocityLoop_Kp, tmpODListDic(ODList.VelocityLoop_Kp_Legacy) / 1000)
                        tmpODListDic.Add(ODList.VelocityLoop_Ki, tmpODListDic(ODList.VelocityLoop_Ki_Legacy) / 1000 * tmpODListDic(ODList.VelocityLoop_Kp))
                        ' The converted gains are stored as hex bits when the file uses HexValue,
                        ' so the later decoding treats them like gains read from the file.
                        If FileVersion > 0 Then
                            tmpODListDic(ODList.VelocityLoop_Kp) = BitConverter.DoubleToInt64Bits(tmpODListDic(ODList.VelocityLoop_Kp)).ToString("X")
                            tmpODListDic(ODList.VelocityLoop_Ki) = BitConverter.DoubleToInt64Bits(tmpODListDic(ODList.VelocityLoop_Ki)).ToString("X")
                        End If
                    End If
                    ' The legacy entries are removed even when the current gains were already
                    ' present, so only the current form is browsed.
                    tmpODListDic.Remove(ODList.VelocityLoop_Kp_Legacy)
                    tmpODListDic.Remove(ODList.VelocityLoop_Ki_Legacy)
                End If


                Dim lpCnt As Integer = 0
                ' A cancel request stops filling the offline dictionary. Entries already added
                ' stay in it.
                For Each tmpObj In tmpODListDic
                    If IOflag = False Then
                        IOflag = True
                        Exit Function
                    Else
                        Dim chk_idx As Integer = 0
                        ' The loop ends with chk_idx at the first matching access flag. If nothing
                        ' matches, chk_idx is one past the list, and the test below relies on
                        ' that.
                        While (chk_idx <= tmpAccessList.Length - 1)
                            If tmpObj.Value.ToString.IndexOf("Read, " + tmpAccessList(chk_idx)) > -1 Then
                                Dim tmpOdListStr As String
                                ' The key is formatted as hex with its first two digits dropped,
                                ' for the debug output.
                                tmpOdListStr = "    0x" + (tmpObj.Key).ToString("X").Substring(2)
                                ModuleDebug.DBG("ErrOD = 0x" + tmpOdListStr, True)
                                Exit While
                            End If
                            chk_idx += 1
                        End While
                        If chk_idx <= tmpAccessList.Length - 1 Then
                            ' An object whose read had failed is listed offline as NoValue, and it
                            ' does not advance progress.
                            ModuleOfflineReader.offlineDicAdd(tmpObj.Key, "NoValue")
                        Else
                            Select Case tmpObj.Key
                                ' VM code and EM memory images are not browsable offline, so they
                                ' are skipped. VB cases do not fall through, so Ki does nothing
                                ' itself; the Kp case adds both gains.
                                Case ODList.VMCode_SystemMemory
                                Case ODList.EMTable_SystemMemory
                                Case ODList.VelocityLoop_Ki
                                Case ODList.VelocityLoop_Kp
                                    If FileVersion > 0 Then
                                        ' Both gains were stored as hex bit strings and are turned
                                        ' back into doubles here.
                                        Dim kpBits As Long = Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Kp), 16)
                                        ModuleOfflineReader.offlineDicAdd(ODList.VelocityLoop_Kp, BitConverter.Int64BitsToDouble(kpBits))
                                        Dim kiBits As Long = Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Ki), 16)
                                        ModuleOfflineReader.offlineDicAdd(ODList.VelocityLoop_Ki, BitConverter.Int64BitsToDouble(kiBits))
                                    Else
                                        ModuleOfflineReader.offlineDicAdd(ODList.VelocityLoop_Kp, tmpODListDic(ODList.VelocityLoop_Kp))
                                        ModuleOfflineReader.offlineDicAdd(ODList.VelocityLoop_Ki, tmpODListDic(ODList.VelocityLoop_Ki))
                                    End If
                                Case Else
                                    ' Control_Function is left out when the ControlFunction
                                    ' revision is above 5.
                                    If (tmpObj.Key = ODList.Control_Function) AndAlso (Revisions.ControlFunction > 5) Then
                                    ElseIf FileVersion > 0 AndAlso table.Index_LUT(tmpObj.Key >> 8).DataType(tmpObj.Key And 255) = ODTable.DType.real_Hex Then
                                        Dim dbl_value As Double = BitConverter.Int64BitsToDouble(Convert.ToInt64(tmpODListDic(tmpObj.Key), 16))
                                        ModuleOfflineReader.offlineDicAdd(tmpObj.Key, dbl_value)
                                    Else
                                        ModuleOfflineReader.offlineDicAdd(tmpObj.Key, tmpObj.Value)
                                    End If
                            End Select
                            RaiseEvent IOProgress(Math.Floor(lpCnt / tmpODListDic.Count * 100), IOOperation.LoadFromFile)

                            lpCnt += 1
                        End If
                    End If
                Next

                ' Reports completion explicitly, because the last report inside the loop is below
                ' 100.
                RaiseEvent IOProgress(100, IOOperation.LoadFromFile)

                IOflag = True
            Else

                ' Online path: values are written to the connected drive.
                IOflag = True

                Dim tmpAccessList As String() = [Enum].GetNames(GetType(RS232Agent.AccessFlag))

                ' As in the save, the password and FOE values are captured and replaced for the
                ' duration. They are restored after a cancel, after the final commit, and in the
                ' Catch.
                Dim NewPassword As Integer = Await ModuleDataReader.GetValueAsync(ODList.NewPassword)
                Dim FOE_Support As Integer = Await ModuleDataReader.GetValueAsync(ODList.FOE_Support)
                agent.Write(ODList.NewPassword, 1000, False)
                agent.Write(ODList.FOE_Support, 0, False)
                Dim loadFileVersion As Integer = 0
                ModelName = ""
                FirmwareVersion = ""
                ' These are the last EM pattern index and the last EM output index the connected
                ' drive uses. For example, an EM_Table_Count of 4 makes masterFailKey Profile1+3,
                ' so InputPins entries above it are dropped.
                Dim masterFailKey As ODList = ODList.EM_Table_Pattern1_Profile1 + Await ModuleDataReader.GetValueAsync(ODList.EM_Table_Count) - 1
                Dim slaveFailKey As ODList = ODList.EM_Table_Neg1 + Await ModuleDataReader.GetValueAsync(ODList.EM_Table_Length) - 1

                Dim tmpODListDic As New Dictionary(Of ODList, Object)
                Using sReader As XmlReader = XmlReader.Create(filepath)
                    While sReader.Read()
                        If (sReader.IsStartElement) AndAlso (sReader.Name = "ODLists") Then
                            While sReader.Read()
                                If IOflag = False Then
                                    agent.Write(ODList.NewPassword, NewPassword, False)
                                    agent.Write(ODList.FOE_Support, FOE_Support, False)
                                    IOflag = True
                                    Exit Function
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "FileVersion") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            ' Unlike the offline path, any file version is
                                            ' accepted here. The version only decides whether
                                            ' HexValue is used.
                                            loadFileVersion = CInt(sReader.Value)
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "ModelName") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            ModelName = sReader.Value
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "FirmwareVersion") Then
                                    While sReader.Read()
                                        If (sReader.IsStartElement) AndAlso (sReader.Name = "Value") Then
                                            sReader.Read()
                                            FirmwareVersion = sReader.Value
                                            Exit While
                                        End If
                                    End While
                                ElseIf (sReader.IsStartElement) AndAlso (sReader.Name = "ODList") Then

                                    Dim tmpODListIndex As ODList = 0
                                    Dim tmpODListValue = Nothing
                                    Dim tmpODListFeature As String = ""
                                    Dim tmpODListVersion As String = ""
                                    Dim tmpTagName As String

                                    While sReader.Read()
                                        If sReader.IsStartElement Then
                                            tmpTagName = sReader.Name
                                            Select Case tmpTagName
                                                Case "Index"
                                                    If sReader.Read Then
                                                        tmpODListIndex = CUInt(sReader.Value)
                                                        ModuleDebug.DBG(tmpODListIndex)
                                                    End If

                                                Case "Value"
                                                    If sReader.Read Then tmpODListValue = sReader.Value

                                                Case "Feature"
                                                    If sReader.Read Then tmpODListFeature = sReader.Value

                                                Case "Version"
                                                    If sReader.Read Then tmpODListVersion = sReader.Value
                                                    Exit While

                                                Case "HexValue"
                                                    If loadFileVersion > 0 Then
                                                        If sReader.Read Then tmpODListValue = sReader.Value
                                                    End If

                                            End Select

                                        End If
                                    End While

                                    ' The same revision filter as the save, plus the EM table
                                    ' ranges. There is no per-media encoder check here, and
                                    ' unknown features stay excluded because inODlist starts
                                    ' False.
                                    Dim inODlist As Boolean = False

                                    Select Case tmpODListFeature

                                        Case EMPTY_TAG
                                            inODlist = True

                                        Case "Autotuner"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.Autotuner)

                                        Case "DigitalInput"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.DigitalInput)

                                        Case "DigitalOutput"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.DigitalOutput)

                                        Case "InputPins"
                                            If (tmpODListIndex >= ODList.EM_Table_Pattern1_Profile1) AndAlso (tmpODListIndex <= masterFailKey) Then
                                                inODlist = True
                                            End If

                                        Case "OutputPins"
                                            If (tmpODListIndex >= ODList.EM_Table_Neg1) AndAlso (tmpODListIndex <= slaveFailKey) Then
                                                inODlist = True
                                            End If

                                        Case "ControlFunction"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ControlFunction)

                                        Case "VirtualMachine"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.VirtualMachine)

                                        Case "ErrorMapping"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ErrorMapping)

                                        Case "ControlLoop"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.ControlLoop)

                                        Case "Commutation"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.Commutation)

                                        Case "PowerStage"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.PowerStage)

                                        Case "CoggingCompensator"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.CoggingCompensator)

                                        Case "EncoderFeedback"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.EncoderFeedback)

                                        Case "AuxiliaryCommand"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.AuxiliaryCommand)

                                        Case "PositionComparator"
                                            inODlist = judgeVersion(tmpODListVersion, Revisions.PositionComparator)

                                    End Select

                                    ' Only entries that pass the filter are kept, and the first
                                    ' occurrence of an index wins.
                                    If Not tmpODListDic.ContainsKey(tmpODListIndex) AndAlso inODlist Then
                                        tmpODListDic.Add(tmpODListIndex, tmpODListValue)
                                    End If
                                End If
                            End While  'Read offline until met end of file.
                        End If
                    End While
                End Using

                ' A drive with ControlLoop revision 2 or later takes the current gains, converted
                ' from legacy ones if needed. Older drives get legacy gains: KpLegacy = Kp×1000
                ' and KiLegacy = Ki/Kp×1000. For example, Kp 5 and Ki 10 become 5000 and 2000.
                If ModuleReadOnlyData.Revisions.ControlLoop >= 2 Then
                    If (tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp_Legacy) AndAlso tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki_Legacy)) Then

                        If Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp) AndAlso Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki) Then
                            tmpODListDic.Add(ODList.VelocityLoop_Kp, tmpODListDic(ODList.VelocityLoop_Kp_Legacy) / 1000)
                            tmpODListDic.Add(ODList.VelocityLoop_Ki, tmpODListDic(ODList.VelocityLoop_Ki_Legacy) / 1000 * tmpODListDic(ODList.VelocityLoop_Kp))
                            If loadFileVersion > 0 Then
                                tmpODListDic(ODList.VelocityLoop_Kp) = BitConverter.DoubleToInt64Bits(tmpODListDic(ODList.VelocityLoop_Kp)).ToString("X")
                                tmpODListDic(ODList.VelocityLoop_Ki) = BitConverter.DoubleToInt64Bits(tmpODListDic(ODList.VelocityLoop_Ki)).ToString("X")
                            End If
                        End If
                        tmpODListDic.Remove(ODList.VelocityLoop_Kp_Legacy)
                        tmpODListDic.Remove(ODList.VelocityLoop_Ki_Legacy)
                    End If
                Else
                    If (tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp) AndAlso tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki)) Then
                        If Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Kp_Legacy) AndAlso Not tmpODListDic.ContainsKey(ODList.VelocityLoop_Ki_Legacy) Then
                            If loadFileVersion > 0 Then
                                ' Hex-stored gains are decoded first, so the legacy arithmetic
                                ' works on doubles rather than on hex text.
                                tmpODListDic(ODList.VelocityLoop_Kp) = BitConverter.Int64BitsToDouble(Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Kp), 16))
                                tmpODListDic(ODList.VelocityLoop_Ki) = BitConverter.Int64BitsToDouble(Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Ki), 16))
                            End If
                            tmpODListDic.Add(ODList.VelocityLoop_Kp_Legacy, tmpODListDic(ODList.VelocityLoop_Kp) * 1000)
                            tmpODListDic.Add(ODList.VelocityLoop_Ki_Legacy, tmpODListDic(ODList.VelocityLoop_Ki) / tmpODListDic(ODList.VelocityLoop_Kp) * 1000)
                        End If

                        tmpODListDic.Remove(ODList.VelocityLoop_Kp)
                        tmpODListDic.Remove(ODList.VelocityLoop_Ki)
                    End If
                End If
                ' Paired with SetCIAndRP(0) on the cancel, completion and exception exits of the
                ' write loop below.
                agent.SetCIAndRP(20000)
                ' From here on, write confirmations for the tracked indexes signal writeOkEvent.
                AddHandler agent.WriteOK, AddressOf agent_WriteOK
                Try

                Dim lpCnt As Integer = 0
                For Each tmpObj In tmpODListDic
                    If IOflag = False Then
                        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
                        agent.SetCIAndRP(0)
                        agent.Write(ODList.NewPassword, NewPassword, False)
                        agent.Write(ODList.FOE_Support, FOE_Support, False)
                        IOflag = True
                        Exit Function
                    Else
                        Dim chk_idx As Integer = 0
                        While (chk_idx <= tmpAccessList.Length - 1)
                            ' Objects whose read had failed when the file was saved are skipped.
                            ' They are not written and do not advance progress.
                            If tmpObj.Value.ToString.IndexOf("Read, " + tmpAccessList(chk_idx)) > -1 Then
                                Dim tmpOdListStr As String
                                tmpOdListStr = "    0x" + (tmpObj.Key).ToString("X").Substring(2)
                                ModuleDebug.DBG("ErrOD = 0x" + tmpOdListStr, True)
                                Exit While
                            End If
                            chk_idx += 1
                        End While
                        If chk_idx <= tmpAccessList.Length - 1 Then
                            Continue For
                        End If

                        Select Case tmpObj.Key
                            Case ODList.VMCode_SystemMemory
                                Dim bytearr As Byte() = Convert.FromBase64String(CStr(tmpObj.Value))
                                ' An image that begins with four 0xFF bytes counts as an empty
                                ' program.
                                Dim eraseFirst As Boolean = IIf(BitConverter.ToInt32(bytearr, 0) = -1, True, False)
                                Dim vmCodeSize As Integer = Await ModuleDataReader.GetValueAsync(ODList.VMCode_Size)
                                ' If the drive holds VM code and the file's program is empty, the
                                ' drive is told to clear it, and the load waits up to 20 s for the
                                ' confirmation. If both are empty, nothing is written.
                                If eraseFirst AndAlso vmCodeSize <> 0 Then
                                    agent.Write(ODList.AppMemoryLoadSVMemory, 1684107116, False)
                                    writeOkEvent.WaitOne(20000)
                                ElseIf Not eraseFirst Then
                                    ' Writes 256 chunks of 64 bytes into the two banks the save
                                    ' read from. Mod binds tighter than +, so chunk 130 goes to
                                    ' SystemMemory_Message+256+2.
                                    Dim Len = bytearr.Length
                                    For i As Integer = 0 To 127 Step +1
                                        ' On cancel this leaves the Select. The check at the top
                                        ' of the For Each then restores the drive settings and
                                        ' exits.
                                        If (Not IOflag) Then Exit Select
                                        agent.Write(CType(ODList.SystemMemory_Message + i, ODList), bytearr.Skip(i * 64).Take(64).ToArray, False)
                                    Next
                                    For i As Integer = 128 To 255 Step +1
                                        If (Not IOflag) Then Exit Select
                                        agent.Write(CType(ODList.SystemMemory_Message + 256 + i Mod 128, ODList), bytearr.Skip(i * 64).Take(64).ToArray, False)
                                    Next

                                    ' After the chunks are written, the proto-thread task stores
                                    ' the VM code, and the load waits up to 20 s for the
                                    ' confirmation.
                                    ModuleProtoThread.ExecuteTask(ModuleProtoThread.PT_Func_List.Save_VMCode)
                                    writeOkEvent.WaitOne(20000)
                                End If
                            Case ODList.EMTable_SystemMemory
                                Dim bytearr As Byte() = Convert.FromBase64String(CStr(tmpObj.Value))
                                ' Clears any leftover signal, so that the following wait only ends
                                ' on this transfer's own confirmation.
                                writeOkEvent.Reset()
                                ' When the image's error-mapping version differs from the drive's,
                                ' EMtableTransfer rebuilds the image in place and writes its CRC
                                ' to AppMemorySaveEM. The confirmation of that write releases the
                                ' wait below.
                                EMtableTransfer(bytearr)
                                writeOkEvent.WaitOne(20000)
                                ' Writes 17 chunks of 64 bytes. A rebuilt image is 1036 bytes
                                ' long, so the last chunk carries only its final 12 bytes.
                                For ii = 0 To 16
                                    If (Not IOflag) Then Exit Select
                                    agent.Write(CType(ODList.SystemMemory_Message + ii, ODList), bytearr.Skip(ii * 64).Take(64).ToArray, False)
                                Next
                                ModuleProtoThread.ExecuteTask(ModuleProtoThread.PT_Func_List.Save_EMTable)
                                writeOkEvent.WaitOne(20000)
                            Case ODList.VelocityLoop_Ki
                            ' Kp is written first. Ki is written only if Kp's confirmation arrives
                            ' within 2 s. Ki's own case is empty, so it is never written on its
                            ' own.
                            Case ODList.VelocityLoop_Kp
                                If loadFileVersion > 0 Then
                                    Dim kpBits As Long = Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Kp), 16)
                                    agent.Write(ODList.VelocityLoop_Kp, BitConverter.Int64BitsToDouble(kpBits), False)
                                    If writeOkEvent.WaitOne(2000) Then
                                        Dim kiBits As Long = Convert.ToInt64(tmpODListDic(ODList.VelocityLoop_Ki), 16)
                                        agent.Write(ODList.VelocityLoop_Ki, BitConverter.Int64BitsToDouble(kiBits), False)
                                    End If
                                Else
                                    agent.Write(ODList.VelocityLoop_Kp, tmpODListDic(ODList.VelocityLoop_Kp), False)
                                    If writeOkEvent.WaitOne(2000) Then agent.Write(ODList.VelocityLoop_Ki, tmpODListDic(ODList.VelocityLoop_Ki), False)
                                End If
                            Case Else
                                ' Control_Function is not written when the drive's ControlFunction
                                ' revision is above 5.
                                If (tmpObj.Key = ODList.Control_Function) AndAlso (Revisions.ControlFunction > 5) Then
                                Else
                                    ' real_Hex values go to the drive as the double rebuilt from
                                    ' the stored bits. All other values are passed as the text
                                    ' read from the file.
                                    If loadFileVersion > 0 AndAlso table.Index_LUT(tmpObj.Key >> 8).DataType(tmpObj.Key And 255) = ODTable.DType.real_Hex Then
                                        Dim dbl_value As Double = BitConverter.Int64BitsToDouble(Convert.ToInt64(tmpODListDic(tmpObj.Key), 16))
                                        agent.Write(tmpObj.Key, dbl_value, False)
                                    Else
                                        agent.Write(tmpObj.Key, tmpObj.Value, False)
                                    End If
                                    ' A 1 ms pause separates consecutive single-object writes.
                                    Threading.Thread.Sleep(1)
                                End If

                        End Select
                    End If
                    ' Progress counts written entries against the size of the dictionary, so it
                    ' stays below 100 until the explicit final report.
                    RaiseEvent IOProgress(Math.Floor(lpCnt / tmpODListDic.Count * 100), IOOperation.LoadFromFile)
                    lpCnt += 1

                Next

                ' Commits everything written to the drive's memory, and waits up to 20 s for the
                ' AppMemorySaveSVMemory confirmation.
                agent.Write(ODList.AppMemorySaveSVMemory, 1702257011, False)
                writeOkEvent.WaitOne(20000)
                RaiseEvent IOProgress(100, IOOperation.LoadFromFile)

                RemoveHandler agent.WriteOK, AddressOf agent_WriteOK

                agent.SetCIAndRP(0)

                agent.Write(ODList.NewPassword, NewPassword, False)
                agent.Write(ODList.FOE_Support, FOE_Support, False)

                IOflag = True
                Catch ex As Exception
                    RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
                    agent.SetCIAndRP(0)
                    agent.Write(ODList.NewPassword, NewPassword, False)
                    agent.Write(ODList.FOE_Support, FOE_Support, False)
                    IOflag = True
                    WriteLogger(ex.ToString)
                    RaiseEvent IOCancel()
                End Try
            End If
        End Function)
    End Sub


    ''' <summary>
    ''' Checks the drive's revision against an entry's version rule. N+ means N or later, a comma
    ''' list means any listed value, and a single number means that exact value. For example, 3+
    ''' accepts 4 and 1,3 rejects 2. An empty rule or revision returns False.
    ''' </summary>
    Private Function judgeVersion(legalVersion As String, version As String) As Boolean
        If String.IsNullOrEmpty(legalVersion) OrElse String.IsNullOrEmpty(version) Then
            Return False
        Else
            ' The revision arrives as a string. Non-numeric text makes Convert.ToInt16 throw; in
            ' the save and the online load that exception reaches the Catch.
            Dim current As Short = Convert.ToInt16(version)

            If legalVersion.Contains("+") Then
                Return (Convert.ToInt16(legalVersion.Trim("+")) <= current)
            ElseIf legalVersion.Contains(",") Then
                Dim expectVerArr As String() = legalVersion.Split(",")
                For Each sCode As String In expectVerArr
                    ' Returns on the first listed version equal to the drive's. If none matches,
                    ' the function falls through to Return False.
                    If (Convert.ToInt16(sCode) = current) Then Return True
                Next
            Else
                Return (Convert.ToInt16(legalVersion) = current)
            End If
            Return False
        End If

    End Function


#End Region

    ''' <summary>
    ''' Passing False requests a cancel, which the running save or load notices at its next poll of
    ''' IOflag. IOCancel is raised on every call, whatever the flag value.
    ''' </summary>
    Public Sub setIOflag(flag As Boolean)
        IOflag = flag
        RaiseEvent IOCancel()
    End Sub

    Public ReadOnly Property LoggerPath As String
        Get
            ' The log file sits directly in the application folder.
            Return AppFolder + "exception.log"
        End Get
    End Property

    Public ReadOnly Property AppFolder As String
        Get
            ' A per-user subfolder of roaming application data. The trailing backslash lets
            ' callers append file names directly.
            Return System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\talsalia\"
        End Get
    End Property

    ''' <summary>
    ''' Converts an EM table image between error-mapping versions. It reads the header and 256 Int32
    ''' patterns, rebuilds the pattern list in the drive's format, replaces the caller's array with
    ''' the new 1036-byte image, and writes its CRC-32 to AppMemorySaveEM.
    ''' </summary>
    Private Sub EMtableTransfer(ByRef source() As Byte)
        Dim oldpattern(255) As Integer, oldpos(255) As Integer
        ' The header is little-endian: version (4 bytes), base position (4), step exponent (2) and
        ' count (2). The patterns start at offset 12.
        Dim p As Integer = 0, newVersion As UInteger = BitConverter.ToUInt32(source, p) : p += 4
        Dim newBase As Integer = BitConverter.ToInt32(source, p) : p += 4
        Dim newExp As UShort = BitConverter.ToUInt16(source, p) : p += 2
        Dim newCount As UShort = 0
        If newVersion <= 2 Then
            ' Version 2 and earlier store the count as an upper bound. For example, a stored 9
            ' means 10 entries.
            newCount = BitConverter.ToUInt16(source, p) + 1
        ElseIf newVersion > 2 Then
            newCount = BitConverter.ToUInt16(source, p)
        End If
        p += 2

        ' A header version of zero or all ones leaves the image unchanged and writes no CRC.
        If newVersion = 0 Or newExp < 0 Or newCount = -1 Or newVersion = UInteger.MaxValue Or newVersion = ULong.MaxValue Then Exit Sub
        ' An image already in the drive's error-mapping version is left as it is.
        If newVersion = Revisions.ErrorMapping Then Exit Sub

        ' The two loops together read patterns 0 to 255 in order.
        For i As Integer = 0 To newCount
            oldpattern(i) = BitConverter.ToInt32(source, p) : p += 4
        Next
        For j As Integer = newCount + 1 To 255
            oldpattern(j) = BitConverter.ToInt32(source, p) : p += 4
        Next

        ' Entry k sits at newBase + k × 2^newExp. For example, base 100 and exponent 3 give
        ' positions 100, 108, 116 and so on.
        Dim newStep As Integer = 2 ^ newExp
        Dim newPos As Integer = newBase
        For k As Integer = 0 To newCount
            If newVersion <= 2 Then
                ' Old images store absolute values. Subtracting each entry's position turns them
                ' into offsets from the grid.
                oldpattern(k) -= newPos
            ElseIf newVersion > 2 Then
                oldpattern(k) = oldpattern(k)
            End If
            oldpos(k) = newPos
            newPos += newStep
        Next
        ' When the pattern at index newCount−1 is nonzero, one entry with pattern 0 is appended at
        ' the next grid point. With base 100, exponent 3 and count 4, the count becomes 5 and the
        ' new entry sits at 100 + 5×8 = 140.
        If newCount > 0 AndAlso oldpattern(newCount - 1).ToString <> 0 Then
            newCount += 1
            ReDim Preserve oldpattern(newCount)
            ReDim Preserve oldpos(newCount)
            oldpattern(newCount) = 0
            oldpos(newCount) = newBase + newCount * 2 ^ newExp
        End If
        ' For a drive at error-mapping revision 2 or earlier, the offsets are turned back into
        ' absolute values.
        If Revisions.ErrorMapping <= 2 Then
            For i As Integer = 0 To newCount
                oldpattern(i) = CInt(oldpos(i) + oldpattern(i))
            Next
        End If
        Dim CRC As New CRC_32()
        ' The image is a 12-byte header plus 256 four-byte patterns.
        Dim tmp(1035) As Byte
        Dim tmpByte As Byte() = BitConverter.GetBytes(Revisions.ErrorMapping)
        tmpByte.CopyTo(tmp, 0)
        tmpByte = BitConverter.GetBytes(newBase)
        tmpByte.CopyTo(tmp, 4)
        tmpByte = BitConverter.GetBytes(newExp)
        tmpByte.CopyTo(tmp, 8)
        Dim upperBound2Bytes As Integer = 0
        ' The count field follows the drive's format: count−2 for revision 2 and earlier, count−1
        ' otherwise. For example, 5 entries are written as 3 or 4.
        If Revisions.ErrorMapping <= 2 Then
            upperBound2Bytes = CInt(newCount - 1 - 1)
        ElseIf Revisions.ErrorMapping > 2 Then
            upperBound2Bytes = CInt(newCount - 1)
        End If
        tmpByte = BitConverter.GetBytes(upperBound2Bytes)
        tmpByte.CopyTo(tmp, 10)

        For i As Integer = 0 To CInt(newCount - 1)
            tmpByte = BitConverter.GetBytes(CInt(oldpattern(i)))
            tmpByte.CopyTo(tmp, 12 + 4 * i)
        Next

        ' Slots past the last used entry are filled with zeros up to index 255.
        For j As Integer = CInt(newCount) To &HFF
            tmpByte = BitConverter.GetBytes(0)
            tmpByte.CopyTo(tmp, 12 + 4 * j)
        Next

        ' Because source is ByRef, the caller's array now holds the rebuilt image. The caller then
        ' writes its chunks to the drive.
        source = tmp
        Dim tmp16 As UShort() = CRC.ByteArrayTo16BitArray(tmp)
        ' The CRC is computed over the image read as 16-bit words, and is written to
        ' AppMemorySaveEM so the drive can commit the new table.
        Dim tmpCrc As UInteger = CRC.CRC32_GZIP(tmp16, CUShort(tmp16.Count())) '最後計算的crc32結果寫入
        agent.Write(ODList.AppMemorySaveEM, tmpCrc, False)
    End Sub
End Module
