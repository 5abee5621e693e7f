' Fits an ellipse to recorded sine/cosine (or resolver) sample pairs, turns the fit into offset,
' gain and phase compensation values for the drive, and charts the raw and corrected signals.
' Button and tab handlers drive the workflow. Recording is ended through recordingFlag and
' StopRecording. SinCosCalibration then solves a least-squares fit over ListSinCosPoints, writes
' the four results to text boxes and through agent, and stores corrected points in
' ListModifiedPoints. SinCosCalculatrRadius and SinCosChartUpdate read ListSinCosPoints and
' ListModifiedPoints in parallel by index to plot each point's radius deviation against its angle.
' Throughout, txtEncoderType chooses between the 2048-centred sin/cos scale and the zero-centred
' resolver scale.
Imports ComLib
Imports Framework.Controls.ProgressBar
Imports System.Threading
Imports System.Math

Imports System.Windows.Forms.Form
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Object
Imports System.IO
Imports System.Collections.Generic

Partial Public Class SettingFeedback
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Sin/Cos"

    ''' <summary>
    ''' Clears recordingFlag before calling StopRecording(500) and before the fit, so the sample
    ''' list is read only after recording has been told to end. Afterwards only the start-record and
    ''' save buttons stay enabled.
    ''' </summary>
    Private Sub btnResolverCalculate_Click(sender As Object, e As EventArgs) Handles btnResolverCalculate.Click
        Interlocked.Exchange(recordingFlag, False)
        StopRecording(500)
        Dim list As New List(Of SinCosPoint)
        ' The New List above is discarded: list refers to ListSinCosPoints itself, so the fit
        ' works on the shared sample list rather than a copy.
        list = ListSinCosPoints
        SinCosCalibration(list)
        ControlEnabled(btnResolverStartRecord, True)
        ControlEnabled(btnResolverCalculate, False)
        ControlEnabled(btnResolverStop, False)
        ControlEnabled(btnResolverSaveFile, True)
    End Sub


    ''' <summary>
    ''' Stops recording without fitting. Clearing ListModifiedPoints makes the radius charts draw
    ''' only raw points afterwards, because they plot corrected data only when that list is
    ''' non-empty.
    ''' </summary>
    Private Sub btnResolverStop_Click(sender As Object, e As EventArgs) Handles btnResolverStop.Click
        Interlocked.Exchange(recordingFlag, False)
        ControlEnabled(btnResolverStartRecord, True)
        ControlEnabled(btnResolverCalculate, False)
        ControlEnabled(btnResolverStop, False)
        ControlEnabled(btnResolverSaveFile, True)
        ListModifiedPoints.Clear()
    End Sub


    Private Sub btnResolverSaveFile_Click(sender As Object, e As EventArgs) Handles btnResolverSaveFile.Click
        ' Export needs at least 99 samples; with fewer, the click does nothing.
        If ListSinCosPoints.Count >= 99 Then

            Dim sfdDialog As New SaveFileDialog()
            sfdDialog.Filter = "txt files (*.txt)|*.txt"
            sfdDialog.FileName = "Resolver_output.txt"
            sfdDialog.RestoreDirectory = True

            If (sfdDialog.ShowDialog() = DialogResult.OK) Then

                Dim strCSV As String = ""
                Dim resolverPoint As SinCosPoint
                resolverPoint.SinValue = 0.0
                resolverPoint.CosValue = 0.0
                Dim list As New List(Of SinCosPoint)
                list = ListSinCosPoints

                ' Fields are separated by semicolons. CStr formats doubles with the current
                ' culture, so a comma decimal separator cannot clash with the field separator.
                ' Each row is index, sine, cosine, matching the header.
                strCSV &= "No.;RawSine;RawCosine" & vbCrLf

                For i As Integer = 0 To ListSinCosPoints.Count - 1
                    strCSV &= CStr(i) & ";" & CStr(ListSinCosPoints(i).SinValue) & ";" & CStr(ListSinCosPoints(i).CosValue) & vbCrLf
                Next

                ' The whole text is built in memory first, and WriteAllText then creates or
                ' overwrites the chosen file in one call.
                File.WriteAllText(sfdDialog.FileName, strCSV)

            End If

        End If
    End Sub


    ''' <summary>
    ''' Writes the chosen index to hallSource and sets commutationMode to match. Index 0 writes mode
    ''' 0 before the source, indices 1 and 2 write mode 1 after it, index 3 leaves the mode
    ''' unchanged, and any other index writes nothing.
    ''' </summary>
    Private Sub cbbHallSource_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cbbHS.SelectionChangeCommitted
        Dim comboBox As ComboBox = CType(sender, ComboBox)

        ' CUShort throws an OverflowException for a negative index such as -1.
        Dim hallIndex As UInt16 = CUShort(comboBox.SelectedIndex)

        Select Case hallIndex

            Case 0
                agent.Write(ODList.commutationMode, 0, False)
                agent.Write(ODList.hallSource, hallIndex, False)
            Case 1 To 2 ' Use sinCos encoder to perform commutation
                agent.Write(ODList.hallSource, hallIndex, False)
                agent.Write(ODList.commutationMode, 1, False)
            Case 3
                agent.Write(ODList.hallSource, hallIndex, False)
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Shows the bit widths of the selected entry; combo position 0 is always reported as unknown.
    ''' </summary>
    Private Sub cbbNikonType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbbNikonType.SelectedIndexChanged
        Dim comboBox As ComboBox = CType(sender, ComboBox)

        ' The combo position selects the key at the same position in NikonList's key order. The
        ' entry holds the single-turn width at (0) and the multi-turn width at (1).
        If NikonList.ContainsKey(CUShort(NikonList.Keys(comboBox.SelectedIndex))) AndAlso comboBox.SelectedIndex <> 0 Then
            Dim indexNikon As UInt16 = CUShort(NikonList.Keys(comboBox.SelectedIndex))
            Dim typeInfo As String = ""
            ' Example: an entry {17, 16} gives " 17 bit single + 16 bit multi-turn", while {23, 0}
            ' skips the multi-turn part and gives " 23 bit single".
            typeInfo &= " " & CStr(NikonList(indexNikon)(0)) & " bit single"
            If NikonList(indexNikon)(1) <> 0 Then
                typeInfo &= " + " & CStr(NikonList(indexNikon)(1)) & " bit multi-turn"
            End If
            ControlText(Me.lblNikonTypeInfo, typeInfo)
        Else
            ControlText(Me.lblNikonTypeInfo, "  Unknown type")
        End If

    End Sub


    Private Sub tbcSinCos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcSinCos.SelectedIndexChanged
        ' Selecting tab 1 sets both axes to 0..4096, the full range of the 2048-centred raw
        ' samples, and resets the buttons so only recording can start. Leaving the tab stops any
        ' running recording.
        If tabControlSelectedIndex(tbcSinCos) = 1 Then
            ChartSinCos.ChartAreas(0).AxisX.Maximum = 4096
            ChartSinCos.ChartAreas(0).AxisX.Minimum = 0
            ChartSinCos.ChartAreas(0).AxisY.Maximum = 4096
            ChartSinCos.ChartAreas(0).AxisY.Minimum = 0

            chartSeriesAddXY(ChartSinCos, -1, -1, 0)
            ControlEnabled(btnSinCosStartRecord, True)
            ControlEnabled(btnSinCosCalculate, False)
            ControlEnabled(btnSinCosStop, False)
            ControlEnabled(btnSinCosSaveFile, False)
        Else
            StopRecording(500)
            Interlocked.Exchange(recordingFlag, False)
        End If
    End Sub

    ''' <summary>
    ''' Cancels the tab change while recording is active or fewer than 10 samples exist, so the
    ''' radius view is never built from too few points or from a list that is still being filled.
    ''' </summary>
    Private Sub tbcSinCosCalibration_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles tbcSinCosCalibration.Selecting
        Dim tabCtr As TabControl = CType(sender, TabControl)
        If tabControlSelectedIndex(tabCtr) = 1 Then
            If ListSinCosPoints.Count < 10 OrElse recordingFlag Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the radius charts each time tab 1 becomes the selected tab.
    ''' </summary>
    Private Sub tbcSinCosCalibration_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcSinCosCalibration.SelectedIndexChanged
        If tabControlSelectedIndex(tbcSinCosCalibration) = 1 Then SinCosCalculatrRadius()
    End Sub

    ''' <summary>
    ''' Same guard as tbcSinCosCalibration_Selecting, applied to the resolver tabs.
    ''' </summary>
    Private Sub tbcResolverCalibration_Selecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles tbcResolverCalibration.Selecting
        Dim tabCtr As TabControl = CType(sender, TabControl)
        If tabControlSelectedIndex(tabCtr) = 1 Then
            If ListSinCosPoints.Count < 10 OrElse recordingFlag Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub tbcResolverCalibration_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbcResolverCalibration.SelectedIndexChanged
        If tabControlSelectedIndex(tbcResolverCalibration) = 1 Then SinCosCalculatrRadius()


    End Sub

    ''' <summary>
    ''' Fits the conic x0·c² + x1·s² + x2·c·s + x3·c + x4·s = 1 to all samples by least squares,
    ''' solving (AᵀA)x = Aᵀ·1 through an explicit inverse. It then converts the coefficients into
    ''' offsets, gain and phase, writes them to both widget sets and to the drive, and replaces
    ''' ListModifiedPoints with the corrected points.
    ''' </summary>
    Private Sub SinCosCalibration(ByVal posList As List(Of SinCosPoint))
        'Parameters for sin cos calibration
        SINCOS_DATA_SIZE = posList.Count
        Dim poses(posList.Count - 1) As SinCosPoint
        poses = posList.ToArray
        ' VB array bounds are upper indices, so each array has one spare row and column; only
        ' indices below the sizes are used.
        Dim MatrixA(SINCOS_DATA_SIZE, COEFFICIENT_SIZE) As Double
        Dim MatrixB(COEFFICIENT_SIZE) As Double
        Dim MatrixC(COEFFICIENT_SIZE, COEFFICIENT_SIZE) As Double
        Dim MatrixD(COEFFICIENT_SIZE, COEFFICIENT_SIZE * 2) As Double
        Dim d(COEFFICIENT_SIZE) As Double
        Dim x(COEFFICIENT_SIZE) As Double

        ' Row i of A holds the design terms of sample i; any column past 4 is zero.
        For i As Integer = 0 To SINCOS_DATA_SIZE - 1
            For j As Integer = 0 To COEFFICIENT_SIZE - 1
                Select Case j
                    Case 0
                        MatrixA(i, j) = poses(i).CosValue * poses(i).CosValue
                    Case 1
                        MatrixA(i, j) = poses(i).SinValue * poses(i).SinValue
                    Case 2
                        MatrixA(i, j) = poses(i).CosValue * poses(i).SinValue
                    Case 3
                        MatrixA(i, j) = poses(i).CosValue
                    Case 4
                        MatrixA(i, j) = poses(i).SinValue
                    Case Else
                        MatrixA(i, j) = 0
                End Select
            Next
        Next
        ' C = AᵀA, the normal-equation matrix.
        For i As Integer = 0 To COEFFICIENT_SIZE - 1
            For j As Integer = 0 To COEFFICIENT_SIZE - 1
                MatrixC(i, j) = 0
                For k As Integer = 0 To SINCOS_DATA_SIZE - 1
                    MatrixC(i, j) += MatrixA(k, i) * MatrixA(k, j)
                Next
            Next
        Next

        ' B = Aᵀ·1: each entry is a column sum of A, because every sample's right-hand side is 1.
        For i As Integer = 0 To COEFFICIENT_SIZE - 1
            MatrixB(i) = 0
            For j As Integer = 0 To SINCOS_DATA_SIZE - 1
                MatrixB(i) += MatrixA(j, i)
            Next
        Next

        ' Builds the augmented matrix [C | I]; after the elimination below, its right half holds
        ' the inverse of C.
        For i As Integer = 0 To COEFFICIENT_SIZE - 1
            For j As Integer = 0 To COEFFICIENT_SIZE * 2 - 1
                If j < COEFFICIENT_SIZE Then
                    MatrixD(i, j) = MatrixC(i, j)
                ElseIf j = i + COEFFICIENT_SIZE Then
                    MatrixD(i, j) = 1
                Else
                    MatrixD(i, j) = 0
                End If
            Next
        Next

        ' Gauss-Jordan elimination without row swaps. d captures column i before anything changes,
        ' row i is divided by its pivot d(i), and every other row k subtracts d(k) times row i. A
        ' zero pivot makes the division produce infinite or NaN values rather than an exception.
        For i As Integer = 0 To COEFFICIENT_SIZE - 1
            For k As Integer = 0 To COEFFICIENT_SIZE - 1
                d(k) = MatrixD(k, i)
            Next
            For j As Integer = 0 To COEFFICIENT_SIZE * 2 - 1
                MatrixD(i, j) = MatrixD(i, j) / d(i)
            Next
            ' k starts at i+1 and wraps past the last row through k − COEFFICIENT_SIZE, so every
            ' row except i is visited exactly once.
            For k As Integer = i + 1 To i + COEFFICIENT_SIZE - 1
                ' Entries left of column i in row i are already zero, so j starts at i. A row is
                ' reduced when the normalized pivot equals 1 or passes the 0.001 test.
                For j As Integer = i To COEFFICIENT_SIZE * 2 - 1
                    If MatrixD(i, i) = 1 Then
                        If k < COEFFICIENT_SIZE Then
                            MatrixD(k, j) = MatrixD(k, j) - d(k) * MatrixD(i, j)
                        Else
                            MatrixD(k - COEFFICIENT_SIZE, j) = MatrixD(k - COEFFICIENT_SIZE, j) - d(k - COEFFICIENT_SIZE) * MatrixD(i, j)
                        End If
                    ElseIf MatrixD(i, i) - 1 < 0.001 OrElse 1 - MatrixD(i, i) < 0.001 Then
                        If k < COEFFICIENT_SIZE Then
                            MatrixD(k, j) = MatrixD(k, j) - d(k) * MatrixD(i, j)
                        Else
                            MatrixD(k - COEFFICIENT_SIZE, j) = MatrixD(k - COEFFICIENT_SIZE, j) - d(k - COEFFICIENT_SIZE) * MatrixD(i, j)
                        End If
                    End If
                Next
            Next
        Next

        ' x = C⁻¹·B; coefficients 0 to 4 are used below.
        For i As Integer = 0 To COEFFICIENT_SIZE - 1
            x(i) = 0
            For j As Integer = 0 To COEFFICIENT_SIZE - 1
                x(i) += MatrixD(i, j + COEFFICIENT_SIZE) * MatrixB(j)
            Next
        Next

        'Calculate gain
        Dim phase As Double
        Dim gain As Double
        Dim Offset_1 As Double
        Dim Offset_2 As Double
        ' Closed forms from the conic: phase comes from the normalized cross term, gain =
        ' sqrt(x1/x0) is the ratio of cosine to sine amplitude, and the offsets are the ellipse
        ' centre. Example: a centred, axis-aligned ellipse with cosine amplitude 1000 and sine
        ' amplitude 800 gives x0 = 1/1000², x1 = 1/800², x2 = 0, so phase 0 and gain 1.25.
        phase = Asin(x(2) / Sqrt(4 * x(0) * x(1)))
        gain = Math.Round(Sqrt(x(1) / x(0)), 6)
        Offset_1 = Math.Round(((2 * x(1) * x(3)) - (x(2) * x(4))) / ((x(2) * x(2)) - (4 * x(0) * x(1))), 3)
        Offset_2 = Math.Round(((2 * x(0) * x(4)) - (x(2) * x(3))) / ((x(2) * x(2)) - (4 * x(0) * x(1))), 3)

        ' Negates phase when its sine is negative, which turns any negative phase positive.
        ' Otherwise it negates when the squared-offset sum is below the cross term, so a positive
        ' phase can become negative only through the second test.
        If Sin(phase) < 0 OrElse (Offset_1 * Offset_1 + Offset_2 * Offset_2 * gain * gain) < (2 * gain * Offset_1 * Offset_2 * Sin(phase)) Then
            phase = -phase
        End If

        ' The "E" format keeps seven significant digits, so phase is stored at the same precision
        ' as the text later shown and sent to the drive.
        phase = CDbl(phase.ToString("E"))

        ' NaN arises, for example, when 4·x0·x1 is negative (Sqrt of a negative) or when the Asin
        ' argument falls outside [−1, 1]; in that case nothing is written or drawn.
        If Double.IsNaN(Offset_1) OrElse Double.IsNaN(Offset_2) OrElse Double.IsNaN(gain) OrElse Double.IsNaN(phase) Then
            ShowWarning(Me, "Invalid data.", True, "Warning")
        Else
            'Update components of calibrated resolver signals / in widgets
            ControlText(Me.txtCosineOffsetCompensation, CStr(Offset_1))
            ControlText(Me.txtSineOffsetCompensation, CStr(Offset_2))
            ControlText(Me.txtGainCompensation, CStr(gain))
            ControlText(Me.txtPhaseCompensation, CStr(phase))

            ' The resolver widget set gets the same values as the sin/cos set, whatever the
            ' encoder type.
            ControlText(Me.txtResolverCosineOffsetCompensation, CStr(Offset_1))
            ControlText(Me.txtResolverSineOffsetCompensation, CStr(Offset_2))
            ControlText(Me.txtResolverGainCompensation, CStr(gain))
            ControlText(Me.txtResolverPhaseCompensation, CStr(phase))

            'Update resolver compensation registers
            agent.Write(ODList.resolverCosineOffsetCompensation, Me.txtCosineOffsetCompensation.Text, False)
            ' The register values come from the sin/cos text boxes just filled, so the drive
            ' receives the same rounded strings shown on screen.
            agent.Write(ODList.resolverSineOffsetCompensation, Me.txtSineOffsetCompensation.Text, False)
            agent.Write(ODList.resolverGainCompensation, Me.txtGainCompensation.Text, False)
            agent.Write(ODList.resolverPhaseCompensation, Me.txtPhaseCompensation.Text, False)

            ' Correction: c' = c − Offset_1 and s' = (c'·sin φ + gain·(s − Offset_2)) / cos φ.
            ' Example with phase 0, gain 1.25 and Offset_2 = 10: a raw s of 810 becomes 1000. As φ
            ' nears ±90°, cos φ nears zero and the factor grows without bound.
            Dim gainFactor = 1 / Cos(phase)
            Dim sinVal As Double = Sin(phase)


            Dim CalibratedData(poses.Count - 1) As SinCosPoint
            For i As Integer = 0 To poses.Count - 1
                Dim tmpCosVal = poses(i).CosValue - Offset_1
                Dim tmpSinVal = (tmpCosVal * sinVal + gain * (poses(i).SinValue - Offset_2)) * gainFactor

                ' Sin/cos points are shifted back to the 2048 centre used by the raw chart, while
                ' resolver points stay zero-centred. If the encoder text matches neither, the
                ' entries keep their default zero values.
                If txtEncoderType.Text = EncSinCos Then
                    CalibratedData(i).CosValue = tmpCosVal + 2048
                    CalibratedData(i).SinValue = tmpSinVal + 2048
                ElseIf txtEncoderType.Text = EncResolver Then
                    CalibratedData(i).CosValue = tmpCosVal
                    CalibratedData(i).SinValue = tmpSinVal
                End If
            Next
            ' Holds one corrected point per sample, in sample order; SinCosCalculatrRadius relies
            ' on this when it indexes both lists with the same i.
            ListModifiedPoints.Clear()
            ListModifiedPoints.AddRange(CalibratedData)


            ' The corrected points go to series 1 of the chart for the active encoder type.
            For i As Integer = 0 To CalibratedData.Count - 1
                If txtEncoderType.Text = EncSinCos Then
                    chartSeriesAddXY(ChartSinCos, CalibratedData(i).CosValue, CalibratedData(i).SinValue, 1)
                ElseIf txtEncoderType.Text = EncResolver Then
                    chartSeriesAddXY(ChartResolver, CalibratedData(i).CosValue, CalibratedData(i).SinValue, 1)
                End If

            Next

        End If
        ' Disabled whether or not the fit produced valid values.
        ControlEnabled(btnSinCosCalculate, False)
    End Sub

    ''' <summary>
    ''' Replots the radius charts. Series 0 shows the raw samples and series 1 the corrected ones,
    ''' each as its deviation from the mean radius against its angle, so a perfect circle gives a
    ''' flat line at zero.
    ''' </summary>
    Private Sub SinCosCalculatrRadius()


        ' Both charts are cleared, but only the one for the current encoder type is redrawn, so
        ' the other stays empty.
        chartSeriesClear(ChartSinCosRadius, 0)
        chartSeriesClear(ChartSinCosRadius, 1)
        chartSeriesClear(ChartResolverRadius, 0)
        chartSeriesClear(ChartResolverRadius, 1)

        'radius and angle of sincos point
        Dim pointA As New List(Of Double)
        Dim pointR As New List(Of Double)
        Dim pointModifiedA As New List(Of Double)
        Dim pointModifiedR As New List(Of Double)

        Dim tmpR As Double = 0.0
        Dim tmpA As Double = 0.0
        Dim tmpModifiedR As Double = 0.0
        Dim tmpModifiedA As Double = 0.0

        Dim avgR As Double = 0.0
        Dim avgModifiedR As Double = 0.0

        For i As Integer = 0 To ListSinCosPoints.Count - 1

            If txtEncoderType.Text = EncSinCos Then

                ' Sin/cos samples are centred at 2048 and scaled by 2048. Example: cos 3072, sin
                ' 2048 gives (0.5, 0), radius 0.5 and angle 0°; cos 2048, sin 1024 gives (0,
                ' −0.5), where Atan2 returns −90°, shifted to 270°.
                tmpR = Sqrt(((ListSinCosPoints(i).CosValue - 2048) / 2048) ^ 2 + ((ListSinCosPoints(i).SinValue - 2048) / 2048) ^ 2)
                tmpA = Atan2((ListSinCosPoints(i).SinValue - 2048) / 2048, (ListSinCosPoints(i).CosValue - 2048) / 2048)
                tmpA = tmpA * 180 / Math.PI
                ' Maps Atan2's (−180°, 180°] range onto [0°, 360°), so the x axis covers one full
                ' turn.
                If tmpA < 0.0 Then
                    tmpA = tmpA + 360
                End If

                pointA.Add(tmpA)
                pointR.Add(tmpR)

                ' Whenever ListModifiedPoints is non-empty, it must hold at least as many points
                ' as ListSinCosPoints, because it is read with the same index i.
                If ListModifiedPoints.Count > 0 Then

                    tmpModifiedR = Sqrt(((ListModifiedPoints(i).CosValue - 2048) / 2048) ^ 2 + ((ListModifiedPoints(i).SinValue - 2048) / 2048) ^ 2)
                    tmpModifiedA = Atan2((ListModifiedPoints(i).SinValue - 2048) / 2048, (ListModifiedPoints(i).CosValue - 2048) / 2048)
                    tmpModifiedA = tmpModifiedA * 180 / Math.PI
                    If tmpModifiedA < 0.0 Then
                        tmpModifiedA = tmpModifiedA + 360
                    End If

                    pointModifiedA.Add(tmpModifiedA)
                    pointModifiedR.Add(tmpModifiedR)
                End If

            ElseIf txtEncoderType.Text = EncResolver Then
                ' Resolver samples are zero-centred, so they are only divided by 4096, with no
                ' centre subtracted.
                tmpR = Sqrt((ListSinCosPoints(i).CosValue / 4096) ^ 2 + (ListSinCosPoints(i).SinValue / 4096) ^ 2)
                tmpA = Atan2(ListSinCosPoints(i).SinValue / 4096, ListSinCosPoints(i).CosValue / 4096)
                tmpA = tmpA * 180 / Math.PI
                If tmpA < 0.0 Then
                    tmpA = tmpA + 360
                End If

                pointA.Add(tmpA)
                pointR.Add(tmpR)

                If ListModifiedPoints.Count > 0 Then

                    tmpModifiedR = Sqrt((ListModifiedPoints(i).CosValue / 4096) ^ 2 + (ListModifiedPoints(i).SinValue / 4096) ^ 2)
                    tmpModifiedA = Atan2(ListModifiedPoints(i).SinValue / 4096, ListModifiedPoints(i).CosValue / 4096)
                    tmpModifiedA = tmpModifiedA * 180 / Math.PI
                    If tmpModifiedA < 0.0 Then
                        tmpModifiedA = tmpModifiedA + 360
                    End If

                    pointModifiedA.Add(tmpModifiedA)
                    pointModifiedR.Add(tmpModifiedR)
                End If
            End If
        Next

        ' Average throws an InvalidOperationException on an empty list, which happens when there
        ' are no samples or the encoder type matches neither branch.
        avgR = pointR.Average
        If ListModifiedPoints.Count > 0 Then avgModifiedR = pointModifiedR.Average


        Dim yAxis As Double = 0.0
        Dim xAxis As Double = 0.0

        If txtEncoderType.Text = EncSinCos Then
            For i As Integer = 0 To pointA.Count - 1

                chartSeriesAddXY(ChartSinCosRadius, pointA.Item(i), pointR.Item(i) - avgR, 0)


                If ListModifiedPoints.Count > 0 Then chartSeriesAddXY(ChartSinCosRadius, pointModifiedA.Item(i), pointModifiedR(i) - avgModifiedR, 1)
            Next

            ' The Y range is ±10 % of the summed mean radii, and avgModifiedR stays 0 when there
            ' are no corrected points. Example: avgR 0.5 and avgModifiedR 0.48 give ±0.098.
            chartSetAxisYMaximum(ChartSinCosRadius, 0, (avgModifiedR + avgR) * 0.1)
            chartSetAxisYMinimum(ChartSinCosRadius, 0, -(avgModifiedR + avgR) * 0.1)

        ElseIf txtEncoderType.Text = EncResolver Then
            For i As Integer = 0 To pointA.Count - 1


                chartSeriesAddXY(ChartResolverRadius, pointA.Item(i), pointR.Item(i) - avgR, 0)


                If ListModifiedPoints.Count > 0 Then chartSeriesAddXY(ChartResolverRadius, pointModifiedA.Item(i), pointModifiedR(i) - avgModifiedR, 1)

            Next

            chartSetAxisYMaximum(ChartResolverRadius, 0, (avgModifiedR + avgR) * 0.1)
            chartSetAxisYMinimum(ChartResolverRadius, 0, -(avgModifiedR + avgR) * 0.1)
        End If

    End Sub

    ''' <summary>
    ''' Applies the given compensation values to Data with the same formula as SinCosCalibration and
    ''' draws the result as series 1 of the signal and radius charts. It also replaces
    ''' ListModifiedPoints and rescales the radius Y axis to cover both raw and corrected
    ''' deviations.
    ''' </summary>
    Private Sub SinCosChartUpdate(ByVal Data() As SinCosPoint, ByVal CosOffsetComp As Double, ByVal SinOffsetComp As Double, ByVal gainComp As Double, phaseComp As Double)
        'update SinCos chart
        Dim gainFactor As Double = 1 / Cos(phaseComp)
        Dim sinVal As Double = Sin(phaseComp)
        Dim CalibratedData(Data.Count - 1) As SinCosPoint

        'Update calibrated data in chart
        For i As Integer = 0 To Data.Count - 1

            Dim tmpCosVal = Data(i).CosValue - CosOffsetComp
            Dim tmpSinVal = (tmpCosVal * sinVal + gainComp * (Data(i).SinValue - SinOffsetComp)) * gainFactor

            If txtEncoderType.Text = EncSinCos Then

                CalibratedData(i).CosValue = tmpCosVal + 2048
                CalibratedData(i).SinValue = tmpSinVal + 2048
                chartSeriesAddXY(ChartSinCos, CalibratedData(i).CosValue, CalibratedData(i).SinValue, 1)
            ElseIf txtEncoderType.Text = EncResolver Then
                CalibratedData(i).CosValue = tmpCosVal
                CalibratedData(i).SinValue = tmpSinVal
                chartSeriesAddXY(ChartResolver, CalibratedData(i).CosValue, CalibratedData(i).SinValue, 1)
            End If

        Next
        ' Replaced as a whole, so the list holds Data.Count corrected points in sample order.
        ListModifiedPoints.Clear()
        ListModifiedPoints.AddRange(CalibratedData.ToArray)

        'SinCos radius and resolver radius chart update
        Dim tmpR As Double = 0.0
        Dim tmpA As Double = 0.0

        Dim pointA As New List(Of Double)
        Dim pointR As New List(Of Double)
        Dim avgR As Double

        ' Radius and angle are computed as in SinCosCalculatrRadius, but from the corrected
        ' points.
        For i As Integer = 0 To Data.Count - 1

            If txtEncoderType.Text = EncSinCos Then

                tmpR = Sqrt(((CalibratedData(i).CosValue - 2048) / 2048) ^ 2 + ((CalibratedData(i).SinValue - 2048) / 2048) ^ 2)
                tmpA = Atan2((CalibratedData(i).SinValue - 2048) / 2048, (CalibratedData(i).CosValue - 2048) / 2048)
                tmpA = tmpA * 180 / Math.PI
                If tmpA < 0.0 Then
                    tmpA = tmpA + 360
                End If
                pointA.Add(tmpA)
                pointR.Add(tmpR)

            ElseIf txtEncoderType.Text = EncResolver Then

                tmpR = Sqrt((CalibratedData(i).CosValue / 4096) ^ 2 + (CalibratedData(i).SinValue / 4096) ^ 2)
                tmpA = Atan2(CalibratedData(i).SinValue / 4096, CalibratedData(i).CosValue / 4096)
                tmpA = tmpA * 180 / Math.PI
                If tmpA < 0.0 Then
                    tmpA = tmpA + 360
                End If
                pointA.Add(tmpA)
                pointR.Add(tmpR)
            End If

        Next

        ' When Data is empty, avgR stays 0 and nothing is added to the radius charts.
        avgR = 0.0
        If ListModifiedPoints.Count > 0 Then

            avgR = pointR.Average

            If txtEncoderType.Text = EncSinCos Then

                Dim MaxValue, MinValue, MaxMinDifferent As Single

                For i As Integer = 0 To pointA.Count - 1

                    ' Points are added to series 1 as they stand; clearing this series happens in
                    ' SinCosCalculatrRadius.
                    chartSeriesAddXY(ChartSinCosRadius, pointA.Item(i), pointR.Item(i) - avgR, 1)
                Next

                ' The range spans series 0 (the raw deviations), which must hold points for
                ' FindMaxByValue to return one, and the new corrected deviations, widened by 1.5.
                ' Example: raw max 0.02 and min −0.03 with corrected max 0.01 and min −0.005 give
                ' 0.03 and an axis of ±0.045.
                MaxValue = CSng(Math.Max(ChartSinCosRadius.Series(0).Points.FindMaxByValue.YValues(0), pointR.Max - avgR))
                MinValue = CSng(Math.Min(ChartSinCosRadius.Series(0).Points.FindMinByValue.YValues(0), pointR.Min - avgR))
                MaxMinDifferent = Math.Max(Math.Abs(MaxValue), Math.Abs(MinValue))

                chartSetAxisYMaximum(ChartSinCosRadius, 0, MaxMinDifferent * 1.5)
                chartSetAxisYMinimum(ChartSinCosRadius, 0, -MaxMinDifferent * 1.5)

            ElseIf txtEncoderType.Text = EncResolver Then

                Dim MaxValue, MinValue, MaxMinDifferent As Single

                For i As Integer = 0 To pointA.Count - 1

                    chartSeriesAddXY(ChartResolverRadius, pointA.Item(i), pointR.Item(i) - avgR, 1)
                Next

                ' Same scaling as the sin/cos branch, applied to the resolver radius chart.
                MaxValue = CSng(Math.Max(ChartResolverRadius.Series(0).Points.FindMaxByValue.YValues(0), pointR.Max - avgR))
                MinValue = CSng(Math.Min(ChartResolverRadius.Series(0).Points.FindMinByValue.YValues(0), pointR.Min - avgR))
                MaxMinDifferent = Math.Max(Math.Abs(MaxValue), Math.Abs(MinValue))

                chartSetAxisYMaximum(ChartResolverRadius, 0, MaxMinDifferent * 1.5)
                chartSetAxisYMinimum(ChartResolverRadius, 0, -MaxMinDifferent * 1.5)
            End If
        End If

    End Sub

#End Region


End Class
