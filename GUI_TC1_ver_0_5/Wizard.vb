' Runs a step-by-step setup wizard over the main window: each step is a WizardList value that
' picks a settings or tuning page, shows its localized hint, and marks the control to work on,
' either with the WizardHighlight overlay or by painting a panel or menu item red. The step order
' comes from a comma-separated list given to SetProcessAndNextBtnEnable, and currentStep indexes
' into it. Next and Previous move currentStep and then call SetByMainControlLocation to redraw.
' Drive errors raised through ModuleErrorHandler.NewError re-point the overlay and lock Next while
' the power-stage or feedback step is active. A status change from the drive closes the form.
Imports ComLib
Public Class Wizard

#Region "Initialization"
    ''' <summary>
    ''' Overlay form that frames the control the user should edit; it is created on each load and
    ''' closed when the form closes.
    ''' </summary>
    Dim hl As WizardHighlight = Nothing '高亮化-highlight for mouse container
    ''' <summary>
    ''' -1 means no step list has been started yet. Otherwise it is an index into settingProcess, or
    ''' one past its end for the save step.
    ''' </summary>
    Dim currentStep As Integer = -1       '目前步驟 - Current step list)
    ''' <summary>
    ''' One localized hint per WizardList member, indexed by the member's numeric value ("msg0" to
    ''' "msg10").
    ''' </summary>
    Dim message() As String  '取得訊息-Get the messages
    ''' <summary>
    ''' The red-painted panels and menu item are kept so FormClosing can restore their colours.
    ''' </summary>
    Dim pnlTuneCurrent As Panel = Nothing
    Dim pnlPhase As Panel = Nothing
    Dim pnlTuneVelocity As Panel = Nothing
    Dim tsmi As ToolStripMenuItem = Nothing
    ''' <summary>
    ''' Step entries are kept as text, so each entry must be the numeric text of a WizardList value
    ''' (e.g. "2"). It is used directly as a message index and compared against enum members through
    ''' implicit conversion.
    ''' </summary>
    Dim settingProcess As New List(Of String)
    ''' <summary>
    ''' Member order matters: the numeric values 0 to 10 are the message indexes and the values used
    ''' in settingProcess.
    ''' </summary>
    Public Enum WizardList     '所有四個主要的面板完成與否 - The four main panels' all completion or not
        SettingMotorData
        SettingMT
        SettingMP_Current
        SettingMP_PowerStage
        SettingFeedback
        SettingInput  '未使用-Not used
        SettingOutput '未使用-Not used
        TuneCurrent
        TunePhase
        TuneVelocity
        SaveToFlash
    End Enum
    ''' <summary>
    ''' Runs the full load sequence again on an open form. This is why Load removes the error
    ''' handler before adding it.
    ''' </summary>
    Public Sub WizardReload()
        Wizard_Load(Me, Nothing)
    End Sub


    '開啟窗體
    '-initial run the form
    Private Sub Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        hl = New WizardHighlight
        ' Writes 0 to the drive object selected by this code through the shared RS232Agent before
        ' the wizard starts.
        agent.Write(CType(&H204000, ODList), 0, False)
        CancelTask(False)


        ' Removing the handler first keeps a reload from subscribing CheckFeedbackFault twice,
        ' which would make it run twice for each error.
        RemoveHandler ModuleErrorHandler.NewError, AddressOf CheckFeedbackFault
        AddHandler ModuleErrorHandler.NewError, AddressOf CheckFeedbackFault

        '將訊息設定為相應內容
        '-load the messages as the locale text
        ReDim message(System.Enum.GetNames(GetType(WizardList)).Length - 1)
        For i As Integer = 0 To message.Count - 1
            message(i) = ModuleLocale.GetLocaleText("msg" & i, CurrentLanguage)
        Next

        '將UI中設定為當前設置的語言
        '-set the UI's locale as locale setting current
        ModuleLocale.ChangeUILanguage(ModuleLocale.CurrentLanguage, Me)

        '收合樹狀選單，否則wizard的UI會出問題
        '-collapse the treeview, otherwise the wizard UI goes wrong
        Main.trvLeft.Nodes.Item("Setting").Collapse()
        Main.trvLeft.Nodes.Item("Tune").Collapse()


        '東區後放在頂部- Put it to top after Main.trvLeft's position
        Me.Location = Main.trvLeft.PointToScreen(New Point(0, 0))

        '設置位置與主窗體一致- Make the location same as the Main form
        SetByMainControlLocation()

        '特殊Case - Ctrl+Z 應重新載入SettingMotorData畫面 - Special case : Ctrl+Z should be recover in SettingMotorData
        If SettingMotorData.Visible Then
            SettingMotorData.ReActivate()
        End If
    End Sub

    '關閉窗體
    '-closingform
    Private Sub Wizard_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ' Only the handler is removed here; the step list is cleared further down. currentStep
        ' itself is left as it is.
        hl.Close()


        RemoveHandler ModuleErrorHandler.NewError, AddressOf CheckFeedbackFault

        ' Restores the colours that SetByMainControlLocation painted red on the tuning panels and
        ' the save menu item.
        If Not IsNothing(pnlPhase) Then pnlPhase.BackColor = Color.Gray
        If Not IsNothing(pnlTuneCurrent) Then pnlTuneCurrent.BackColor = Color.Gray
        If Not IsNothing(pnlTuneVelocity) Then pnlTuneVelocity.BackColor = Color.Gray
        If Not IsNothing(tsmi) Then tsmi.BackColor = Color.White

        settingProcess.Clear()
    End Sub

    '語言變更-Change Language
    Public Sub LanguageChange()

        ' Reloads the hints in the new language. The array keeps its size because the enum does
        ' not change.
        For i As Integer = 0 To message.Count - 1

            message(i) = ModuleLocale.GetLocaleText("msg" & i, CurrentLanguage)
        Next

        '設置位置與主窗體一致- Make the location same as the Main form
        Call SetByMainControlLocation()
    End Sub

#End Region

#Region "Highlight"
    '可用於當wizard調用sub例如調用TC的時間-pause highlight e.g time to call TC sub
    Public Sub PauseHighLight(ByVal bool As Boolean)
        ' Turning the overlay off lets other code take input during a long call; turning it back
        ' on also returns focus to it.
        hl.Enabled = bool
        If bool Then hl.Focus()
    End Sub

    Public Sub SetByMainControlLocation()
        '設置位置與主窗體一致- Make the location same as the Main form

        Dim y As Integer = 0
        ' With no step list, the step is taken from whichever page Main currently shows. Example:
        ' currentForm "SettingMotorData" matches index 0, and the page then counts as step 0.
        If currentStep = -1 OrElse settingProcess.Count = 0 Then   '2nd type of click then go here insted of 3rd
            '因為不是使用步驟，而是通過按下按鈕實現，在這種情況下直接設置currentStep=MainControlActive
            Dim MainControlActive As String = Main.currentForm
            ' Main.currentForm is a form name: SettingMP, whose two steps are SettingMP_Current and
            ' SettingMP_PowerStage, starts at the first.
            Dim MainControlActiveInInteger As Integer = Array.FindIndex([Enum].GetNames(GetType(WizardList)), Function(member) member.Split("_"c)(0) = MainControlActive)
            txtMessage.Text = message(MainControlActiveInInteger)
            y = MainControlActiveInInteger
            currentStep = 0
        Else

            ' Once currentStep has moved past the last listed step, the value 10 (SaveToFlash) is
            ' shown. Example: with 4 entries, step 4 gives 10. At step 0 the list is always
            ' indexed.
            If currentStep <> 0 AndAlso currentStep > settingProcess.Count - 1 Then
                y = 10
            Else
                ' The entry text is used directly as an array index and as the Select value.
                ' Example: process "0,1,2" at step 2 shows message(2) and the SettingMP_Current
                ' page.
                txtMessage.Text = message(settingProcess.Item(currentStep))
                y = settingProcess.Item(currentStep)
            End If
        End If
        
        '選擇要選擇的面板進行前測- Select which panel to work with for self check
        Select Case y
            Case WizardList.SettingMotorData
                ' Passes True to SelectForm in every case; the overlay is hidden here because the
                ' motor data page gets no frame.
                Main.SelectForm("SettingMotorData", True)
                If hl.Visible Then hl.Hide()
                btnPrevious.Visible = False
                btnNext.Visible = True

            Case WizardList.SettingMT
                Main.SelectForm("SettingMT", True)
                Dim Tlp As TableLayoutPanel = SettingMT.tlpMotorType
                Dim ctrl As Control = Tlp.GetControlFromPosition(0, 0)
                ' Frames the first cell of the layout with a small margin. The height covers two
                ' rows, the label and the field beneath it.
                hl.Location = ctrl.PointToScreen(New Point(-5, -1))
                hl.Size = New Size((ctrl.Width * 1) + 12, (ctrl.Height * 2) + 3)
                If hl.Visible = False Then hl.Show(Main)
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SettingMP_Current
                Main.SelectForm("SettingMP", True)
                ' Tab 0 is forced so the tlpCurrent cell exists on screen before its position is
                ' read.
                SettingMP.tabControl.SelectedIndex = 0
                Dim Tlp As TableLayoutPanel = SettingMP.tlpCurrent
                Dim ctrl As Control = Tlp.GetControlFromPosition(0, 0)

                Call ControlLocation(hl, ctrl.PointToScreen(New Point(0, 0)))
                hl.Size = New Size(ctrl.Width + 6, (ctrl.Height * 2) + 3)

                If hl.Visible = False Then hl.Show(Main)
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SettingMP_PowerStage
                Main.SelectForm("SettingMP", True)
                ' Opens tab 5 and reads the drive object selected by this code; a reply error
                ' reaches CheckFeedbackFault, which places the overlay for this step.
                SettingMP.tabControl.SelectedIndex = 5
                agent.Read(CType(&H603F00, ODList))
                If hl.Visible Then hl.Hide()
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SettingFeedback
                Main.SelectForm("SettingFeedback", True)
                Dim Tlp As TableLayoutPanel = SettingFeedback.tlpMULDIV
                Dim ctrl As Control = Tlp.GetControlFromPosition(0, 0)
                hl.Location = ctrl.PointToScreen(New Point(-3, -1))
                hl.Size = New Size(ctrl.Width + 6, (ctrl.Height * 2) + 3)
                If hl.Visible = False Then hl.Show(Main)
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SettingInput
                '由於沒有GroupBox不會跳到這個也沒有一樣的名稱-Since there is not groupbox see names are not the same
                'and as well this is not included in the step by step
                Main.SelectForm("SettingInput", True)
                If hl.Visible Then hl.Hide()
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SettingOutput
                '由於沒有GroupBox不會跳到這個也沒有一樣的名稱-Since there is not groupbox see names are not the same
                'and as well this is not included in the step by step
                Main.SelectForm("SettingOutput", True)
                If hl.Visible Then hl.Hide()
                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.TuneCurrent

                Main.SelectForm("TuneCurrent", True)
                If hl.Visible Then hl.Hide()

                ' The bottom tab is reset to 0 so the red auto-tune panel is the one in view.
                TuneCurrent.tcBottom.SelectedIndex = 0
                pnlTuneCurrent = TuneCurrent.pnlAT
                pnlTuneCurrent.BackColor = Color.Red

                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.TunePhase
                Main.SelectForm("TunePhase", True)
                If hl.Visible Then hl.Hide()

                pnlPhase = TunePhase.pnlAutoPhase
                pnlPhase.BackColor = Color.Red

                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.TuneVelocity

                Main.SelectForm("TuneVelocity", True)
                If hl.Visible Then hl.Hide()

                TuneVelocity.tcBottom.SelectedIndex = 0
                pnlTuneVelocity = TuneVelocity.pnlAutoTune
                pnlTuneVelocity.BackColor = Color.Red

                btnPrevious.Visible = True
                btnNext.Visible = True

            Case WizardList.SaveToFlash
                Dim tsp As ToolStrip = Main.tspTop()
                ' Closing and reopening the Save drop-down keeps it open with the red "Save to
                ' flash" item showing; Next is hidden because this is the last step.
                Dim tsddb As ToolStripDropDownButton = CType(tsp.Items("tsddbSave"), ToolStripDropDownButton)
                tsddb.HideDropDown()
                tsmi = CType(tsddb.DropDownItems("tsmiSaveToFlash"), ToolStripMenuItem)
                tsmi.BackColor = Color.Red
                tsddb.ShowDropDown()

                btnPrevious.Visible = True
                btnNext.Visible = False
        End Select

        '若是一開始means the wizard didnt active before
        If currentStep = 0 Then
            ' Overrides the per-case button state: the first step never offers Previous.
            ControlVisible(btnPrevious, False)
            ControlVisible(btnNext, True)
        End If
    End Sub

#End Region

#Region "Button Click"
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Closes on Next only when currentStep equals message.Count - 1 (10). Otherwise it keeps
        ' counting even past the end of a shorter step list, and those steps then show
        ' SaveToFlash.
        If currentStep = message.Count - 1 Then
            Me.Close()
        Else
            '按下按鈕為一件字-press a character on button
            '按下“下一步”-press Next
            currentStep += 1

            ' Both buttons stay disabled while the page switches, so a double click cannot move
            ' two steps before the redraw finishes.
            btnPrevious.Enabled = False
            btnNext.Enabled = False
            SetByMainControlLocation()
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        End If

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' Previous is hidden at step 0, so stepping back normally stops there. On reaching 0,
        ' SettingMotorData is told the user came back to it.
        currentStep -= 1
        If currentStep = 0 Then
            SettingMotorData.WizardPreviousBackHere = True
        End If
        btnPrevious.Enabled = False
        btnNext.Enabled = False
        SetByMainControlLocation()
        btnPrevious.Enabled = True
        btnNext.Enabled = True

    End Sub
#End Region

#Region "Toggle Location"
    ''' <summary>
    ''' Shared, so drag state belongs to the class as a whole and not to one instance; oldPoint is
    ''' the press position in ShapeContainer1 coordinates.
    ''' </summary>
    Private Shared oldPoint As Point = Nothing
    Private Shared dragFlag As Boolean = False
    Private Sub ShapeContainer1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseDown
        oldPoint = e.Location
        dragFlag = True
    End Sub

    Private Sub ShapeContainer1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseUp
        dragFlag = False
    End Sub

    Private Sub ShapeContainer1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseMove
        ' Adds the pointer's movement since the press to the window position. The press point
        ' stays fixed in the container, so the window follows the mouse.
        If dragFlag = True Then Me.Location += e.Location - oldPoint
    End Sub
#End Region

#Region "Close Wizard"

    '兩個情況關閉wizard-Close the wizard only by two case
    Private Delegate Sub driverStatusChangedDelegate(ByVal flag As Boolean, ByVal manualClose As Boolean)
    ''' <summary>
    ''' Raised by the agent, possibly off the UI thread. Both cases end with the form closing,
    ''' whatever flag and manualClose hold.
    ''' </summary>
    Private Sub agent_DriverStatusChanged(ByVal flag As Boolean, ByVal manualClose As Boolean) Handles agent.StatusChanged
        If Me.InvokeRequired Then
            Try
                ' Any error from marshalling, for example on a form already disposed, is caught
                ' and ignored, and no close happens then.
                Me.Invoke(New driverStatusChangedDelegate(AddressOf agent_DriverStatusChanged), flag, manualClose)
            Catch ex As Exception

            End Try
        Else
            Me.Close()
        End If
    End Sub
    '由外部呼叫callcipt關閉窗體-close wizard from external place
    Public Sub CloseWizard()
        Me.Close()
    End Sub
#End Region

#Region "Feedback Problem"
    ''' <summary>
    ''' Turns drive error codes into wizard guidance, but only while the current step is
    ''' SettingMP_PowerStage or SettingFeedback. For other steps most codes change nothing.
    ''' </summary>
    Private Sub CheckFeedbackFault(ByVal ErrCode As ErrorCode_List)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of ErrorCode_List)(AddressOf CheckFeedbackFault), New Object() {ErrCode})
        Else
            Dim tlp As TableLayoutPanel
            Dim ctrl As Control

            Select Case ErrCode

                '如果動力迴路限制未經過修復則設置錯誤窗口調用
                '-set error wizard calling if the powerloop limit not yet fixed
                Case ErrorCode_List.EC_301_NoError
                    ControlEnabled(btnNext, True)

                    ' Each branch checks currentStep against settingProcess.Count before indexing,
                    ' because currentStep can point past the list during the save step.
                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        If hl.Visible Then hl.Hide()
                    End If

                Case ErrorCode_List.EC_402_MainsFrequencyTooSmall, _
                 ErrorCode_List.EC_402_MainsFrequencyTooGreat

                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        If Not hl.Visible Then hl.Show(Main)
                        ' Row 1 of the frequency-level table is framed at the same offsets used
                        ' elsewhere, and Next is locked until a later code unlocks it.
                        tlp = SettingMP.tlpFreqlevel
                        ctrl = tlp.GetControlFromPosition(0, 1)
                        '控制通信-control across threads
                        ControlLocation(hl, ControlPointToScreen(ctrl, New Point(-3, -1)))
                        SetFormSize(hl, New Size(ctrl.Width + 6, ctrl.Height * 2 + 3))
                        ControlEnabled(btnNext, False)
                    End If
                Case ErrorCode_List.EC_402_DCLinkUnderVoltage, _
                 ErrorCode_List.EC_402_DCLinkOverVoltage

                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        If Not hl.Visible Then hl.Show(Main)
                        tlp = SettingMP.tlpAdvancedOption
                        ctrl = tlp.GetControlFromPosition(0, 1)
                        '控制通信-control across threads
                        ControlLocation(hl, ControlPointToScreen(ctrl, New Point(-3, -1)))
                        SetFormSize(hl, New Size(ctrl.Width + 6, ctrl.Height * 2 + 3))
                        ControlEnabled(btnNext, False)
                    End If

                Case ErrorCode_List.EC_TALSALIA_ExcessTemperatureMotor
                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        If Not hl.Visible Then hl.Show(Main)
                        tlp = SettingMP.tlpOTP
                        ctrl = tlp.GetControlFromPosition(0, 1)
                        '控制通信-control across threads
                        ControlLocation(hl, ControlPointToScreen(ctrl, New Point(-3, -1)))
                        ' Three rows tall here, against two in the other cases, so the frame
                        ' covers the whole over-temperature group.
                        SetFormSize(hl, New Size(ctrl.Width + 6, ctrl.Height * 3 + 3))
                        ControlEnabled(btnNext, False)
                    End If

                '設置錯誤窗口調用-set Error wizard calling
                Case ErrorCode_List.EC_402_FeedbackSensorFault
                    ' A sensor fault blocks Next only on the feedback step. On the power-stage
                    ' step the same code counts as no power fault, so the overlay is removed and
                    ' Next unlocked.
                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingFeedback Then

                        ControlEnabled(btnNext, False)

                    ElseIf currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        ControlEnabled(btnNext, True)
                        If hl.Visible Then hl.Hide()
                    End If
                Case Else

                    ' Any other code, including ones not listed, unlocks Next on these two steps,
                    ' so a later unrelated message can lift a lock set above.
                    If currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingFeedback Then
                        ControlEnabled(btnNext, True)
                    ElseIf currentStep < settingProcess.Count AndAlso settingProcess(currentStep) = WizardList.SettingMP_PowerStage Then
                        ControlEnabled(btnNext, True)
                        If hl.Visible Then hl.Hide()
                    End If

            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets the step list for a new run; a call made while the wizard is hidden changes nothing,
    ''' not even the buttons.
    ''' </summary>
    Public Sub SetProcessAndNextBtnEnable(ByVal enabled As Boolean, ByVal process As String)
        '當wizard隱藏時候他不需要做任何事情-when wizrad is hide it don't
        '需要做任何事情
        If Not Me.Visible Then Return

        ' Next is enabled or disabled only while it is visible, so the save step's hidden Next
        ' stays hidden.
        If btnNext.Visible Then ControlEnabled(btnNext, enabled)
        settingProcess.Clear()
        ' An empty string leaves the list empty and currentStep unchanged, so
        ' SetByMainControlLocation then goes back to matching the page by form name.
        If process <> "" Then
            Dim list() As String = process.Split(CChar(","))
            settingProcess.AddRange(list)
            currentStep = 0
        End If
        ' The wizard is always put back to the first-step button state, even when currentStep was
        ' not reset.
        ControlVisible(btnPrevious, False)
        ControlVisible(btnNext, True)
    End Sub

    ''' <summary>
    ''' Shared singleton agent; WithEvents is what lets the status handler above subscribe through
    ''' Handles.
    ''' </summary>
    Private WithEvents agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance

   
End Class
