' Shows every digital input and output pin in two grids, with each row holding a pin name, a block
' glyph and the pin's function name. generateContent builds the rows from the per-port pin counts
' when the form loads and when Refresh is clicked, then fills in function names read
' asynchronously. Each timer tick reads one input value and one output value and colours each
' row's block lime or red from the bit with the same index as the row. Row order must therefore
' follow pin order across the ports.
Imports ComLib
Public Class ShowIOStatus

    Private Sub ShowIOStatus_Load(sender As Object, e As EventArgs) Handles Me.Load
        generateContent()
        ' generateContent returns at its first Await, so the output grid may still be empty on the
        ' first tick; its loop then runs over zero rows.
        Timer1.Start()
    End Sub

    Private Sub ShowIOStatus_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
    End Sub

    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim I, J As Integer
        Try
            ' Both reads start before either is awaited, so they run at the same time; awaiting a
            ' finished task again just returns the same value.
            Dim diTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.cObj_Digital_Input_40_81)
            Dim doTask As Task(Of Object) = ModuleDataReader.GetValueAsync(ComLib.ODList.cObj_Digital_Output_40_81)

            For I = 0 To dgvInput.RowCount - 1

                With dgvInput.Rows(I).Cells(1).Style
                    ' The row index counts across ports, so if port A has 8 pins, row 8 (Din-B0)
                    ' reads bit 8.
                    .ForeColor = IIf(ModuleBitOperator.GetBit(Await diTask, I), Color.Lime, Color.Red)
                End With

            Next

            For I = 0 To dgvOutput.RowCount - 1

                With dgvOutput.Rows(I).Cells(1).Style
                    .ForeColor = IIf(ModuleBitOperator.GetBit(Await doTask, I), Color.Lime, Color.Red)
                End With

            Next
            dgvInput.Invalidate()
            dgvOutput.Invalidate()
        Catch ex As Exception
            ' Failures are only logged, and the next tick tries again.
            DBG(ex.Message, True)
        End Try
    End Sub

    Private Sub dgvInput_SelectionChanged(sender As Object, e As EventArgs) Handles dgvInput.SelectionChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.ClearSelection()
    End Sub

    Private Sub dgvOutput_SelectionChanged(sender As Object, e As EventArgs) Handles dgvOutput.SelectionChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.ClearSelection()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshToolStripMenuItem.Click
        generateContent()
    End Sub

    Private Async Sub generateContent()

        ' Calls made from another thread are sent back to the grid's UI thread.
        If dgvInput.InvokeRequired Then
            dgvInput.Invoke(New EventHandler(AddressOf generateContent))
        Else
            Dim I, J As Integer
            Dim Total As Integer

            Me.SuspendLayout()
            dgvInput.Rows.Clear()

            For J = 0 To DInPinCnt.Count - 1
                For I = 0 To DInPinCnt(J) - 1
                    ' Chr(65 + J) gives the port letter, so J=1, I=2 produces "Din-B2".
                    dgvInput.Rows.Add("Din-" & Chr(65 + J) & CStr(I), "█") '数字输入引脚，使用黑色粗框代表
                Next
            Next

            Total = 0
            For J = 0 To DInPinCnt.Count - 1
                Total += DInPinCnt(J)
            Next

            ' Total equals the number of rows just added, so the row indices match the array
            ' slots.
            Dim diTasks(Total - 1) As Task(Of Object)

            For I = 0 To dgvInput.RowCount - 1
                ' Consecutive pins use consecutive object ids starting at Din_A_Function_LUT.
                diTasks(I) = ModuleDataReader.GetValueAsync(ODList.Din_A_Function_LUT + I)
            Next

            For I = 0 To dgvInput.RowCount - 1
                Dim func As Object = Await diTasks(I)

                ModuleCrossThreads.DataGridViewCellValue(dgvInput, I, "InputFunctions", DIFuncName_LUT(func))
            Next

            dgvOutput.Rows.Clear()
            For J = 0 To DOutPinCnt.Count - 1
                For I = 0 To DOutPinCnt(J) - 1
                    dgvOutput.Rows.Add("Dout-" & Chr(65 + J) & CStr(I), "█") '数字输出引脚，使用黑色粗框代表
                Next
            Next

            Total = 0
            For J = 0 To DOutPinCnt.Count - 1
                Total += DOutPinCnt(J)
            Next

            Dim doTasks(Total - 1) As Task(Of Object)

            For I = 0 To dgvOutput.RowCount - 1
                doTasks(I) = ModuleDataReader.GetValueAsync(ODList.Dout_A_Function_LUT + I)
            Next

            For I = 0 To dgvOutput.RowCount - 1
                Dim func As Object = Await doTasks(I)

                ' The function code that was read is the key into DOFuncName_LUT.
                ModuleCrossThreads.DataGridViewCellValue(dgvOutput, I, "OutputFunctions", DOFuncName_LUT(func))
            Next

            Me.ResumeLayout()

        End If

    End Sub


End Class
