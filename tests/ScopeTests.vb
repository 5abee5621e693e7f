Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib

''' <summary>
''' Scope, opened from Main's tool strip against the stand-in drive: recording (Normal from the drive
''' log, Rolling from the heartbeat), presets and plot windows, the plot's views and exports, the quick
''' controls, and the Debugger opened from its status strip.
''' </summary>
Public Class ScopeTests

#Region "Helpers"
    ''' <summary>HbDataSource indexes of the channels the tests record.</summary>
    Friend Const IqRef As Integer = 24, VDCFdb As Integer = 6, DigitalInput As Integer = 51

    ''' <summary>
    ''' Scope as a user opens it, connected, from Main's tool strip: Main hides. The program's own
    ''' start shows Main again when My.Application enters its message loop, so that comes first.
    ''' </summary>
    Friend Shared Function OpenScope() As Scope
        WaitUntil(Function() Run(Function() Application.MessageLoop), 30)
        Connect()
        Run(Sub() MainWindow.tsbScope.PerformClick())
        Assert.False(Run(Function() MainWindow.Visible), "Main hidden")
        ' Load's last step, after it has read the control mode, sets the heartbeat's channels.
        Assert.True(WaitUntil(Function() Quiet() AndAlso Quiet()), "loaded")
        Return Run(Function() GUI_TC1_ver_0_5.My.MyProject.Forms.Scope)
    End Function

    ''' <summary>
    ''' Closes Scope as its close box does; Main, shown again, reads the drive's identity afresh
    ''' behind its waiting box, and the next step waits for that as a user does.
    ''' </summary>
    Friend Shared Sub CloseScope(scope As Scope)
        Run(Sub() scope.Close())
        WaitUntil(Function() Not Run(Function() Application.OpenForms.OfType(Of MyWaiting).Any(Function(f) f.Visible)) AndAlso Quiet(), 30)
    End Sub

    ''' <summary>Chooses item index of a box as a user does, which commits the selection.</summary>
    Private Shared Sub Pick(box As ComboBox, index As Integer)
        box.SelectedIndex = index
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>Sets the eight channel boxes to sources, ChOff (0) past its end.</summary>
    Private Shared Sub Choose(scope As Scope, sources As Integer())
        Dim boxes = {scope.cbbCh1, scope.cbbCh2, scope.cbbCh3, scope.cbbCh4, scope.cbbCh5, scope.cbbCh6, scope.cbbCh7, scope.cbbCh8}
        For i = 0 To 7
            Pick(boxes(i), If(i < sources.Length, sources(i), 0))
        Next
    End Sub

    ''' <summary>A new plot window of scope, Normal at 1000 Hz, the most samples, with the sources given.</summary>
    Friend Shared Function NewPlot(scope As Scope, ParamArray sources As Integer()) As Scope_Chart
        Return Run(Function()
                       scope.cbbScopeType.SelectedIndex = 0
                       scope.cbbTriggerType.SelectedIndex = 0
                       Choose(scope, sources)
                       scope.cbbSampleRate.SelectedIndex = 9
                       scope.cbbSampleCount.SelectedIndex = 0
                       scope.NewPlotToolStripMenuItem1.PerformClick()
                       Return scope.MdiChildren.OfType(Of Scope_Chart).Last()
                   End Function)
    End Function

    ''' <summary>Clicks a plot's save item and answers its Save As dialog with file.</summary>
    Private Shared Sub SaveAs(chart As Scope_Chart, item As ToolStripMenuItem, file As String)
        Run(Sub() chart.BeginInvoke(New Action(AddressOf item.PerformClick)))
        Dim dialog As Form = Nothing
        Assert.True(WaitUntil(Function()
                                  dialog = Run(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Save As" AndAlso f.Visible))
                                  Return dialog IsNot Nothing
                              End Function), "Save As")
        Run(Sub()
                Dim label = dialog.Controls.OfType(Of Label).First(Function(l) l.Text = "File name:")
                dialog.Controls.OfType(Of ComboBox).First(Function(c) Math.Abs(c.Top - label.Top) < c.Height).Text = file
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
            End Sub)
        ' The save item finishes before a Run sees its dialog closed.
        Assert.True(WaitUntil(Function() Run(Function() Not dialog.Visible)), "saved")
        Assert.True(IO.File.Exists(file), file)
    End Sub

    ''' <summary>Starts recording the heartbeat stream, Rolling (1) or Scroll (2), at 50 Hz, 125 samples.</summary>
    Private Shared Sub Stream(scope As Scope, type As Integer)
        Run(Sub()
                scope.cbbScopeType.SelectedIndex = type
                scope.cbbSampleRate.SelectedIndex = 5
                scope.cbbSampleCount.SelectedIndex = 8
                scope.btnStartRecord.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Stops the recording, saves chart's .txt as name through its menu and returns its lines.</summary>
    Private Shared Function StoppedAndSaved(scope As Scope, chart As Scope_Chart, name As String) As String()
        Run(Sub() scope.btnStopRecord.PerformClick())
        Threading.Thread.Sleep(500)
        Dim file = Path.Combine(Dir, name)
        SaveAs(chart, chart.SavetxtToolStripMenuItem, file)
        Return IO.File.ReadAllLines(file)
    End Function

    ''' <summary>Plots on chart the 4096 samples y, 1 ms apart, on CH1, once they are drawn.</summary>
    Private Shared Sub PlotOnCh1(chart As Scope_Chart, y As Double())
        Run(Sub() chart.PlotXY(New Scope_Chart.ChartData_Type With {.X = Enumerable.Repeat(1.0F, 4096).ToArray(), .Ch = {Scope_Chart.Ch_List.Ch1}, .Y = {y}}))
        Assert.True(WaitUntil(Function() Run(Function() chart.txtXMax.Text) = "4096"), "drawn")
    End Sub

    ''' <summary>Plots y with PlotOnCh1 and switches chart to the FFT view, once its spectrum is drawn.</summary>
    Private Shared Sub FftOf(chart As Scope_Chart, y As Double())
        PlotOnCh1(chart, y)
        Run(Sub() chart.tsmiFFT.PerformClick())
        Assert.True(WaitUntil(Function() Run(Function() chart.chartDFT.Series(0).Points.Count) = 2048, 30), "spectrum")
    End Sub

    ''' <summary>
    ''' Plots on chart 4096 samples at 1 ms of 0.5 + 1.5·sin(2π·125 Hz·t) on CH1 and switches it to the FFT
    ''' view, once its spectrum is drawn.
    ''' </summary>
    Friend Shared Sub FftOfGivenSine(chart As Scope_Chart)
        FftOf(chart, Enumerable.Range(0, 4096).Select(Function(k) 0.5 + 1.5 * Math.Sin(2 * Math.PI * 125 * k / 1000)).ToArray())
    End Sub

    ''' <summary>The highest point of chart's spectrum.</summary>
    Private Shared Function Peak(chart As Scope_Chart) As DataVisualization.Charting.DataPoint
        Return Run(Function() chart.chartDFT.Series(0).Points.OrderByDescending(Function(p) p.YValues(0)).First())
    End Function

    ''' <summary>The stand-in's logger sample k of recorded channel c: a sine of amplitude c + 1, 64 samples a period.</summary>
    Private Shared Function Logged(c As Integer, k As Integer) As Single
        Return CSng((c + 1) * Math.Sin(2 * Math.PI * k / 64))
    End Function
#End Region

#Region "Record"
    ''' <summary>
    ''' Normal: the drive's triggered log of the three channels chosen (slots 1, 3 and 8) comes in as
    ''' 64-byte blocks and fills the plot; its .txt holds every sample under the header. Closing
    ''' Scope shows Main again.
    ''' </summary>
    <Fact>
    Public Sub NormalRecordingShowsTheDriveLogInTheChosenChannels()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, IqRef, 0, VDCFdb, 0, 0, 0, 0, DigitalInput)
            Run(Sub() scope.btnStartRecord.PerformClick())
            Assert.True(WaitUntil(Function() Run(Function() scope.tslScopeStatusValue.Text) = "Receiving Data Complete", 30), "logged")
            Assert.True(WaitUntil(Function() Run(Function() chart.txtXMax.Text) = CStr(4096 \ 3)), "plotted")

            Dim file = Path.Combine(Dir, "normal.txt")
            SaveAs(chart, chart.SavetxtToolStripMenuItem, file)
            Dim lines = IO.File.ReadAllLines(file)
            Assert.Equal("No.;Time(ms);IqRef(A);VDCFdb(mV);Digital Input();", lines(0))
            Assert.Equal(1 + 4096 \ 3, lines.Length)
            For k = 0 To lines.Length - 2
                Dim cells = lines(k + 1).Split(";"c)
                Assert.Equal({CStr(k + 1), CStr(k + 1)}, cells.Take(2))
                Assert.Equal({Logged(0, k), Logged(1, k), Logged(2, k)}, cells.Skip(2).Take(3).Select(Function(v) CSng(v)))
            Next
        Finally
            CloseScope(scope)
        End Try
        Assert.True(Run(Function() MainWindow.Visible), "Main shown again")
        Assert.Equal("Connected", Run(Function() MainWindow.tsslConnection.Text))
    End Sub

    ''' <summary>
    ''' Rolling: the heartbeat streams the chosen sources (slots 2 and 5) at 50 Hz; the plot keeps the
    ''' last 125 samples, 20 ms apart, each row one beat: the stand-in's sine of the slot, the
    ''' second source a radian ahead of the first.
    ''' </summary>
    <Fact>
    Public Sub RollingRecordingStreamsTheHeartbeat()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, 0, IqRef, 0, 0, VDCFdb)
            Stream(scope, 1)
            Assert.True(WaitUntil(Function() Val(Run(Function() chart.txtXMin.Text)) > 0, 30), "streamed")
            Dim rows = StoppedAndSaved(scope, chart, "rolling.txt")
            Assert.Equal("No.;Time(ms);IqRef(A);VDCFdb(mV);", rows(0))
            Assert.Equal(1 + 125, rows.Length)
            For k = 1 To 125
                Dim cells = rows(k).Split(";"c).Take(4).Select(Function(v) CDbl(v)).ToArray()
                If k > 1 Then Assert.Equal(20.0, cells(1) - CDbl(rows(k - 1).Split(";"c)(1)), 3)
                Dim next1 = {cells(2) * Math.Cos(1) + Math.Sqrt(1 - cells(2) ^ 2) * Math.Sin(1), cells(2) * Math.Cos(1) - Math.Sqrt(1 - cells(2) ^ 2) * Math.Sin(1)}
                Assert.InRange(next1.Min(Function(v) Math.Abs(v - cells(3))), 0, 0.001)
            Next
        Finally
            CloseScope(scope)
        End Try
    End Sub

    ''' <summary>
    ''' Scroll: the heartbeat streams as in Rolling, the plot showing the latest 125 samples, with no
    ''' FFT view offered; the saved .txt ends at the last sample shown.
    ''' </summary>
    <Fact>
    Public Sub ScrollRecordingShowsTheLatestSamplesAndOffersNoFft()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, IqRef)
            Stream(scope, 2)
            Assert.True(WaitUntil(Function() Val(Run(Function() chart.txtXMax.Text)) > 2500, 30), "streamed")
            ' 125 samples 20 ms apart, the latest last.
            Assert.Equal(2480.0, Run(Function() Val(chart.txtXMax.Text) - Val(chart.txtXMin.Text)))
            Assert.False(Run(Function() chart.tsmiFFT.Enabled), "no FFT while scrolling")
            Dim rows = StoppedAndSaved(scope, chart, "scroll.txt")
            Assert.Equal("No.;Time(ms);IqRef(A);", rows(0))
            Assert.Equal(Run(Function() chart.txtXMax.Text), rows.Last().Split(";"c)(1))
            For k = 2 To rows.Length - 1
                Assert.Equal(20.0, CDbl(rows(k).Split(";"c)(1)) - CDbl(rows(k - 1).Split(";"c)(1)), 3)
            Next
        Finally
            CloseScope(scope)
        End Try
    End Sub

    ''' <summary>
    ''' Plot windows open from the Plot menu and tile side by side; Save To Custom keeps the preset's
    ''' channels and each window's view and grid in My.Settings; after Default clears the channels,
    ''' Custom brings all back; Close All closes the windows and their menu items.
    ''' </summary>
    <Fact>
    Public Sub PresetsAndPlotWindowsAreKeptInMySettings()
        Dim scope = OpenScope()
        Try
            Dim pp = {40, 41, 42, 36, 45, 24, 23, 6}
            Dim boxes = Run(Function() {scope.cbbCh1, scope.cbbCh2, scope.cbbCh3, scope.cbbCh4, scope.cbbCh5, scope.cbbCh6, scope.cbbCh7, scope.cbbCh8})
            Dim plots = Run(Function()
                                scope.cbbPreSetting.SelectedIndex = 0
                                scope.NewPlotToolStripMenuItem1.PerformClick()
                                scope.NewPlotToolStripMenuItem1.PerformClick()
                                scope.VerticalAlignmentToolStripMenuItem1.PerformClick()
                                Return scope.MdiChildren.OfType(Of Scope_Chart).OrderBy(Function(p) p.Text).ToArray()
                            End Function)
            Assert.Equal({"Plot 1", "Plot 2"}, plots.Select(Function(p) p.Text))
            Assert.Equal(4, Run(Function() scope.ToolStripPlot.DropDownItems.Count))
            Run(Sub()
                    Assert.Equal(plots(0).Top, plots(1).Top)
                    Assert.NotEqual(plots(0).Left, plots(1).Left)
                    plots(1).tsmiFFT.PerformClick()
                    plots(1).tbXColumns.Value = 6
                    scope.btnSaveToCustom.PerformClick()
                    scope.btnDefault.PerformClick()
                End Sub)
            Assert.Equal(pp.Select(Function(i) CInt(i)), {1, 2, 3, 4, 5, 6, 7, 8}.Select(Function(i) CInt(GUI_TC1_ver_0_5.My.MySettings.Default("cbbCh" & i))))
            Assert.True(Run(Function() boxes.All(Function(b) b.SelectedIndex = 0)), "Default")

            Run(Sub() scope.cbbPreSetting.SelectedIndex = 2)
            Assert.Equal(pp, Run(Function() boxes.Select(Function(b) b.SelectedIndex).ToArray()))
            Dim restored = Run(Function() scope.MdiChildren.OfType(Of Scope_Chart).OrderBy(Function(p) p.Text).ToArray())
            Assert.Equal({"Plot 1", "Plot 2"}, restored.Select(Function(p) p.Text))
            Assert.True(Run(Function() restored(1).tsmiFFT.Checked AndAlso restored(1).tbXColumns.Value = 6), "view and grid")

            Run(Sub() scope.CloseAllWindowToolStripMenuItem1.PerformClick())
            Assert.Empty(Run(Function() scope.MdiChildren))
            Assert.Equal(2, Run(Function() scope.ToolStripPlot.DropDownItems.Count))
        Finally
            CloseScope(scope)
        End Try
    End Sub
#End Region

#Region "Analyse"
    ''' <summary>
    ''' The FFT view of a signal the test gives the plot, 1.5 at 125 Hz over an offset, sampled at
    ''' 1000 Hz: its peak stands at 125 Hz with the signal's amplitude. A constant 1.4 lies inside
    ''' the autoscaled Y range. A staircase holding each value twice has nothing at 500 Hz, and its
    ''' spectrum still peaks at the lowest bin.
    ''' </summary>
    <Fact>
    Public Sub FftViewPeaksAtTheGivenSignalsFrequency()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, IqRef)
            FftOfGivenSine(chart)
            Dim sinePeak = Peak(chart)
            Assert.Equal(125.0, sinePeak.XValue, 6)
            Assert.Equal(1.5, sinePeak.YValues(0), 3)

            Dim flat = NewPlot(scope, IqRef)
            PlotOnCh1(flat, Enumerable.Repeat(1.4, 4096).ToArray())
            Assert.InRange(1.4, CDbl(Run(Function() flat.txtYMin.Text)), CDbl(Run(Function() flat.txtYMax.Text)))

            Dim stairs = NewPlot(scope, IqRef)
            FftOf(stairs, Enumerable.Range(0, 4096).Select(Function(k) CDbl(k \ 2)).ToArray())
            Assert.Equal(1000 / 4096, Peak(stairs).XValue, 6)
        Finally
            CloseScope(scope)
        End Try
    End Sub

    ''' <summary>
    ''' A given signal filling the two-channel plot, 2048 samples at 1 ms: on CH1 a sine of amplitude
    ''' 2, 64 samples a period; on CH8 a count 0 to 7.
    ''' </summary>
    Private Shared Function GivenSignal(chart As Scope_Chart) As Double()
        Dim sine = Enumerable.Range(0, 2048).Select(Function(k) 2 * Math.Sin(2 * Math.PI * k / 64)).ToArray()
        Dim signal As New Scope_Chart.ChartData_Type With {.X = Enumerable.Repeat(1.0F, 2048).ToArray(), .Ch = {Scope_Chart.Ch_List.Ch1, Scope_Chart.Ch_List.Ch8},
            .Y = {sine, Enumerable.Range(0, 2048).Select(Function(k) CDbl(k Mod 8)).ToArray()}}
        Run(Sub()
                chart.btnClip.PerformClick()
                chart.PlotXY(signal)
            End Sub)
        Assert.True(WaitUntil(Function() Run(Function() chart.txtXMax.Text) = "2048"), "drawn")
        Return sine
    End Function

    ''' <summary>Presses the left button at (x, y) of the plot, drags to (x2, y2) and lets go.</summary>
    Private Shared Sub Drag(chart As Scope_Chart, x As Integer, y As Integer, Optional x2 As Integer = -1, Optional y2 As Integer = -1)
        For Each e In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            Dim p = If(e = "OnMouseDown" OrElse x2 < 0, New Drawing.Point(x, y), New Drawing.Point(x2, y2))
            GetType(Control).GetMethod(e, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chart.pnlNormal, {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
        Next
    End Sub

    ''' <summary>
    ''' On a given signal: markers A and B read the time and each channel's value under them; a zoom
    ''' rectangle narrows both axes and Reset Zoom restores them; Statistics shows the sine's
    ''' minimum, maximum, mean and RMS.
    ''' </summary>
    <Fact>
    Public Sub MarkersZoomAndStatisticsReadTheGivenSignal()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, IqRef, 0, 0, 0, 0, 0, 0, DigitalInput)
            Dim sine = GivenSignal(chart)

            Run(Sub() chart.tsbMarkA.PerformClick())
            Run(Sub() Drag(chart, 200, 100))
            Run(Sub() chart.tsbMarkB.PerformClick())
            Run(Sub() Drag(chart, 300, 100))
            Assert.True(WaitUntil(Function() Run(Function() chart.lblBX.Text) <> ""), "markers")
            Run(Sub()
                    Dim a = CInt(chart.lblAX.Text), b = CInt(chart.lblBX.Text)
                    Assert.True(a < b, "A left of B")
                    Assert.Equal(sine(a - 1).ToString("N5"), chart.lblCH1A.Text)
                    Assert.Equal(sine(b - 1).ToString("N5"), chart.lblCH1B.Text)
                    Assert.Equal(CStr(a - b), chart.lblDeltaX.Text)
                End Sub)

            Run(Sub()
                    chart.tsbClearMark.PerformClick()
                    chart.tsbZoom.PerformClick()
                    Drag(chart, 200, 50, 400, 150)
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() Not chart.chkXAutoScale.Checked)), "zoomed")
            Run(Sub()
                    Assert.InRange(CDbl(chart.txtXMin.Text), 2, CDbl(chart.txtXMax.Text) - 1)
                    Assert.InRange(CDbl(chart.txtXMax.Text), 3, 1023)
                    Assert.InRange(CDbl(chart.txtYMin.Text), -2.999, CDbl(chart.txtYMax.Text) - 0.001)
                    Assert.InRange(CDbl(chart.txtYMax.Text), -2.999, 7.999)
                    chart.tsbResetZoom.PerformClick()
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() chart.txtXMin.Text = "1" AndAlso chart.txtXMax.Text = "2048")), "reset")

            Run(Sub() chart.tsmiStatistics.PerformClick())
            Dim statistics = Run(Function() GUI_TC1_ver_0_5.My.MyProject.Forms.Statistics)
            Run(Sub() chart.Invalidate())
            Assert.True(WaitUntil(Function() Run(Function() statistics.dgvStatistics.Rows(0).Cells(2).Value) IsNot "N/A"), "statistics")
            Assert.Equal({"IqRef", "-2", "2", "0", "1.414"}, Run(Function() {0, 2, 3, 4, 7}.Select(Function(c) CStr(statistics.dgvStatistics.Rows(0).Cells(c).Value))))
            Run(Sub() statistics.Close())
        Finally
            CloseScope(scope)
        End Try
    End Sub

    ''' <summary>
    ''' On the given signal: Plot X-Y spans X over the channel chosen for it; the digital bus lists
    ''' the bits a mask picks from a channel; Save as image writes the time view and the FFT view as
    ''' PNG files of the size shown.
    ''' </summary>
    <Fact>
    Public Sub XYBusBitsAndImageExport()
        Dim scope = OpenScope()
        Try
            Dim chart = NewPlot(scope, IqRef, 0, 0, 0, 0, 0, 0, DigitalInput)
            GivenSignal(chart)
            Run(Sub()
                    chart.tsmiPlotXY.PerformClick()
                    chart.tscXAxis.SelectedItem = "Digital Input"
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() chart.txtXMinPlotXY.Text = "0" AndAlso chart.txtXMaxPlotXY.Text = "7")), "X-Y")

            Run(Sub()
                    chart.tsmiNormal.PerformClick()
                    chart.btnClip.PerformClick()
                    chart.TabControlEx1.SelectedTab = chart.tpDB
                    chart.cbbBusChannel.SelectedItem = "Digital Input"
                    chart.txtMask.Text = "0b101"
                    chart.btnAddBits.PerformClick()
                End Sub)
            Assert.Equal({"0 Digital Input 0", "1 Digital Input 2"}, Run(Function() chart.dgvDigitalBus.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()))

            For Each view In {chart.tsmiNormal, chart.tsmiFFT}
                Dim file = Path.Combine(Dir, view.Text & ".png")
                Run(Sub() view.PerformClick())
                Assert.True(WaitUntil(Function() view Is chart.tsmiNormal OrElse Run(Function() chart.chartDFT.Series(0).Points.Count) > 0, 30), "spectrum")
                SaveAs(chart, chart.SavejpgToolStripMenuItem, file)
                Using image = Drawing.Image.FromFile(file)
                    Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, image.RawFormat.Guid)
                    Assert.Equal(Run(Function() If(view Is chart.tsmiNormal, chart.pnlNormal.ClientSize, chart.chartDFT.Size)), image.Size)
                End Using
                ' Mono's file dialog, opening next in this folder, makes thumbnails of its images and can deadlock
                ' with that on closing, so the checked image goes.
                IO.File.Delete(file)
            Next
        Finally
            CloseScope(scope)
        End Try
    End Sub

#End Region

#Region "Quick control"
    ''' <summary>An entry's value on the drive, read as the program reads it.</summary>
    Private Shared Function Drive(index As ODList) As Double
        Return CDbl(ModuleDataReader.GetValueAsync(index).Result)
    End Function

    ''' <summary>
    ''' With a script in the drive's flash, the Script tab runs, pauses, resumes and stops it; the Gain
    ''' tab copies the gains shown into the third set, and choosing that set shows them.
    ''' </summary>
    <Fact>
    Public Sub ScriptControlAndGainSetsFromScope()
        Dim scope = OpenScope()
        Try
            ModuleProtoThread.ExecuteTask(ModuleProtoThread.PT_Func_List.Save_VMCode)
            Assert.True(WaitUntil(Function() Drive(ODList.haveStxCode) = 1), "script saved")
            Run(Sub() scope.tceScope.SelectedIndex = 3)
            Assert.True(WaitUntil(Function() Run(Function() scope.btnScriptRun.Enabled)), "code present")
            ' The buttons follow the VM's state in the heartbeat: Run while idle or paused, Pause
            ' while running, Stop while running or paused.
            For Each [step] In {(scope.btnScriptRun, "running"), (scope.btnScriptPause, "paused"), (scope.btnScriptRun, "running"), (scope.btnScriptStop, "idle")}
                Run(Sub() [step].Item1.PerformClick())
                Assert.True(WaitUntil(Function() Run(Function() {scope.btnScriptRun.Enabled, scope.btnScriptPause.Enabled, scope.btnScriptStop.Enabled}).SequenceEqual(
                    If([step].Item2 = "running", {False, True, True}, If([step].Item2 = "paused", {True, False, True}, {True, False, False})))), [step].Item2)
            Next
            Assert.Equal(0.0, Drive(ODList.Script_Control))

            Dim gains = Run(Function() {scope.txtPosKp, scope.txtPosKi, scope.txtPosIKp, scope.txtPosIKi, scope.txtPosIKd, scope.txtVelKp, scope.txtVelKi})
            ' The tab reads the three sets; the third set's last gain, 9 on the drive, shows once it has.
            RS232Agent.Instance.Write(ODList.VelPkd0 + &H200, 9.0F, False)
            Run(Sub() scope.tceScope.SelectedIndex = 2)
            Assert.True(WaitUntil(Function() Run(Function() scope.rb1st.Checked)), "first set shown")
            Run(Sub() scope.rb3rd.Checked = True)
            Assert.True(WaitUntil(Function() Run(Function() scope.txtVelKi.Text) = "9"), "gains read")
            Run(Sub() scope.rb1st.Checked = True)
            Run(Sub()
                    For i = 0 To 6
                        gains(i).Text = CStr(i + 1)
                    Next
                    scope.Copyto3.PerformClick()
                End Sub)
            Assert.True(WaitUntil(Function() Enumerable.Range(0, 7).All(Function(i) Drive(ODList.MCP1_Lp_VelPosPISet2_PosKp + i) = i + 1)), "set 3 written")
            Run(Sub()
                    For Each box In gains
                        box.Clear()
                    Next
                    scope.rb3rd.Checked = True
                End Sub)
            Assert.Equal({"1", "2", "3", "4", "5", "6", "7"}, Run(Function() gains.Select(Function(b) b.Text).ToArray()))
        Finally
            CloseScope(scope)
        End Try
    End Sub

    ''' <summary>
    ''' The Trial Run tab: Motor ON in Direct Velocity, Run and Reverse send the target in counts;
    ''' in Profile Position, Move to B sends B; Motor OFF switches the motor off.
    ''' </summary>
    <Fact>
    Public Sub MotorRunReverseAndPPMoveFromScope()
        Dim scope = OpenScope()
        Try
            ' The tab reads the drive's mode and shows it, once its reads are done.
            Run(Sub() scope.tceScope.SelectedIndex = 1)
            Assert.True(WaitUntil(Function() Quiet() AndAlso Quiet()), "loaded")
            Run(Sub()
                    Pick(scope.cbbControlMode, 1)
                    scope.txtDVTV.Text = "5"
                    scope.btnMotorON.PerformClick()
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() scope.tslMSVal.Text = "Operation Enabled" AndAlso scope.btnRun.Enabled)), "motor on")
            Dim counts = Fix(5 * ModuleUnit.UnitToCnt_V)
            Run(Sub() scope.btnRun.PerformClick())
            Assert.True(WaitUntil(Function() Drive(ODList.vel_target) = counts), "run")
            Run(Sub() scope.btnReverse.PerformClick())
            Assert.True(WaitUntil(Function() Drive(ODList.vel_target) = -counts), "reverse")
            Run(Sub() scope.btnMotorON.PerformClick())
            Assert.True(WaitUntil(Function() Run(Function() scope.tslMSVal.Text) = "Not Ready To Switch On"), "motor off")

            Run(Sub()
                    Pick(scope.cbbControlMode, 3)
                    scope.txtPP_AbsPosA.Text = "1"
                    scope.txtPP_AbsPosB.Text = "2"
                    scope.btnMotorON.PerformClick()
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() scope.tslMSVal.Text) = "Operation Enabled"), "motor on in PP")
            ' Motor ON writes the mode once its phase find is done, then switches the power stage on; a
            ' Motor OFF before that is undone by it.
            Assert.True(WaitUntil(Function() Drive(ODList.MotorMode) = ModuleMotorControl.ModeOfOperation.ProfilePosition), "mode")
            Run(Sub() scope.btnPP_AbsMoveToPosB.PerformClick())
            Assert.True(WaitUntil(Function() Drive(ODList.pp_target) = Fix(2 * ModuleUnit.UnitToCnt_P)), "to B")
            ' The move's control words (bits 0-3 set) come after its target, and one sent after Motor OFF
            ' switches the drive on again; a user sees the move start first.
            Assert.True(WaitUntil(Function() Quiet() AndAlso Quiet()), "moved")
            Run(Sub() scope.btnMotorON.PerformClick())
            Assert.True(WaitUntil(Function() Run(Function() scope.tslMSVal.Text) = "Not Ready To Switch On"), "motor off in PP")
        Finally
            CloseScope(scope)
        End Try
    End Sub
#End Region

#Region "Debugger"
    ''' <summary>
    ''' A double click on Scope's Driver label opens the Debugger: with Log and OutQueue on it lists
    ''' the agent's traffic, its queue label follows the link, and focusing the log hides the caret
    ''' through user32's HideCaret (the Win32 stand-in); a second double click hides it.
    ''' </summary>
    <Fact>
    Public Sub DebuggerOpensFromScopeAndShowsTheTraffic()
        Dim scope = OpenScope()
        Try
            Dim doubleClick = GetType(ToolStripItem).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Run(Sub() doubleClick.Invoke(scope.tslDriverKey, {EventArgs.Empty}))
            Dim debugger = Run(Function() GUI_TC1_ver_0_5.My.MyProject.Forms.Debugger)
            Assert.True(Run(Function() debugger.Visible), "shown")
            Run(Sub()
                    debugger.chkLogMsg.Checked = True
                    debugger.chkOQTA.Checked = True
                    GetType(Control).GetMethod("OnGotFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(debugger.txtMessage, {EventArgs.Empty})
                    scope.tceScope.SelectedIndex = 2
                End Sub)
            Assert.True(WaitUntil(Function() Run(Function() debugger.txtMessage.Text).Contains("OutQueue : ")), "traffic")
            Assert.True(WaitUntil(Function() Run(Function() debugger.lblOutQ.Text).StartsWith("OutQueue : ")), "queue")
            Run(Sub() doubleClick.Invoke(scope.tslDriverKey, {EventArgs.Empty}))
            Assert.False(Run(Function() debugger.Visible), "hidden")
        Finally
            CloseScope(scope)
        End Try
    End Sub
#End Region

End Class
