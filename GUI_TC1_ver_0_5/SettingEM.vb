Public Class SettingEM
    Implements IActivate

#Region "IActivate"
    Public Sub ReActivate() Implements IActivate.ReActivate
        ShowErrChart()
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
    End Sub

    ''' <summary>
    ''' Refills both unit lists with counts and the current position unit, then rebuilds the grid.
    ''' SettingMT calls it after the motor type, and with it the position unit, changes.
    ''' </summary>
    Public Sub Initialize() Implements IActivate.Initialize
        For Each cbb As ComboBox In {CboBox_PosUnit, CboBox_ErrUnit}
            cbb.Items.Clear()
            cbb.Items.Add(UnitShowing_Position(UnitType.count))
            If UnitStr_P <> UnitShowing_Position(UnitType.count) Then cbb.Items.Add(UnitStr_P)
            cbb.SelectedIndex = cbb.Items.Count - 1
        Next
        TextBox_Keypress(TxtBox_Points, Nothing)
    End Sub
#End Region

    Private Sub SettingEM_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        TextBoxBinder(TxtBox_Start, Sub() TextBox_Keypress(TxtBox_Start, Nothing), True, True, Integer.MinValue, Integer.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(TxtBox_Interv, Sub() TextBox_Keypress(TxtBox_Interv, Nothing), False, False, 0, 30, Nothing, "NaN", False)
        TextBoxBinder(TxtBox_Points, Sub() TextBox_Keypress(TxtBox_Points, Nothing), False, False, 2, 256, Nothing, "NaN", False)
    End Sub

    ''' <summary>
    ''' Index 0 turns the position unit into counts, index 1 the error unit. "cnt" gives 1.
    ''' </summary>
    Public Sub getPosErrMultipler(ByRef multipler() As Single)
        multipler = New Single(1) {}
        multipler(0) = IIf(ComboboxCurrentText(CboBox_PosUnit) = UnitShowing_Position(UnitType.count), 1, UnitToCnt_P)
        multipler(1) = IIf(ComboboxCurrentText(CboBox_ErrUnit) = UnitShowing_Position(UnitType.count), 1, UnitToCnt_P)
    End Sub

    ''' <summary>
    ''' Rows lie 2 ^ TxtBox_Interv counts apart from TxtBox_Start, shown in the position unit. A new
    ''' point count rebuilds the grid with zero errors; a new start, interval or unit only moves
    ''' the positions and keeps the errors. SettingEM_ConvertTool calls it before filling the rows.
    ''' </summary>
    Public Sub TextBox_Keypress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim pointCount As Integer = CInt(Val(TxtBox_Points.Text))
        Dim start As Single = Val(TxtBox_Start.Text)
        Dim multipler() As Single = Nothing
        getPosErrMultipler(multipler)
        Dim interval As Single = (2 ^ Val(TxtBox_Interv.Text)) / multipler(0)

        If sender.Equals(TxtBox_Points) Then
            DataGridViewClear(DataGridView_ErrMap)
            For i As Integer = 0 To pointCount - 1
                DataGridViewAdd(DataGridView_ErrMap, New Object() {i + 1, start + i * interval, 0})
            Next
        Else
            For i As Integer = 0 To DataGridView_ErrMap.RowCount - 1
                DataGridViewCellValue(DataGridView_ErrMap, i, "DataGridViewPosColumn", start + i * interval)
            Next
        End If
        ShowErrChart()
    End Sub

    ''' <summary>
    ''' Draws the error of each grid row over its position.
    ''' </summary>
    Public Sub ShowErrChart()
        chartSeriesClear(Chart_ErrMap, 0)
        For Each row As DataGridViewRow In DataGridView_ErrMap.Rows
            chartSeriesAddXY(Chart_ErrMap, Val(row.Cells("DataGridViewPosColumn").Value), Val(row.Cells("ErrorColumn").Value), 0)
        Next
    End Sub

    Private Sub DataGridView_ErrMap_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_ErrMap.CellEndEdit
        ShowErrChart()
    End Sub

    Private Sub CboBox_PosUnit_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboBox_PosUnit.SelectionChangeCommitted
        TextBox_Keypress(CboBox_PosUnit, Nothing)
    End Sub

    Private Sub btnConvertTool_Click(sender As Object, e As EventArgs) Handles btnConvertTool.Click
        SettingEM_ConvertTool.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' TrialRun's shift move measures the map: it starts at the first row, in counts, and moves one
    ''' spacing of 2 ^ interval counts per step, once per gap between rows.
    ''' </summary>
    Private Sub btnCalibrate_Click(sender As Object, e As EventArgs) Handles btnCalibrate.Click
        Dim multipler() As Single = Nothing
        getPosErrMultipler(multipler)
        TrialRun.calbr_Start = CInt(Val(TxtBox_Start.Text) * multipler(0))
        TrialRun.calbr_Pow = CInt(Val(TxtBox_Interv.Text))
        TrialRun.calbr_Parti = CInt(Val(TxtBox_Points.Text)) - 1
        Main.SelectForm("TrialRun", True)
        ControlVisible(TrialRun.gbCalibr, True)
    End Sub

#Region "Drive table"
    ''' <summary>
    ''' The drive's table image, as ModuleFileIO.EMtableTransfer lays it out: version (the
    ''' ErrorMapping revision) u32, start in counts i32, interval exponent u16, then the point count
    ''' u16 (the last index up to revision 2), and from offset 12 one i32 error in counts a point
    ''' (up to revision 2 the absolute position plus the error), 256 at most: 1036 bytes, which travel
    ''' as 17 blocks of 64.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Reads the table from the drive behind the progress bar, which has no cancel for this page.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        If Not agent.IsConnected Then Return
        AddHandler ModuleBigData.BigDataProgress, AddressOf TableProgress
        AddHandler ModuleBigData.EMTableData, AddressOf TableRead
        ShowProgress(Me, "Reading Error Map")
        ModuleBigData.Start_AskEMTable(New ModuleBigData.BigDataParam With {.DataCnt = 12 + 4 * 256})
    End Sub

    Private Sub TableProgress(percent As Integer)
        UpdateProgress(Me, percent)
    End Sub

    ''' <summary>
    ''' Shows a table read from the drive: start, interval and points, then the errors in the grid.
    ''' A version of 0 or all ones is no table, and the page stays as it is.
    ''' </summary>
    Private Sub TableRead(image As Byte())
        RemoveHandler ModuleBigData.BigDataProgress, AddressOf TableProgress
        RemoveHandler ModuleBigData.EMTableData, AddressOf TableRead
        CloseProgress(Me)
        Dim version As UInteger = BitConverter.ToUInt32(image, 0)
        If version = 0 OrElse version = UInteger.MaxValue Then Return
        Dim multipler() As Single = Nothing
        getPosErrMultipler(multipler)
        Dim start As Integer = BitConverter.ToInt32(image, 4)
        Dim power As Integer = BitConverter.ToUInt16(image, 8)
        Dim count As Integer = BitConverter.ToUInt16(image, 10) + IIf(version <= 2, 1, 0)
        ControlText(TxtBox_Start, start / multipler(0))
        ControlText(TxtBox_Interv, power)
        ControlText(TxtBox_Points, count)
        Invoke(New Action(Sub() TextBox_Keypress(TxtBox_Points, Nothing)))
        For i As Integer = 0 To count - 1
            Dim err As Integer = BitConverter.ToInt32(image, 12 + 4 * i)
            If version <= 2 Then err -= start + CInt(i * 2 ^ power)
            DataGridViewCellValue(DataGridView_ErrMap, i, "ErrorColumn", err / multipler(1))
        Next
        Invoke(New Action(AddressOf ShowErrChart))
    End Sub

    ''' <summary>
    ''' Writes the grid to the drive in its own ErrorMapping revision, then the Save_EMTable task
    ''' stores it, as loading a configuration file does.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim multipler() As Single = Nothing
        getPosErrMultipler(multipler)
        Dim version As UInteger = Revisions.ErrorMapping
        Dim start As Integer = CInt(Val(TxtBox_Start.Text) * multipler(0))
        Dim power As Integer = CInt(Val(TxtBox_Interv.Text))
        Dim count As Integer = DataGridView_ErrMap.RowCount
        Dim image(17 * 64 - 1) As Byte
        BitConverter.GetBytes(version).CopyTo(image, 0)
        BitConverter.GetBytes(start).CopyTo(image, 4)
        BitConverter.GetBytes(CUShort(power)).CopyTo(image, 8)
        BitConverter.GetBytes(CUShort(IIf(version <= 2, count - 1, count))).CopyTo(image, 10)
        For i As Integer = 0 To count - 1
            Dim err As Integer = CInt(Val(DataGridView_ErrMap.Rows(i).Cells("ErrorColumn").Value) * multipler(1))
            If version <= 2 Then err += start + CInt(i * 2 ^ power)
            BitConverter.GetBytes(err).CopyTo(image, 12 + 4 * i)
        Next
        For k As Integer = 0 To 16
            agent.Write(CType(ODList.SystemMemory_Message + k, ODList), image.Skip(k * 64).Take(64).ToArray(), False)
        Next
        ModuleProtoThread.ExecuteTask(ModuleProtoThread.PT_Func_List.Save_EMTable)
    End Sub
#End Region

End Class
