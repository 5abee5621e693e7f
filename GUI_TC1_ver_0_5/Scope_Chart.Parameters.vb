' Keeps the scope window's per-channel controls in line with the control panel's channels, and
' moves the window's display settings to and from delimited text. Set_CH rebuilds each channel's
' checkbox, label, unit list and unit factor from CtrlPanel, trims the digital bus grid to the
' remaining bus-eligible names and calls Reset_Ch for every channel that is off. Set_ChartParam
' applies new chart parameters only while Scope_On_Flag is set, and otherwise parks them in
' tempChartP with tempStore raised. Each Get_ function builds a string in the exact layout its
' matching Set_ function splits apart, so the two sides must change together. The numbered text
' box routines write one channel's offset or multiplier, chosen by the box's Tag, and then call
' scopeScaleChanged.
Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region "Members"
#Region "SCOPE"

    ''' <summary>
    ''' Channel i of CtrlPanel drives control i of Chk_Channel, Lab_Channel and UnitCombo, so those
    ''' arrays need at least CtrlPanel.Count entries. Every channel that is not "ChOff" goes to
    ''' tscXAxis. Only those whose unit is not ACC, Current, Rad or Voltage go to List, which feeds
    ''' cbbBusChannel and decides which digital bus rows survive.
    ''' </summary>
    Private Sub Set_CH()
        Dim List As List(Of String)
        tscXAxis.Items.Clear()
        List = New List(Of String)
        For i = 0 To CtrlPanel.Count - 1
            If CtrlPanel(i).Ch_Name <> "ChOff" _
                AndAlso CtrlPanel(i).UnitType <> UnitList.ACC _
                AndAlso CtrlPanel(i).UnitType <> UnitList.Current _
                AndAlso CtrlPanel(i).UnitType <> UnitList.Rad _
                AndAlso CtrlPanel(i).UnitType <> UnitList.Voltage _
            Then
                List.Add(CtrlPanel(i).Ch_Name)
            End If

            ' Converts the loop index to Ch_List so that it indexes the per-channel arrays.
            Dim Ch As Ch_List = i
            Select Case CtrlPanel(i).Ch_Name
                Case "ChOff"
                    Chk_Channel(Ch).Checked = False
                    Chk_Channel(Ch).Enabled = False
                    ' A channel that is off loses its buffered samples and custom captions, so
                    ' stale data is not drawn when it comes back.
                    Reset_Ch(Ch)
                Case Else
                    Chk_Channel(Ch).Enabled = True
                    tscXAxis.Items.Add(CtrlPanel(i).Ch_Name)
                    ' Units and factor are reset only when the channel name changed, so a unit the
                    ' user picked for an unchanged channel survives repeated calls.
                    If Chk_Channel(Ch).Text <> CtrlPanel(i).Ch_Name Then
                        Chk_Channel(Ch).Checked = True
                        Chk_Channel(Ch).Text = CtrlPanel(i).Ch_Name
                        Lab_Channel(Ch).Text = CtrlPanel(i).Ch_Name
                        '-----------------------------------------------------
                        UnitCombo(Ch).Items.Clear()
                        UnitCombo(Ch).Items.AddRange(UnitTable(CtrlPanel(i).UnitType))
                        UnitCombo(Ch).Visible = True
                        '-----------------------------------------------------
                        If CtrlPanel(i).UnitType <= UnitList.ACC Then
                            If MotTyp = MotorType.Rotary Then
                                UnitCombo(Ch).SelectedIndex = 1
                                If CtrlPanel(i).UnitType = UnitList.Pos Then
                                    ' Counts are scaled by the channel's CntUnit times the rotary
                                    ' conversion for that quantity; for example, CntUnit 2 with
                                    ' CntToUnit_P 0.5 gives a factor of 1.
                                    Factor_Unit(Ch) = 1 * CtrlPanel(i).CntUnit * CntToUnit_P
                                ElseIf CtrlPanel(i).UnitType = UnitList.Vel Then
                                    Factor_Unit(Ch) = 1 * CtrlPanel(i).CntUnit * CntToUnit_V
                                ElseIf CtrlPanel(i).UnitType = UnitList.ACC Then
                                    Factor_Unit(Ch) = 1 * CtrlPanel(i).CntUnit * CntToUnit_A
                                End If
                            ElseIf MotTyp = MotorType.Linear Then
                                UnitCombo(Ch).SelectedIndex = 3
                                ' The result equals CntUnit*1000/CntPerMeter; for example, CntUnit
                                ' 1 and CntPerMeter 1,000,000 give 1e9/1e6 = 1000, times 1e-6,
                                ' which is 0.001.
                                Factor_Unit(Ch) = 1 * (CtrlPanel(i).CntUnit * 1000000000 / CntPerMeter) * (1000 ^ (-2))
                            Else
                                ' Any motor type other than Rotary or Linear takes the same entry
                                ' and factor as Linear.
                                UnitCombo(Ch).SelectedIndex = 3
                                Factor_Unit(Ch) = 1 * (CtrlPanel(i).CntUnit * 1000000000 / CntPerMeter) * (1000 ^ (-2))
                            End If
                        ElseIf CtrlPanel(i).UnitType <= UnitList.Current Then
                            UnitCombo(Ch).SelectedIndex = 1
                            Factor_Unit(Ch) = 1
                        Else
                            UnitCombo(Ch).SelectedIndex = 0
                            Factor_Unit(Ch) = 1
                        End If
                    End If
            End Select

        Next

        ' Binding a new list replaces the combo's previous items with the current bus-eligible
        ' names.
        cbbBusChannel.DataSource = List


        Dim index As List(Of Integer)

        index = New List(Of Integer)

        'Use the For... loop to find out which channel to remove
        For idx = 0 To dgvDigitalBus.Rows.Count - 1
            ' Cell 1 holds the channel name, and a row whose name is no longer bus-eligible is
            ' queued for removal.
            If Not List.Contains(dgvDigitalBus.Rows(idx).Cells(1).Value) Then
                index.Add(idx)
            End If
        Next
        'Use reverse loop to remove the channel that will be removed in the combobox or listbox
        For j = index.Count - 1 To 0 Step -1
            ' Going from the highest index down means each removal leaves the smaller queued
            ' indexes still pointing at the right rows; a forward pass would shift the rows and
            ' delete the wrong ones.
            dgvDigitalBus.Rows.RemoveAt(index(j))
        Next

        ' Tag records whether a channel appears in the digital bus grid. Every tag is cleared
        ' first, so channels dropped from the grid end up False.
        For i = 0 To Chk_Channel.Count - 1
            Chk_Channel(i).Tag = False
        Next
        For chipin = 0 To dgvDigitalBus.Rows.Count - 1
            ' Cell 0 is renumbered after the removals, so rows left at 0, 2 and 5 become 0, 1 and
            ' 2.
            dgvDigitalBus.Rows(chipin).Cells(0).Value = chipin
            For CheckBoxIndex = 0 To Chk_Channel.Count - 1
                If Chk_Channel(CheckBoxIndex).Text = dgvDigitalBus.Rows(chipin).Cells(1).Value Then
                    Chk_Channel(CheckBoxIndex).Tag = True
                    Exit For
                End If
            Next
        Next
        ' Picks the first X axis channel when there is one, and otherwise clears the selection.
        If (tscXAxis.Items.Count > 0) Then
            tscXAxis.SelectedIndex = 0
        Else
            tscXAxis.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Empties the channel's sample buffers and restores its default caption and unit factor.
    ''' </summary>
    Private Sub Reset_Ch(ByVal Ch As Ch_List)
        X_Real(Ch).Clear()
        Y_Real(Ch).Clear()
        Y_Show(Ch).Clear()

        ' Addition binds tighter than &, so Ch + 1 is worked out first: channel 0 reads "CH1".
        Chk_Channel(Ch).Text = "CH" & Ch + 1
        Lab_Channel(Ch).Text = "CH" & Ch + 1
        UnitCombo(Ch).Visible = False
        Factor_Unit(Ch) = 1
    End Sub

    ''' <summary>
    ''' P is always kept in tempChartP. While the scope is off, only tempStore is raised and nothing
    ''' else is applied.
    ''' </summary>
    Private Sub Set_ChartParam(ByVal P As Chart_Type)
        tempChartP = P
        If Not Scope_On_Flag Then
            tempStore = True
            Return
        End If
        Chart_P = P
        ' Chart_P holds Interval and LogTime divided by 1000, while sampleCount below uses P's
        ' values. The ratio is the same either way.
        Chart_P.Xaxis.Interval = P.Xaxis.Interval / 1000
        Chart_P.Xaxis.LogTime = P.Xaxis.LogTime / 1000
        Chart_P.Yaxis.AutoScale = chkYAutoScale.Checked

        Set_Chart_Param(Chart_P)
        ' Rolling and Scroll take the same path: the flag is cleared, then tsbScope_Click is
        ' called with False. Any other mode leaves the scope state alone.
        If Chart_P.Xaxis.Rolling = Scope_Type.Rolling AndAlso Scope_On_Flag Then
            Scope_On_Flag = False
            tsbScope_Click(tsbScope, Nothing, False)
        ElseIf Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso Scope_On_Flag Then
            Scope_On_Flag = False
            tsbScope_Click(tsbScope, Nothing, False)
        End If

        ' Scroll mode cannot show FFT, so a checked FFT view is switched to the normal view before
        ' FFT is disabled.
        If Chart_P.Xaxis.Rolling = Scope_Type.Scroll AndAlso tsmiFFT.Checked Then
            tsmiFFT.Enabled = False
            tsmiNormal.Checked = True
            tsmiNormal_Click(tsmiNormal, Nothing)
        End If
        tsmiFFT.Enabled = IIf(Chart_P.Xaxis.Rolling = Scope_Type.Scroll, False, True)

        Plot_Clear()
        markClear()
        resetZoom()
        ' The number of samples per log window; for example, LogTime 1000 with Interval 2 gives
        ' 500.
        sampleCount = (P.Xaxis.LogTime / P.Xaxis.Interval)
        ' A TimeBase one above T_Unit.s gives 1000, two above gives 1000000, and one below
        ' gives 0.001.
        TimeFactor = (1000 ^ (Chart_P.Xaxis.TimeBase - T_Unit.s))

        Me.Invalidate()
        ' Removing the handler before adding it keeps exactly one PlotXY subscription however
        ' often this runs. RemoveHandler does nothing when the handler is not attached.
        RemoveHandler Scope.PlotXY, AddressOf PlotXY
        AddHandler Scope.PlotXY, AddressOf PlotXY
    End Sub

    Public Sub Set_FormName(ByVal Name As String)
        Me.Text = Name
    End Sub
    ''' <summary>
    ''' Reads the Get_ChannelParameter layout: one "checked,unitIndex,multiplier,offset" segment per
    ''' channel, joined by "@". A disabled channel still uses up its segment, so segment i always
    ''' goes to channel i.
    ''' </summary>
    Public Sub Set_ChannelParameter(ByVal Param As String)
        Dim ch = Param.Split("@")
        For i = 0 To ch.Count - 1
            Dim p = ch(i).Split(",")
            If Chk_Channel(i).Enabled Then
                Chk_Channel(i).Checked = CBool(p(0))
                ComboBoxSelectedIndex(UnitCombo(i), CInt(p(1)))
                ControlText(MultiMath(i), p(2))
                Factor_Multi(i) = CSng(p(2))
                ControlText(AddMath(i), p(3))
                Factor_Add(i) = CSng(p(3))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads comma-separated pen widths in channel order, as written by Get_LineParameter, and
    ''' skips disabled channels.
    ''' </summary>
    Public Sub Set_LineParameter(ByVal Param As String)
        Dim lw = Param.Split(",")
        For i = 0 To lw.Count - 1
            If Chk_Channel(i).Enabled Then
                penWidths(i) = CInt(lw(i))
                ControlText(Pen_Width(i), lw(i))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads "key=value" pairs, and unknown keys are ignored. Limits are written only while the
    ''' matching autoscale box is clear, so the Chk key must come before its Max and Min keys, as
    ''' Get_GridParameter writes them.
    ''' </summary>
    Public Sub Set_GridParameter(ByVal Param As String)
        Dim gs = Param.Split(",")
        For i = 0 To gs.Count - 1
            Dim g = gs(i).Split("=")
            Select Case g(0)
                Case "TBx"
                    TrackBarValue(tbXColumns, g(1))
                    ControlText(txtXNum, g(1))
                Case "TBy"
                    TrackBarValue(tbYRows, g(1))
                    ControlText(txtYNum, g(1))
                Case "ChkXaxis"
                    chkXAutoScale.Checked = IIf(CBool(g(1)), True, False)
                Case "Xmax"
                    If chkXAutoScale.Checked = False Then ControlText(txtXMax, g(1))
                Case "Xmin"
                    If chkXAutoScale.Checked = False Then ControlText(txtXMin, g(1))
                Case "ChkXaxisXY"
                    chkXAutoScalePlotXY.Checked = IIf(CBool(g(1)), True, False)
                Case "XmaxXY"
                    If chkXAutoScalePlotXY.Checked = False Then ControlText(txtXMaxPlotXY, g(1))
                Case "XminXY"
                    If chkXAutoScalePlotXY.Checked = False Then ControlText(txtXMinPlotXY, g(1))
                Case "ChkYaxis"
                    chkYAutoScale.Checked = IIf(CBool(g(1)), True, False)
                Case "Ymax"
                    If chkYAutoScale.Checked = False Then ControlText(txtYMax, g(1))
                Case "Ymin"
                    If chkYAutoScale.Checked = False Then ControlText(txtYMin, g(1))
                Case "TBtop"
                    TrackBarValue(tbTop, g(1))
                Case "TBbottom"
                    TrackBarValue(tbBottom, g(1))
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Restores the view from Get_SubPlotType's "key=value" list. Every view type goes through
    ''' tsmiNormal_Click with a different sender, and a value matching no chart type changes
    ''' nothing.
    ''' </summary>
    Public Sub Set_Checked(ByVal params As String)
        Dim array As String() = params.Split(",")
        For i As Integer = 0 To array.Length - 1
            Dim value As String() = array(i).Split("=")
            Select Case value(0)
                Case "selectedType"
                    Select Case value(1)
                        Case Chart_Normal
                            tsmiNormal_Click(tsmiNormal, Nothing)
                        Case Chart_FFT
                            tsmiNormal_Click(tsmiFFT, Nothing)
                        Case Chart_Plot_XY
                            tsmiNormal_Click(tsmiPlotXY, Nothing)
                        Case Chart_Statistics
                            tsmiNormal_Click(tsmiStatistics, Nothing)
                    End Select
                Case "FFTaxisX"
                    ' CInt fails on an empty value, which Get_SubPlotType writes when no FFT menu
                    ' item exists.
                    tscbXAxisType.SelectedIndex = CInt(value(1))
                Case "FFTaxisY"
                    tscbYAxisType.SelectedIndex = CInt(value(1))
                Case "XYaxisX"
                    tscXAxis.SelectedIndex = CInt(value(1))
                Case "XYalphaFade"
                    chkAlpha.Checked = IIf(value(1) = "True", True, False)
                Case "XYfixedRatio"
                    chkFixedRatio.Checked = IIf(value(1) = "True", True, False)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' selectedType comes from the Tag of the checked item, and the last checked item wins. FFT and
    ''' XY settings are read whenever those items exist, whether or not they are checked.
    ''' </summary>
    Public Function Get_SubPlotType() As String
        Dim data As String = ""
        Dim selectedType As String = ""
        Dim FFTaxisX As String = ""
        Dim FFTaxisY As String = ""
        Dim XYaxisX As String = ""
        Dim XYalphaFade As String = ""
        Dim XYfixedRatio As String = ""

        For Each selected_item As ToolStripMenuItem In tsbPaintingType.DropDownItems
            If selected_item.Checked Then
                selectedType = selected_item.Tag
            End If
            Select Case selected_item.Tag
                Case Chart_Normal
                Case Chart_FFT
                    FFTaxisX = tscbXAxisType.SelectedIndex
                    FFTaxisY = tscbYAxisType.SelectedIndex
                Case Chart_Plot_XY
                    XYaxisX = tscXAxis.SelectedIndex
                    XYalphaFade = chkAlpha.Checked.ToString
                    XYfixedRatio = chkFixedRatio.Checked.ToString
            End Select
        Next

        ' Key order and the single commas between pairs match what Set_Checked splits; for
        ' example,
        ' "selectedType=X,FFTaxisX=0,FFTaxisY=1,XYaxisX=0,XYalphaFade=True,XYfixedRatio=False".
        data &= "selectedType=" & selectedType & ","
        data &= "FFTaxisX=" & FFTaxisX & ","
        data &= "FFTaxisY=" & FFTaxisY & ","
        data &= "XYaxisX=" & XYaxisX & ","
        data &= "XYalphaFade=" & XYalphaFade & ","
        data &= "XYfixedRatio=" & XYfixedRatio
        Return data
    End Function
    ''' <summary>
    ''' Writes all Ch_Max channels as "checked,unitIndex,multiplier,offset", joined by "@" with none
    ''' at the end, the layout Set_ChannelParameter expects.
    ''' </summary>
    Public Function Get_ChannelParameter() As String
        Dim ch As String = ""
        For i = 0 To Ch_Max - 1
            ch &= Chk_Channel(i).Checked & "," & _
                        ComboBoxSelectedIndex(Me.UnitCombo(i)) & "," & _
                        Me.MultiMath(i).Text & "," & _
                        Me.AddMath(i).Text
            If i <> Ch_Max - 1 Then ch &= "@"
        Next
        Return ch
    End Function
    ''' <summary>
    ''' Writes the Ch_Max pen widths joined by commas, for example "1,2,1", the layout
    ''' Set_LineParameter reads.
    ''' </summary>
    Public Function Get_LineParameter() As String
        Dim lw As String = ""
        For i = 0 To Ch_Max - 1
            lw &= penWidths(i)
            If i <> Ch_Max - 1 Then lw &= ","
        Next
        Return lw
    End Function
    ''' <summary>
    ''' Every piece ends with a comma except the last, so the joined string splits cleanly into
    ''' "key=value" pairs for Set_GridParameter.
    ''' </summary>
    Public Function Get_GridParameter() As String
        Dim XTBx As String = "TBx=" & tbXColumns.Value & ","
        Dim XTBy As String = "TBy=" & tbYRows.Value & ","
        Dim ChkXaxis As String = "ChkXaxis=" & chkXAutoScale.Checked & ","
        Dim Xmax As String = "Xmax=" & txtXMax.Text & ","
        Dim Xmin As String = "Xmin=" & txtXMin.Text & ","
        Dim ChkXaxisXY As String = "ChkXaxisXY=" & chkXAutoScalePlotXY.Checked & ","
        Dim XmaxXY As String = "XmaxXY=" & txtXMaxPlotXY.Text & ","
        Dim XminXY As String = "XminXY=" & txtXMinPlotXY.Text & ","
        Dim ChkYaxis As String = "ChkYaxis=" & chkYAutoScale.Checked & ","
        Dim Ymax As String = "Ymax=" & txtYMax.Text & ","
        Dim Ymin As String = "Ymin=" & txtYMin.Text & ","
        Dim TBtop As String = "TBtop=" & Me.tbTop.Value & ","
        Dim TBbottom As String = "TBbottom=" & Me.tbBottom.Value

        Return XTBx & XTBy & ChkXaxis & Xmax & Xmin & ChkXaxisXY & XmaxXY & XminXY & ChkYaxis & Ymax & Ymin & TBtop & TBbottom
    End Function

    ''' <summary>
    ''' Tag must hold a channel index. The text must convert with CSng, and empty or non-numeric
    ''' text raises an exception before scopeScaleChanged runs.
    ''' </summary>
    Private Sub TextBox1_TextChanged()
        Factor_Add(TextBox1.Tag) = CSng(TextBox1.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox2_TextChanged()
        Factor_Add(TextBox2.Tag) = CSng(TextBox2.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox3_TextChanged()
        Factor_Add(TextBox3.Tag) = CSng(TextBox3.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox4_TextChanged()
        Factor_Add(TextBox4.Tag) = CSng(TextBox4.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox5_TextChanged()
        Factor_Add(TextBox5.Tag) = CSng(TextBox5.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox6_TextChanged()
        Factor_Add(TextBox6.Tag) = CSng(TextBox6.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox7_TextChanged()
        Factor_Add(TextBox7.Tag) = CSng(TextBox7.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox8_TextChanged()
        Factor_Add(TextBox8.Tag) = CSng(TextBox8.Text)
        scopeScaleChanged()
    End Sub

    ''' <summary>
    ''' Boxes 9 to 16 set the channel multiplier in Factor_Multi, while boxes 1 to 8 set the offset
    ''' in Factor_Add.
    ''' </summary>
    Private Sub TextBox9_TextChanged()
        Factor_Multi(TextBox9.Tag) = CSng(TextBox9.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox10_TextChanged()
        Factor_Multi(TextBox10.Tag) = CSng(TextBox10.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox11_TextChanged()
        Factor_Multi(TextBox11.Tag) = CSng(TextBox11.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox12_TextChanged()
        Factor_Multi(TextBox12.Tag) = CSng(TextBox12.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox13_TextChanged()
        Factor_Multi(TextBox13.Tag) = CSng(TextBox13.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox14_TextChanged()
        Factor_Multi(TextBox14.Tag) = CSng(TextBox14.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox15_TextChanged()
        Factor_Multi(TextBox15.Tag) = CSng(TextBox15.Text)
        scopeScaleChanged()
    End Sub

    Private Sub TextBox16_TextChanged()
        Factor_Multi(TextBox16.Tag) = CSng(TextBox16.Text)
        scopeScaleChanged()
    End Sub
#End Region
#End Region

End Class
