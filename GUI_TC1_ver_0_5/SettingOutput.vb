' Shows the device's digital outputs as a grid with one row per output pin, built from per-group
' pin counts and a function-name table taken from the connected device or, offline, from the
' offline profile. Activation rebuilds the rows, then reads each pin's function index and the
' invert bitmask into the check box and combo cells. While connected, a timer polls the status and
' set registers to colour the test and state cells. Invert and function edits, and pressing the
' test cell, are written back through the shared RS232Agent. Row i is bit i in every bitmask this
' page reads or writes.
Imports ComLib

Public Class SettingOutput
    Implements IActivate

    ''' <summary>
    ''' Shared serial agent used for every register write on this page and for the connection check.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Function names indexed by function code; a row's stored function value is an index into this
    ''' table.
    ''' </summary>
    Private DOutNames() As String
    ''' <summary>
    ''' Pin count per output group; the sum is the number of grid rows.
    ''' </summary>
    Private DOutCount() As Integer

    Public Sub ReActivate() Implements IActivate.ReActivate
        ' Reruns the full reload that the Activated event performs.
        SettingOutput_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingOutput_Deactivate(Me, Nothing)
    End Sub

    Public Sub Initialize() Implements IActivate.Initialize
        ' Only the rows are cleared; names and counts are reloaded on the next activation.
        dgvOutput.Rows.Clear()
    End Sub

    Private Sub SettingOutput_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Stops status polling while the page is not active.
        Timer1.Stop()
    End Sub

    Private Sub dgvOutput_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOutput.CurrentCellDirtyStateChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' commit the changes in combo and check boxes without having to leave the cell
        If dgv.IsCurrentCellDirty Then
            dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Under Mono a check box cell's click raises no CurrentCellDirtyStateChanged, so the invert
    ''' tick is committed on the click itself.
    ''' </summary>
    Private Sub dgvOutput_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOutput.CellContentClick
        If e.ColumnIndex = 3 Then dgvOutput.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvOutput_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOutput.CellClick
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' open the dropdown of datagridview combo box in a single click

        If dgv.CurrentCell IsNot Nothing AndAlso dgv.CurrentCell.EditType Is GetType(DataGridViewComboBoxEditingControl) Then
            If Not dgv.CurrentCell.IsInEditMode Then
                ' F4 opens the combo's dropdown, so a single click both enters edit mode and shows
                ' the list.
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvOutput_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOutput.SelectionChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' Clearing on every change keeps no cell highlighted over the colours set by the timer.
        dgv.ClearSelection()

    End Sub

    Private Sub dgvOutput_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvOutput.CellMouseDown
        If ((e.ColumnIndex = 1) AndAlso (e.RowIndex >= 0)) Then

            ' The pressed row becomes a one-hot mask, e.g. row 2 gives 4, held in the set register
            ' while the button is down.
            Dim temp As UInt32 = CUInt(1 << e.RowIndex)

            agent.Write(ODList.OD_DOut_set, temp, False)
        End If
    End Sub

    Private Sub dgvOutput_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvOutput.CellMouseUp
        ' Release writes 0, clearing every test bit whichever row was pressed.
        If ((e.ColumnIndex = 1)) Then
            'e.ColumnIndex = 1 :get click at test column
            agent.Write(ODList.OD_DOut_set, 0, False)
        End If

    End Sub

    Private Sub generateContent()
        If (dgvOutput.InvokeRequired) Then
            ' Grid changes must run on the UI thread, so a call from another thread is marshalled
            ' there.
            dgvOutput.Invoke(New EventHandler(AddressOf generateContent))
        Else
            Me.SuspendLayout()
            dgvOutput.Rows.Clear()

            For row As Integer = 0 To DOutCount.Count - 1
                For i As Integer = 0 To DOutCount(row) - 1
                    ' Columns are name, test, state glyph and invert; group 0 pin 2 gives
                    ' "Dout-A2".
                    dgvOutput.Rows.Add("Dout-" & Chr(65 + row) & i, " ", "█", False)
                Next
            Next
            For row As Integer = 0 To dgvOutput.RowCount - 1
                With dgvOutput.Rows(row).Cells
                    Dim DoutFuncCmbx As New DataGridViewComboBoxCell
                    DoutFuncCmbx.Items.AddRange(DOutNames)
                    ' Each row gets its own combo cell filled from the current name table, because
                    ' the column itself has no data source (a bound cell would share one selection
                    ' with every other row under Mono).
                    .Item(4) = DoutFuncCmbx
                End With
            Next

            Me.ResumeLayout()
        End If


    End Sub

    Private Async Sub SettingOutput_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Offline with an empty profile there is nothing to show, so the grid is left as it was.
        If ((Not agent.IsConnected) AndAlso ModuleOfflineReader.offlineEmptyCheck() = True) Then
            'not connected and offline profile empty, do nothing.
        Else

            ' updating output function names and no. of output pins
            ModuleDataReader.clearRequestAndReceive()
            ' Connected uses live device tables, otherwise the offline profile's tables.
            If (agent.IsConnected) Then
                ReDim DOutNames(ModuleReadOnlyData.DOFuncName_LUT.Length - 1)
                DOutNames = ModuleReadOnlyData.DOFuncName_LUT
                ReDim DOutCount(ModuleReadOnlyData.DOutPinCnt.Length - 1)
                DOutCount = ModuleReadOnlyData.DOutPinCnt
            Else
                ReDim DOutNames(ModuleOfflineReader.Offline_DOFuncName_LUT.Length - 1)
                DOutNames = ModuleOfflineReader.Offline_DOFuncName_LUT
                ReDim DOutCount(ModuleOfflineReader.Offline_DOutPinCount.Length - 1)
                DOutCount = ModuleOfflineReader.Offline_DOutPinCount
            End If

            Dim total_dout As Integer = 0
            For i As Integer = 0 To DOutCount.Count - 1
                total_dout += DOutCount(i)
            Next

            generateContent()

            ' generateContent added exactly total_dout rows, so this array has one slot per row;
            ' with no pins it is empty and the loops below do not run.
            Dim tasks(total_dout - 1) As Task(Of Object)

            For i As Integer = 0 To dgvOutput.RowCount - 1
                ' All function reads start before any await so they run alongside the invert read;
                ' the register for row i is OD_Dout_Fun plus i.
                tasks(i) = ModuleDataReader.GetValueAsync(ODList.OD_Dout_Fun + i)

            Next

            Dim val_DoutSet As UInt32 = Await ModuleDataReader.GetValueAsync(ODList.OD_DOut_get)

            ' These assignments happen outside edit mode, so CellValueChanged sees no edit and
            ' writes nothing back.
            For i As Integer = 0 To dgvOutput.RowCount - 1
                ' updating Dout invert setting
                dgvOutput.Rows(i).Cells(3).Value = ModuleBitOperator.GetBit(val_DoutSet, i)
                'updating Dout function
                dgvOutput.Rows(i).Cells(4).Value = DOutNames(Await tasks(i))

            Next

            If (Not agent.IsConnected) Then
                'connected=false, offline profile ready , do nothing.
            Else
                ' Resets the guard in Timer1_Tick so the first tick after loading polls.
                timerDone = True
                ' The reads above can outlast the page: one left meanwhile stays stopped.
                If Main.currentForm = Name Then Timer1.Start()
            End If

        End If

    End Sub

    Private Async Sub dgvOutput_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOutput.CellValueChanged
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim indexColumn As Short = e.ColumnIndex
        Dim indexRow As Short = e.RowIndex

        ' Header row changes carry no pin.
        If (indexRow = -1) Then
            Return
        End If

        Select Case indexColumn
            Case 3
                Dim cell As DataGridViewCheckBoxCell = dgv.Rows(indexRow).Cells(indexColumn)
                ' Only a user edit is written; values set in code leave the cell out of edit mode.
                If (Not cell.IsInEditMode) Then
                    Return
                End If
                ' Read-modify-write of the invert mask: for row 3 the bit is 8, so 0101 binary
                ' becomes 1101 when ticked and stays 0101 when unticked.
                Dim val_DoutSet As UInt32 = Await ModuleDataReader.GetValueAsync(ODList.OD_DOut_get)
                val_DoutSet = val_DoutSet And Not (1 << indexRow)
                If cell.Value Then val_DoutSet = val_DoutSet Or (1 << indexRow)
                agent.Write(ODList.OD_DOut_get, val_DoutSet, False)
            Case 4
                Dim cell As DataGridViewComboBoxCell = dgv.Rows(indexRow).Cells(indexColumn)
                If (Not cell.IsInEditMode) Then
                    Return
                End If
                ' The selected name's position in the table is the function code written; a name
                ' not found writes nothing.
                For i As Integer = 0 To DOutNames.Count - 1
                    If DOutNames(i) = cell.Value Then
                        agent.Write(ODList.OD_Dout_Fun + indexRow, i, False)
                        Exit For
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Set False while a tick's reads are pending, so a tick arriving meanwhile returns at once
    ''' instead of overlapping.
    ''' </summary>
    Dim timerDone As Boolean = True

    Private Async Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If (Not timerDone) Then
            Return
        End If
        timerDone = False

        ' Both reads start before either is awaited, so they run concurrently.
        Dim taskDout_Status As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.OD_DOut_status)
        Dim taskDout_Sync As Task(Of Object) = ModuleDataReader.GetValueAsync(ODList.OD_DOut_set)

        Dim dout_status = Await taskDout_Status
        Dim dout_Sync = Await taskDout_Sync

        ' A set bit gives a lime test cell, else white; a status bit gives a lime glyph, else red.
        For i As Integer = 0 To dgvOutput.RowCount - 1
            ' Is Sync(value is 1)? green background
            dgvOutput.Rows(i).Cells(1).Style.BackColor = IIf(ModuleBitOperator.GetBit(dout_Sync, i), Color.Lime, Color.White)
            ' Is On? Green Word
            dgvOutput.Rows(i).Cells(2).Style.ForeColor = IIf(ModuleBitOperator.GetBit(dout_status, i), Color.Lime, Color.Red)
        Next 'i
        ' Forces a repaint so the new cell colours appear immediately.
        dgvOutput.Invalidate()

        timerDone = True

    End Sub

End Class
