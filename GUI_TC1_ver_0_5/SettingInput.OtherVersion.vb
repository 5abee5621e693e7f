' Fills the digital input grid from the device and keeps it in step. loadContent returns at once
' unless the agent is connected. It then builds the rows and reads each row's function entry and
' the shared invert register, and shows bit i of that register and the looked-up function name on
' row i. After that it starts Timer1, which recolours the Light cells from the status register.
' Editing a cell writes back either the row's invert bit or the chosen function's table index.
Imports Microsoft.VisualBasic.ControlChars
Imports ComLib


''' <summary>
''' Setting Input Function, Invert
''' </summary>
Partial Public Class SettingInput
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Private Async Sub loadContent()

        ' The loop never repeats, so it acts as a single check that returns without loading when
        ' the agent is offline.
        Do While Me.agent.IsConnected = False
            Exit Sub
        Loop

        ModuleDataReader.clearRequestAndReceive()

#Region "generate dgv rows"

        Dim totalInputPinCount As Integer = 0
        For i As Integer = 0 To 2
            totalInputPinCount += DInPinCnt(i)
        Next

        Me.generateContent()

#End Region


        ' The array is sized from the summed pin counts, but the loop uses the row count, so
        ' generateContent must not create more rows than pins.
        Dim tasks_TC_DI_LogicFunct(totalInputPinCount - 1) As Task(Of Object)
        For i As Integer = 0 To Me.dgvInput.RowCount - 1
            ' Every function read starts before any Await, so the requests are outstanding
            ' together and are awaited in row order below.
            tasks_TC_DI_LogicFunct(i) = ModuleDataReader.GetValueAsync(CType(&H300301L + i, ODList))
        Next

        Dim tmp_TC_DI_Invert_REG As Task(Of Object) = ModuleDataReader.GetValueAsync(CType(&H208800UI, ODList))
        Dim TC_DI_Invert_REG = CUInt(Await tmp_TC_DI_Invert_REG)

        For i As Integer = 0 To Me.dgvInput.RowCount - 1

            DataGridViewCellValue(Me.dgvInput, i, "Invert", GetBit(TC_DI_Invert_REG, i))
            Dim TC_DI_LogicFunt = Await tasks_TC_DI_LogicFunct(i)
            DataGridViewCellValue(Me.dgvInput, i, "Functions", DIFuncName_LUT(TC_DI_LogicFunt))
        Next

        timerDone = True
        Me.Timer1.Start()


    End Sub


    Private Async Sub dgvInput_CurrentCellDirtyStateChanged(ByVal sender As System.Object, _
                                       ByVal e As DataGridViewCellEventArgs)


        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        Dim iCol As Integer = e.ColumnIndex
        Dim iRow As Integer = e.RowIndex

        If iRow = -1 Then Exit Sub

        Select Case iCol
            Case 2
                Dim CV As DataGridViewCheckBoxCell = CType(dgv.Rows(iRow).Cells(iCol), DataGridViewCheckBoxCell)

                If CV.IsInEditMode = False Then
                    Exit Sub
                End If

                Dim rawReg2 = Await ModuleDataReader.GetValueAsync(CType(&H208800UI, ODList))
                Dim num As UInteger = CUInt(rawReg2)

                ' This read-modify-write changes only this row's bit: row 3 clears bit value 8,
                ' then sets it again if checked.
                num = num And Not (1 << iRow)

                If CV.Value Then
                    num = num Or (1 << iRow)

                End If

                Me.agent.Write(CType(&H208800UI, ODList), num)

            Case 3
                Dim CV As DataGridViewComboBoxCell = CType(dgv.Rows(iRow).Cells(iCol), DataGridViewComboBoxCell)

                If CV.IsInEditMode = False Then
                    Exit Sub
                End If

                ' The device stores the function's index in DIFuncName_LUT, not its name.
                For i As Integer = 0 To DIFuncName_LUT.Count - 1
                    If DIFuncName_LUT(i) = CV.Value Then
                        Me.agent.Write(CType(&H300301L + iRow, ODList), i)


                        Exit For
                    End If
                Next

        End Select

    End Sub

    Private Async Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' timerDone makes a tick skip while the previous tick's read is still awaiting.
        If timerDone = False Then Exit Sub
        timerDone = False

        Dim TC_DI_Status = Await ModuleDataReader.GetValueAsync(CType(&H207800UI, ODList))

        For i As Integer = 0 To Me.dgvInput.RowCount - 1
            With Me.dgvInput.Rows(i).Cells("Light").Style
                .ForeColor = IIf(GetBit(TC_DI_Status, i), Color.Lime, Color.Red)

            End With


        Next

        timerDone = True

    End Sub


End Class
