' Turns 360 averaged cogging-force samples into a spectrum, plots orders 1 to orderRange on
' chartDFT and lists the strongest bins in dgvDFT, and keeps the form's parameter boxes in step
' with the drive. collectingData averages the repeated readings per position, and CalDFT feeds
' those averages to Calculate_DFT3 and then calls SortTopIndex, which reads the shared DFTresult
' arrays. On activation the form reads the move profile, option register, position period and
' three cogging compensation sets from the drive, derives move length, velocity and acceleration
' from the encoder values, then subscribes to HeartBeat. Editing a parameter box writes it back
' through agent and recomputes the points.
Imports ComLib

Partial Public Class CoggingCmp
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Running sum and sample count for one position; avg treats a zero count as one, so an empty
    ''' collector returns its sum instead of dividing by zero.
    ''' </summary>
    Public Class collectingData
        Private sum As Double = 0.0
        Private count As Integer = 0

        ''' <summary>
        ''' A plain call adds value and counts it. With avg True the value is added as if repeated
        ''' count times without changing count, which pulls the mean toward value. E.g. add(2) and
        ''' add(4) give sum 6 and count 2; add(3, True) then makes sum 12 and avg 6. With count 0
        ''' the value is added once, so avg returns it.
        ''' </summary>
        Public Sub add(value As Double, Optional avg As Boolean = False)
            'Accumulate All CoggingForce_N data and padding zero as count 
            If avg Then
                If count = 0 Then
                    sum += value * 1
                Else
                    sum += value * count
                End If
            Else
                sum += value
                count += 1
            End If

        End Sub
        Public Function avg() As Double
            If count = 0 Then
                Return sum / 1
            End If
            Return sum / count
        End Function
        Public Function getSum() As Double
            Return sum
        End Function
        ''' <summary>
        ''' Resets both fields so the collector can be reused for a new run.
        ''' </summary>
        Public Sub clear()
            sum = 0.0
            count = 0
        End Sub
    End Class

    ''' <summary>
    ''' Both chart series are cleared first so a repeated run replaces the plot rather than
    ''' appending to it. Index 0 of the result arrays is never plotted, because the loop starts at
    ''' order 1, so orderRange must stay below the result length.
    ''' </summary>
    Private Sub CalDFT()
        chartSeriesClear(chartDFT, 0)
        chartSeriesClear(chartDFT, 1)

        Dim averageList As New List(Of Double)

        ' Exactly 360 positions are read, so CoggingPointsArr must hold at least 360 collectors.
        For i = 0 To 359
            averageList.Add(CoggingPointsArr(i).avg())
        Next
        ' DFTresult is shared with SortTopIndex: element 1 is ranked as magnitudes, and elements 1
        ' and 2 fill the table.
        DFTresult = Calculate_DFT3(averageList.ToArray, 1, False)

        Dim data0 As New ShowData_Type
        data0.Freq = DFTresult(0).Clone
        data0.Abs = DFTresult(1).Clone

        For i = 1 To orderRange
            chartSeriesAddXY(chartDFT, i, data0.Abs(i), 0) '1st order will be ignored
            chartSeriesAddXY(chartDFT, i, DFTresult(2)(i), 1) '1st order will be ignored
        Next
        ' Must run after DFTresult is assigned, since it ranks that array.
        SortTopIndex()
    End Sub

    ''' <summary>
    ''' Ranks the magnitude bins from index 1 up by copying them into a list sorted in descending
    ''' order. It then maps each of the first topIndex.Length values back to the bin that holds it.
    ''' topIndex.Length must not exceed the number of ranked bins, or list(j) goes out of range.
    ''' </summary>
    Private Sub SortTopIndex()

        DataGridViewClear(dgvDFT)

        Dim list As New List(Of Double)
        For i = 1 To DFTresult(1).Length - 1 '1~359
            list.Add(DFTresult(1)(i))
        Next
        ' Sort followed by Reverse gives descending order, so list(0) is the largest magnitude.
        list.Sort()
        list.Reverse()

        ' Bins are matched by value. For magnitudes 5, 9 and 7 at bins 1 to 3 the list is 9, 7, 5,
        ' so topIndex becomes 2, 3, 1. When two bins hold the same magnitude, the later bin is
        ' written to every rank with that value.
        For i = 1 To DFTresult(1).Length - 1
            For j = 0 To topIndex.Length - 1
                If (DFTresult(1)(i) = list(j)) Then
                    topIndex(j) = (i)
                End If
            Next
        Next
        For k = 0 To topIndex.Length - 1
            Dim _index As Integer = CInt(topIndex(k))
            ' Each row shows the bin index and its two values, rounded to four decimals.
            DataGridViewAdd(dgvDFT, _index, Math.Round(DFTresult(1)(_index), 4), Math.Round(DFTresult(2)(_index), 4))
        Next

    End Sub

    ''' <summary>
    ''' A running motor locks the test layout, the parameter panel and the Start button and enables
    ''' Abort; False reverses each of these four.
    ''' </summary>
    Private Sub disableTextboxes(ByVal MotorOn As Boolean)

        ControlEnabled(tlpTest, Not MotorOn)
        ControlEnabled(pnlParameter, Not MotorOn)
        ControlEnabled(btnStart, Not MotorOn)
        ControlEnabled(btnAbort, MotorOn)

    End Sub

    Private Async Sub CoggingCmp_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' When no drive is connected and offlineEmptyCheck returns True, the boxes are cleared and
        ' nothing is read.
        If Not agent.IsConnected AndAlso offlineEmptyCheck() Then
            ControlTextClear(Me)
            Return
        End If

        ' The last motion values are reset on every activation.
        lastVelocity = 0
        lastAcceleration = 0
        lastDeceleration = 0

        With Me
            .continuousCurrent = Await GetValueAsync(ODList._3313152) '&H328E00 Continuous Current 
        End With

        ' The move profile value is used as an index into radioButtons to choose which button is
        ' checked.
        rbChecked(radioButtons(Await GetValueAsync(ODList._3305473)), True) '&H327001 Move Profile

        ControlText(txtOptionReg, Await GetValueAsync(ODList._3305474)) ' &H327002 Option Register
        ControlText(txtPosPer, Await GetValueAsync(ODList._3305475)) ' &H327003   Position Period

        ' Each of the three compensation sets occupies four consecutive objects, so set i starts
        ' at base + 4*i. All four reads are started before any is awaited, so they can run
        ' together.
        For i = 0 To 2
            Dim orderTask As Task(Of Object) = GetValueAsync(ODList._3305985 + 4 * i)
            Dim ampTask As Task(Of Object) = GetValueAsync(ODList._3305986 + 4 * i)
            Dim phaseTask As Task(Of Object) = GetValueAsync(ODList._3305987 + 4 * i)
            Dim shiftFactorTask As Task(Of Object) = GetValueAsync(ODList._3305988 + 4 * i)
            ControlText(cogging(i).order, Await orderTask) 'Cogging Order
            ControlText(cogging(i).amp, Await ampTask) 'Cogging Amp
            ControlText(cogging(i).phase, Await phaseTask) 'Cogging Phase
            ControlText(cogging(i).shiftFactor, Await shiftFactorTask) 'Cogging Shift Factor
        Next

        ' continuousCurrent, read above, is passed here as a bound together with 0, so that read
        ' must come first.
        TextBoxBinder(txtAmp_1, AddressOf txtAmp_1_TextChanged, False, True, 0, continuousCurrent, Nothing, "NaN", False)
        TextBoxBinder(txtAmp_2, AddressOf txtAmp_2_TextChanged, False, True, 0, continuousCurrent, Nothing, "NaN", False)
        TextBoxBinder(txtAmp_3, AddressOf txtAmp_3_TextChanged, False, True, 0, continuousCurrent, Nothing, "NaN", False)

        Dim DivisorValue As UInt32
        Dim MultiplierValue As UInt16

        DivisorValue = Await GetValueAsync(ODList._3282177) '&H321501 Encoder Resolution
        MultiplierValue = Await GetValueAsync(ODList._3282178) '&H321502 T-value Pointer

        ' A zero reading becomes 1 to avoid dividing by zero. For an integer type, comparing with
        ' Nothing is the same as comparing with 0.
        If DivisorValue = 0 OrElse DivisorValue = Nothing Then
            DivisorValue = 1
        End If

        If MultiplierValue = 0 OrElse MultiplierValue = Nothing Then
            MultiplierValue = 1
        End If

        ' E.g. divisor 10000 and multiplier 3 give 3333.33, which rounds to 3333. Divisor 1 and
        ' multiplier 3 give 0.33, which rounds to 0 and is raised to 1 below.
        Dim T_value As UInt32 = System.Math.Round(DivisorValue / MultiplierValue)

        ' T_value is unsigned, so this test can only be true at 0.
        If T_value <= 0 Then
            T_value = 1
        End If

        ' Both branches scale T_value by 0.04 for velocity and 0.01 for acceleration before
        ' applying the unit factors. E.g. T_value 3333 gives 133.32 and 33.33 before CntToUnit_V
        ' and CntToUnit_A are applied.
        If MotTyp = MotorType.Rotary Then
            ControlText(lblMoveLength, "Length(" & UnitStr_P & ")") '2017/0714 "P(cnt)"=>"P(deg)"
            ControlText(lblMoveVelocity, "Velocity(" & UnitStr_V & ")") '2017/0714 "V(cnt/ms)"=>"V(rpm)"
            ControlText(lblAcceleration, "Acceleration(" & UnitStr_A & ")")

            '1 cnt = 1 deg
            '1 cnt = 40ms
            '1 cnt = 10ms2
            ControlText(txtMoveLength, Math.Round(T_value * CntToUnit_P)) 'P=Pc*1deg
            ControlText(txtMoveVelocity, Math.Round((T_value * 0.04) * CntToUnit_V, 4)) 'V=Vc*[1/40]*[1/60]*1(rev/s) = Vc*[1/40]*[1/60]*60*1(rpm)
            ControlText(txtAcceleration, Math.Round((T_value * 0.01) * CntToUnit_A, 4)) 'A=Ac*[1/100]*[1/60]*1(rev/s2) = Ac*[1/100]*[1/60]*60(rpm/s)
        Else
            ControlText(lblMoveLength, "Length(" & UnitStr_P & ")") '2017/0714 "P(cnt)"=>"P(mm)"
            ControlText(lblMoveVelocity, "Velocity(" & UnitStr_V & ")") '2017/0714 "V(cnt/ms)"=>"V(m/s)"
            ControlText(lblAcceleration, "Acceleration(" & UnitStr_A & ")")

            '1 cnt = 1mm/1 um/1 nm
            '1 cnt = 40ms
            '1 cnt = 10ms2
            ControlText(txtMoveLength, Math.Round(T_value * CntToUnit_P)) 'P=Pc*1mm 'P=Pc*1um
            ControlText(txtMoveVelocity, Math.Round((T_value * 0.04) * CntToUnit_V, 4)) 'V=Vc*[1/40]*1(mm/ms) = Vc*[1/40]*1(m/s) 'V=Vc*[1/40]*1000*1(um/ms) = Vc*[1/40]*1000*1(mm/s)
            ControlText(txtAcceleration, Math.Round((T_value * 0.01) * CntToUnit_A, 4)) 'A=Ac*[1/100]*1(mm/ms2) = Ac*[1/100]*1(m/s2)  'A=Ac*[1/100]*1000*1(um/ms2) = Ac*[1/100]*1000*1(mm/s2)
        End If

        ' Timing and points are recomputed from the boxes that were just loaded.
        CalCostingTime()
        CalculatingPoint()

        recordMotorParameter(True)

        ' Removing the handler before adding it keeps a single subscription, since Activated fires
        ' each time the form regains focus.
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        AddHandler HeartBeat, AddressOf HeartBeatHandler

    End Sub

    ''' <summary>
    ''' Each LostFocus writer below sends its box value to the drive and then recomputes the points.
    ''' Convert.ToSingle throws on text that is not a number.
    ''' </summary>
    Private Sub txtOptionReg_LostFocus()
        agent.Write(ODList._3305474, Convert.ToSingle(txtOptionReg.Text), False) '&H327002 Option Register
        CalculatingPoint()
    End Sub
    Private Sub txtPosPer_LostFocus()
        ' Unlike the other boxes, this text is passed to Write without conversion.
        agent.Write(ODList._3305475, txtPosPer.Text, False) '&H327003 Position Period
        CalculatingPoint()
    End Sub
    Private Sub txtOrder_1_LostFocus()
        agent.Write(ODList._3305985, Convert.ToSingle(txtOrder_1.Text), False) ' &H327201 Cogging Order
        CalculatingPoint()
    End Sub
    Private Sub txtAmp_1_LostFocus()
        agent.Write(ODList._3305986, Convert.ToSingle(txtAmp_1.Text), False) '&H327202 Cogging Amp
        CalculatingPoint()
    End Sub
    Private Sub txtPhase_1_LostFocus()
        agent.Write(ODList._3305987, Convert.ToSingle(txtPhase_1.Text), False) '&H327203 Cogging Phase
        CalculatingPoint()
    End Sub
    Private Sub txtShiftFactor_1_LostFocus()
        agent.Write(ODList._3305988, Convert.ToSingle(txtShiftFactor_1.Text), False) '&H327204 Cogging Shift Factor
        CalculatingPoint()
    End Sub
    Private Sub txtOrder_2_LostFocus()
        agent.Write(ODList._3305989, Convert.ToSingle(txtOrder_2.Text), False) ' &H327205 Cogging Order
        CalculatingPoint()
    End Sub
    Private Sub txtAmp_2_LostFocus()
        agent.Write(ODList._3305990, Convert.ToSingle(txtAmp_2.Text), False) '&H327206 Cogging Amp
        CalculatingPoint()
    End Sub
    Private Sub txtPhase_2_LostFocus()
        agent.Write(ODList._3305991, Convert.ToSingle(txtPhase_2.Text), False) '&H327207 Cogging Phase
        CalculatingPoint()
    End Sub
    Private Sub txtShiftFactor_2_LostFocus()
        agent.Write(ODList._3305992, Convert.ToSingle(txtShiftFactor_2.Text), False) '&H327208 Cogging Shift Factor
        CalculatingPoint()
    End Sub
    Private Sub txtOrder_3_LostFocus()
        agent.Write(ODList._3305993, Convert.ToSingle(txtOrder_3.Text), False) ' &H327209 Cogging Order
        CalculatingPoint()
    End Sub
    Private Sub txtAmp_3_LostFocus()
        agent.Write(ODList._3305994, Convert.ToSingle(txtAmp_3.Text), False) '&H32720A Cogging Amp
        CalculatingPoint()
    End Sub
    Private Sub txtPhase_3_LostFocus()
        agent.Write(ODList._3305995, Convert.ToSingle(txtPhase_3.Text), False) '&H32720B Cogging Phase
        CalculatingPoint()
    End Sub
    Private Sub txtShiftFactor_3_LostFocus()
        agent.Write(ODList._3305996, Convert.ToSingle(txtShiftFactor_3.Text), False) '&H32720C Cogging Shift Factor
        CalculatingPoint()
    End Sub

    ''' <summary>
    ''' The move boxes only affect the timing calculation and are not written to the drive.
    ''' </summary>
    Private Sub txtMoveLength_LostFocus() Handles txtMoveLength.LostFocus
        CalCostingTime()
    End Sub
    Private Sub txtMoveVelocity_LostFocus() Handles txtMoveVelocity.LostFocus
        CalCostingTime()
    End Sub
    Private Sub txtAcceleration_LostFocus() Handles txtAcceleration.LostFocus
        CalCostingTime()
    End Sub

    ''' <summary>
    ''' Registered through TextBoxBinder during activation; writes the same object as
    ''' txtAmp_1_LostFocus.
    ''' </summary>
    Private Sub txtAmp_1_TextChanged()
        agent.Write(ODList._3305986, Convert.ToSingle(txtAmp_1.Text), False) '&H327202 Cogging Amp
        CalculatingPoint()
    End Sub
    Private Sub txtAmp_2_TextChanged()
        agent.Write(ODList._3305990, Convert.ToSingle(txtAmp_2.Text), False) '&H327206 Cogging Amp
        CalculatingPoint()
    End Sub
    Private Sub txtAmp_3_TextChanged()
        agent.Write(ODList._3305994, Convert.ToSingle(txtAmp_3.Text), False) '&H32720A Cogging Amp
        CalculatingPoint()
    End Sub
End Class
