' Shows one grid row per digital input pin, with an invert tick and a function choice for each,
' and writes the user's edits to the device through the serial agent. Activation picks the pin
' counts and function names from the device tables when connected, or from the offline tables
' otherwise. It then rebuilds the rows and fills them from the invert mask and per-pin function
' reads. While connected, a timer polls the input status word and colours each row's light.
Imports ComLib

Public Class SettingInput
    Implements IActivate
    Private agent As RS232Agent = RS232Agent.Instance
    Private DInNames As String()
    Private DInCount As Integer()
    ''' <summary>
    ''' True while no status read is pending; a tick that finds it False returns, so status reads
    ''' never overlap.
    ''' </summary>
    Private timerDone As Boolean = True
    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingInput_Activated(Me, Nothing)
    End Sub

    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingInput_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize
        dgvInput.Rows.Clear()
    End Sub
    Private Sub SettingInput_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate
        Timer1.Stop()
    End Sub
    ''' <summary>
    ''' Committing a dirty cell at once makes CellValueChanged fire as soon as the value changes,
    ''' and that handler is what writes to the device.
    ''' </summary>
    Private Sub dgvInput_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles dgvInput.CurrentCellDirtyStateChanged
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If dgv.IsCurrentCellDirty Then
            dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
    ''' <summary>
    ''' Under Mono a check box cell's click raises no CurrentCellDirtyStateChanged, so the invert
    ''' tick is committed on the click itself.
    ''' </summary>
    Private Sub dgvInput_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInput.CellContentClick
        If e.ColumnIndex = 2 Then dgvInput.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Sends F4 to a combo box cell that is not yet editing, so a single click opens its list.
    ''' </summary>
    Private Sub dgvInput_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInput.CellClick
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If dgv.CurrentCell.EditType Is GetType(DataGridViewComboBoxEditingControl) Then
            If (dgv.CurrentCell.IsInEditMode = False) Then
                SendKeys.Send("{F4}")
            End If
        End If
    End Sub

    Private Sub dgvInput_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgvInput.SelectionChanged
        dgvInput.ClearSelection()
    End Sub
    Private Sub generateContent()
        If dgvInput.InvokeRequired Then
            dgvInput.Invoke(New EventHandler(Sub(a0, a1) generateContent()))
        Else
            Me.SuspendLayout()
            dgvInput.Rows.Clear()
            ' Rows run set by set, so a row's index is its running pin number: with counts 8, 8,
            ' 4, set 1 pin 3 is row 11, named "Din-B3" (set index 1 maps to letter B).
            For digIOSet As Integer = 0 To DInCount.Count - 1
                For digIONum As Integer = 0 To DInCount(digIOSet) - 1
                    dgvInput.Rows.Add("Din-" & Chr(65 + digIOSet) & CStr(digIONum), "█", False)
                Next
            Next

            For row As Integer = 0 To dgvInput.RowCount - 1
                With dgvInput.Rows(row).Cells
                    ' Each row's list holds its own copy of the names: Mono's bound cells share one
                    ' selection, so a list opened and left would show and write another row's pick.
                    Dim DinFuncCmbx As New DataGridViewComboBoxCell
                    DinFuncCmbx.Items.AddRange(DInNames)
                    .Item(3) = DinFuncCmbx
                End With
            Next
            Me.ResumeLayout()
        End If
    End Sub

    Private Async Sub SettingInput_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Offline with no offline data loaded, the page is left as it stands.
        If Not agent.IsConnected AndAlso ModuleOfflineReader.offlineEmptyCheck() Then
            Return
        End If
        ModuleDataReader.clearRequestAndReceive()
        If agent.IsConnected Then
            DInNames = New String(ModuleReadOnlyData.DIFuncName_LUT.Length - 1) {}
            DInNames = ModuleReadOnlyData.DIFuncName_LUT
            DInCount = New Integer(ModuleReadOnlyData.DInPinCnt.Length - 1) {}
            DInCount = ModuleReadOnlyData.DInPinCnt
        Else
            DInNames = New String(ModuleOfflineReader.Offline_DIFuncName_LUT.Length - 1) {}
            DInNames = ModuleOfflineReader.Offline_DIFuncName_LUT
            DInCount = New Integer(ModuleOfflineReader.Offline_DInPinCount.Length - 1) {}
            DInCount = ModuleOfflineReader.Offline_DInPinCount
        End If

        ' Only the first three sets are summed; the total sizes the task array, e.g. counts 8, 8,
        ' 4 give 20 slots.
        Dim numUsedPin As Integer = 0
        For numIC As Integer = 0 To 2
            numUsedPin += DInCount(numIC)
        Next

        generateContent()

        Dim dIOTask As Task(Of Object)() = New Task(Of Object)(numUsedPin - 1) {}
        ' All function reads start before any is awaited; pin n's function code sits at the DIPIN
        ' object plus n.
        For i As Integer = 0 To dgvInput.RowCount - 1
            dIOTask(i) = ModuleDataReader.GetValueAsync(ODList.DIPIN_3146497 + i)
        Next
        Dim invInput As UInteger = CUInt(Await ModuleDataReader.GetValueAsync(ODList.DIINVERT))

        ' Invert bit n and function code n belong to row n; the code is used directly as an index
        ' into the name table.
        For index As Integer = 0 To dgvInput.RowCount - 1
            ModuleCrossThreads.DataGridViewCellValue(dgvInput, index, "Invert", ModuleBitOperator.GetBit(invInput, index))
            Dim funcNum As Object = Await dIOTask(index)
            ModuleCrossThreads.DataGridViewCellValue(dgvInput, index, "Functions", DInNames(CInt(funcNum)))
        Next
        ' Offline data is static, so no status polling starts.
        If (Not agent.IsConnected) Then
            Return
        End If
        timerDone = True
        ' The reads above can outlast the page: one left meanwhile stays stopped.
        If Main.currentForm = Name Then Timer1.Start()
    End Sub


    ''' <summary>
    ''' Values set by code during activation are not in edit mode and are skipped below, so only
    ''' user edits are written back.
    ''' </summary>
    Private Async Sub dgvInput_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInput.CellValueChanged
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)

        Dim col As Integer = e.ColumnIndex
        Dim row As Integer = e.RowIndex

        ' Row -1 is the header row.
        If row = -1 Then
            Exit Sub
        End If

        Select Case col
            Case 2
                Dim cell As DataGridViewCheckBoxCell = CType(dgv.Rows(row).Cells(col), DataGridViewCheckBoxCell)
                If cell.IsInEditMode = False Then
                    Exit Sub
                End If

                ' Read-modify-write: clear this row's bit, then set it if ticked. With mask 0b0101
                ' and row 1 ticked, the result is 0b0111; unticking row 2 gives 0b0001.
                Dim inverts_u32 As UInteger = CUInt(Await ModuleDataReader.GetValueAsync(ODList.DIINVERT))

                inverts_u32 = (inverts_u32 And Not (1 << row))
                If CBool(cell.Value) Then
                    inverts_u32 = (inverts_u32 Or 1 << row)
                End If

                agent.Write(ODList.DIINVERT, inverts_u32, False)
            Case 3
                Dim cell As DataGridViewComboBoxCell = CType(dgv.Rows(row).Cells(col), DataGridViewComboBoxCell)
                If cell.IsInEditMode = False Then
                    Exit Sub
                End If

                ' The chosen name's position in the device name table is the function code
                ' written. The first match wins, and a name not found writes nothing.
                For index As Integer = 0 To ModuleReadOnlyData.DIFuncName_LUT.Count - 1
                    If ModuleReadOnlyData.DIFuncName_LUT(index) = cell.Value Then
                        agent.Write(ODList.DIPIN_3146497 + row, index, False)
                        Exit For
                    End If
                Next

            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Each status bit n colours row n's light, lime when set and red when clear.
    ''' </summary>
    Private Async Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If Not timerDone Then
            Return
        End If
        ' Cleared before the await so that ticks arriving during the read return early.
        timerDone = False
        Dim tmp As Object = Await ModuleDataReader.GetValueAsync(ODList.DINSTATUS)
        For row As Integer = 0 To dgvInput.RowCount - 1
            dgvInput.Rows(row).Cells("Light").Style.ForeColor = IIf(ModuleBitOperator.GetBit(tmp, row), Color.Lime, Color.Red)
        Next
        dgvInput.Invalidate()
        timerDone = True
    End Sub

End Class
