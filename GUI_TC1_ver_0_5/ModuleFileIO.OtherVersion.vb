Imports ComLib
Imports ComLib.ODTable
Imports ComLib.ComFunc
Imports ComLib.ODList
Imports System.Threading
Imports System.IO
Imports System.Xml
Imports System.Reflection


Partial Module ModuleFileIO


#Region " Variable definition "

    Enum SaveMode
        ToFile
        ToFileAndOB
    End Enum
    Enum BinType
        StepperBin = 0
        VoiceCoil = 1
        MechanicalOsc = 2
        UnknownBin = 3
    End Enum

    Enum IOOperation
        LoadFromFile = 0
        SaveToFile = 1
    End Enum

    Private FirmwareVersion As String
    Public LoggerPath As String = System.AppDomain.CurrentDomain.BaseDirectory + "log.txt"

    Private ManualEvent As System.Threading.ManualResetEvent
    Private _assembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
#End Region

    ''' <summary>
    ''' The log is trimmed before every append, so it is checked each time a record is written.
    ''' </summary>
    Async Function LoggerAddRecord(ByVal messageStr As String) As Task
        Await LoggerCheck()
        Using sw As StreamWriter = New StreamWriter(LoggerPath, True)
            sw.WriteLine(messageStr)
        End Using
    End Function

    Async Function LoggerCheck() As Task


        If File.Exists(LoggerPath) Then


            Dim loggerFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(LoggerPath)

            ' Length is in bytes, so above 1,000,000 bytes the log is cleared, and above 200,000
            ' bytes it is cut to its later half.
            If (loggerFileInfo.Length / 1000) > 1000 Then
                ClearLogger()
            End If

            If (loggerFileInfo.Length / 1000) > 200 Then

                'read all
                'clear old & write last half
                Dim logContent As String = Await ReadLogger()

                Dim logBreak As String = logContent

                ' Split with vbCrLf uses only its first character, CR, so every piece after the
                ' first still starts with LF. A piece equal to vbLf is therefore an empty line.
                Dim bArray() As String = logBreak.Split(vbCrLf)

                ' The search starts at the middle piece. CInt rounds half to even, so 7 pieces
                ' start at index 4 and 10 pieces at index 5.
                For i As Integer = CInt(bArray.Count / 2) To bArray.Count - 1

                    ' Everything from the first empty line or line containing ":" at or after the
                    ' middle is kept. If no such line exists, the file is left unchanged.
                    If bArray(i) = vbLf OrElse bArray(i).IndexOf(":") > -1 Then

                        Dim showMessage As String = ""

                        For j As Integer = i To bArray.Count - 1

                            showMessage += bArray(j) + vbCrLf


                        Next
                        Call ClearLogger()

                        Using sw As System.IO.StreamWriter = New StreamWriter(LoggerPath, True)
                            sw.WriteLine(showMessage)
                        End Using
                        Exit For
                    End If
                Next
            End If
        End If

    End Function

    Async Function ReadLogger() As Task(Of String)

        If File.Exists(LoggerPath) Then
            ' The file is read on a pool thread. A missing log reads as "".
            Dim message As String = Await Task.Factory.StartNew(Of String)(Function() IO.File.ReadAllText(LoggerPath))
            Return message
        Else
            Return ""
        End If



    End Function

    ''' <summary>
    ''' A file entry applies when its version equals the device revision or is recorded as empty.
    ''' </summary>
    Private Function judgeVersion(ByVal fileVersion As String, ByVal TCversion As String) As Boolean
        If (fileVersion = TCversion Or fileVersion = EMPTY_VERSION) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns the Name text of every ODList under the ODLists root of the embedded list.
    ''' </summary>
    Function loadODListXMLFile() As List(Of String)
        Dim manifestResourceStream As Stream
        Dim myOdList As List(Of String) = New List(Of String)
        manifestResourceStream = ModuleFileIO._assembly.GetManifestResourceStream("GUI_TC1_ver_0_5.ODlist.xml")

        Using manifestResourceStream
            '創建xml文檔對象
            Dim xmlDoc As XmlDocument = New XmlDocument()
            xmlDoc.Load(manifestResourceStream)
            For Each xn As XmlNode In xmlDoc.SelectNodes("ODLists")
                For Each sNode As XmlNode In xn.SelectNodes("ODList")

                    myOdList.Add(sNode.SelectSingleNode("Name").InnerText)

                Next
            Next
            manifestResourceStream.Close()
        End Using
        MsgBox(myOdList.Count)
        Return myOdList
    End Function

    ''' <summary>
    ''' This is Async Sub, so callers cannot await it and exceptions are not returned to them.
    ''' Progress comes only through IOProgress.
    ''' </summary>
    Async Sub SaveODListToFile(ByVal targetPath As String)
        Dim InputButtonList As List(Of ODList)
        Dim oldCI As Integer
        Dim oldRP As Integer
        Dim progressCount As Integer = 0
        Dim totalCount As Integer = 0

        IOflag = True

        ' The current values are read before being overwritten so they can be written back
        ' afterwards.
        oldCI = Await GetValueAsync(CType(&H205302UI, ODList))
        oldRP = Await GetValueAsync(CType(&H205000UI, ODList))
        agent.Write(CType(&H205302UI, ODList), 1000)
        agent.Write(CType(&H205000UI, ODList), 0)
        ' PT Index for comparison
        Dim support_encoder As New List(Of Integer)()


        Dim fileVersion As Integer = 1


        ' Only types 0 to 6 are kept. When the list stays empty, the per-encoder filter is skipped
        ' too, so nothing is dropped by it.
        If (Revisions.EncoderFeedback > 4) Then

            For i As Integer = 0 To SupportEncoder_LUT.Count - 1

                Select Case SupportEncoder_LUT(i)

                    Case 0
                        support_encoder.Add(0)

                    Case 1
                        support_encoder.Add(1)

                    Case 2
                        support_encoder.Add(2)

                    Case 3
                        support_encoder.Add(3)

                    Case 4
                        support_encoder.Add(4)

                    Case 5
                        support_encoder.Add(5)
                    Case 6
                        support_encoder.Add(6)

                    Case Else
                End Select

            Next

        End If


        Dim pathList() As String = targetPath.Split("\")

        Dim filterReader As XmlReader = XmlReader.Create(_assembly.GetManifestResourceStream("GUI_TC1_ver_0_5.ODListFilter.xml"))
        Using filterReader

            Do While filterReader.Read()

                If (filterReader.IsStartElement AndAlso filterReader.Name = "ODList") Then
                    totalCount = totalCount + 1
                End If

            Loop


        End Using

        'Add push button number
        InputButtonList = New List(Of ODList)

        ' Input entries run from 0x300301 upward, one per button. For example, a count of 3 gives
        ' 0x300301 to 0x300303.
        Dim InputButtonCount As Integer = Await GetValueAsync(CType(&H300300UI, ODList))

        For i As Integer = 0 To InputButtonCount - 1

            InputButtonList.Add(CType(&H300301UI + i, ODList))

        Next


        Dim OutputButtonCount As Integer = Await GetValueAsync(CType(&H300400UI, ODList))

        For i As Integer = 0 To OutputButtonCount - 1

            InputButtonList.Add(CType(&H300401UI + i, ODList))

        Next

        'add count of button to totalCount
        totalCount = totalCount + InputButtonList.Count

        Dim RO_DataSize As Integer = Await GetValueAsync(CType(&H204500UI, ODList))

        ' This adds 256 for the two 128-read loops of the 0x233301 entry, and then 17 for the
        ' 0x233201 loop.
        totalCount = totalCount + 256

        totalCount = totalCount + 17

        'Retrieve ODIndex
        filterReader = XmlReader.Create(_assembly.GetManifestResourceStream("GUI_TC1_ver_0_5.ODListFilter.xml"))
        Using filterReader

            Dim xmlWriterSetting As New XmlWriterSettings With {.Indent = True}

            ' The file is built under the target's file name in AppFolder first, and reaches
            ' targetPath only if the save was not cancelled.
            Dim fileWriter As XmlWriter = XmlWriter.Create(AppFolder + pathList.Last, xmlWriterSetting)
            Using fileWriter

                fileWriter.WriteStartDocument()
                fileWriter.WriteStartElement("ODLists")


                Do While filterReader.Read()

                    fileWriter.WriteStartElement("FileVersion")
                    fileWriter.WriteElementString("Value", fileVersion)
                    fileWriter.WriteEndElement()


                    fileWriter.WriteStartElement("ModelName")
                    fileWriter.WriteElementString("Value", RODic(CType(&H100800UI, ODList)))
                    fileWriter.WriteEndElement()

                    Dim MajorModelCode As Integer, MinorModelCodeHex As String

                    MajorModelCode = CInt(RODic(CType(&H200100UI, ODList)))
                    ' For example, a model code of 12345 gives the version "12.3.45".
                    MinorModelCodeHex = CStr(CInt((MajorModelCode Mod 1000) / 100)) + "." + CStr(CInt((MajorModelCode Mod 1000) Mod 100))

                    fileWriter.WriteStartElement("FirmwareVersion")
                    fileWriter.WriteElementString("Value", CStr(Fix(MajorModelCode / 1000)) + "." + MinorModelCodeHex)
                    fileWriter.WriteEndElement()

                    If (filterReader.IsStartElement AndAlso filterReader.Name = "ODLists") Then

                    Else
                        Continue Do
                    End If

                    Do While filterReader.Read()
                        If (IOflag = False) Then
                            Exit Do
                        End If
                        If (filterReader.IsStartElement AndAlso filterReader.Name = "ODList") Then

                        Else
                            Continue Do
                        End If

                        Dim ODindex As ODList = CType(0UI, ODList)
                        Dim value As String = ""
                        Dim feature As String = ""
                        Dim version As String = ""

                        Do While filterReader.Read()

                            If filterReader.IsStartElement Then

                                Select Case filterReader.Name
                                    Case "Index"

                                        If (filterReader.Read()) Then
                                            ODindex = CType(filterReader.Value, UInteger)
                                        End If

                                    Case "Name"

                                        If (filterReader.Read()) Then
                                            value = CType(filterReader.Value, String)
                                        End If

                                    Case "Feature"

                                        If (filterReader.Read()) Then
                                            feature = CType(filterReader.Value, String)
                                        End If

                                    Case "Version"

                                        If (filterReader.Read()) Then
                                            version = CType(filterReader.Value, String)
                                        End If
                                        ' Version must be the last child read, because anything
                                        ' after it is left to the outer loop, which skips it. An
                                        ' entry without Version consumes the rest of the document.
                                        Exit Do

                                    Case Else
                                End Select

                            End If

                        Loop


                        Dim isExistOD As Boolean = False
                        ' An entry with the empty tag is always kept, and an unknown feature name
                        ' is always dropped. Other features are kept when the recorded version
                        ' matches the device revision or is empty.
                        Select Case feature

                            Case EMPTY_TAG
                                isExistOD = True

                            Case "DigitalInput"
                                isExistOD = judgeVersion(version, Revisions.DigitalInput)

                            Case "DigitalOutput"
                                isExistOD = judgeVersion(version, Revisions.DigitalOutput)

                            Case "ControlFunction"
                                isExistOD = judgeVersion(version, Revisions.ControlFunction)

                            Case "VirtualMachine"
                                isExistOD = judgeVersion(version, Revisions.VirtualMachine)

                            Case "ErrorMapping"
                                isExistOD = judgeVersion(version, Revisions.ErrorMapping)

                            Case "ControlLoop"
                                isExistOD = judgeVersion(version, Revisions.ControlLoop)

                            Case "Commutation"
                                isExistOD = judgeVersion(version, Revisions.Commutation)

                            Case "PowerStage"
                                isExistOD = judgeVersion(version, Revisions.PowerStage)

                            Case "CoggingCompensator"
                                isExistOD = judgeVersion(version, Revisions.CoggingCompensator)

                            Case "EncoderFeedback"
                                isExistOD = judgeVersion(version, Revisions.EncoderFeedback)

                                ' Above EncoderFeedback revision 4, the listed index ranges also
                                ' need a matching supported encoder type. Indexes not listed keep
                                ' the version result.
                                If (isExistOD And (Revisions.EncoderFeedback > 4)) Then

                                    Select Case ODindex
                                        Case CType(&H301A00UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(0), True, False)

                                        Case CType(&H31DB01UI, ODList), CType(&H31DB02UI, ODList)

                                            isExistOD = IIf((support_encoder.Contains(2) Or support_encoder.Contains(3) Or support_encoder.Contains(4) Or support_encoder.Contains(6)), True, False)

                                        Case CType(&H31DB03UI, ODList), CType(&H31DB04UI, ODList), CType(&H31DB05UI, ODList)

                                            isExistOD = IIf((support_encoder.Contains(2) Or support_encoder.Contains(3) Or support_encoder.Contains(4)), True, False)

                                        Case CType(&H31E001UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(1), True, False)

                                        Case CType(&H31E002UI, ODList) To CType(&H31E008UI, ODList)

                                            isExistOD = IIf((support_encoder.Contains(1) OrElse support_encoder.Contains(5)), True, False)

                                        Case CType(&H31E401UI, ODList) To CType(&H31E406UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(2), True, False)

                                        Case CType(&H31E201UI, ODList) To CType(&H31E203UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(3), True, False)

                                        Case CType(&H31E601UI, ODList) To CType(&H31E604UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(4), True, False)

                                        Case CType(&H31E701UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(4), True, False)

                                        Case CType(&H31E801UI, ODList) To CType(&H31E802UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(5), True, False)

                                        Case CType(&H31EA01UI, ODList) To CType(&H31EA04UI, ODList)

                                            isExistOD = IIf(support_encoder.Contains(6), True, False)
                                        Case Else


                                    End Select

                                End If

                            Case Else

                                isExistOD = False

                        End Select

                        If (isExistOD = True) Then
                            fileWriter.WriteStartElement("ODList")
                            ' The index is written as its number so that load can parse it back
                            ' with CType to UInteger.
                            fileWriter.WriteElementString("Index", ODindex)


                            fileWriter.WriteElementString("Name", value)
                            Select Case ODindex
                                Case CType(&H233301UI, ODList)
                                    If RO_DataSize <> 0 Then
                                        Dim encoderMapHead As New List(Of Byte)
                                        For j As Integer = 0 To 127
                                            encoderMapHead.AddRange(Await GetValueAsync(CType(&H233301UI + j, ODList)))
                                            progressCount += 1
                                            RaiseEvent IOProgress(Math.Floor((progressCount / (totalCount - 1)) * 100), ModuleFileIO.IOOperation.SaveToFile)
                                        Next
                                        For j As Integer = 0 To 127
                                            encoderMapHead.AddRange(Await GetValueAsync(CType(&H233401UI + j, ODList)))
                                            progressCount += 1
                                            RaiseEvent IOProgress(Math.Floor((progressCount / (totalCount - 1)) * 100), ModuleFileIO.IOOperation.SaveToFile)
                                        Next
                                        fileWriter.WriteElementString("Value", Convert.ToBase64String(encoderMapHead.ToArray))
                                    Else
                                        ' The blank head is 16384 bytes of 0xFF, because the array
                                        ' bound 2 ^ 14 - 1 is 16383. Progress jumps by 256 to
                                        ' stand in for the 256 reads it replaces, and no event is
                                        ' raised here. On load, its first four bytes read as Int32
                                        ' -1, which marks page mode, so this head is never written
                                        ' back as chunks.
                                        Dim encoderMapHead(2 ^ 14 - 1) As Byte
                                        For j As Integer = 0 To encoderMapHead.Count - 1
                                            encoderMapHead(j) = &HFF
                                        Next
                                        progressCount += 256
                                        fileWriter.WriteElementString("Value", Convert.ToBase64String(encoderMapHead))
                                    End If
                                Case CType(&H233201UI, ODList)

                                    Dim encoderMapTable As New List(Of Byte)

                                    For j As Integer = 0 To 16
                                        encoderMapTable.AddRange(Await GetValueAsync(CType(&H233201UI + j, ODList)))
                                        progressCount += 1
                                        RaiseEvent IOProgress(Math.Floor((progressCount / (totalCount - 1)) * 100), ModuleFileIO.IOOperation.SaveToFile)
                                    Next

                                    fileWriter.WriteElementString("Value", Convert.ToBase64String(encoderMapTable.ToArray))

                                Case Else

                                    fileWriter.WriteElementString("Value", Await GetValueAsync(ODindex))

                                    'Value type double in LUT

                                    If (table.Index_LUT(ODindex >> 8).DataType(ODindex And &HFF) = CType(7, DType)) Then
                                        ' Doubles also get their raw IEEE bit pattern in hex, so
                                        ' load can restore the exact value instead of re-parsing
                                        ' decimal text. For example, 1.0 is written as
                                        ' 3FF0000000000000.
                                        Dim strToDouble As Long = BitConverter.DoubleToInt64Bits(Double.Parse((Await GetValueAsync(ODindex)).ToString()))
                                        fileWriter.WriteElementString("HexValue", strToDouble.ToString("X"))
                                    End If

                            End Select

                            fileWriter.WriteElementString("Feature", feature)
                            fileWriter.WriteElementString("Version", version)
                            fileWriter.WriteEndElement()

                        End If

                        ' Progress is raised for every filter entry, whether or not it was
                        ' written, to stay in step with totalCount.
                        RaiseEvent IOProgress(Math.Floor((progressCount / (totalCount - 1)) * 100), ModuleFileIO.IOOperation.SaveToFile)
                        progressCount += 1
                    Loop

                Loop

                For Each buttonOD As ODList In InputButtonList

                    'check IOflag
                    If (IOflag = False) Then
                        fileWriter.Close()
                        ' On cancel, the partial file is removed and the flag is re-armed before
                        ' leaving.
                        IO.File.Delete(AppFolder + pathList.Last)
                        IOflag = True
                        Exit Sub

                    End If
                    fileWriter.WriteStartElement("ODList")
                    fileWriter.WriteElementString("Index", buttonOD)
                    fileWriter.WriteElementString("Name", ODList.GetName(GetType(ODList), buttonOD))
                    fileWriter.WriteElementString("Value", Await GetValueAsync(buttonOD))
                    Select Case buttonOD
                        ' Only the first 32 indexes of each block get a Feature. Any others are
                        ' written without one, and load then drops them.
                        Case CType(&H300301UI, ODList) To CType(&H300320UI, ODList)
                            fileWriter.WriteElementString("Feature", "InputPins")
                        Case CType(&H300401UI, ODList) To CType(&H300420UI, ODList)
                            fileWriter.WriteElementString("Feature", "OutputPins")
                    End Select
                    fileWriter.WriteElementString("Version", "")
                    fileWriter.WriteEndElement()


                    RaiseEvent IOProgress(Math.Floor((progressCount / (totalCount - 1)) * 100), ModuleFileIO.IOOperation.SaveToFile)
                    progressCount += 1

                Next

                fileWriter.WriteEndElement()
                fileWriter.WriteEndDocument()

            End Using

        End Using

        'write OD
        agent.Write(CType(&H205302UI, ODList), oldCI)
        agent.Write(CType(&H205000UI, ODList), oldRP)

        ' If the save was cancelled, the partial file stays in AppFolder and targetPath is left
        ' untouched.
        If IOflag Then
            'move old ODlist to target path
            IO.File.Copy(AppFolder + pathList.Last, targetPath, True)
            IO.File.Delete(AppFolder + pathList.Last)
        End If

        IOflag = True

    End Sub

    ''' <summary>
    ''' Entries are collected from the whole file, filtered, and converted for the device's control
    ''' loop revision before any value is written.
    ''' </summary>
    Async Sub LoadODListFileToTCAsync(ByVal ODxml As String)

        Dim oldCI As Integer
        Dim oldRP As Integer

        IOflag = True

        Dim ODname() As String

        ODname = [Enum].GetNames(GetType(RS232Agent.AccessFlag))

        'Save current CI/RP
        oldCI = Await GetValueAsync(CType(&H205302UI, ODList))
        oldRP = Await GetValueAsync(CType(&H205000UI, ODList))
        agent.Write(CType(&H205302UI, ODList), 1000)
        agent.Write(CType(&H205000UI, ODList), 0)

        Dim fileVersion As Integer = 0
        ModelName = ""
        FirmwareVersion = ""
        ' The highest accepted pin index comes from the connected device's count, not from the
        ' file. A count of 0 gives 0x300300, so no InputPins entry passes.
        Dim MaxInputButtonIndex As ODList = CUInt(CType(&H300301UI, ODList) + Await GetValueAsync(CType(&H300300UI, ODList)) - 1)
        Dim MaxOutputButtonIndex As ODList = CUInt(CType(&H300401UI, ODList) + Await GetValueAsync(CType(&H300400UI, ODList)) - 1)
        Dim AxisLUT As New Dictionary(Of ODList, Object)
        Dim reader As XmlReader = XmlReader.Create(ODxml)

        Using reader

            Do While reader.Read()

                'check ODLists element
                If (reader.IsStartElement AndAlso reader.Name = "ODLists") Then

                    Do While reader.Read()

                        If (IOflag = False) Then

                            agent.Write(CType(&H205302UI, ODList), oldCI)
                            agent.Write(CType(&H205000UI, ODList), oldRP)

                            IOflag = True

                            Exit Sub
                        End If
                        'check file version
                        If (reader.IsStartElement AndAlso reader.Name = "FileVersion") Then

                            Do While reader.Read()    'find value of version

                                If (reader.IsStartElement AndAlso reader.Name = "Value") Then
                                    reader.Read()
                                    fileVersion = CInt(reader.Value)
                                    Exit Do
                                End If

                            Loop

                        End If

                        If (reader.IsStartElement AndAlso reader.Name = "ModelName") Then

                            Do While reader.Read()

                                If (reader.IsStartElement AndAlso reader.Name = "Value") Then
                                    reader.Read()
                                    ModelName = CType(reader.Value, String)
                                    Exit Do
                                End If

                            Loop

                        End If

                        If (reader.IsStartElement AndAlso reader.Name = "FirmwareVersion") Then

                            Do While reader.Read()

                                If (reader.IsStartElement AndAlso reader.Name = "Value") Then
                                    reader.Read()
                                    FirmwareVersion = CType(reader.Value, String)
                                    Exit Do
                                End If

                            Loop

                        End If

                        'search all ODList
                        If (reader.IsStartElement AndAlso reader.Name = "ODList") Then
                            Dim ODindex As ODList = CType(0UI, ODList)

                            Dim value As Object = Nothing
                            Dim feature As String = ""
                            Dim version As String = ""
                            'read childnodes

                            Do While reader.Read()

                                If (reader.IsStartElement) Then

                                    Select Case reader.Name

                                        Case "Index"

                                            If (reader.Read()) Then
                                                ODindex = CType(reader.Value, UInteger)
                                                DBG(ODindex)
                                            End If

                                        Case "Value"

                                            If (reader.Read()) Then
                                                value = CType(reader.Value, String)
                                            End If

                                        Case "Feature"

                                            If (reader.Read()) Then
                                                feature = CType(reader.Value, String)
                                            End If

                                        Case "Version"

                                            If (reader.Read()) Then
                                                version = CType(reader.Value, String)
                                            End If
                                            ' As on save, Version ends the entry, so Index, Value
                                            ' and HexValue must come before it.
                                            Exit Do
                                        Case "HexValue"

                                            ' HexValue replaces the text Value only for files with
                                            ' FileVersion above zero. Save writes HexValue after
                                            ' Value, so it is the one kept.
                                            If fileVersion > 0 Then
                                                If (reader.Read()) Then
                                                    value = CType(reader.Value, String)
                                                End If
                                            End If


                                        Case Else

                                    End Select

                                End If 'reader.IsStartElement

                            Loop

                            Dim isExistOD As Boolean = False
                            Select Case feature

                                Case EMPTY_TAG    'Bypass empty ODlist.

                                    isExistOD = True

                                Case "DigitalInput"

                                    isExistOD = judgeVersion(version, Revisions.DigitalInput)

                                Case "DigitalOutput"

                                    isExistOD = judgeVersion(version, Revisions.DigitalOutput)

                                Case "InputPins"

                                    ' Pin entries carry an empty Version and are filtered only by
                                    ' this range.
                                    If (ODindex >= CType(&H300301UI, ODList) AndAlso ODindex <= MaxInputButtonIndex) Then
                                        isExistOD = True
                                    End If

                                Case "OutputPins"

                                    If (ODindex >= CType(&H300401UI, ODList) AndAlso ODindex <= MaxOutputButtonIndex) Then
                                        isExistOD = True
                                    End If

                                Case "ControlFunction"

                                    isExistOD = judgeVersion(version, Revisions.ControlFunction)

                                Case "VirtualMachine"

                                    isExistOD = judgeVersion(version, Revisions.VirtualMachine)

                                Case "ErrorMapping"

                                    isExistOD = judgeVersion(version, Revisions.ErrorMapping)

                                Case "ControlLoop"

                                    isExistOD = judgeVersion(version, Revisions.ControlLoop)

                                Case "Commutation"

                                    isExistOD = judgeVersion(version, Revisions.Commutation)

                                Case "PowerStage"

                                    isExistOD = judgeVersion(version, Revisions.PowerStage)

                                Case "CoggingCompensator"

                                    isExistOD = judgeVersion(version, Revisions.CoggingCompensator)

                                Case "EncoderFeedback"

                                    isExistOD = judgeVersion(version, Revisions.EncoderFeedback)

                            End Select

                            ' The first entry for an index wins, and later duplicates are ignored.
                            If (AxisLUT.ContainsKey(ODindex) = False AndAlso isExistOD = True) Then
                                AxisLUT.Add(ODindex, value)
                            End If

                        End If 'end ODList

                    Loop 'end xmlReader ODLists
                End If     'end xmlReader ODLists

            Loop

        End Using

        'AxisLUT format convert
        If Revisions.ControlLoop >= 2 Then
            ' Newer control loops take 0x328F/0x328E. For example, 0x6075 = 2000 and 0x6073 = 500
            ' give 0x328F = 2 and 0x328E = 0.5 * 2 = 1. The old pair is removed whether or not the
            ' new pair was derived.
            If (AxisLUT.ContainsKey(CType(&H607500UI, ODList)) AndAlso AxisLUT.ContainsKey(CType(&H607300UI, ODList))) Then
                If (AxisLUT.ContainsKey(CType(&H328F00UI, ODList)) = False AndAlso AxisLUT.ContainsKey(CType(&H328E00UI, ODList)) = False) Then
                    AxisLUT.Add(CType(&H328F00UI, ODList), AxisLUT(CType(&H607500UI, ODList)) / 1000)
                    AxisLUT.Add(CType(&H328E00UI, ODList), AxisLUT(CType(&H607300UI, ODList)) / 1000 * AxisLUT(CType(&H328F00UI, ODList)))
                End If
                AxisLUT.Remove(CType(&H607500UI, ODList))
                AxisLUT.Remove(CType(&H607300UI, ODList))
            End If
        Else
            ' This is the reverse mapping. For example, 0x328F = 2 and 0x328E = 1 give 0x6075 =
            ' 2000 and 0x6073 = 1 / 2 * 1000 = 500.
            If (AxisLUT.ContainsKey(CType(&H328F00UI, ODList)) AndAlso AxisLUT.ContainsKey(CType(&H328E00UI, ODList))) Then
                If (AxisLUT.ContainsKey(CType(&H607500UI, ODList)) = False AndAlso AxisLUT.ContainsKey(CType(&H607300UI, ODList)) = False) Then
                    AxisLUT.Add(CType(&H607500UI, ODList), AxisLUT(CType(&H328F00UI, ODList)) * 1000)
                    AxisLUT.Add(CType(&H607300UI, ODList), AxisLUT(CType(&H328E00UI, ODList)) / AxisLUT(CType(&H328F00UI, ODList)) * 1000)
                End If
                AxisLUT.Remove(CType(&H328F00UI, ODList))
                AxisLUT.Remove(CType(&H328E00UI, ODList))
            End If
        End If

        ' The matching call with 0 is made on both the cancel path and the normal exit.
        agent.SetCIAndRP(20000)

        Dim progressCount As Integer = 0


        AddHandler agent.WriteOK, AddressOf agent_WriteOK

        For Each ODitem As KeyValuePair(Of ODList, Object) In AxisLUT

            If (IOflag = False) Then

                RemoveHandler agent.WriteOK, AddressOf agent_WriteOK

                agent.SetCIAndRP(0)

                agent.Write(CType(&H205302UI, ODList), oldCI)
                agent.Write(CType(&H205000UI, ODList), oldRP)

                IOflag = True

                Exit Sub
            End If

            Dim i As Integer = 0
            For i = 0 To ODname.Length - 1

                ' A value containing "Read, " followed by any AccessFlag name is logged with its
                ' index and skipped.
                If (ODitem.Value.ToString.IndexOf("Read, " + ODname(i)) > -1) Then

                    ' The hex text of the index is padded to eight digits. For example, 0x00607500
                    ' becomes "00607500", and dropping two characters leaves "607500".
                    Dim message As String = "    0x" + ODitem.Key.ToString("X").Substring(2)


                    DBG("ErrOD = 0x" + message, True)
                    Exit For
                End If

            Next

            ' The For loop leaves i equal to ODname.Length when nothing matched, so a smaller i
            ' means the value was logged and must not be written.
            If i <= ODname.Length - 1 Then
                Continue For
            End If

            Select Case ODitem.Key

                Case CType(&H233301UI, ODList)

                    Dim encoderMapHead() As Byte = Convert.FromBase64String(ODitem.Value)

                    ' The head counts as blank when its first four bytes are all 0xFF (Int32 -1).
                    ' A blank head is handled by the single write below only when the device
                    ' reports a non-zero RO_DataSize; otherwise nothing is written for it.
                    Dim pageMode As Boolean = IIf(BitConverter.ToInt32(encoderMapHead, 0) = -1, True, False)
                    Dim RO_DataSize As Integer = Await GetValueAsync(CType(&H204500UI, ODList))

                    If (pageMode AndAlso RO_DataSize <> 0) Then

                        agent.Write(CType(&H101101UI, ODList), 1684107116)
                        writeOkEvent.WaitOne(20000)

                    ElseIf (Not pageMode) Then

                        Dim encoderMapLength As Integer = encoderMapHead.Length

                        For j As Integer = 0 To 127

                            If (IOflag = False) Then
                                ' Cancelling mid-transfer also skips the save task. The loop above
                                ' restores state on the next item.
                                Exit Select
                            End If

                            ' Chunk j is taken from byte offset j * 64. For example, j = 3 sends
                            ' bytes 192 to 255 to 0x233004.
                            agent.Write(CType(&H233001UI + j, ODList), encoderMapHead.Skip(j * 64).Take(64).ToArray)

                        Next

                        For j As Integer = 128 To 255


                            If (IOflag = False) Then
                                Exit Select
                            End If

                            ' The second half goes to the 0x2331 block. For example, j = 130 takes
                            ' offset 8320 and writes 0x233103.
                            agent.Write(CType(&H233101UI + (j Mod 128), ODList), encoderMapHead.Skip(j * 64).Take(64).ToArray)

                        Next
                        ExecuteTask(PT_Func_List.Save_VMCode)
                        writeOkEvent.WaitOne(20000)
                    End If

                Case CType(&H233201UI, ODList)

                    Dim encoderMapTable() As Byte = Convert.FromBase64String(ODitem.Value)

                    ' The event is cleared before the transfer so that the wait below only returns
                    ' on a new confirmation.
                    writeOkEvent.Reset()
                    EMtableTransfer(encoderMapTable)
                    writeOkEvent.WaitOne(20000)

                    For j As Integer = 0 To 16

                        If (IOflag = False) Then
                            Exit Select
                        End If

                        agent.Write(CType(&H233001UI + j, ODList), encoderMapTable.Skip(j * 64).Take(64).ToArray)

                    Next

                    ExecuteTask(PT_Func_List.Save_EMTable)
                    writeOkEvent.WaitOne(20000)

                ' 0x328E is written together with 0x328F below, so if the file has no 0x328F
                ' entry, 0x328E is never written.
                Case CType(&H328E00UI, ODList)

                Case CType(&H328F00UI, ODList)
                    If fileVersion = 1 Then
                        ' For file version 1, the stored value is that hex bit pattern, not
                        ' decimal text.
                        Dim tmp_new_Ts As Int64 = Convert.ToInt64(AxisLUT(CType(&H328F00UI, ODList)), 16)
                        agent.Write(CType(&H328F00UI, ODList), BitConverter.Int64BitsToDouble(tmp_new_Ts))

                        ' 0x328E follows only if the 0x328F write is confirmed within 2 seconds.
                        If writeOkEvent.WaitOne(2000) Then
                            Dim tmp_new_Tc As Int64 = Convert.ToInt64(AxisLUT(CType(&H328E00UI, ODList)), 16)
                            agent.Write(CType(&H328E00UI, ODList), BitConverter.Int64BitsToDouble(tmp_new_Tc))
                        End If
                    Else
                        agent.Write(CType(&H328F00UI, ODList), AxisLUT(CType(&H328F00UI, ODList)))
                        If writeOkEvent.WaitOne(2000) Then
                            agent.Write(CType(&H328E00UI, ODList), AxisLUT(CType(&H328E00UI, ODList)))
                        End If
                    End If


                Case Else

                    ' 0x328500 is never written when the ControlFunction revision is above 5.
                    If ODitem.Key = CType(&H328500UI, ODList) AndAlso Revisions.ControlFunction > 5 Then
                        Exit Select
                    ElseIf fileVersion = 1 AndAlso table.Index_LUT(ODitem.Key >> 8).DataType(ODitem.Key And &HFF) = CType(7, DType) Then
                        Dim tmp_new As Int64 = Convert.ToInt64(AxisLUT(ODitem.Key), 16)
                        agent.Write(ODitem.Key, BitConverter.Int64BitsToDouble(tmp_new))

                    Else
                        agent.Write(ODitem.Key, ODitem.Value)
                    End If

                    Threading.Thread.Sleep(1)

            End Select

            ' The event is raised before incrementing, so 4 items report 0, 25, 50 and 75. The
            ' final 100 is sent after the loop.
            RaiseEvent IOProgress(Math.Floor(((progressCount / AxisLUT.Count) * 100)), ModuleFileIO.IOOperation.LoadFromFile)

            progressCount += 1

        Next

        ' The wait below returns after at most 20 seconds whether or not a confirmation arrives.
        agent.Write(CType(&H101001UI, ODList), 1702257011)

        writeOkEvent.WaitOne(20000)

        RaiseEvent IOProgress(100, ModuleFileIO.IOOperation.LoadFromFile)

        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK

        agent.SetCIAndRP(0)
        agent.Write(CType(&H205302UI, ODList), oldCI)
        agent.Write(CType(&H205000UI, ODList), oldRP)
        IOflag = True

    End Sub

End Module
