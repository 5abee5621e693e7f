' Plots captured hall/electrical-angle samples on a panel and derives the commutation angles
' between hall states. Samples are held as PhasingData, and hallEdgeChecker widens a per-hall
' HallEdge range in HallEdgeArray as each angle arrives. drawPoint with Mark = -1 checks those
' ranges, orders the six halls into a cycle, and fills EdgeDic with transition and centre angles
' before enabling btnAutoApplyEdge. Any other Mark value is a pixel x position, shown as a cursor
' with its radian value. The remaining handlers write textbox values to the drive through agent,
' and CancelWorking moves cancellation onto the UI thread.
Imports System.ComponentModel
Imports ComLib

Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "structures"
    ''' <summary>
    ''' One captured sample: a hall code and the electrical angle in radians at which it was seen. A
    ''' default instance (0, 0) is what drawPoint treats as no point.
    ''' </summary>
    Public Structure PhasingData
        Private Hall As Integer
        Private Theta As Single
        Public ReadOnly Property GetHall As Integer
            Get
                Return Hall
            End Get
        End Property

        Public ReadOnly Property GetTheta As Single
            Get
                Return Theta
            End Get
        End Property

        ''' <summary>
        ''' Arguments are Object and are converted implicitly to Integer and Single on assignment.
        ''' </summary>
        Public Sub New(ByVal hallcode As Object, ByVal thetaElec As Object)
            Me.Hall = hallcode
            Me.Theta = thetaElec
        End Sub
        ''' <summary>
        ''' Compares both fields, so equal(0, 0) is true only for a sample whose hall and theta are
        ''' both zero.
        ''' </summary>
        Public Function equal(ByVal hallcheck As Object, ByVal thetacheck As Object) As Boolean
            If hallcheck = Hall AndAlso Theta = thetacheck Then Return True Else Return False
        End Function
        Public Sub setPoint(ByVal hallValue As Object, ByVal thetaValue As Object)
            Me.Hall = hallValue
            Me.Theta = thetaValue
        End Sub

    End Structure

    ''' <summary>
    ''' Angular range, in radians, over which one hall code was observed.
    ''' </summary>
    Public Structure HallEdge
        Public hallCode As Integer
        Private maxRad As Single
        Private minRad As Single
        Public Sub New(ByVal hallNumber As Object)
            hallCode = hallNumber
        End Sub
        Public ReadOnly Property MaxEdge As Single
            Get
                Return maxRad
            End Get
        End Property
        Public ReadOnly Property MinEdge As Single
            Get
                Return minRad
            End Get
        End Property
        ''' <summary>
        ''' Widens the range to include radian, so the range only grows until initialize is called
        ''' again.
        ''' </summary>
        Public Sub check(ByVal radian As Single)
            If radian > maxRad Then maxRad = radian
            If radian < minRad Then minRad = radian
        End Sub
        Public Sub setMaxMin(ByVal max As Single, ByVal min As Single)
            maxRad = max
            minRad = min
        End Sub
        ''' <summary>
        ''' Copies the range only when both hall codes match, otherwise leaves this instance
        ''' unchanged.
        ''' </summary>
        Public Sub clone(ByVal p As HallEdge)
            If Me.hallCode = p.hallCode Then
                maxRad = p.MaxEdge
                minRad = p.MinEdge
            End If
        End Sub
        ''' <summary>
        ''' Sentinels outside 0..2π, so the first check overwrites both values; drawPoint reads
        ''' untouched slots by these exact values.
        ''' </summary>
        Public Sub initialize()
            maxRad = -1
            minRad = 7
        End Sub
        'Application = Clockwise  : Max edge > Min edge
        'Application = CounterClock : Min edge > Max edge
    End Structure
#End Region
#Region "global"
#End Region

#Region "Phase Find"
    ''' <summary>
    ''' Used for angle to pixel conversions; plotted samples use 6.28 as the full turn instead.
    ''' </summary>
    Private Const Pi As Double = 3.1415926

    ''' <summary>
    ''' Mark selects the mode: -2 plots only, -1 also computes hall transition angles, and any other
    ''' value is a cursor x pixel.
    ''' </summary>
    Private Sub drawPoint(ByVal g As Graphics, Optional ByVal point As PhasingData = Nothing, Optional ByVal Mark As Short = -2)
        Dim lineLength As Integer = pnlPlot.Height - drawingPadding.Top - drawingPadding.Bottom
        Dim lineWidth As Integer = pnlPlot.Width - drawingPadding.Left - drawingPadding.Right
        If Not point.equal(0, 0) Then
            ' X wraps theta into one turn, Y puts higher hall codes nearer the top, e.g. theta
            ' 3.14 lands at half the width and hall 7 at the top padding.
            Dim tempPoint As New PointF(((point.GetTheta / 6.28) Mod 1) * lineWidth + drawingPadding.Left, ((7 - point.GetHall) / 7 * lineLength) + drawingPadding.Top)
            drawACircle(g, tempPoint, 2, Color.Yellow, &HFF) 'alpha &HFF = 255
        Else
            For i As Integer = 0 To PhasingDataList.Count - 1
                Dim tempPoint As New PointF((PhasingDataList.Item(i).GetTheta / 6.28) Mod 1 * lineWidth + drawingPadding.Left, ((7 - PhasingDataList.Item(i).GetHall) / 7 * lineLength) + drawingPadding.Top)
                drawACircle(g, tempPoint, 2, Color.Yellow, &HFF)
            Next
        End If

        ' The -1 branch returns early without enabling btnAutoApplyEdge if any hall range fails
        ' validation.
        Select Case Mark
            Case -1
                Dim edgeHall As Integer
                Dim atMinus1 As Boolean = False
                edgeHall = 0
                Dim getLooseRange As Boolean = False
                Dim TempHallEdgeArray(5) As HallEdge
                Dim CleanHallEdgeArray(5) As HallEdge
                EdgeDic.Clear()
                For i As Integer = 0 To TempHallEdgeArray.Length - 1
                    TempHallEdgeArray(i) = New HallEdge(i + 1)
                    TempHallEdgeArray(i).initialize()
                Next
                ' Slots 0 and 7 must be untouched; slots 1 to 6 must hold a real range with Max
                ' different from Min.
                For i As Integer = 0 To HallEdgeArray.Length - 1
                    If i = 0 OrElse i = 7 Then
                        If HallEdgeArray(i).MaxEdge <> -1 OrElse HallEdgeArray(i).MinEdge <> 7 Then
                            atMinus1 = True
                            ShowWarning(Me, "Hall data error.", True, "Warning")
                            Exit Sub
                        End If
                    Else
                        If HallEdgeArray(i).MaxEdge = -1 OrElse HallEdgeArray(i).MinEdge = 7 OrElse HallEdgeArray(i).MaxEdge = HallEdgeArray(i).MinEdge Then
                            atMinus1 = True
                            ShowWarning(Me, "Hall data error.", True, "Warning")
                            Exit Sub
                        Else
                            ' edgeHall ends as the hall whose range reaches highest, i.e. the one
                            ' nearest 2π; slot 0 starts at -1 after validation, so it is always
                            ' replaced.
                            If HallEdgeArray(i).MaxEdge > HallEdgeArray(edgeHall).MaxEdge Then edgeHall = i
                            TempHallEdgeArray(i - 1).clone(HallEdgeArray(i))
                        End If
                    End If
                Next
                Dim MaxEdge As Single = 0
                Dim MinEdge As Single = 0
                ' Only samples of edgeHall are checked, to see whether that hall's range wraps
                ' across 0/2π.
                Dim partialData() As PhasingData = Array.FindAll(PhasingDataList.ToArray, Function(pd As PhasingData) pd.GetHall = edgeHall)

                Dim sortRad As New List(Of Single)
                For i As Integer = 0 To partialData.Length - 1
                    sortRad.Add(partialData(i).GetTheta)
                Next
                sortRad.Sort()
                Dim startRad As Single = sortRad(0)
                ' A gap over 1 rad between neighbouring sorted angles means the samples sit on
                ' both sides of 0; e.g. 0.1, 0.2, 6.0, 6.2 splits at 0.2/6.0.
                For i As Integer = 0 To sortRad.Count - 2
                    If sortRad(i + 1) - startRad > 1 Then
                        MaxEdge = sortRad(i + 1)
                        MinEdge = sortRad(i)
                        ' Arguments are swapped on purpose: Max becomes the low side (0.2) and Min
                        ' the high side (6.0), marking a wrapped range.
                        TempHallEdgeArray(edgeHall - 1).setMaxMin(MinEdge, MaxEdge)
                        getLooseRange = True
                        Exit For
                    End If
                    startRad = sortRad(i + 1)
                Next

                ' Builds the hall order starting from hall 1, each step taking the remaining hall
                ' whose MinEdge lies nearest the previous hall's MaxEdge.
                Dim tempTempHallEdgeList As New List(Of HallEdge)
                tempTempHallEdgeList.AddRange(TempHallEdgeArray)
                CleanHallEdgeArray(0) = New HallEdge(tempTempHallEdgeList(0).hallCode)
                CleanHallEdgeArray(0).clone(tempTempHallEdgeList(0))
                tempTempHallEdgeList.RemoveAt(0)
                For i As Integer = 1 To CleanHallEdgeArray.Length - 1
                    Dim abs As Single = 999
                    Dim f As Single = 0
                    ' After an unwrapped edgeHall, the next hall starts near 0 while edgeHall ends
                    ' near 2π, so the farthest MinEdge is taken instead of the nearest.
                    If Not getLooseRange AndAlso CleanHallEdgeArray(i - 1).hallCode = edgeHall Then
                        abs = -1
                    Else
                        abs = 999
                    End If
                    For j As Integer = 0 To tempTempHallEdgeList.Count - 1
                        If Not getLooseRange AndAlso CleanHallEdgeArray(i - 1).hallCode = edgeHall Then
                            If Math.Abs(tempTempHallEdgeList(j).MinEdge - CleanHallEdgeArray(i - 1).MaxEdge) > abs Then
                                abs = Math.Abs(tempTempHallEdgeList(j).MinEdge - CleanHallEdgeArray(i - 1).MaxEdge)
                                f = j
                            End If
                        Else
                            If (Math.Abs(tempTempHallEdgeList(j).MinEdge - CleanHallEdgeArray(i - 1).MaxEdge) < abs) Then
                                abs = Math.Abs(tempTempHallEdgeList(j).MinEdge - CleanHallEdgeArray(i - 1).MaxEdge)
                                f = j
                            End If
                        End If
                    Next
                    CleanHallEdgeArray(i) = New HallEdge(tempTempHallEdgeList(f).hallCode)
                    CleanHallEdgeArray(i).clone(tempTempHallEdgeList(f))
                    tempTempHallEdgeList.RemoveAt(f)
                Next

                Dim temps As String = ""
                ' Each transition angle is the midpoint between one hall's MaxEdge and the next
                ' hall's MinEdge, with the last hall wrapping to the first.
                For i As Integer = 0 To CleanHallEdgeArray.Length - 1
                    Dim len As Single = 0
                    Dim j As Integer = i + 1
                    If j > CleanHallEdgeArray.Length - 1 Then j = 0
                    If CleanHallEdgeArray(i).hallCode = edgeHall AndAlso Not getLooseRange Then
                        ' Splits the wrap-around gap: Max 6.1 and next Min 0.1 give miu (6.283 -
                        ' 6.1 + 0.1) / 2 = 0.142, so the transition is at 6.242.
                        Dim miu As Single = (2 * Math.PI - CleanHallEdgeArray(i).MaxEdge + CleanHallEdgeArray(j).MinEdge) / 2
                        If CleanHallEdgeArray(i).MaxEdge + miu > 2 * Math.PI Then
                            len = CleanHallEdgeArray(i).MaxEdge + miu - 2 * Math.PI
                        Else
                            len = CleanHallEdgeArray(i).MaxEdge + miu
                        End If
                    Else
                        len = (CleanHallEdgeArray(i).MaxEdge + CleanHallEdgeArray(j).MinEdge) / 2
                    End If
                    len = Math.Round(len, 3)
                    ' Keys look like "5t1" for leaving hall 5 into hall 1.
                    EdgeDic.Add(CleanHallEdgeArray(i).hallCode & "t" & CleanHallEdgeArray(j).hallCode, len)
                    temps = len.ToString
                    ' Reuses len as the pixel x of the transition line.
                    len = (len / (2 * Pi)) * lineWidth + drawingPadding.Left
                    Dim drawingSize As System.Drawing.Size = TextRenderer.MeasureText(temps, topLblFont)
                    g.DrawString(temps, topLblFont, New SolidBrush(Color.White), New PointF(len - (drawingSize.Width / 2), 10))
                    Dim p As New Pen(Brushes.DeepSkyBlue, 2)
                    p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                    g.DrawLine(p, New PointF(len, drawingPadding.Top), New PointF(len, pnlPlot.Height - drawingPadding.Bottom))
                    p.Dispose()
                Next
                ' Pairs the transition into a hall (last char) with the transition out of it
                ' (first char) and stores their midpoint under "hth". This relies on single-digit
                ' hall codes.
                For i As Integer = 0 To EdgeDic.Count - 1
                    For j As Integer = 0 To EdgeDic.Count - 1
                        If EdgeDic.Keys(i)(0) = EdgeDic.Keys(j).Substring(EdgeDic.Keys(j).Length - 1, 1) Then
                            If EdgeDic.Keys(i)(0) = edgeHall.ToString AndAlso EdgeDic.Values(i) < EdgeDic.Values(j) Then
                                ' When hall edgeHall spans 2π, 2π is added before averaging.
                                ' Example: out 0.1, in 5.9 gives (0.1 + 5.9 + 6.283) / 2 = 6.142.
                                Dim middle As Single = (EdgeDic.Values(i) + EdgeDic.Values(j) + (2 * Math.PI)) / 2
                                If middle > 2 * Math.PI Then
                                    middle -= 2 * Math.PI
                                End If
                                EdgeDic.Add(EdgeDic.Keys(i)(0) & "t" & EdgeDic.Keys(i)(0), middle)
                            Else
                                EdgeDic.Add(EdgeDic.Keys(i)(0) & "t" & EdgeDic.Keys(i)(0), (EdgeDic.Values(i) + EdgeDic.Values(j)) / 2)
                            End If
                        End If
                    Next
                Next
                ControlEnabled(btnAutoApplyEdge, True)
            Case -2
            Case Else
                ControlEnabled(btnAutoApplyEdge, False)
                Dim radTestX As Single = -1
                Dim radTestXHall As Integer = -1
                ' Only positions inside the plotting area draw a cursor. Outside it the readout is
                ' cleared.
                If Mark >= drawingPadding.Left AndAlso Mark <= pnlPlot.Width - drawingPadding.Right Then
                    Dim penX As Pen = New Pen(Brushes.LightSkyBlue, 2)
                    penX.DashStyle = Drawing2D.DashStyle.Dot
                    g.DrawLine(penX, New PointF(Mark, drawingPadding.Top), New PointF(Mark, pnlPlot.Height - drawingPadding.Bottom))
                    penX.Dispose()
                    ' Fraction of the width times 2, later times Pi, e.g. a cursor at the middle
                    ' gives 1 and shows 3.142.
                    radTestX = (Mark - drawingPadding.Left) / lineWidth * 2
                    If radTestX > -1 Then
                        ControlText(txtManualXValue, (radTestX * Pi).ToString("N3"))
                    End If
                Else
                    ControlText(txtManualXValue, "")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Fills a 2·radius square's inscribed circle with the colour at the given alpha.
    ''' </summary>
    Private Sub drawACircle(ByRef g As Graphics, ByRef center As PointF, ByVal radius As Integer, ByVal c As Color, ByVal alpha As Byte)
        Dim penC As Color = Color.FromArgb(alpha, c.R, c.G, c.B)
        Dim drawingPen As Rectangle = New Rectangle(center.X - radius, center.Y - radius, radius * 2, radius * 2)
        Using br As New SolidBrush(penC)
            g.FillEllipse(br, drawingPen)
        End Using
    End Sub

    ''' <summary>
    ''' Called per captured sample; hallNumber indexes HallEdgeArray directly, so it must lie within
    ''' that array.
    ''' </summary>
    Private Sub hallEdgeChecker(ByVal hallNumber As Integer, ByVal radian As Single)
        HallEdgeArray(hallNumber).check(radian)
    End Sub
#End Region

#Region "multiThread Progb"
    ''' <summary>
    ''' Re-invokes itself on the UI thread when needed. Status 0 cancels auto-phase and 1 cancels
    ''' phase find. Any status still resets the running mode to Rest.
    ''' </summary>
    Private Sub CancelWorking(ByVal status As Integer)
        If Me.InvokeRequired Then
            Dim d As New Action(Of Integer)(AddressOf CancelWorking)
            Dim parameters() As Object = {status}
            Me.Invoke(d, parameters)
        Else
            Select Case status
                Case 0
                    Me.btnCancelAutoPhase_Click(Me.btnCancelAutoPhase, Nothing)
                Case 1
                    Me.btnCancelPhaseFind_Click(Me.btnCancelPhaseFind, Nothing)
            End Select
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
    End Sub
#End Region

#Region "tbx write"

    Private Sub txtPhaseFindTestCurrent_TextChanged()
        ' Entered value is divided by 100 before writing, e.g. "150" writes 1.5.
        Dim t As Single = CSng(CDbl(txtPhaseFindTestCurrent.Text) / 100)
        agent.Write(ODList.PhFindTestCurrent, t, False)
    End Sub

    Private Sub txtPhaseFindTestTime_TextChanged()
        agent.Write(ODList.PhFindTestTime, txtPhaseFindTestTime.Text, False)
    End Sub

    Private Sub txtTWAAbsEncSTZeroOffset_TextChanged()
        ' Written only when the commutation revision is above 3; the sin/cos writes below need a
        ' revision above 4.
        If ModuleReadOnlyData.Revisions.Commutation > 3 Then agent.Write(ODList.TWAAbsEncSTZeroOffset, txtTWAAbsEncSTZeroOffset.Text, False)
    End Sub

    Private Sub txtSinCosRatio_TextChanged()
        If ModuleReadOnlyData.Revisions.Commutation > 4 Then agent.Write(ODList.SinCosLineScaling, txtSinCosRatio.Text, False)
    End Sub

    Private Sub txtSinCosOffset_TextChanged()
        If ModuleReadOnlyData.Revisions.Commutation > 4 Then agent.Write(ODList.SinCosLineOffset, txtSinCosOffset.Text, False)
    End Sub

    ''' <summary>
    ''' Each box's Tag holds the offset from HallCaptThetaSegStartFor6Halls of the object it writes.
    ''' </summary>
    Private Sub txtH_Array_MouseDoubleClick(ByVal index As Integer)
        checkAllOtherMinus1()
        ' A Tag like "a,b" writes the same text to two consecutive offsets; otherwise the single
        ' Tag value is the offset.
        If txtH_Array(index).Tag.ToString.Contains(",") Then
            Dim s() As String = txtH_Array(index).Tag.ToString.Split(",")
            agent.Write(ODList.HallCaptThetaSegStartFor6Halls + CDbl(s(0)), txtH_Array(index).Text, False)
            agent.Write(ODList.HallCaptThetaSegStartFor6Halls + CDbl(s(1)), txtH_Array(index).Text, False)
        Else
            agent.Write(ODList.HallCaptThetaSegStartFor6Halls + txtH_Array(index).Tag, txtH_Array(index).Text, False)
        End If
    End Sub
#End Region

End Class
