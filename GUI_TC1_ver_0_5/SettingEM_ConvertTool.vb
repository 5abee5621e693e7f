' Converts an error map entered at an arbitrary position interval into one sampled at a
' power-of-two spacing in counts, then hands the result to the SettingEM form. User points are
' held twice and kept in step: in the dgvUserDefine grid in display units, and in OriPointArray in
' counts with positions measured from the start. The two multipliers in CurrentUnitToCount convert
' between them. CalConvertPoint reads OriPointArray, fills NewList, dgvConverted and chart series
' 1, and sets convertBool; any change to the point layout clears convertBool, and btnApply refuses
' to run without it. Load and save use a line-oriented text file that btnSave writes and btnLoad
' reads back in the same order.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Public Class SettingEM_ConvertTool
    ''' <summary>
    ''' Written as ConvertRevision by btnSave; btnLoad rejects files whose revision is below 1.
    ''' </summary>
    Const ConvertToolRevision As Integer = 1
    ''' <summary>
    ''' The main form's error map grid; btnApply writes the converted rows into it by column name.
    ''' </summary>
    Dim EmDgv As DataGridView
    ''' <summary>
    ''' Shared start value: CalConvertPoint stores it in counts, while Load, the redraw and
    ''' ShowErrChart store it in display units, so each user reassigns it before reading.
    ''' </summary>
    Private start As Single = 0
    Private Interval As Single = 0
    ''' <summary>
    ''' Filled by SettingEM.getPosErrMultipler; index 0 scales positions and index 1 scales errors
    ''' from display units to counts, and dividing by them converts back.
    ''' </summary>
    Private CurrentUnitToCount() As Single
    ''' <summary>
    ''' User points in counts, with positions measured from the start; its length must match the
    ''' dgvUserDefine row count because ShowErrChart and the redraw both index it by grid row.
    ''' </summary>
    Private OriPointArray() As ErrMapBinder
    ''' <summary>
    ''' Result of the last conversion in counts, with positions that include the start; the chart
    ''' hover handler maps between the two series through it.
    ''' </summary>
    Private NewList As New List(Of ErrMapBinder)
    ''' <summary>
    ''' After a conversion this holds the exponent of the chosen spacing 2^power; btnApply writes it
    ''' to the main form's interval box, and converted-grid edits are bounded by it.
    ''' </summary>
    Private power As Integer    '計算轉換後總點數所另外需要的變數
    ''' <summary>
    ''' True only after a successful conversion; cleared whenever the user point layout is rebuilt.
    ''' </summary>
    Private convertBool As Boolean = False
    ''' <summary>
    ''' Holds a user-grid cell's value from before an edit so CellEndEdit can restore it on bad
    ''' input.
    ''' </summary>
    Private UserDefineCellTempValue As Single = 0   '利用暫存判斷使用者是否有輸入
    ''' <summary>
    ''' Same pre-edit value store, for the converted grid.
    ''' </summary>
    Private ConvertedCellTempValue As Single = 0

    ''' <summary>
    ''' Resets the form to a two-point map with zero errors, binds the three input boxes with the
    ''' ranges passed here, then labels headers and axes with the main form's current units.
    ''' </summary>
    Private Sub SettingEM_ConvertTool_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Must come first: every later conversion between units and counts multiplies or divides
        ' by these two values.
        SettingEM.getPosErrMultipler(CurrentUnitToCount)
        convertBool = False

        ' The two default points at counts 0 and 1 with zero error keep OriPointArray the same
        ' length as the two grid rows added below.
        ReDim OriPointArray(1)
        OriPointArray(0) = New ErrMapBinder(0, 0)
        OriPointArray(1) = New ErrMapBinder(1, 0)
        DataGridViewClear(dgvUserDefine)
        DataGridViewClear(dgvConverted)
        chartSeriesClear(ChartView, 0)
        chartSeriesClear(ChartView, 1)
        ControlText(TxtBox_Start, 0)
        ControlText(TxtBox_Points, 2)
        ControlText(TxtBox_nonBinaryInterv, 2)

        ' Each box re-runs TextBox_Keypress with itself as caller, so point-count edits rebuild
        ' the grid while start or interval edits only shift positions.
        TextBoxBinder(TxtBox_Start, Sub() TextBox_Keypress(TxtBox_Start, Nothing), True, True, Integer.MinValue, Integer.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(TxtBox_nonBinaryInterv, Sub() TextBox_Keypress(TxtBox_nonBinaryInterv, Nothing), False, True, 1, Integer.MaxValue, Nothing, "NaN", False)
        TextBoxBinder(TxtBox_Points, Sub() TextBox_Keypress(TxtBox_Points, Nothing), False, False, 2, 255, Nothing, "NaN", False)

        DataGridViewAdd(dgvUserDefine, 1, 0, 0)
        DataGridViewAdd(dgvUserDefine, 2, 1, 0)
        EmDgv = SettingEM.DataGridView_ErrMap
        Interval = TxtBox_nonBinaryInterv.Text
        ControlText(Lab_ErrMpStart, ComboboxCurrentText(SettingEM.CboBox_PosUnit))
        ControlText(Lab_ErrMapInterv, ComboboxCurrentText(SettingEM.CboBox_PosUnit))
        DataGridViewHeaderText(dgvUserDefine, 1, "Position (" & ComboboxCurrentText(SettingEM.CboBox_PosUnit) & ") ")
        DataGridViewHeaderText(dgvConverted, 1, "Position (" & ComboboxCurrentText(SettingEM.CboBox_PosUnit) & ") ")
        chartSetAxisXTitle(ChartView, 0, "Position (" & ComboboxCurrentText(SettingEM.CboBox_PosUnit) & ") ")
        DataGridViewHeaderText(dgvUserDefine, 2, "Error (" & ComboboxCurrentText(SettingEM.CboBox_ErrUnit) & ") ")
        DataGridViewHeaderText(dgvConverted, 2, "Error (" & ComboboxCurrentText(SettingEM.CboBox_ErrUnit) & ") ")
        chartSetAxisYTitle(ChartView, 0, "Error (" & ComboboxCurrentText(SettingEM.CboBox_ErrUnit) & ") ")
        ShowErrChart()
    End Sub

    ''' <summary>
    ''' Resamples the user map at spacings of 2^power counts, trying successively smaller powers,
    ''' and keeps the candidate whose mean rounding deviation is smallest.
    ''' </summary>
    Private Sub CalConvertPoint()
        '檢查是否有點數大於間隔
        For i As Integer = 0 To dgvUserDefine.Rows.Count - 1
            ' The limit is the interval in counts re-expressed in error units, so an error's count
            ' value must stay below the interval's count value; e.g. interval 2, position
            ' multiplier 1000 and error multiplier 100 give a limit of 20.
            If Math.Abs(Val(dgvUserDefine.Rows(i).Cells(2).Value)) >= Val(TxtBox_nonBinaryInterv.Text) * CurrentUnitToCount(0) / CurrentUnitToCount(1) Then
                ShowWarning(Me, "The absolute value of error column should be smaller than the interval. ", True, "Warning")
                Return
            End If
        Next
        Dim intervalCount As Integer = CInt(TxtBox_nonBinaryInterv.Text * CurrentUnitToCount(0))
        Dim Num As Integer = 0

        Dim eachBlocklist As New List(Of List(Of ErrMapBinder))
        Dim RangeStdDerList As New List(Of Single)
        ' From here on start is in counts, rounded to two decimals.
        start = Math.Round(Val(TxtBox_Start.Text) * CurrentUnitToCount(0), 2)
        ' A non-integer base-2 log means the interval is not a power of two, and the first
        ' candidate becomes floor(log2(interval/2)); e.g. 1000 counts gives log2(500) = 8.97, so
        ' power 8 and spacing 256. A whole-number log is used as it is.
        If (Math.Log(intervalCount) / Math.Log(2)).ToString().Contains(".") Then
            power = Math.Floor(Math.Log(intervalCount / 2) / Math.Log(2))
            If power <= 0 Then
                power = 0
            End If
        Else
            power = Math.Log(intervalCount) / Math.Log(2)
        End If
        chartSeriesClear(ChartView, 1)
        DataGridViewClear(dgvConverted)
        NewList.Clear()
        NewList.Add(New ErrMapBinder(start + 0.0, 0.0))
        chartSeriesAddXY(ChartView, start + 0.0F, 0, 1)
        Dim k As Integer = 1
        ' Each pass builds one candidate at spacing Num = 2^power and then lowers power by one, so
        ' candidates get denser until power 1 is done or one exceeds 255 points.
        Do
            Dim accumError As Single = 0.0F
            Dim BlockStoreList As New List(Of ErrMapBinder)
            ' Every candidate starts with a zero-error point at the start position.
            BlockStoreList.Add(New ErrMapBinder(start + 0.0, 0.0))
            Num = CInt(2 ^ power)
            ' k counts grid steps across all segments, so the point at list index j sits at start
            ' + Num*j; the end-point fix after the loop relies on this.
            k = 1
            For i As Integer = 0 To OriPointArray.Length - 2
                ' Slope of the segment between original points i and i+1, in error counts per
                ' position count; a zero or negative span is forced to slope 0 on the next lines.
                Dim ErrBlockSlope As Single = (OriPointArray(i + 1).ErrorCount - OriPointArray(i).ErrorCount) / (OriPointArray(i + 1).position - OriPointArray(i).position)
                If OriPointArray(i + 1).position - OriPointArray(i).position <= 0.0F Then
                    ErrBlockSlope = 0.0F
                End If
                ' Runs at least once per segment, so a segment shorter than Num still emits one
                ' point, extrapolated along its slope.
                Do
                    ' Linear interpolation: point i at 0 with error 0 and point i+1 at 1000 with
                    ' error 10 give slope 0.01, so at Num*k = 256 the error is 2.56.
                    Dim AfterError As Single = (Num * k - OriPointArray(i).position) * ErrBlockSlope
                    Dim SumBlockError As Single = OriPointArray(i).ErrorCount + AfterError
                    '四捨五入判斷
                    If SumBlockError.ToString().Contains(".") AndAlso SumBlockError > 0 Then
                        ' Only the tenths digit decides: 2.56 gives 25.6 Mod 10 = 5.6 > 5 and
                        ' rounds up to 3, while 2.5 gives exactly 5 and rounds down to 2.
                        If Math.Abs(SumBlockError * 10 Mod 10) > 5 Then
                            SumBlockError = Math.Ceiling(SumBlockError)
                        Else
                            SumBlockError = Math.Floor(SumBlockError)
                        End If
                    ElseIf SumBlockError.ToString().Contains(".") AndAlso SumBlockError < 0 Then
                        ' Negative mirror of the rule above: -2.3 has tenths 3 < 5 and goes to -2,
                        ' while -2.5 and -2.7 both go to -3.
                        If Math.Abs(SumBlockError * 10 Mod 10) < 5 Then
                            SumBlockError = Math.Ceiling(SumBlockError)
                        Else
                            SumBlockError = Math.Floor(SumBlockError)
                        End If
                    End If
                    ' Clamps so the magnitude stays below the spacing: with Num = 256 an error of
                    ' 300 becomes 255 and -300 becomes -255.
                    If SumBlockError >= Num Then
                        SumBlockError = Num - 1
                    ElseIf SumBlockError <= -Num Then
                        SumBlockError = -Num + 1
                    End If
                    ' Adds how far the stored error's magnitude is from the unrounded interpolated
                    ' one; divided by the point count below, this scores the candidate.
                    accumError = accumError + Math.Abs(Math.Abs(SumBlockError) - Math.Abs(OriPointArray(i).ErrorCount + AfterError))
                    BlockStoreList.Add(New ErrMapBinder(start + Num * k, SumBlockError))
                    k = k + 1
                Loop While Not (Num * k > OriPointArray(i + 1).position)  '相同區塊直到不滿足內迴圈條件
            Next
            ' More than 255 points rejects the candidate. If none has been kept yet, even the
            ' widest spacing is too dense and the conversion aborts; otherwise the earlier
            ' candidates are compared.
            If BlockStoreList.Count > 255 Then
                If eachBlocklist.Count = 0 Then
                    ShowWarning(Me, "Too much points to convert.", True, "Warning")
                    Return
                End If
                Exit Do
            End If
            eachBlocklist.Add(BlockStoreList)
            RangeStdDerList.Add(accumError / BlockStoreList.Count)
            ' Both branches decrement power, so after the loop power is one below the last kept
            ' candidate's power.
            If power - 1 >= 1 Then
                power -= 1
            Else
                power -= 1
                Exit Do
            End If
        Loop
        '將每個list加進來比較
        NewList.AddRange(eachBlocklist(0).ToArray)
        ' Finds the first candidate with the smallest mean deviation; strict < keeps the earlier,
        ' wider spacing on ties.
        Dim StdDerMinor As Integer = 0
        Dim StdDer As Single = RangeStdDerList(0)
        For i As Integer = 1 To RangeStdDerList.Count - 1
            If RangeStdDerList(i) < StdDer Then
                StdDer = RangeStdDerList(i)
                StdDerMinor = i
            End If
        Next
        ' Recovers the chosen exponent: candidate j was built at first power minus j, and power
        ' now equals first power minus the candidate count. Candidates at 8, 7 and 6 leave power
        ' 5, and picking index 1 gives 5 + 3 - 1 - 1 + 1 = 7.
        power += RangeStdDerList.Count - 1 - StdDerMinor + 1
        Num = CInt(2 ^ power)
        NewList.Clear()
        NewList.AddRange(eachBlocklist(StdDerMinor).ToArray)
        ' The final point must carry zero error; its position start + Num*(Count-1) is kept and
        ' the error is replaced with 0.
        If NewList.Last.ErrorCount <> 0.0F Then
            NewList.RemoveAt(NewList.Count - 1)
            NewList.Add(New ErrMapBinder(start + Num * (eachBlocklist(StdDerMinor).Count - 1), 0.0))
        End If
        For i As Integer = 0 To NewList.Count - 1
            ' Positions are divided back to display units and rounded to two decimals; errors are
            ' divided by the error multiplier.
            chartSeriesAddXY(ChartView, Math.Round((NewList(i).position / CurrentUnitToCount(0)), 2), NewList(i).ErrorCount / CurrentUnitToCount(1), 1)
            DataGridViewAdd(dgvConverted, i + 1, Math.Round(NewList(i).position / CurrentUnitToCount(0), 2), NewList(i).ErrorCount / CurrentUnitToCount(1))
        Next
        convertBool = True
    End Sub


    ''' <summary>
    ''' Copies the converted grid into the main form after passing it the exponent, row count and
    ''' start, then redraws the main chart and closes this tool.
    ''' </summary>
    Private Sub btnApply_Click(sender As System.Object, e As System.EventArgs) Handles btnApply.Click
        If convertBool = False Then
            ShowWarning(Me, "No data to apply.", True, "Warning")
            Return
        End If
        ' Rows beyond 256 stop the apply before the main form is touched.
        If dgvConverted.RowCount - 1 > 255 Then
            ShowWarning(Me, "Too much points to apply.", True, "Warning")
            Return
        End If

        chartVisible(SettingEM.Chart_ErrMap, True)
        ' The main form's interval box receives the exponent power, not a distance.
        ControlText(SettingEM.TxtBox_Interv, power)
        ControlText(SettingEM.TxtBox_Points, dgvConverted.RowCount)
        ControlText(SettingEM.TxtBox_Start, TxtBox_Start.Text)
        ' Runs the main form's point-count handler once the three boxes are set, before the rows
        ' are written into EmDgv.
        SettingEM.TextBox_Keypress(SettingEM.TxtBox_Points, Nothing)
        Thread.Sleep(100)
        For i As Integer = 0 To dgvConverted.RowCount - 1
            ' Each row is cloned and its values copied; columns 1 and 2 then go into the main
            ' grid's position and error columns, with row numbers restarting at 1.
            Dim temp As DataGridViewRow = CType(dgvConverted.Rows(i).Clone, DataGridViewRow)
            For j As Integer = 0 To dgvConverted.Columns.Count - 1
                temp.Cells(j).Value = dgvConverted.Rows(i).Cells(j).Value
            Next

            DataGridViewCellValue(EmDgv, i, "DataGridViewNumberColumn", (i + 1))
            DataGridViewCellValue(EmDgv, i, "DataGridViewPosColumn", temp.Cells(1).Value)
            DataGridViewCellValue(EmDgv, i, "ErrorColumn", temp.Cells(2).Value)
        Next
        Thread.Sleep(100)
        SettingEM.ShowErrChart()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads a file in btnSave's layout: a fixed first line, then revision, position-unit and
    ''' error-unit lines, each checked only when its key is present. These are followed by a
    ''' BinaryBase flag, start, interval, point count and one error per line.
    ''' </summary>
    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad.Click
        Dim ld As New OpenFileDialog
        ld.Filter = "txt files (*.txt)|*.txt"
        ld.RestoreDirectory = True
        If ld.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim line As String = ""
            Dim FileReadFormat() As String
            Dim isBinary As Boolean = False
            Using sr As New System.IO.StreamReader(ld.FileName)
                line = sr.ReadLine
                ' Any other first line aborts before the form is changed.
                If line <> "File=ErrorMappingConvertFile" Then
                    ShowWarning(Me, "Wrong format.", True, "Error Mapping")
                    Exit Sub
                End If
                line = sr.ReadLine
                If line.Contains("ConvertRevision") = True Then
                    FileReadFormat = line.Split("=")
                    If Val(FileReadFormat(1)) < 1 Then
                        ShowWarning(Me, "File revision mismatch.", True, "Error Mapping")
                        Exit Sub
                    End If
                End If
                line = sr.ReadLine
                If line.Contains("PositionUnit") = True Then
                    FileReadFormat = line.Split("=")
                    If FileReadFormat(1) <> ComboboxCurrentText(SettingEM.CboBox_PosUnit) Then
                        ShowWarning(Me, "Position unit mismatch.", True, "Error Mapping")
                        Exit Sub
                    End If
                End If
                line = sr.ReadLine
                If line.Contains("ErrorUnit") = True Then
                    FileReadFormat = line.Split("=")
                    If FileReadFormat(1) <> ComboboxCurrentText(SettingEM.CboBox_ErrUnit) Then
                        ShowWarning(Me, "Error unit mismatch.", True, "Error Mapping")
                        Exit Sub
                    End If
                End If
                line = sr.ReadLine
                FileReadFormat = line.Split("=")
                ' Files marked BinaryBase=True are refused here and must be opened in the main
                ' form.
                isBinary = IIf(FileReadFormat(1) = "True", True, False)
                If isBinary = True Then
                    ShowWarning(Me, "Convert tool can't open this file." & vbNewLine _
                                & "Please open it in main form.", True, "Error Mapping")
                    Exit Sub

                End If
                line = sr.ReadLine
                FileReadFormat = line.Split("=")


                ' Here start holds the start in display units, matching how grid positions are
                ' built below.
                start = (FileReadFormat(1))
                ControlText(TxtBox_Start, FileReadFormat(1))

                line = sr.ReadLine()
                FileReadFormat = line.Split("=")
                ' This local Interval hides the field of the same name for the rest of the block.
                Dim Interval As Single = FileReadFormat(1)
                ControlText(TxtBox_nonBinaryInterv, FileReadFormat(1))

                line = sr.ReadLine()
                FileReadFormat = line.Split("=")
                ControlText(TxtBox_Points, FileReadFormat(1))
                ' ReDim below sizes OriPointArray to this count, the same number of rows the loop
                ' adds, keeping grid and array in step.
                Dim PointCount As UInt16 = FileReadFormat(1)
                chartSeriesClear(ChartView, 1)
                ' A newly loaded map discards any previous conversion.
                convertBool = False
                DataGridViewClear(dgvConverted)
                DataGridViewClear(dgvUserDefine)
                ReDim OriPointArray(PointCount - 1)
                For i As Integer = 0 To PointCount - 1
                    line = sr.ReadLine()
                    ' Grid rows get position start + i*Interval in display units plus the raw
                    ' error text; the array stores i*Interval in counts, measured from start, and
                    ' the error in counts.
                    Dim NewDgvList() As Object = {(i + 1), start + i * Interval, line}
                    DataGridViewAdd(dgvUserDefine, NewDgvList)
                    OriPointArray(i) = New ErrMapBinder((i * Interval * CurrentUnitToCount(0)), CSng(line * CurrentUnitToCount(1)))
                Next
                ShowErrChart()
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Writes the header in the order btnLoad reads it, with BinaryBase=False, followed only by the
    ''' error column; positions are not stored because they follow from StartCount and Interval.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim sd As New SaveFileDialog
        sd.Filter = "txt files (*.txt)|*.txt"
        sd.FileName = "ErrorMappingFile"
        sd.RestoreDirectory = True
        If sd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sw As New System.IO.StreamWriter(sd.FileName, False)
            Dim line As String = ""
            '檔頭資訊
            sw.WriteLine("File=ErrorMappingConvertFile")
            sw.WriteLine("ConvertRevision=" & ConvertToolRevision)
            sw.WriteLine("PositionUnit=" & SettingEM.CboBox_PosUnit.SelectedItem)
            sw.WriteLine("ErrorUnit=" & SettingEM.CboBox_ErrUnit.SelectedItem)

            sw.WriteLine("BinaryBase=False")
            sw.WriteLine("StartCount=" & TxtBox_Start.Text)
            sw.WriteLine("Interval=" & TxtBox_nonBinaryInterv.Text)
            sw.WriteLine("PointCount=" & dgvUserDefine.Rows.Count)
            For i As Integer = 0 To dgvUserDefine.Rows.Count - 1
                sw.WriteLine(dgvUserDefine.Rows(i).Cells(2).Value)
            Next
            sw.Close()
            sw.Dispose()
        End If

    End Sub

    Private Sub btnConvert_Click(sender As System.Object, e As System.EventArgs) Handles btnConvert.Click
        CalConvertPoint()
    End Sub

    ''' <summary>
    ''' Blocks editing the first or last row while its error cell holds "0"; the test reads column 2
    ''' whichever column is being edited.
    ''' </summary>
    Private Sub dgvUserDefine_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvUserDefine.CellBeginEdit
        If dgvUserDefine.CurrentRow.Index = 0 And dgvUserDefine.CurrentRow.Cells(2).Value = "0" Then
            e.Cancel = True
        End If
        If dgvUserDefine.CurrentRow.Index = dgvUserDefine.RowCount - 1 _
            AndAlso dgvUserDefine.CurrentRow.Cells(2).Value = "0" Then
            e.Cancel = True
        End If
        ' Saved so CellEndEdit can restore the cell if the new value is rejected.
        UserDefineCellTempValue = dgvUserDefine.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

        ' Greys the first and last error cells, the end points kept at zero.
        If dgvUserDefine.Rows.Count > 0 Then
            dgvUserDefine.Rows(0).Cells(2).Style.ForeColor = Color.DarkGray
            dgvUserDefine.Rows(dgvUserDefine.RowCount - 1).Cells(2).Style.ForeColor = Color.DarkGray
        End If
    End Sub


    ''' <summary>
    ''' Runs on every CellEnter: rebuilds OriPointArray in place from the grid, converting positions
    ''' to counts measured from the start and errors to counts, then redraws series 0; a non-numeric
    ''' error stops the rebuild at that row.
    ''' </summary>
    Private Sub dgvUserDefine_DataRedraw(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUserDefine.CellEnter
        chartSeriesClear(ChartView, 0)
        start = Val(TxtBox_Start.Text)
        For i As Integer = 0 To dgvUserDefine.RowCount - 1
            Dim temp As DataGridViewRow = CType(dgvUserDefine.Rows(i).Clone, DataGridViewRow)
            For j As Integer = 0 To dgvUserDefine.Columns.Count - 1
                temp.Cells(j).Value = dgvUserDefine.Rows(i).Cells(j).Value
            Next
            If Not IsNumeric(temp.Cells(2).Value) Then
                ShowWarning(Me, "Invalid value", True, "Warning")
                Return
            End If

            ' setValue on an array element changes it in place, since array elements of a
            ' structure type are variables.
            OriPointArray(i).setValue((temp.Cells(1).Value - start) * CurrentUnitToCount(0), (temp.Cells(2).Value * CurrentUnitToCount(1)))
        Next
        ShowErrChart()
    End Sub

    Private Sub dgvUserDefine_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUserDefine.CellEndEdit
        ' Restores the saved value when the entry is non-numeric or its magnitude reaches the same
        ' interval-derived limit CalConvertPoint checks.
        If Not IsNumeric(dgvUserDefine.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) OrElse Math.Abs(Val(dgvUserDefine.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) >= CDbl(TxtBox_nonBinaryInterv.Text) * CurrentUnitToCount(0) / CurrentUnitToCount(1) Then
            dgvUserDefine.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = UserDefineCellTempValue
        End If
        ' Edits on the last row call the rebuild directly so OriPointArray and the chart pick them
        ' up.
        If dgvUserDefine.CurrentRow.Index = dgvUserDefine.Rows.Count - 1 Then
            dgvUserDefine_DataRedraw(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same end-point locking, value saving and greying as the user grid, applied to the converted
    ''' table.
    ''' </summary>
    Private Sub dgvConverted_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvConverted.CellBeginEdit
        If dgvConverted.CurrentRow.Index = 0 And dgvConverted.CurrentRow.Cells(2).Value = "0" Then
            e.Cancel = True
        End If
        If dgvConverted.CurrentRow.Index = dgvConverted.RowCount - 1 _
            AndAlso dgvConverted.CurrentRow.Cells(2).Value = "0" Then
            e.Cancel = True
        End If
        ConvertedCellTempValue = dgvConverted.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

        If dgvConverted.Rows.Count > 0 Then
            dgvConverted.Rows(0).Cells(2).Style.ForeColor = Color.DarkGray
            dgvConverted.Rows(dgvConverted.RowCount - 1).Cells(2).Style.ForeColor = Color.DarkGray
        End If
    End Sub
    ''' <summary>
    ''' Only redraws series 1 from the grid; edits here change what btnApply copies but never
    ''' NewList.
    ''' </summary>
    Private Sub dgvConverted_DataRedraw(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvConverted.CellEnter
        ShowConvertChart()
    End Sub

    Private Sub dgvConverted_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvConverted.CellEndEdit
        ' A converted error must stay below 2^power counts, the bound the clamp in CalConvertPoint
        ' enforces; power 8 with error multiplier 100 allows magnitudes below 2.56.
        If Not IsNumeric(dgvConverted.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) OrElse Math.Abs(Val(dgvConverted.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) * CurrentUnitToCount(1) >= (2 ^ power) Then
            dgvConverted.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ConvertedCellTempValue
        End If
        If dgvConverted.CurrentRow.Index = dgvConverted.Rows.Count - 1 Then
            dgvConverted_DataRedraw(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Hovering a point of either series shows a callout on it and on the matching point of the
    ''' other series, using annotation slot 0 for the original (blue) and slot 1 for the converted
    ''' (red); inactive until a conversion exists.
    ''' </summary>
    Private Sub ChartView_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ChartView.MouseMove
        If Not convertBool Then
            Return
        End If
        Dim result As HitTestResult
        result = ChartView.HitTest(e.X, e.Y)
        Dim chartSize As Size = ChartView.Size
        'Display text callout on chart when mouse hovers over data point 
        If result.ChartElementType = ChartElementType.DataPoint Then
            If result.Series.Equals(ChartView.Series(0)) Then
                Dim xVal As Single = CType(ChartView.Series(0).Points(result.PointIndex).XValue, Single)
                Dim yVal As Single = CType(ChartView.Series(0).Points(result.PointIndex).YValues(0), Single)
                Dim pt As System.Drawing.PointF
                Dim calloutText As String
                pt = New System.Drawing.PointF(xVal, yVal)
                calloutText = "(" & xVal.ToString() & " , " & yVal.ToString() & ")"

                ' Initialize annotation
                Dim CurrentCallOutAnnotation As CalloutAnnotation = New CalloutAnnotation()
                With CurrentCallOutAnnotation
                    .AnchorDataPoint = ChartView.Series(0).Points(result.PointIndex)
                    .Text = calloutText
                    .CalloutStyle = CalloutStyle.Rectangle
                    .ForeColor = Color.DodgerBlue
                    .Font = New Font("Tahoma", 10, FontStyle.Bold)
                End With
                ChartView.Annotations(0) = CurrentCallOutAnnotation

                ' Picks i where converted point i+1 is the first at or beyond the hovered x, so
                ' point i is the converted point just before it; stays 0 when none qualifies.
                Dim ConvPoint As Integer = 0
                For i As Integer = 0 To NewList.Count - 2
                    If Math.Round(NewList(i + 1).position / CurrentUnitToCount(0), 2) >= ChartView.Series(0).Points(result.PointIndex).XValue Then
                        ConvPoint = i
                        Exit For
                    End If
                Next

                Dim ConvXVal As Single = CType(ChartView.Series(1).Points(ConvPoint).XValue, Single)
                Dim ConvYVal As Single = CType(ChartView.Series(1).Points(ConvPoint).YValues(0), Single)
                Dim ConvCalloutText As String
                Dim ConvPt As System.Drawing.PointF
                ConvPt = New System.Drawing.PointF(ConvXVal, ConvYVal)
                ConvCalloutText = "(" & ConvXVal.ToString() & " , " & ConvYVal.ToString() & ")"

                ' Initialize annotation
                Dim CurrentCallOutAnnotation2 As CalloutAnnotation = New CalloutAnnotation()
                With CurrentCallOutAnnotation2
                    .AnchorDataPoint = ChartView.Series(1).Points(ConvPoint)
                    .Text = ConvCalloutText
                    .CalloutStyle = CalloutStyle.Rectangle
                    .ForeColor = Color.Red
                    .Font = New Font("Tahoma", 10, FontStyle.Bold)
                End With
                ChartView.Annotations(1) = CurrentCallOutAnnotation2

            ElseIf result.Series.Equals(ChartView.Series(1)) Then
                Dim ConvXVal As Single = CType(ChartView.Series(1).Points(result.PointIndex).XValue, Single)
                Dim ConvYVal As Single = CType(ChartView.Series(1).Points(result.PointIndex).YValues(0), Single)
                Dim ConvCalloutText As String
                Dim ConvPt As System.Drawing.PointF
                ConvPt = New System.Drawing.PointF(ConvXVal, ConvYVal)
                ConvCalloutText = "(" & ConvXVal.ToString() & " , " & ConvYVal.ToString() & ")"

                ' Initialize annotation
                Dim CurrentCallOutAnnotation2 As CalloutAnnotation = New CalloutAnnotation()
                With CurrentCallOutAnnotation2
                    .AnchorDataPoint = ChartView.Series(1).Points(result.PointIndex)
                    .Text = ConvCalloutText
                    .CalloutStyle = CalloutStyle.Rectangle
                    .ForeColor = Color.Red
                    .Font = New Font("Tahoma", 10, FontStyle.Bold)
                End With
                ChartView.Annotations(1) = CurrentCallOutAnnotation2

                ' Finds the first original point, converted to display units and shifted by the
                ' start, at or beyond the hovered x; the last point is the fallback.
                Dim OriPoint As Integer = 0
                For i As Integer = 0 To OriPointArray.Length - 1
                    If i <> OriPointArray.Length - 1 Then
                        If Math.Round(OriPointArray(i).position / CurrentUnitToCount(0) + Val(TxtBox_Start.Text), 2) >= ChartView.Series(1).Points(result.PointIndex).XValue Then
                            OriPoint = i
                            Exit For
                        End If
                    Else
                        OriPoint = OriPointArray.Length - 1
                        Exit For
                    End If
                Next
                Dim tmp = ChartView.Series(0).Points(OriPoint).XValue.ToString()
                Dim xVal As Single = CType(ChartView.Series(0).Points(OriPoint).XValue, Single)
                Dim yVal As Single = CType(ChartView.Series(0).Points(OriPoint).YValues(0), Single)
                Dim pt As System.Drawing.PointF
                Dim calloutText As String
                pt = New System.Drawing.PointF(xVal, yVal)
                calloutText = "(" & xVal.ToString() & " , " & yVal.ToString() & ")"

                ' Initialize annotation
                Dim CurrentCallOutAnnotation As CalloutAnnotation = New CalloutAnnotation()
                With CurrentCallOutAnnotation
                    .AnchorDataPoint = ChartView.Series(0).Points(OriPoint)
                    .Text = calloutText
                    .CalloutStyle = CalloutStyle.Rectangle
                    .ForeColor = Color.DodgerBlue
                    .Font = New Font("Tahoma", 10, FontStyle.Bold)
                End With
                ChartView.Annotations(0) = CurrentCallOutAnnotation

            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty callouts hide both labels while keeping slots 0 and 1 filled for MouseMove to
    ''' overwrite.
    ''' </summary>
    Private Sub ChartView_MouseLeave(sender As Object, e As System.EventArgs) Handles ChartView.MouseLeave
        ChartView.Annotations(0) = New CalloutAnnotation()
        ChartView.Annotations(1) = New CalloutAnnotation()
    End Sub

#Region "Refine UI Style"
    ''' <summary>
    ''' Plots OriPointArray as series 0 in display units with the start added back. It loops over
    ''' grid rows, so grid and array lengths must agree, and it sets the X axis range from the first
    ''' and last grid positions.
    ''' </summary>
    Private Sub ShowErrChart()
        chartSeriesClear(ChartView, 0)
        start = Val(TxtBox_Start.Text)
        For i As Integer = 0 To dgvUserDefine.Rows.Count - 1
            chartSeriesAddXY(ChartView, Math.Round(OriPointArray(i).position / CurrentUnitToCount(0) + start, 2), Convert.ToSingle(OriPointArray(i).ErrorCount / CurrentUnitToCount(1)), 0)
        Next
        chartSetAxisXMinimum(ChartView, 0, dgvUserDefine.Rows(0).Cells(1).Value)
        chartSetAxisXMaximum(ChartView, 0, dgvUserDefine.Rows(dgvUserDefine.Rows.Count - 1).Cells(1).Value)
    End Sub

    ''' <summary>
    ''' Plots the converted grid's cells directly, already in display units.
    ''' </summary>
    Private Sub ShowConvertChart()
        chartSeriesClear(ChartView, 1)
        For i As Integer = 0 To dgvConverted.Rows.Count - 1
            chartSeriesAddXY(ChartView, dgvConverted.Rows(i).Cells(1).Value, dgvConverted.Rows(i).Cells(2).Value, 1)
        Next
    End Sub
#End Region

#Region "做檢查等事件會和SettingEM Form共用"
    ''' <summary>
    ''' Shared with the main form. When the point-count box is the caller, the user map is rebuilt
    ''' with zero errors; otherwise positions shift to the new start or interval and errors are
    ''' kept. Either way the last error is forced to 0 and any conversion is discarded.
    ''' </summary>
    Public Sub TextBox_Keypress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim caller As TextBox = DirectCast(sender, TextBox)

        Dim tempPointCount As Integer = CInt(Val(TxtBox_Points.Text))
        Dim tempStart As Single = Val(TxtBox_Start.Text)
        Dim tempInterval As Single = Val(TxtBox_nonBinaryInterv.Text)
        ' A point count of "0" leaves everything untouched.
        If TxtBox_Points.Text = "0" Then
            Return
        End If

        If caller.Equals(TxtBox_Points) Then            ' *點數
            DataGridViewClear(dgvUserDefine)
            DataGridViewClear(dgvConverted)
            ' The grid and array are rebuilt with zero errors. Array positions are recomputed in
            ' counts relative to start.
            ReDim OriPointArray(tempPointCount - 1)
            For i = 0 To tempPointCount - 1
                DataGridViewAdd(dgvUserDefine, (i + 1), tempStart + (i * tempInterval), "0")
                OriPointArray(i) = New ErrMapBinder(i * tempInterval * CurrentUnitToCount(0), 0.0)
            Next
        Else
            ' This branch expects OriPointArray to already hold tempPointCount entries; positions
            ' change in both grid and array while errors stay.
            For i = 0 To tempPointCount - 1
                DataGridViewCellValue(dgvUserDefine, i, "DataGridViewPosition", tempStart + (i * tempInterval))
                OriPointArray(i).position = (i * tempInterval * CurrentUnitToCount(0))
            Next
        End If
        dgvUserDefine.Rows(0).Cells(2).Style.ForeColor = Color.DarkGray
        dgvUserDefine.Rows(tempPointCount - 1).Cells(2).Style.ForeColor = Color.DarkGray
        ' Keeps the last point's error at zero in both grid and array.
        DataGridViewCellValue(dgvUserDefine, tempPointCount - 1, "DataGridViewError", 0)
        OriPointArray(tempPointCount - 1).ErrorCount = 0.0
        ' Invalidates the previous conversion so btnApply and the hover callouts stay off until
        ' Convert runs again.
        convertBool = False
        chartSeriesClear(ChartView, 0)
        chartSeriesClear(ChartView, 1)
        ShowErrChart()
    End Sub

#End Region

    ''' <summary>
    ''' Position and error pair in counts; in OriPointArray the position is measured from the start,
    ''' while in NewList it includes the start.
    ''' </summary>
    Public Structure ErrMapBinder
        Public position, ErrorCount As Single
        Sub New(ByVal pos As Single, ByVal err As Single)
            Me.position = pos
            Me.ErrorCount = err
        End Sub
        ''' <summary>
        ''' Overwrites both fields; used on OriPointArray elements so the change lands in the array
        ''' itself.
        ''' </summary>
        Sub setValue(ByVal pos As Single, ByVal err As Single)
            Me.position = pos
            Me.ErrorCount = err
        End Sub
    End Structure

End Class
