' Feeds incoming sample blocks into per-channel lists and handles the scope form's mouse, export
' and scale events. PlotXY is the entry point for new data. It picks PlotRolling, PlotScroll or
' PlotNormal by the X axis mode, and each of these fills X_Real with time stamps, Y_Real with raw
' values and Y_Show with scaled values, then calls Invalidate so drawGraphics repaints. The mouse
' handlers share markA, markB, startP, endP and the draging, zooming and resizing flags with the
' drawing code: MouseDown sets them, MouseMove updates them and MouseUp ends them. Resizing and
' trackbar changes either repaint or, while scroll mode runs, clear the plot.
Imports System.Math
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region "Chart Declare "

#End Region
#Region "Form Event"
    ''' <summary>
    ''' Writes the current data as semicolon-separated text, one row per sample, with a trailing ";"
    ''' on time-mode rows. The header names each channel in use (not ChOff): under Mono every check
    ''' box reads Enabled = False while this dialog is modal.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles SaveFileDialog1.FileOk
        Dim SavefilePath As String = SaveFileDialog1.FileName
        Using SW As New System.IO.StreamWriter(SavefilePath)
        Dim Wstr As String
        Dim i As Integer = 0

        ' In FFT mode the rows come from the chartDFT points. Otherwise they come from the stored
        ' raw samples.
        If tsmiFFT.Checked Then
            Wstr = "No.;Freq;"
            For i = 0 To Y_Real.Count - 1
                If CtrlPanel(i).Ch_Name <> "ChOff" Then
                    Wstr += "Abs_" & Chk_Channel(i).Text & ";"
                End If
            Next
            Wstr += vbNewLine
            SW.Write(Wstr)
            ' The row count follows the activateXCH series, and each row starts with the index and
            ' that series' X value (the frequency). Every other series that holds points is read
            ' at the same index i.
            For i = 0 To chartDFT.Series(activateXCH).Points.Count - 1
                Wstr = i & ";" & chartDFT.Series(activateXCH).Points(i).XValue
                For j As Integer = 0 To chartDFT.Series.Count - 1
                    ' Series with no points add no column, so the data columns depend on which
                    ' series hold points rather than on the ChOff test used for the header.
                    If chartDFT.Series(j).Points.Count > 0 Then
                        Wstr += ";" & chartDFT.Series(j).Points(i).YValues(0)
                    End If
                Next
                Wstr += vbNewLine
                SW.Write(Wstr)
            Next

        Else

            ' Each header cell is the channel text followed by the selected unit in parentheses,
            ' for example "Ch1(mV);".
            Wstr = "No.;Time(ms);"
            For i = 0 To Y_Real.Count - 1
                If CtrlPanel(i).Ch_Name <> "ChOff" Then
                    Wstr += (Chk_Channel(i).Text)
                    Wstr &= "(" & UnitCombo(i).SelectedItem & ")" & ";"
                End If
            Next
            Wstr += vbNewLine
            SW.Write(Wstr)
            For i = 0 To X_Real(activateXCH).Count - 1
                ' Rows are numbered from 1. The time is the stored tick times
                ' Chart_P.Xaxis.Interval, so a stored 5 with Interval 2 is written as 10.
                Wstr = (i + 1) & ";" & X_Real(activateXCH)(i) * Chart_P.Xaxis.Interval
                For j As Integer = 0 To Y_Real.Count - 1
                    ' Every active channel always gets its ";" so the columns stay aligned, and a
                    ' channel with fewer samples than row i leaves that cell empty. The value is
                    ' the raw sample times Factor_Unit only, without the Factor_Multi and
                    ' Factor_Add used for Y_Show.
                    If CtrlPanel(j).Ch_Name <> "ChOff" Then
                        Wstr += ";"
                        If Y_Real(j).Count > i Then Wstr &= CStr(Y_Real(j)(i) * Factor_Unit(j))
                    End If
                Next
                Wstr += ";"
                SW.Write(Wstr)
                SW.Write(vbNewLine)
            Next
        End If



        SW.Close()
        End Using
    End Sub

    Private Sub SavejpgToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SavejpgToolStripMenuItem.Click
        If tsmiNormal.Checked Or tsmiPlotXY.Checked Then
            ' The Normal and XY views are re-rendered off screen through drawGraphics on a black
            ' background, sized from pnlNormal. The bitmap is built before the dialog opens and is
            ' disposed whether or not the user saves.
            Dim G_bmp As New Bitmap(pnlNormal.ClientRectangle.Width, pnlNormal.DisplayRectangle.Height)
            Dim G_Graphics As Graphics = Graphics.FromImage(G_bmp)
            G_Graphics.Clear(Color.Black)
            drawGraphics(G_Graphics)
            G_Graphics.Dispose()

            If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is always written as PNG, whatever extension was chosen.
                G_bmp.Save(SaveFileDialog2.FileName, Imaging.ImageFormat.Png)
            End If
            G_bmp.Dispose()
        ElseIf tsmiFFT.Checked Then
            If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The FFT view is a Chart control, so its own SaveImage is used instead of
                ' drawGraphics.
                chartDFT.SaveImage(SaveFileDialog2.FileName, Imaging.ImageFormat.Png)
            End If
        ElseIf tsmiStatistics.Checked Then
        End If
    End Sub

    Private Sub pnlDrawing_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles pnlNormal.ClientSizeChanged
        If IsNothing(originalSize) Then
            If Not IsNothing(pnlNormal) Then originalSize = pnlNormal.ClientSize
        End If
        ' When the size changed and a zoom rectangle exists (startP differs from endP), its
        ' corners scale with the panel. For example, a width going from 400 to 800 gives ratioX 2,
        ' so startP.X 50 becomes 100. The baseline is then updated so that the next resize scales
        ' from the current size.
        If Not pnlNormal.ClientSize.Equals(originalSize) Then
            If Not startP.Equals(endP) Then
                Dim ratioX As Single = pnlNormal.ClientSize.Width / originalSize.Width
                Dim ratioY As Single = pnlNormal.ClientSize.Height / originalSize.Height
                startP.X *= ratioX
                startP.Y *= ratioY
                endP.X *= ratioX
                endP.Y *= ratioY
            End If
            originalSize = pnlNormal.ClientSize
        End If

        ' While scroll mode is running the plot is cleared through Plot_Clear; in every other case
        ' a repaint is enough.
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Invalidate()
        End If
    End Sub

    Private Sub pnlNormal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlNormal.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If tsbMarkA.Checked Then
                ' A press within 5 pixels horizontally of the marker starts a drag, and a press
                ' elsewhere moves the marker to the click. With markA.X at 100, a click at 104
                ' drags and a click at 110 jumps.
                If Math.Abs(e.X - markA.X) <= 5 Then
                    draging = True
                Else
                    markA = e.Location
                End If
            ElseIf tsbMarkB.Checked Then
                If Math.Abs(e.X - markB.X) <= 5 Then
                    draging = True
                Else
                    markB = e.Location
                End If
            ElseIf tsbZoom.Checked Then
                ' Zoom starts as a zero-size rectangle at the click, and zooming lets MouseMove
                ' stretch endP.
                startP = e.Location
                endP = e.Location
                zooming = True
            End If
            Me.Invalidate()
        End If
    End Sub

    Private Sub pnlPlotXY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPlotXY.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Unlike pnlNormal, this panel has no 5-pixel grab test: markers always jump to the
            ' click, and draging is not set here.
            If tsbMarkA.Checked Then
                markA = e.Location
            ElseIf tsbMarkB.Checked Then
                markB = e.Location
            ElseIf tsbZoom.Checked Then
                startP = e.Location
                endP = e.Location
                zooming = True
            End If
            Me.Invalidate()
        End If
    End Sub

    Private Sub pnlNormal_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlNormal.MouseMove, pnlPlotXY.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A drag moves whichever marker button is checked, for as long as the left button is
            ' held.
            If draging Then
                If tsbMarkA.Checked Then
                    markA = e.Location
                ElseIf tsbMarkB.Checked Then
                    markB = e.Location
                End If
                Me.Invalidate()
            End If
            If tsbZoom.Checked Then
                If zooming Then
                    endP = e.Location
                    Me.Invalidate()
                End If
            End If
        End If
    End Sub

    Private Sub pnlNormal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlNormal.MouseUp, pnlPlotXY.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Releasing the button ends any marker drag. In zoom mode it also closes the rectangle
            ' and sets resizing before the repaint.
            draging = False
            If tsbZoom.Checked Then
                zooming = False
                resizing = True
                Me.Invalidate()
            End If
        End If
    End Sub
#End Region

#Region "Set Chart Parameter"
    Private Sub btnAddBits_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddBits.Click
        ' Nothing is added unless a bus channel is chosen and txtMask shows the normal window
        ' background.
        If String.IsNullOrEmpty(cbbBusChannel.Text) OrElse txtMask.BackColor <> SystemColors.Window Then Exit Sub

        Dim item As Integer = dgvDigitalBus.Rows.Count
        ' Substring(2) drops the first two characters, so a mask text shorter than two characters
        ' throws here.
        Dim Mask As String = txtMask.Text.Substring(2)
        For i As Integer = 0 To CtrlPanel.Count - 1
            ' Only the first channel whose name matches gets its check box Tag set to True.
            If CtrlPanel(i).Ch_Name = cbbBusChannel.Text Then
                Chk_Channel(i).Tag = True
                Exit For
            End If
        Next
        ' The scan runs from the rightmost character, so bit numbers count from the least
        ' significant end. For example, mask "0101" adds rows for bits 0 and 2. Row numbers
        ' continue from the current row count, and bits beyond 32 rows in total are dropped
        ' without notice.
        For i As Integer = Mask.Length - 1 To 0 Step -1
            If Mask(i) = "1" Then
                If dgvDigitalBus.Rows.Count < 32 Then
                    dgvDigitalBus.Rows.Add(item, cbbBusChannel.Text, Mask.Length - 1 - i)
                    item = item + 1
                End If
            End If
        Next
        Invalidate()
    End Sub

    Private Sub tbXColumns_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbXColumns.ValueChanged, tbYRows.ValueChanged
        Dim tb As TrackBar = sender
        ' One handler serves both trackbars. It tells them apart by control Name and copies the
        ' value into the matching text box.
        Select Case tb.Name
            Case "tbXColumns"
                txtXNum.Text = tb.Value
            Case "tbYRows"
                txtYNum.Text = tb.Value
        End Select
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Invalidate()
        End If
    End Sub
    Private Sub tbTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTop.ValueChanged, tbBottom.ValueChanged
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Invalidate()
        End If
    End Sub
    Private Sub dgvDigitalBus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDigitalBus.KeyDown
        ' The Delete key and the keypad decimal key both run the Delete menu item's handler, with
        ' no event args.
        If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Decimal Then
            DeleteToolStripMenuItem_Click(DeleteToolStripMenuItem, Nothing)
        End If
    End Sub

    Private Sub Set_Chart_Param(ByVal P As Chart_Type)
        Chart_P = P
        With Chart_P
            Ymax_Value = .Yaxis.Ymax
            Ymin_Value = .Yaxis.Ymin
            ' The X limits come from the XY-plot fields when the XY view is checked, so this has
            ' to run again after the view changes for the limits to match.
            If tsmiPlotXY.Checked Then
                Xmax_Value = .Xaxis.XmaxPlotXY
                Xmin_Value = .Xaxis.XminPlotXY
            Else
                Xmax_Value = .Xaxis.Xmax
                Xmin_Value = .Xaxis.Xmin
            End If
        End With
    End Sub

    Private Sub scopeScaleChanged()
        ' Y_Show is rebuilt from Y_Real for channels 0 to 7, and only in Normal or Rolling mode.
        ' For example, raw 10 with Multi 2, Unit 0.001 and Add 1 gives 1.02. A nonzero Count
        ' converts to True.
        If Chart_P.Xaxis.Rolling = Scope_Type.Normal OrElse Chart_P.Xaxis.Rolling = Scope_Type.Rolling Then
            For i As Integer = 0 To 7
                Y_Show(i).Clear()
                If Y_Real(i).Count Then
                    For j As Integer = 0 To Y_Real(i).Count - 1
                        Y_Show(i).Add(Y_Real(i)(j) * Factor_Multi(i) * Factor_Unit(i) + Factor_Add(i))
                    Next
                End If
            Next
            Me.Invalidate()
        End If
    End Sub
#End Region

#Region "PLOT functions"
    Public Sub PlotXY(ByVal Data As ChartData_Type)
        ' When the scope is off, the block is dropped but DrawDone is still raised with the Tag
        ' text, so Tag must not be Nothing.
        If Scope_On_Flag = False Then
            RaiseEvent DrawDone(Me.Tag.ToString)
            Exit Sub
        End If
        markClear()
        If Chart_P.Xaxis.Rolling = Scope_Type.Rolling Then
            PlotRolling(Data)
            Interlocked.Exchange(tsbHasTurnedOnFlag, False)
        ElseIf Chart_P.Xaxis.Rolling = Scope_Type.Scroll Then
            PlotScroll(Data)
            Interlocked.Exchange(tsbHasTurnedOnFlag, False)
        ElseIf Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
            ' In Normal mode the first block after turn-on sets Scope_On_Flag and runs
            ' tsbScope_Click. It goes through Invoke when called off the UI thread.
            If Not tsbHasTurnedOnFlag Then
                Scope_On_Flag = True
                If InvokeRequired Then
                    Invoke(New Action(Of Object, EventArgs, Boolean)(AddressOf tsbScope_Click), Nothing, Nothing, True)
                Else
                    tsbScope_Click(Nothing, Nothing, True)
                End If
            End If
            PlotNormal(Data)
        End If

    End Sub

    Private Sub PlotRolling(ByVal Data As ChartData_Type)
        ' A block whose Y list count differs from its channel list count is rejected with a
        ' message and nothing is stored.
        If Data.Y.Count <> Data.Ch.Count Then
            MsgBox("Ycount != Chcount")
            Return
        End If
        Dim NewTimeCount As Long
        Dim FlagReset As Boolean = False
        For i As Integer = 0 To Data.Ch.Count - 1
            Dim ch As Integer = Data.Ch(i)
            ' X values are time increments. Every channel restarts from the same TimeCount, or
            ' from -Interval on the first block, so all channels share stamps. With Interval 1 and
            ' X {1,1,1}, the stamps are 0, 1 and 2.
            If TimeCount = -1 Then
                NewTimeCount = -Chart_P.Xaxis.Interval
            Else
                NewTimeCount = TimeCount
            End If

            For j As Integer = 0 To Data.X.Count - 1
                NewTimeCount += Data.X(j)
                X_Real(ch).Add(NewTimeCount)
                activateXCH = ch
                Y_Show(ch).Add(Data.Y(i)(j) * Factor_Multi(ch) * Factor_Unit(ch) + Factor_Add(ch))
            Next
            Y_Real(ch).AddRange(Data.Y(i))


            ' The window slides: the samples beyond sampleCount are cut from the front of all
            ' three lists together. With sampleCount 1000 and 1030 samples held, the first 30 go.
            Dim Buffer As Integer = Y_Real(ch).Count - sampleCount
            If Buffer > 0 Then
                Y_Show(ch).RemoveRange(0, Buffer)
                Y_Real(ch).RemoveRange(0, Buffer)
                X_Real(ch).RemoveRange(0, Buffer)
            End If
        Next
        TimeCount = NewTimeCount
        Invalidate()
    End Sub

    Private Sub PlotScroll(ByVal Data As ChartData_Type)
        If Data.Y.Count <> Data.Ch.Count Then
            MsgBox("Ycount != Chcount")
            Return
        End If
        Dim NewTimeCount As Long
        Dim FlagReset As Boolean = False
        For i As Integer = 0 To Data.Ch.Count - 1
            Dim ch As Integer = Data.Ch(i)
            If TimeCount = -1 Then
                NewTimeCount = -Chart_P.Xaxis.Interval
            Else
                NewTimeCount = TimeCount
            End If
            For j As Integer = 0 To Data.X.Count - 1
                ' Count > sampleCount - 1 means the list is full. Instead of sliding, all
                ' sampleCount samples are removed at once so the trace restarts from empty, and
                ' FlagReset is set.
                If Y_Real(ch).Count > sampleCount - 1 Then
                    Y_Show(ch).RemoveRange(0, sampleCount)
                    Y_Real(ch).RemoveRange(0, sampleCount)
                    X_Real(ch).RemoveRange(0, sampleCount)
                    FlagReset = True
                End If
                NewTimeCount += Data.X(j)
                X_Real(ch).Add(NewTimeCount)
                activateXCH = ch
                Y_Show(ch).Add(Data.Y(i)(j) * Factor_Multi(ch) * Factor_Unit(ch) + Factor_Add(ch))
                Y_Real(ch).Add(Data.Y(i)(j))
            Next
        Next
        TimeCount = NewTimeCount

        ' After a restart, LastPoint goes back to 0 and the plot area of ScrollBuffer is covered
        ' with black at alpha 200. This dims the old trace rather than erasing it fully.
        If FlagReset Then
            LastPoint = 0
            Dim myBrush As New SolidBrush(Color.FromArgb(200, 0, 0, 0))
            ScrollBuffer.Graphics.FillRectangle(myBrush, New Rectangle(drawingPadding.Left, drawingPadding.Top, _
                pnlNormal.ClientRectangle.Width - drawingPadding.Left - drawingPadding.Right, _
                pnlNormal.ClientRectangle.Height - drawingPadding.Top - drawingPadding.Bottom))
        End If
        Invalidate()
    End Sub

    Private Sub PlotNormal(ByVal Data As ChartData_Type)
        If Data.Y.Count <> Data.Ch.Count Then
            MsgBox("Ycount != Chcount")
            Return
        End If
        ' Normal mode keeps only the latest block. The lists are cleared and time restarts at 0,
        ' so the first stamp equals X(0).
        Plot_Clear()
        markClear()
        Dim NewTimeCount As Long = 0
        ' With time as the outer loop, every channel gets the same stamp for sample j.
        For j As Integer = 0 To Data.X.Count - 1
            NewTimeCount += Data.X(j)
            For i As Integer = 0 To Data.Ch.Count - 1
                Dim ch As Integer = Data.Ch(i)
                activateXCH = ch
                X_Real(ch).Add(NewTimeCount)
                Y_Real(ch).Add(Data.Y(i)(j))
                Y_Show(ch).Add(Data.Y(i)(j) * Factor_Multi(ch) * Factor_Unit(ch) + Factor_Add(ch))
            Next
        Next
        Invalidate()
    End Sub

#End Region
End Class

Partial Public Class Scope_Chart
    ''' <summary>
    ''' Used both for painting and for image export, so the whole view is drawn through the passed
    ''' Graphics.
    ''' </summary>
    Private Sub drawGraphics(ByRef g As Graphics)

        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        If tsmiNormal.Checked Then
            If Chart_P.Xaxis.Rolling = Scope_Type.Normal Then
                ' Fixed padding is set only in Normal mode, and the other modes keep whatever
                ' drawingPadding already holds.
                drawingPadding = New Padding() With {.Left = 80, .Top = 20, .Bottom = 30, .Right = 30}
            End If
            ' Only a running scroll mode draws through drawScroll. A stopped scroll mode falls
            ' back to drawNormal.
            If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then Me.drawScroll(g) Else drawNormal(g)
        ElseIf tsmiFFT.Checked Then
            Dim Width As Integer = pnlFFT.Width, Height As Integer = pnlFFT.Height
            ' The FFT view draws just two red diagonals across pnlFFT's size here.
            g.DrawLine(System.Drawing.Pens.Red, 0, 0, Width, Height)
            g.DrawLine(System.Drawing.Pens.Red, 0, Height, Width, 0)
        ElseIf tsmiPlotXY.Checked Then
            drawPlotXY(g)

        End If
    End Sub

End Class
