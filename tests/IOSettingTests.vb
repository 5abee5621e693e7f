Imports System.IO
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' The pages of digital inputs and outputs, auxiliary command, stop reactions, position
''' comparators and error map, opened from Main's tree and run through their own handlers against
''' the stand-in drive; and the error-map convert tool on points the test gives.
''' </summary>
Public Class IOSettingTests

#Region "Helpers"
    ''' <summary>The value the drive holds, read as the pages read it.</summary>
    Private Shared Function Drive(index As ODList) As Object
        Return ModuleDataReader.GetValueAsync(index).Result
    End Function

    ''' <summary>Calls a control's protected On… method, as the user's action would.</summary>
    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>Types text into a bound box, which has the focus, and presses Enter.</summary>
    Private Shared Sub Commit(box As TextBox, text As String)
        Run(Sub() box.Focus())
        Assert.True(WaitUntil(Function() Run(Function() box.Focused)), "focus")
        Run(Sub()
                box.Text = text
                Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            End Sub)
    End Sub

    ''' <summary>Picks an item of a combo box.</summary>
    Private Shared Sub Pick(cbb As ComboBox, text As String)
        Run(Sub()
                cbb.SelectedIndex = cbb.FindStringExact(text)
                Raise(cbb, "OnSelectionChangeCommitted", EventArgs.Empty)
            End Sub)
    End Sub

    ''' <summary>
    ''' Edits a grid cell as the user does: in its editor (the tick itself for a check box), then, as
    ''' Enter does, the edit ends and the cell below becomes current.
    ''' </summary>
    Private Shared Sub Edit(dgv As DataGridView, row As Integer, col As Integer, value As Object)
        Run(Sub()
                dgv.CurrentCell = dgv.Rows(row).Cells(col)
                dgv.BeginEdit(False)
                If TypeOf dgv.EditingControl Is ComboBox Then
                    CType(dgv.EditingControl, ComboBox).SelectedItem = value
                ElseIf dgv.EditingControl IsNot Nothing Then
                    dgv.EditingControl.Text = CStr(value)
                Else
                    CType(dgv.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = value
                    dgv.NotifyCurrentCellDirty(True)
                End If
                dgv.EndEdit()
                If row + 1 < dgv.RowCount Then dgv.CurrentCell = dgv.Rows(row + 1).Cells(col)
            End Sub)
    End Sub

    ''' <summary>Clicks a grid cell's centre with the left button, pressed and let go.</summary>
    Private Shared Sub Click(dgv As DataGridView, row As Integer, col As Integer)
        Run(Sub()
                Dim cell = dgv.GetCellDisplayRectangle(col, row, False)
                Dim e = New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
                Raise(dgv, "OnMouseDown", e)
                Raise(dgv, "OnMouseUp", e)
                Raise(dgv, "OnMouseClick", e)
            End Sub)
    End Sub

    ''' <summary>The open form of type T, once it shows.</summary>
    Private Shared Function Shown(Of T As Form)() As T
        Assert.True(WaitUntil(Function() Run(Function() Application.OpenForms.OfType(Of T).Any(Function(f) f.Visible))), GetType(T).Name)
        Return Run(Function() Application.OpenForms.OfType(Of T).First(Function(f) f.Visible))
    End Function

    ''' <summary>Clicks, without waiting, what opens Mono's file dialog, and answers it with file.</summary>
    Private Shared Sub ChooseFile(click As Button, file As String)
        MainWindow.BeginInvoke(New Action(AddressOf click.PerformClick))
        Assert.True(WaitUntil(Function() Run(Function() Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible))), "file dialog")
        Run(Sub()
                Dim form = Application.OpenForms.Cast(Of Form).First(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                form.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                form.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End Sub)
    End Sub

    ''' <summary>The texts of one grid column.</summary>
    Private Shared Function Column(dgv As DataGridView, col As Integer) As String()
        Return Run(Function() dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray())
    End Function

    ''' <summary>SettingEM with counts picked for positions and errors.</summary>
    Private Shared Function ErrorMapInCounts() As SettingEM
        Dim em = Page(Of SettingEM)("SettingEM")
        Pick(em.CboBox_PosUnit, "cnt")
        Pick(em.CboBox_ErrUnit, "cnt")
        Return em
    End Function

    ''' <summary>Opens the convert tool, a dialog, from SettingEM.</summary>
    Private Shared Function ConvertTool(em As SettingEM) As SettingEM_ConvertTool
        MainWindow.BeginInvoke(New Action(AddressOf em.btnConvertTool.PerformClick))
        Return Shown(Of SettingEM_ConvertTool)()
    End Function
#End Region

    ''' <summary>
    ''' One row a pin from the drive's pin counts; one click on an invert tick and a function pick
    ''' write the invert mask and the pin's function index, another row's list opened and left writes
    ''' nothing; the input status lights the pins it sets.
    ''' </summary>
    <Fact>
    Public Sub DigitalInputsWriteInvertMaskAndFunctionAndLightFromStatus()
        Connect()
        Dim form = Page(Of SettingInput)("SettingInput")
        Assert.True(WaitUntil(Function() Column(form.dgvInput, 3).Count(Function(s) s <> "") = 8))
        Assert.Equal({"Din-A0", "Din-A1", "Din-A2", "Din-A3", "Din-B0", "Din-B1", "Din-C0", "Din-C1"}, Column(form.dgvInput, 0))
        Click(form.dgvInput, 1, 2)
        Assert.True(WaitUntil(Function() CUInt(Drive(ODList.DIINVERT)) = 2UI), "invert")
        Edit(form.dgvInput, 3, 3, "Input function 2")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.DIPIN_3146497 + 3)) = 2), "function")
        ' Din-B0's list opened and left without a pick writes nothing.
        Dim ownFunction = CInt(Drive(ODList.DIPIN_3146497 + 4))
        Run(Sub()
                form.dgvInput.CurrentCell = form.dgvInput.Rows(4).Cells(3)
                form.dgvInput.BeginEdit(False)
                form.dgvInput.CurrentCell = form.dgvInput.Rows(5).Cells(3)
            End Sub)
        Assert.Equal(ownFunction, CInt(Drive(ODList.DIPIN_3146497 + 4)))
        Assert.True(WaitUntil(Function() Run(Function() form.dgvInput.Rows(1).Cells("Light").Style.ForeColor = Color.Lime)), "light")
        Assert.Equal(Color.Red, Run(Function() form.dgvInput.Rows(0).Cells("Light").Style.ForeColor))
    End Sub

    ''' <summary>
    ''' Test held down on a pin sets its bit of the output reference, which the status poll shows,
    ''' and letting go clears it; invert and function write the invert word and the pin's function.
    ''' </summary>
    <Fact>
    Public Sub DigitalOutputsPulseWhileHeldAndWriteInvertAndFunction()
        Connect()
        Dim form = Page(Of SettingOutput)("SettingOutput")
        Assert.True(WaitUntil(Function() Column(form.dgvOutput, 4).Count(Function(s) s <> "") = 4))
        Dim mouse = Function(row As Integer) New DataGridViewCellMouseEventArgs(1, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Run(Sub() Raise(form.dgvOutput, "OnCellMouseDown", mouse(2)))
        Assert.True(WaitUntil(Function() CUInt(Drive(ODList.OD_DOut_set)) = 4UI), "held")
        Assert.True(WaitUntil(Function() Run(Function() form.dgvOutput.Rows(2).Cells(1).Style.BackColor = Color.Lime AndAlso form.dgvOutput.Rows(2).Cells(2).Style.ForeColor = Color.Lime)), "held shown")
        Assert.Equal(Color.Red, Run(Function() form.dgvOutput.Rows(1).Cells(2).Style.ForeColor))
        Run(Sub() Raise(form.dgvOutput, "OnCellMouseUp", mouse(2)))
        Assert.True(WaitUntil(Function() CUInt(Drive(ODList.OD_DOut_set)) = 0UI), "let go")
        Assert.True(WaitUntil(Function() Run(Function() form.dgvOutput.Rows(2).Cells(1).Style.BackColor = Color.White)), "let go shown")
        Edit(form.dgvOutput, 3, 3, True)
        Assert.True(WaitUntil(Function() CUInt(Drive(ODList.OD_DOut_get)) = 8UI), "invert")
        Edit(form.dgvOutput, 1, 4, "Output function 3")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.OD_Dout_Fun + 1)) = 3), "function")
    End Sub

    ''' <summary>
    ''' Mode, signal type, dead band and filter go to the drive; Adjustment averages ten heartbeat
    ''' samples of the raw input into the analog offset.
    ''' </summary>
    <Fact>
    Public Sub AuxiliaryCommandWritesItsSettingsAndAdjustmentAveragesTheInputIntoTheOffset()
        Connect()
        Dim form = Page(Of SettingAC)("SettingAC")
        Assert.True(WaitUntil(Function() Run(Function() form.cbbMode.SelectedIndex) = 0))
        Pick(form.cbbSignalType, Run(Function() CStr(form.cbbSignalType.Items(1))))
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.Signal_Type)) = 1), "signal type")
        Pick(form.cbbMode, Run(Function() CStr(form.cbbMode.Items(2))))
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.Mode)) = 2), "mode")
        Assert.True(WaitUntil(Function() Run(Function() form.txtDeadBand.Visible)))
        Commit(form.txtDeadBand, "0.12345")
        Assert.True(WaitUntil(Function() Math.Abs(CSng(Drive(ODList.Dead_band)) - 0.123F) < 0.00001F), "dead band")
        Commit(form.txtFilter, "100")
        Assert.True(WaitUntil(Function() CUInt(Drive(ODList.Input_filter)) = 2027UI), "filter")
        Run(Sub() form.txtFilter.Text = "")
        form = Page(Of SettingAC)("SettingAC")
        Assert.True(WaitUntil(Function() Run(Function() form.txtFilter.Text) = "100"), "filter shown")

        RS232Agent.Instance.Write(ODList.Analog_offset, 12345.0F)
        Run(Sub() form.btnAdjustment.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() form.btnAdjustment.Enabled)), "adjustment")
        Dim shown = CSng(Run(Function() form.txtOffsetValue.Text))
        Assert.InRange(shown, -1000.0F, 1000.0F)
        Assert.True(WaitUntil(Function() CSng(Drive(ODList.Analog_offset)) = shown), "offset")
    End Sub

    ''' <summary>
    ''' A reaction picked writes its code, ABCL its fraction; the power-off dynamic brake sets bit 7
    ''' of the loop's control bits and keeps the others as the drive has them.
    ''' </summary>
    <Fact>
    Public Sub StopReactionsWriteTheirCodesAndDynamicBrakeOnlyBit7()
        Connect()
        RS232Agent.Instance.Write(ODList.CONTROL_DEVICE_LOOP, &H101US)
        Dim form = Page(Of SettingDO)("SettingDO")
        Assert.True(WaitUntil(Function() Run(Function() form.chkPwrOffDynBreak.Visible)))
        Pick(form.cbbQuickStop, "BrakeFast")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.QUICK_STOP_OPTION_CODE)) = 2), "quick stop")
        Pick(form.cbbFault, "DynamicBrake")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.FAULT_OPTION_CODE)) = -1), "fault")
        Commit(form.txtABCL, "75")
        Assert.True(WaitUntil(Function() CSng(Drive(ODList.ACTIVE_BRAKE_CURRENT_LIMIT)) = 0.75F), "ABCL")
        Run(Sub() Raise(form.chkPwrOffDynBreak, "OnClick", EventArgs.Empty))
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.CONTROL_DEVICE_LOOP)) = &H181), "dynamic brake")
    End Sub

    ''' <summary>
    ''' The first comparator's boxes and mode write its entries; the mode's level box goes grey.
    ''' </summary>
    <Fact>
    Public Sub PositionComparatorWritesItsEntries()
        Connect()
        Dim form = Page(Of SettingPC)("SettingPC")
        Assert.True(WaitUntil(Function() Run(Function() form.txtOffset.Enabled AndAlso form.txtOffset.Text = "0")))
        Commit(form.txtOffset, "-123")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.Offset)) = -123), "offset")
        Commit(form.txtPulseTime, "500")
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.PulseTime)) = 500), "pulse time")
        Run(Sub() form.cbbCompareMode.SelectedIndex = 1)
        Assert.True(WaitUntil(Function() CInt(Drive(ODList.CompMode)) = 1), "mode")
        Assert.False(Run(Function() form.txtCompLvlHigh.Enabled))
    End Sub

    ''' <summary>
    ''' Browsed with no drive, a .cfg shows its input pins with their inverts and functions and, at
    ''' its PositionComparator revision 2, all three comparators.
    ''' </summary>
    <Fact>
    Public Sub BrowsedConfigurationShowsInputsAndAllThreeComparators()
        Dim comm = Page(Of Communication)("Communication")
        If Run(Function() RS232Agent.Instance.IsConnected) Then Run(Sub() comm.btnDisconnect.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() comm.btnConnect.Enabled)))
        Dim entry = Function(index As ODList, value As Integer) $"<ODList><Index>{CUInt(index)}</Index><Value>{value}</Value><Version>0</Version></ODList>"
        Dim file = Path.Combine(Dir, "io.cfg")
        IO.File.WriteAllText(file, "<ODLists><FileVersion><Value>2</Value></FileVersion>" &
            "<FeatureVersion><Value>DigitalInput=2,PositionComparator=2</Value></FeatureVersion>" &
            "<DInPinCnt><Value>DI0_Pin_Cnt=2,DI1_Pin_Cnt=1,DI2_Pin_Cnt=0</Value></DInPinCnt>" &
            "<DInFunctionNames><Value>Off,Enable,Home</Value></DInFunctionNames>" &
            entry(ODList.DIINVERT, 4) & entry(ODList.DIPIN_3146497, 0) & entry(ODList.DIPIN_3146497 + 1, 2) & entry(ODList.DIPIN_3146497 + 2, 1) &
            entry(ODList.CompMode, 0) & entry(ODList.CompMode_1, 0) & entry(ODList.CompMode_2, 1) & entry(ODList.Offset + &H200, -55) & "</ODLists>")
        Run(Sub()
                comm.tceCommunication.SelectedTab = comm.tpPreview
                comm.chkPreviewEnable.Checked = True
            End Sub)
        ChooseFile(comm.btnPreviewLoadFile, file)
        Try
            Assert.True(WaitUntil(Function() Not ModuleOfflineReader.offlineEmptyCheck()), "browse")
            Dim inputs = Page(Of SettingInput)("SettingInput")
            Assert.True(WaitUntil(Function() Column(inputs.dgvInput, 3).Count(Function(s) s <> "") = 3))
            Assert.Equal({"Din-A0", "Din-A1", "Din-B0"}, Column(inputs.dgvInput, 0))
            Assert.Equal({"Off", "Home", "Enable"}, Column(inputs.dgvInput, 3))
            Assert.Equal({"False", "False", "True"}, Column(inputs.dgvInput, 2))
            Dim comparators = Page(Of SettingPC)("SettingPC")
            Assert.True(WaitUntil(Function() Run(Function() comparators.txtOffset_2.Text) = "-55"))
            Assert.True(Run(Function() comparators.txtOffset_2.Enabled AndAlso comparators.cbbCompareMode_2.SelectedIndex = 1))
        Finally
            Page(Of Communication)("Communication")
            Run(Sub()
                    comm.chkPreviewEnable.Checked = False
                    comm.tceCommunication.SelectedTab = comm.tpRS232
                End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Points 0, 1000 (error 10) and 2000 counts convert to a spacing of 256 counts, linearly
    ''' interpolated, rounded, ending on zero; Apply fills SettingEM's grid with them.
    ''' </summary>
    <Fact>
    Public Sub ConvertToolConvertsPointsAndApplyFillsTheErrorMap()
        Dim em = ErrorMapInCounts()
        Dim tool = ConvertTool(em)
        Commit(tool.TxtBox_nonBinaryInterv, "1000")
        Commit(tool.TxtBox_Points, "3")
        Edit(tool.dgvUserDefine, 1, 2, "10")
        Run(Sub() tool.btnConvert.PerformClick())
        Assert.Equal({"0", "256", "512", "768", "1024", "1280", "1536", "1792"}, Column(tool.dgvConverted, 1))
        Assert.Equal({"0", "3", "5", "8", "10", "7", "5", "0"}, Column(tool.dgvConverted, 2))
        Run(Sub() tool.btnApply.PerformClick())
        Assert.False(Run(Function() tool.Visible))
        Assert.Equal({"0", "8", "8"}, Run(Function() {em.TxtBox_Start.Text, em.TxtBox_Interv.Text, em.TxtBox_Points.Text}))
        Assert.Equal({"0", "3", "5", "8", "10", "7", "5", "0"}, Column(em.DataGridView_ErrMap, 2))
    End Sub

    ''' <summary>
    ''' Save writes the points to a .txt and Load reads them back into a reopened tool.
    ''' </summary>
    <Fact>
    Public Sub ConvertToolSavesAndLoadsItsPoints()
        Dim file = Path.Combine(Dir, "errormap.txt")
        Dim tool = ConvertTool(ErrorMapInCounts())
        Commit(tool.TxtBox_Start, "100")
        Commit(tool.TxtBox_nonBinaryInterv, "10")
        Commit(tool.TxtBox_Points, "4")
        Edit(tool.dgvUserDefine, 2, 2, "-7")
        ChooseFile(tool.btnSave, file)
        Assert.True(WaitUntil(Function() IO.File.Exists(file)))
        Commit(tool.TxtBox_Points, "2")
        ChooseFile(tool.btnLoad, file)
        Assert.True(WaitUntil(Function() Run(Function() tool.dgvUserDefine.RowCount) = 4))
        Assert.Equal({"100", "110", "120", "130"}, Column(tool.dgvUserDefine, 1))
        Assert.Equal({"0", "0", "-7", "0"}, Column(tool.dgvUserDefine, 2))
        Run(Sub() tool.Close())
    End Sub

    ''' <summary>
    ''' Write sends the grid to the drive's table, which Read shows back after the grid changed.
    ''' </summary>
    <Fact>
    Public Sub ErrorMapWritesTheTableToTheDriveAndReadsItBack()
        Connect()
        Dim em = ErrorMapInCounts()
        Commit(em.TxtBox_Start, "64")
        Commit(em.TxtBox_Interv, "4")
        Commit(em.TxtBox_Points, "3")
        Edit(em.DataGridView_ErrMap, 1, 2, "5")
        Run(Sub() em.btnWrite.PerformClick())
        Assert.True(WaitUntil(Function() CType(Drive(ODList.EMTable_SystemMemory), Byte())(12 + 4) = 64 + 16 + 5), "written")
        Commit(em.TxtBox_Points, "2")
        Run(Sub() em.btnRead.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() em.DataGridView_ErrMap.RowCount) = 3), "read")
        Assert.Equal({"64", "4"}, Run(Function() {em.TxtBox_Start.Text, em.TxtBox_Interv.Text}))
        Assert.Equal({"64", "80", "96"}, Column(em.DataGridView_ErrMap, 1))
        Assert.Equal({"0", "5", "0"}, Column(em.DataGridView_ErrMap, 2))
    End Sub

End Class
