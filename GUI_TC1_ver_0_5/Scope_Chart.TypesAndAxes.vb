' Declares the scope window's axis, channel and plot-data structures and the time-unit and
' scope-mode enums, and handles the text boxes that edit pen widths and axis limits. Each
' TextChanged handler passes TextBoxLimiter a range built from the opposite limit's box, which
' keeps a minimum 1e-10 below its maximum. Each Leave handler then copies the accepted text into
' Chart_P or the DFT chart. Chart_P limit changes clear the plot when scrolling while
' Scope_On_Flag is set, and otherwise only repaint the form; DFT Y limits also restart bwDFT when
' it is idle.
Imports GUI_TC1_ver_0_5.ModuleMathFunc
Imports ComLib
Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region " Types, variables, and parameters "

#Region " Types and variables "

    ''' <summary>
    ''' Pairs the X and Y axis settings of one chart.
    ''' </summary>
    Public Structure Chart_Type
        Dim Xaxis As Xaxis_Type
        Dim Yaxis As Yaxis_Type
    End Structure

    ''' <summary>
    ''' Ymin and Ymax hold the values typed into txtYMin and txtYMax unchanged, unlike Xmin and
    ''' Xmax, which are divided by Interval.
    ''' </summary>
    Public Structure Yaxis_Type
        Dim AutoScale As Boolean
        Dim Ymax As Double
        Dim Ymin As Double
        Dim Precision As Integer
    End Structure

    ''' <summary>
    ''' Xmin and Xmax are stored as the typed value divided by Interval, while the PlotXY pair keeps
    ''' the typed value; with Interval 0.5, a typed X maximum of 10 is stored as 20.
    ''' </summary>
    Public Structure Xaxis_Type
        Dim TimeBase As T_Unit      ' 0=us, 1=ms, 2=s
        Dim Rolling As Scope_Type   ' 0=normal, 1=Rolling, 2=Scroll
        Dim LogTime As Single
        Dim Interval As Single
        Dim Xmax As Single
        Dim Xmin As Single
        Dim XmaxPlotXY As Single
        Dim XminPlotXY As Single
    End Structure

    Public Structure Control_Type
        Dim Ch_Index As Integer
        Dim Ch_Name As String
        Dim CntUnit As Integer
        Dim UnitType As ModuleHeartBeat.UnitList
    End Structure

    Public Enum Ch_List
        Ch1
        Ch2
        Ch3
        Ch4
        Ch5
        Ch6
        Ch7
        Ch8
    End Enum


    ''' <summary>
    ''' Y is jagged, indexed by channel first and point second, as the ToString loops read it.
    ''' </summary>
    Public Structure ChartData_Type
        Dim X() As Single
        Dim Y()() As Double
        Dim Ch() As Ch_List

        ''' <summary>
        ''' Builds three sections: all X values on one line, one line per Y channel, then the
        ''' channel list. Ch values are converted to Double, so the enum numbers 0 to 7 are printed
        ''' rather than names; an unassigned X, Y or Ch array makes a loop throw.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim data As String = "X():"
            For Each xValue As Single In Me.X
                data &= xValue.ToString & " "
            Next
            data &= Environment.NewLine & "Y():"
            For cntCH As Integer = 0 To Y.Length - 1
                For cntPts As Integer = 0 To Y(cntCH).Length - 1
                    data &= Y(cntCH)(cntPts).ToString & " "
                Next
                data &= Environment.NewLine
            Next
            data &= "Ch():"
            For Each Ch As Double In Me.Ch
                data &= Ch.ToString & " "
            Next
            data &= Environment.NewLine
            Return data
        End Function

    End Structure
#End Region

#Region " Events and Delegates "
    Public Delegate Sub PlotCloseEventHandler(ByVal Text As String)
    Public Delegate Sub DrawDoneEventHandler(ByVal number As String)

#End Region

    ''' <summary>
    ''' Smplcnt takes the value 3 by default enum numbering.
    ''' </summary>
    Public Enum T_Unit : us : ms : s : Smplcnt : End Enum        ' 0=us, 1=ms, 2=s
    Public Enum Scope_Type : Normal : Rolling : Scroll : End Enum

#End Region

    ''' <summary>
    ''' Each width handler uses the box's Tag as a 1-based channel number, so Tag 8 writes
    ''' penWidths(7) and the series named Series8. Non-numeric text makes CInt throw.
    ''' </summary>
    Private Sub txtWidth8_Leave()
        penWidths(txtWidth8.Tag - 1) = CInt(txtWidth8.Text)
        chartDFT.Series("Series" & txtWidth8.Tag).BorderWidth = txtWidth8.Text
        Invalidate()
    End Sub
    Private Sub txtWidth7_Leave()
        penWidths(txtWidth7.Tag - 1) = CInt(txtWidth7.Text)
        chartDFT.Series("Series" & txtWidth7.Tag).BorderWidth = txtWidth7.Text
        Invalidate()
    End Sub
    Private Sub txtWidth5_Leave()
        penWidths(txtWidth5.Tag - 1) = CInt(txtWidth5.Text)
        chartDFT.Series("Series" & txtWidth5.Tag).BorderWidth = txtWidth5.Text
        Invalidate()
    End Sub
    Private Sub txtWidth6_Leave()
        penWidths(txtWidth6.Tag - 1) = CInt(txtWidth6.Text)
        chartDFT.Series("Series" & txtWidth6.Tag).BorderWidth = txtWidth6.Text
        Invalidate()
    End Sub
    Private Sub txtWidth3_Leave()
        penWidths(txtWidth3.Tag - 1) = CInt(txtWidth3.Text)
        chartDFT.Series("Series" & txtWidth3.Tag).BorderWidth = txtWidth3.Text
        Invalidate()
    End Sub
    Private Sub txtWidth1_Leave()
        penWidths(txtWidth1.Tag - 1) = CInt(txtWidth1.Text)
        chartDFT.Series("Series" & txtWidth1.Tag).BorderWidth = txtWidth1.Text
        Invalidate()
    End Sub
    Private Sub txtWidth4_Leave()
        penWidths(txtWidth4.Tag - 1) = CInt(txtWidth4.Text)
        chartDFT.Series("Series" & txtWidth4.Tag).BorderWidth = txtWidth4.Text
        Invalidate()
    End Sub
    Private Sub txtWidth2_Leave()
        penWidths(txtWidth2.Tag - 1) = CInt(txtWidth2.Text)
        chartDFT.Series("Series" & txtWidth2.Tag).BorderWidth = txtWidth2.Text
        Invalidate()
    End Sub

    ''' <summary>
    ''' The Double division by Interval converts the typed value into the stored unit. An Interval
    ''' of 0 yields infinity or NaN rather than an exception.
    ''' </summary>
    Private Sub txtXMax_Leave()
        Chart_P.Xaxis.Xmax = CDbl(txtXMax.Text) / Chart_P.Xaxis.Interval
        ' Scroll mode with Scope_On_Flag set calls Plot_Clear; every other case only invalidates
        ' the form so it repaints with the new limit.
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtXMax_TextChanged()
        ' The lower bound sits 1e-10 above the minimum box's text, which VB converts to a number,
        ' so the maximum cannot equal the minimum. The upper bound scales Xmax by Interval.
        TextBoxLimiter(txtXMax, True, True, txtXMin.Text + 0.0000000001, Xmax * Chart_P.Xaxis.Interval)
    End Sub

    Private Sub txtXMaxPlotXY_Leave()
        ' The PlotXY limit is stored as typed, with no Interval scaling.
        Chart_P.Xaxis.XmaxPlotXY = txtXMaxPlotXY.Text
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtXMaxPlotXY_TextChanged()
        ModuleTextBoxValidator.TextBoxLimiter(txtXMaxPlotXY, True, True, System.Convert.ToSingle(txtXMinPlotXY.Text) + 0.0000000001, Single.MaxValue)
    End Sub
    Private Sub txtXMin_Leave()
        Chart_P.Xaxis.Xmin = CDbl(txtXMin.Text) / Chart_P.Xaxis.Interval
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtXMin_TextChanged()
        ' Mirrors the maximum's range: the lower bound is Xmin scaled by Interval, and the upper
        ' bound sits 1e-10 under the maximum box's text.
        TextBoxLimiter(txtXMin, True, True, Xmin * Chart_P.Xaxis.Interval, txtXMax.Text - 0.0000000001)
    End Sub

    Private Sub txtXMinPlotXY_Leave()
        Chart_P.Xaxis.XminPlotXY = txtXMinPlotXY.Text
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtXMinPlotXY_TextChanged()
        ' Single.MinValue leaves the lower side effectively open.
        ModuleTextBoxValidator.TextBoxLimiter(txtXMinPlotXY, True, True, Single.MinValue, System.Convert.ToSingle(txtXMaxPlotXY.Text) - 0.0000000001)
    End Sub
    Private Sub txtYMin_Leave()
        Chart_P.Yaxis.Ymin = CDbl(txtYMin.Text)
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtYMin_TextChanged()
        ModuleTextBoxValidator.TextBoxLimiter(txtYMin, True, True, Single.MinValue, CDbl(txtYMax.Text) - 0.0000000001)
    End Sub

    Private Sub txtFFTYMin_Leave()
        ' The typed minimum is applied only when the axis-type combo has index 1 and the value is
        ' positive. Otherwise NaN lets the chart choose its own minimum.
        If tscbYAxisType.SelectedIndex = 1 AndAlso CDbl(txtFFTYMin.Text) > 0 Then
            chartDFT.ChartAreas(0).AxisY.Minimum = CDbl(txtFFTYMin.Text)
        Else
            chartDFT.ChartAreas(0).AxisY.Minimum = Double.NaN
        End If
        ' RunWorkerAsync throws if the worker is already running, so the recompute is skipped
        ' while bwDFT is busy.
        If Not bwDFT.IsBusy Then
            bwDFT.RunWorkerAsync()
        End If
        Me.Invalidate()
    End Sub
    Private Sub txtFFTYMin_TextChanged()
        ' A lower bound of 0 keeps the DFT minimum non-negative.
        ModuleTextBoxValidator.TextBoxLimiter(txtFFTYMin, True, True, 0, System.Convert.ToDouble(txtFFTYMax.Text) - 0.0000000001)
    End Sub
    Private Sub txtFFTYMax_Leave()
        ' Unlike the minimum, the maximum is applied without checking the axis type.
        chartDFT.ChartAreas(0).AxisY.Maximum = CDbl(txtFFTYMax.Text)
        If Not bwDFT.IsBusy Then
            bwDFT.RunWorkerAsync()
        End If
        Me.Invalidate()
    End Sub
    Private Sub txtFFTYMax_TextChanged()
        ModuleTextBoxValidator.TextBoxLimiter(txtFFTYMax, True, True, System.Convert.ToDouble(txtFFTYMin.Text) + 0.0000000001, Single.MaxValue)
    End Sub

    Private Sub txtYMax_Leave()
        Chart_P.Yaxis.Ymax = CDbl(txtYMax.Text)
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Plot_Clear()
        Else
            Me.Invalidate()
        End If
    End Sub
    Private Sub txtYMax_TextChanged()
        ' The upper bound is Single.MaxValue, although the value is parsed and stored as Double.
        ModuleTextBoxValidator.TextBoxLimiter(txtYMax, True, True, CDbl(txtYMin.Text) + 0.0000000001, Single.MaxValue)
    End Sub
End Class
