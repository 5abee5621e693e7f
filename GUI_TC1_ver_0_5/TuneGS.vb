''' <summary>
''' Shows a gain-scheduling tuning page with three gain sets and a set of switch-level parameters,
''' and keeps them in step with a drive reached through the shared RS232Agent. When the page is
''' activated it reads mode, switch source, timing values, level entries and all gain sets through
''' ModuleDataReader, then fills the controls. Edits go back out through TextBoxBinder callbacks or
''' combo-box handlers, which call agent.Write. Each gain set's addresses are offset by &amp;H100
''' per set index, and level entries are offset by the switch-source index. A deactivation counter
''' and heartbeat subscription tie live status updates to the page being active.
''' </summary>
Public Class TuneGS
    Implements IActivate

    ''' <summary>
    ''' Shared singleton link to the drive; every read and write on this page goes through it or
    ''' through ModuleDataReader.
    ''' </summary>
    Dim agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance

    ''' <summary>
    ''' Cached values of one gain set. Set i maps to Vel_Cur1_Kp + &amp;H100*i (+0, +1) for the
    ''' velocity pair and Pos_Vel_Kp + &amp;H100*i (+0 to +4) for the position group.
    ''' </summary>
    Structure gainData
        Dim VelKp As Single
        Dim VelKi As Single
        Dim PosKp As Single
        Dim PosKi As Single
        Dim PosIKp As Single
        Dim PosIKi As Single
        Dim PosIKd As Single
    End Structure
    ''' <summary>
    ''' Level and hysteresis for one switch source, indexed by the cbbSwitchSource selected index.
    ''' </summary>
    Structure levelData
        Dim SwitchLevel As Integer
        Dim SwitchHysteresisLevel As Integer
    End Structure
    ''' <summary>
    ''' Upper bound 2, so three gain sets (indexes 0 to 2), matching the three text boxes in each
    ''' txt*Array.
    ''' </summary>
    Dim gainSet(2) As gainData
    ''' <summary>
    ''' Upper bound 3 gives four entries. The read loop in TuneGS_Activated walks all four via
    ''' levelSet.Count.
    ''' </summary>
    Dim levelSet(3) As levelData

    ''' <summary>
    ''' Copy-target menu items in set order. They are filled in Load so btn1stCopy_Click can index
    ''' them by a button's Tag.
    ''' </summary>
    Dim tsmis() As ToolStripMenuItem
    ''' <summary>
    ''' Source gain-set index chosen by the last copy button, read later by the copy-target menu
    ''' handler.
    ''' </summary>
    Dim selectTsmiIndex As Integer = 0
    ''' <summary>
    ''' Bumped on every deactivation. TuneGS_Activated compares it before and after its awaits to
    ''' detect the page being left while reads were pending.
    ''' </summary>
    Dim deactivateCount As Integer = 0

    ''' <summary>
    ''' The seven arrays below each hold one text box per gain set, so index i always refers to
    ''' gainSet(i).
    ''' </summary>
    Dim txtVelKpArray(2) As TextBox
    Dim txtVelKiArray(2) As TextBox
    Dim txtPosKpArray(2) As TextBox
    Dim txtPosKiArray(2) As TextBox
    Dim txtPosIKpArray(2) As TextBox
    Dim txtPosIKiArray(2) As TextBox
    Dim txtPosIKdArray(2) As TextBox

    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Lets the host re-run the activation logic without a real Activated event.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        TuneGS_Activated(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Runs the same teardown as the Deactivate event.
    ''' </summary>
    Public Sub DeActivate() Implements IActivate.DeActivate
        TuneGS_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize
        ModuleCrossThreads.ControlEnabled(txtSwitch3rdGainPeriod, True)
        ModuleCrossThreads.ControlVisible(chkVerticalMode, False) '暫定
    End Sub

    Private Sub TuneGS_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Order must match the Tag values on the copy buttons and menu items (0, 1, 2), because
        ' both are used as indexes into this array and into gainSet.
        tsmis = {copyTo1stGain, copyTo2ndGain, copyTo3rdGain}

        txtVelKpArray = {txtVelKp, txtVelKp1, txtVelKp2}
        txtVelKiArray = {txtVelKi, txtVelKi1, txtVelKi2}
        txtPosKpArray = {txtPosKp, txtPosKp1, txtPosKp2}
        txtPosKiArray = {txtPosKi, txtPosKi1, txtPosKi2}
        txtPosIKpArray = {txtPosIKp, txtPosIKp1, txtPosIKp2}
        txtPosIKiArray = {txtPosIKi, txtPosIKi1, txtPosIKi2}
        txtPosIKdArray = {txtPosIKd, txtPosIKd1, txtPosIKd2}
        ' Binds all seven gain boxes of each set. Each callback stores the converted text in
        ' gainSet and writes it to the set's address. For example, chn = 2 writes VelKi to
        ' Vel_Cur1_Kp + &H200 + 1.
        For chn As Integer = 0 To 2
            ' Copying the loop variable into a variable declared inside the body gives each lambda
            ' its own index, instead of all callbacks sharing the loop counter.
            Dim chk As Integer = chn
            ModuleTextBoxValidator.TextBoxBinder(txtVelKpArray(chn), Sub()
                                                                        ' The Text string is converted implicitly to Single
                                                                        ' when assigned to the field.
                                                                        gainSet(chk).VelKp = txtVelKpArray(chk).Text
                                                                        agent.Write(ComLib.ODList.Vel_Cur1_Kp + &H100 * chk, gainSet(chk).VelKp, False)
                                                                    End Sub, False, True, ComLib.ODList.Vel_Cur1_Kp, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtVelKiArray(chn), Sub()
                                                                        gainSet(chk).VelKi = txtVelKiArray(chk).Text
                                                                        agent.Write(ComLib.ODList.Vel_Cur1_Kp + &H100 * chk + 1, gainSet(chk).VelKi, False)
                                                                    End Sub, False, True, ComLib.ODList.Vel_Cur1_Kp + 1, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtPosKpArray(chn), Sub()
                                                                        gainSet(chk).PosKp = txtPosKpArray(chk).Text
                                                                        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * chk, gainSet(chk).PosKp, False)
                                                                    End Sub, False, True, ComLib.ODList.Pos_Vel_Kp, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtPosKiArray(chn), Sub()
                                                                        gainSet(chk).PosKi = txtPosKiArray(chk).Text
                                                                        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * chk + 1, gainSet(chk).PosKi, False)
                                                                    End Sub, False, True, ComLib.ODList.Pos_Vel_Kp + 1, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtPosIKpArray(chn), Sub()
                                                                          gainSet(chk).PosIKp = txtPosIKpArray(chk).Text
                                                                          agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * chk + 2, gainSet(chk).PosIKp, False)
                                                                      End Sub, False, True, ComLib.ODList.Pos_Vel_Kp + 2, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtPosIKiArray(chn), Sub()
                                                                          gainSet(chk).PosIKi = txtPosIKiArray(chk).Text
                                                                          agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * chk + 3, gainSet(chk).PosIKi, False)
                                                                      End Sub, False, True, ComLib.ODList.Pos_Vel_Kp + 3, Nothing, "NaN", False)
            ModuleTextBoxValidator.TextBoxBinder(txtPosIKdArray(chn), Sub()
                                                                          gainSet(chk).PosIKd = txtPosIKdArray(chk).Text
                                                                          agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * chk + 4, gainSet(chk).PosIKd, False)
                                                                      End Sub, False, True, ComLib.ODList.Pos_Vel_Kp + 4, Nothing, "NaN", False)
        Next


        ' These three timing values have no cache. The box text is written straight to its own
        ' address.
        ModuleTextBoxValidator.TextBoxBinder(txtSwitchBlendPeriod, Sub()
                                                                       agent.Write(ComLib.ODList.GS_BlendPeriod, txtSwitchBlendPeriod.Text, False)
                                                                   End Sub, False, False, ComLib.ODList.GS_BlendPeriod, Nothing, "NaN", False)

        ModuleTextBoxValidator.TextBoxBinder(txtSwitchDelay, Sub()
                                                                 agent.Write(ComLib.ODList.GS_SwitchDelay, txtSwitchDelay.Text, False)
                                                             End Sub, False, False, ComLib.ODList.GS_SwitchDelay, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtSwitch3rdGainPeriod, Sub()
                                                                         agent.Write(ComLib.ODList.GS_GainHoldTimeG2, txtSwitch3rdGainPeriod.Text, False)
                                                                     End Sub, False, False, ComLib.ODList.GS_GainHoldTimeG2, Nothing, "NaN", False)
        ' Level and hysteresis boxes are shared by all switch sources. The callback reads the
        ' current source selection so the value lands in the matching levelSet entry and address.
        ' For example, source 1 writes GS_LevelCurrent + 1.
        ModuleTextBoxValidator.TextBoxBinder(txtSwitchLevel, Sub()
                                                                 Dim index As Integer = ModuleCrossThreads.ComboBoxSelectedIndex(cbbSwitchSource)
                                                                 levelSet(index).SwitchLevel = txtSwitchLevel.Text
                                                                 agent.Write(ComLib.ODList.GS_LevelCurrent + index, levelSet(index).SwitchLevel, False)
                                                             End Sub, False, False, ComLib.ODList.GS_LevelCurrent, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(txtSwitchHysteresisLevel, Sub()
                                                                           Dim index As Integer = ModuleCrossThreads.ComboBoxSelectedIndex(cbbSwitchSource)
                                                                           levelSet(index).SwitchHysteresisLevel = txtSwitchHysteresisLevel.Text
                                                                           agent.Write(ComLib.ODList.GS_LevelHysteresis + index, levelSet(index).SwitchHysteresisLevel, False)
                                                                       End Sub, False, False, ComLib.ODList.GS_LevelHysteresis, Nothing, "NaN", False)
        chkVerticalMode.Visible = False
    End Sub
    Private Sub TuneGS_Deactivate(sender As System.Object, e As System.EventArgs) Handles MyBase.Deactivate
        ' Counting rather than flagging lets an in-flight activation tell that any deactivation
        ' happened during its awaits.
        deactivateCount += 1
        ' Unsubscribes the heartbeat so the status light stops updating while the page is
        ' inactive.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        ModuleHeartBeat.StopRecording(500)
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only on user selection. The programmatic index change in
    ''' TuneGS_Activated therefore does not write the mode back to the drive.
    ''' </summary>
    Private Sub cbbMode_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cbbMode.SelectionChangeCommitted
        Dim cb As ComboBox = sender
        agent.Write(ComLib.ODList.GS_GainMode, cb.SelectedIndex, False)
    End Sub
    ''' <summary>
    ''' Runs on both user and programmatic changes. It swaps the shared level boxes to the cached
    ''' values for the new source and sets the units: mA for source 0, cnt for any other.
    ''' </summary>
    Private Sub cbbSwitchSource_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbbSwitchSource.SelectedIndexChanged
        ' Offline the level cache is not loaded from the drive, so the boxes are left untouched.
        If Not agent.IsConnected Then Exit Sub
        Dim cb As ComboBox = sender
        Dim index As Integer = cb.SelectedIndex
        ModuleCrossThreads.ControlText(txtSwitchLevel, CInt(levelSet(index).SwitchLevel))
        ModuleCrossThreads.ControlText(txtSwitchHysteresisLevel, CInt(levelSet(index).SwitchHysteresisLevel))
        If index = 0 Then
            ModuleCrossThreads.ControlText(lblSwitchLevelUnit, "mA")
            ModuleCrossThreads.ControlText(lblSwitchHysteresisLevelUnit, "mA")
        Else
            ModuleCrossThreads.ControlText(lblSwitchLevelUnit, "cnt")
            ModuleCrossThreads.ControlText(lblSwitchHysteresisLevelUnit, "cnt")
        End If
    End Sub
    ''' <summary>
    ''' Writes the source to the drive only for user selections, not for the programmatic set done
    ''' during activation.
    ''' </summary>
    Private Sub cbbSwitchSource_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cbbSwitchSource.SelectionChangeCommitted
        If Not agent.IsConnected Then Exit Sub
        Dim cb As ComboBox = sender
        agent.Write(ComLib.ODList.GS_SwitchSrc, cb.SelectedIndex, False)
    End Sub

    ''' <summary>
    ''' Shared by the three copy buttons. Tag is the source set index. That set's own menu item is
    ''' disabled so a set cannot be copied onto itself, then the context menu opens at the cursor.
    ''' </summary>
    Private Sub btn1stCopy_Click(sender As System.Object, e As System.EventArgs) Handles btn1stCopy.Click, btn2ndCopy.Click, btn3rdCopy.Click
        Dim btn As Button = sender
        For i As Integer = 0 To 2
            tsmis(i).Enabled = True
        Next
        tsmis(btn.Tag).Enabled = False
        selectTsmiIndex = btn.Tag
        cms.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Tag of the clicked item is the target set. Values come from the source set's text boxes, not
    ''' from gainSet, so unsaved on-screen edits are copied too. For example, copying set 0 to set 2
    ''' writes seven values at offsets &amp;H200 from the two base addresses.
    ''' </summary>
    Private Sub copyTo1stGain_Click(sender As System.Object, e As System.EventArgs) Handles copyTo1stGain.Click, copyTo2ndGain.Click, copyTo3rdGain.Click
        Dim tsmi As ToolStripMenuItem = sender
        gainSet(tsmi.Tag).VelKp = txtVelKpArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).VelKi = txtVelKiArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).PosKp = txtPosKpArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).PosKi = txtPosKiArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).PosIKp = txtPosIKpArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).PosIKi = txtPosIKiArray(selectTsmiIndex).Text
        gainSet(tsmi.Tag).PosIKd = txtPosIKdArray(selectTsmiIndex).Text

        agent.Write(ComLib.ODList.Vel_Cur1_Kp + &H100 * tsmi.Tag, gainSet(tsmi.Tag).VelKp, False)
        agent.Write(ComLib.ODList.Vel_Cur1_Kp + &H100 * tsmi.Tag + 1, gainSet(tsmi.Tag).VelKi, False)
        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * tsmi.Tag, gainSet(tsmi.Tag).PosKp, False)
        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * tsmi.Tag + 1, gainSet(tsmi.Tag).PosKi, False)
        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * tsmi.Tag + 2, gainSet(tsmi.Tag).PosIKp, False)
        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * tsmi.Tag + 3, gainSet(tsmi.Tag).PosIKi, False)
        agent.Write(ComLib.ODList.Pos_Vel_Kp + &H100 * tsmi.Tag + 4, gainSet(tsmi.Tag).PosIKd, False)

        ' Re-reads every gain set from the drive so all boxes show what the drive now holds.
        UpdataGainSetText()
    End Sub

    Private Sub chkVerticalMode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVerticalMode.CheckedChanged

    End Sub
    ''' <summary>
    ''' Only acts while the source text reads "Target Reach", which cbbMode_SelectedIndexChanged
    ''' sets for mode 7. The light is lime when bit 10 of STW is set and red otherwise.
    ''' </summary>
    Private Sub HeartBeatHandler(data As ModuleHeartBeat.HbData)
        Select Case txtSwitchSource.Text
            Case "Target Reach"
                ModuleCrossThreads.ControlForeColor(lblSwitchSourceLight, IIf(GetBit(data.STW, 10), Color.Lime, Color.Red))
        End Select
    End Sub

    Private Async Sub TuneGS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Offline with nothing to show: all control text is cleared and no reads are issued.
        If Not agent.IsConnected AndAlso ModuleOfflineReader.offlineEmptyCheck() Then
            ModuleCrossThreads.ControlTextClear(Me)
            Exit Sub
        End If
        ModuleDataReader.clearRequestAndReceive()
        ' Snapshot used after the awaits to see whether the page was deactivated meanwhile.
        Dim startDeactivateCount As Integer = deactivateCount
        ' All five reads are started before any await, so they are pending together rather than
        ' one after another.
        Dim GainModeTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.GS_GainMode)
        Dim SwitchSourceTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.GS_SwitchSrc)
        Dim BlendTimeTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.GS_BlendPeriod)
        Dim SwitchDelayTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.GS_SwitchDelay)
        Dim DwellTimeTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.GS_GainHoldTimeG2)
        Dim NewGainMode As Integer = Await GainModeTask
        Dim NewSwitchSource As Integer = Await SwitchSourceTask

        ' Setting the source first raises cbbSwitchSource_SelectedIndexChanged.
        ' SelectionChangeCommitted is not raised, so nothing is written back.
        ModuleCrossThreads.ComboBoxSelectedIndex(cbbSwitchSource, NewSwitchSource)
        ' Async Sub and not awaited. Gain boxes fill on their own while this method continues.
        UpdataGainSetText()
        Dim selectIndex As Integer = ModuleCrossThreads.ComboBoxSelectedIndex(cbbMode)
        ' Assigning the same index raises no SelectedIndexChanged, so the layout handler is called
        ' directly. Otherwise the assignment itself triggers it.
        If selectIndex = NewGainMode Then
            cbbMode_SelectedIndexChanged(cbbMode, Nothing)
        Else
            ModuleCrossThreads.ComboBoxSelectedIndex(cbbMode, NewGainMode)
        End If
        ModuleCrossThreads.ControlText(txtSwitchBlendPeriod, Await BlendTimeTask)
        ModuleCrossThreads.ControlText(txtSwitchDelay, Await SwitchDelayTask)
        ModuleCrossThreads.ControlText(txtSwitch3rdGainPeriod, Await DwellTimeTask)
        ' Level entries are read one at a time, each await finishing before the next request
        ' starts.
        For i As Integer = 0 To levelSet.Count - 1
            levelSet(CInt(i)).SwitchLevel = Await ModuleDataReader.GetValueAsync(ComLib.ODList.GS_LevelCurrent + CUInt(i))
            levelSet(CInt(i)).SwitchHysteresisLevel = Await ModuleDataReader.GetValueAsync(ComLib.ODList.GS_LevelHysteresis + CUInt(i))
        Next
        ' Fills the shared boxes with the entry for the source just read from the drive.
        ModuleCrossThreads.ControlText(txtSwitchLevel, levelSet(CInt(NewSwitchSource)).SwitchLevel)
        ModuleCrossThreads.ControlText(txtSwitchHysteresisLevel, levelSet(CInt(NewSwitchSource)).SwitchHysteresisLevel)
        If NewSwitchSource = 0 Then
            ModuleCrossThreads.ControlText(lblSwitchLevelUnit, "mA")
            ModuleCrossThreads.ControlText(lblSwitchHysteresisLevelUnit, "mA")
        Else
            ModuleCrossThreads.ControlText(lblSwitchLevelUnit, "cnt")
            ModuleCrossThreads.ControlText(lblSwitchHysteresisLevelUnit, "cnt")
        End If
        ' If a deactivation happened during the awaits, skip starting the heartbeat so it is not
        ' left running for an inactive page.
        If startDeactivateCount <> deactivateCount Then Exit Sub
        ModuleHeartBeat.StartRecording({ModuleHeartBeat.ChShowList.Din}, 100)
        ' Removing before adding keeps a single subscription when the page is activated repeatedly
        ' without a deactivation in between.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
    End Sub

    ''' <summary>
    ''' Lays out the page for the selected mode. It contains no awaits, so it runs to completion
    ''' synchronously.
    ''' </summary>
    Private Async Sub cbbMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbbMode.SelectedIndexChanged
        Dim cb As ComboBox = sender
        Dim selectIndex As Integer = cb.SelectedIndex

        ModuleCrossThreads.ControlEnabled(txtSwitch3rdGainPeriod, True)
        ModuleCrossThreads.ControlVisible(chkVerticalMode, False)

        ' Index -1 (no selection) and modes 0 to 2 hide the image, source group and both tables.
        ' Mode 3 shows the switch-input source. Mode 7 shows the target-reach source with its
        ' status light. Every other index shows everything, with the source combo box in front.
        Select Case selectIndex
            Case -1 To 2
                ModuleCrossThreads.ControlVisible(pnlImage, False)
                ModuleCrossThreads.ControlVisible(gbSource, False)
                ModuleCrossThreads.ControlVisible(tlpTop, False)
                ModuleCrossThreads.ControlVisible(tlpBottom, False)
            Case 3
                ModuleCrossThreads.ControlVisible(pnlImage, True)
                ModuleCrossThreads.ControlBackgroundImage(pnlImage, My.Resources.GainRule2_1)
                ModuleCrossThreads.ControlVisible(gbSource, True)
                ModuleCrossThreads.ControlBringToFront(tlpSwitchSource)
                ModuleCrossThreads.ControlText(txtSwitchSource, "Switch Input")
                ModuleCrossThreads.ControlVisible(lblSwitchSourceLight, False)
                ModuleCrossThreads.ControlVisible(tlpTop, True)
                ModuleCrossThreads.ControlVisible(tlpBottom, False)
            Case 7
                ModuleCrossThreads.ControlVisible(pnlImage, True)
                ModuleCrossThreads.ControlBackgroundImage(pnlImage, My.Resources.GainRule3_1)
                ModuleCrossThreads.ControlVisible(gbSource, True)
                ModuleCrossThreads.ControlBringToFront(tlpSwitchSource)
                ModuleCrossThreads.ControlText(txtSwitchSource, "Target Reach")
                ModuleCrossThreads.ControlVisible(lblSwitchSourceLight, True)
                ModuleCrossThreads.ControlVisible(tlpTop, True)
                ModuleCrossThreads.ControlVisible(tlpBottom, False)
            Case Else
                ModuleCrossThreads.ControlVisible(pnlImage, True)
                ModuleCrossThreads.ControlVisible(gbSource, True)
                ModuleCrossThreads.ControlBringToFront(cbbSwitchSource)
                ModuleCrossThreads.ControlVisible(tlpTop, True)
                ModuleCrossThreads.ControlVisible(tlpBottom, True)
        End Select
    End Sub

    ''' <summary>
    ''' Reads the seven values of each gain set into gainSet, then copies all three sets into their
    ''' text boxes.
    ''' </summary>
    Private Async Sub UpdataGainSetText()
        ' Reused per set. Seven reads are started, then awaited in field order before the next set
        ' is requested.
        Dim tasksList(6) As Task(Of Object)
        Dim len As Integer = gainSet.Count() - 1
        For i As Integer = 0 To len
            tasksList(0) = ModuleDataReader.GetValueAsync(ComLib.ODList.Vel_Cur1_Kp + &H100 * i)
            tasksList(1) = ModuleDataReader.GetValueAsync(ComLib.ODList.Vel_Cur1_Kp + &H100 * i + 1)
            tasksList(2) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pos_Vel_Kp + &H100 * i)
            tasksList(3) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pos_Vel_Kp + &H100 * i + 1)
            tasksList(4) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pos_Vel_Kp + &H100 * i + 2)
            tasksList(5) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pos_Vel_Kp + &H100 * i + 3)
            tasksList(6) = ModuleDataReader.GetValueAsync(ComLib.ODList.Pos_Vel_Kp + &H100 * i + 4)

            gainSet(i).VelKp = Await tasksList(0)
            gainSet(i).VelKi = Await tasksList(1)
            gainSet(i).PosKp = Await tasksList(2)
            gainSet(i).PosKi = Await tasksList(3)
            gainSet(i).PosIKp = Await tasksList(4)
            gainSet(i).PosIKi = Await tasksList(5)
            gainSet(i).PosIKd = Await tasksList(6)

        Next

        ' Text boxes are written only after every set has been read, so a partial refresh never
        ' shows mixed old and new sets.
        For i As Integer = 0 To 2
            ModuleCrossThreads.ControlText(txtVelKpArray(i), gainSet(i).VelKp)
            ModuleCrossThreads.ControlText(txtVelKiArray(i), gainSet(i).VelKi)
            ModuleCrossThreads.ControlText(txtPosKpArray(i), gainSet(i).PosKp)
            ModuleCrossThreads.ControlText(txtPosKiArray(i), gainSet(i).PosKi)
            ModuleCrossThreads.ControlText(txtPosIKpArray(i), gainSet(i).PosIKp)
            ModuleCrossThreads.ControlText(txtPosIKiArray(i), gainSet(i).PosIKi)
            ModuleCrossThreads.ControlText(txtPosIKdArray(i), gainSet(i).PosIKd)
        Next
    End Sub
End Class
