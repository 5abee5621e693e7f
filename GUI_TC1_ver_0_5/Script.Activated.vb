' On activation with a connected drive, the form reads drive state through getValueAsync, derives
' unit conversion factors, and disables script editing while a function plays. It then
' re-subscribes its event handlers and may offer to load code stored in FLASH into a file. On the
' first connected activation it first builds a link file from the parameter space origin and
' deletes leftover flash-code and zip files. Ini_Operator is set at the end of every connected
' pass, so the button lockout is skipped later unless something clears that flag.
Imports ComLib
Imports ComLib.RS232_Consts

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "$Page loading and make Flash2 File Rountine"

    Private Async Sub Script_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Dim bdParam As BigDataParam

        ' When disconnected, only the status flag is recorded. firstLoad stays set, so the
        ' first-load work is retried on the next activation.
        If Not agent.IsConnected Then
            flag_ConnectStatus = agent.IsConnected
            Return
        End If

        If firstLoad Then
            Await GetFlashMemAddre()

            If My.Computer.FileSystem.FileExists(flashCodeFile) Then
                My.Computer.FileSystem.DeleteFile(flashCodeFile)
            End If

            If My.Computer.FileSystem.FileExists(ZipFilePath) Then
                My.Computer.FileSystem.DeleteFile(ZipFilePath)
            End If
            firstLoad = False
        End If
        '確定目前連接時O.K.
        CheckForIllegalCrossThreadCalls = False
        flag_ConnectStatus = agent.IsConnected

        fSM = Await getValueAsync(ODList.fSMCode)
        haveCode = Await getValueAsync(ODList.CodeSucess)
        ' CodeType is read only on VM revision 5 or later; otherwise codeType keeps whatever value
        ' it already had.
        If Revisions.VirtualMachine >= 5 Then codeType = Await getValueAsync(ODList.CodeType)
        If flag_ConnectStatus Then
            ' Control loop revision 1 takes MaxCurrent as it is; any other revision takes
            ' CtrlPeakCurrent multiplied by 1000.
            If Revisions.ControlLoop = 1 Then
                CurPeak = Await getValueAsync(ODList.MaxCurrent)
            Else
                CurPeak = Await getValueAsync(ODList.CtrlPeakCurrent) * 1000
            End If
            PosLim_Max = Await getValueAsync(ODList.PosLimMax)
            PosLim_Min = Await getValueAsync(ODList.PosLimMin)
            Velapp = Await getValueAsync(ODList.VelApp)
            QckStopDec = Await getValueAsync(ODList.QckStopDec)
        End If

        EncRes = Await getValueAsync(ODList.EncoderResolution)
        ' An encoder resolution of 0 means positions stay in raw counts, with a factor of 1.
        If EncRes = 0 Then
            resolution = 0
            unitToCount = 1
            UnitLabel(0)
            unit_VM = "Count"
        Else
            ' For example, EncRes = 5000 gives resolution = 5 and unitToCount = 1000 / 5 = 200.
            resolution = EncRes / 1000
            unitToCount = (1000 / resolution)
            ' Above control function revision 5, resolution is overwritten with counts per
            ' mechanical cycle or per meter, chosen by motor type. unitToCount keeps the
            ' EncRes-based value.
            If Revisions.ControlFunction > 5 Then
                If ModuleUnit.MotTyp = ModuleUnit.MotorType.Rotary Then
                    resolution = CntPerMechCycle
                    UnitLabel(5)
                    unit_VM = "Degree"
                Else
                    resolution = CntPerMeter
                    UnitLabel(1)
                    unit_VM = "mm"
                End If
            Else
                UnitLabel(1)
                ' This firmware reports no counts per meter (CntPerMeter stays 0); its counts per
                ' mm are unitToCount, taken from EncRes above.
                Unit2Cnt_P = unitToCount : Unit2Cnt_V = unitToCount : Unit2Cnt_A = unitToCount
                ' The count-to-unit factors are reciprocals, so unitToCount = 200 gives 0.005.
                Cnt2Unit_P = 1 / unitToCount : Cnt2Unit_V = Cnt2Unit_P : Cnt2Unit_A = Cnt2Unit_P
                unit_VM = "mm"
            End If
        End If

        If Not Ini_Operator Then

            ' fSM is a bitmask. While the PlayFun bit is set, editing, import, export and saving
            ' are disabled and Stop stays available.
            If fSM And FunctionsMode.PlayFun Then
                ModuleCrossThreads.ControlEnabled(ToolStrip_StepEdit, False)

                ModuleCrossThreads.ControlEnabled(btnFunctionAdd, False)
                ModuleCrossThreads.ControlEnabled(btnFunctionInsert, False)

                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbExport, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbImport, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbSaveScript, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbNewScript, False)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStop, True)
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStep, False)

                ' Pause is enabled only while not paused and Run only while paused. The masked
                ' integer becomes True when it is nonzero.
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbPause, Not ((fSM And FunctionsMode.Pause) = FunctionsMode.Pause))
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbRun, (fSM And FunctionsMode.Pause))
                ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbSaveToRom, False)
            End If

        End If

        ' Each handler is removed before it is added, so repeated activations never stack
        ' duplicate subscriptions.
        RemoveHandler ModuleBigData.VMCodeData, AddressOf byteArr2VMC
        AddHandler ModuleBigData.VMCodeData, AddressOf byteArr2VMC
        RemoveHandler agent.StatusChanged, AddressOf DriverStatusChanged
        AddHandler agent.StatusChanged, AddressOf DriverStatusChanged
        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
        AddHandler agent.WriteOK, AddressOf agent_WriteOK

        ' 大数据发送Progress事件
        RemoveHandler ModuleBigData.BigDataProgress, AddressOf ProgressLoad
        AddHandler ModuleBigData.BigDataProgress, AddressOf ProgressLoad

        agent.SetCIAndRP(15000)

        If isBlankScript Then

            ' The FLASH prompt appears only on VM revision 4 or later with code present. On
            ' revision 5 or later, a nonzero codeType jumps past the prompt.
            If Revisions.VirtualMachine >= 4 And haveCode Then
                If Revisions.VirtualMachine >= 5 Then
                    DBG("codeType = " & codeType, True)
                    If codeType <> 0 Then
                        GoTo SkipFlashLoad
                    End If
                End If

                ShowWarning(Me, "There is code in FLASH, load and save to file ?", False, "Information")

                If My.Forms.MyWarning.DialogResult = Windows.Forms.DialogResult.OK Then

                    ' The request asks for SIZE_MACHCODEARR items from index 0 on one channel.
                    ' Data returns through VMCodeData to byteArr2VMC, and progress returns through
                    ' ProgressLoad, both subscribed above.
                    bdParam.OD_Index = ODList.DriveCodeAddr
                    bdParam.StartIndex = 0
                    bdParam.DataCnt = SIZE_MACHCODEARR
                    bdParam.ChCnt = 1

                    ModuleBigData.Start_AskVMCode(bdParam)
                    sendProgress.Location = Location + New Size(200, 100)
                    sendProgress.Text = "Load FLASH data"
                    sendProgress.Show()

                ElseIf My.Forms.MyWarning.DialogResult = Windows.Forms.DialogResult.Cancel Then


                    ' On Cancel, the run buttons follow the current play state instead of loading.
                    If fSM And FunctionsMode.PlayFun Then
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStop, True)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbPause, True)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbRun, False)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStep, False)
                    Else

                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStop, False)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbPause, False)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbRun, True)
                        ModuleCrossThreads.ToolStripButtonEnabled(Me, tsbStep, False)
                    End If
                End If

            Else
                ' With no loadable code in FLASH, the script path is cleared and the empty-VM
                ' warning is recorded.
                functionPath = ""
                flashWrn = FLASH_Warn.EmptyVM_InFLASH
            End If

        End If

SkipFlashLoad:
        Ini_Operator = True

        ' The heartbeat handler is re-subscribed last, after the unit and limit values above are
        ' in place.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HB_NewBeat
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HB_NewBeat
        UpdateRegister()

    End Sub

    Private Async Function GetFlashMemAddre() As Task

        Dim patchStart As UInt32
        Dim flash2 As UInt32
        Dim hexVal As String
        Dim hexFlash2 As String

        ' An origin of 0 means the drive reported none, so no link file is made.
        patchStart = Await getValueAsync(ODList.ParameterSpaceOrigin)

        flash2 = &HA2

        If patchStart = 0 Then  '未找到软件版本
            Return
        End If

        hexVal = Hex(patchStart)
        ' The second address is the origin minus &HA2; an origin of &H1000 gives "1000" and "F5E".
        hexFlash2 = Hex(patchStart - flash2)
        ' Errors from MakeLinkfile are only logged, so activation carries on without the link
        ' file.
        Try
            MakeLinkfile(hexVal, hexFlash2)
        Catch ex As Exception

            DBG(ex.Message, True)
        End Try

    End Function

#End Region

End Class
