' Sets up a scope chart window for eight channels. On load it binds input validation to the
' per-channel and axis text boxes, gathers the designer controls into per-channel arrays, resets
' the sample lists, picks unit names by motor type, and subscribes to events raised by the main
' Scope form. Data then arrives through those Scope events. Closing reverses the subscriptions,
' reports the close with the window caption and asks the DFT worker to stop. Moving, resizing or
' activating the window asks the Scope form to refresh its MDI children.
Imports System.ComponentModel
Imports System.Drawing
Imports GUI_TC1_ver_0_5.Scope
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region "parameters and declaration"
#End Region

#Region "chart and graph option"
    ''' <summary>
    ''' Gives each of the eight channels new, empty X, raw Y and displayed Y lists, so any earlier
    ''' samples are dropped. The three arrays must already hold at least eight slots.
    ''' </summary>
    Private Sub Ini_Chart_Data()
        Dim i As Integer
        For i = 0 To 7
            X_Real(i) = New List(Of Double)
            Y_Real(i) = New List(Of Double)
            Y_Show(i) = New List(Of Double)
        Next i
    End Sub
    ''' <summary>
    ''' Collects the numbered designer controls into per-channel arrays, so that index i is the same
    ''' channel in every array. It then fills the unit-name tables that the unit combo boxes index
    ''' into.
    ''' </summary>
    Private Sub Ini_Controllor_Ctrls()
        'Ini CheckBox array
        Chk_Channel(0) = Me.CheckBox1
        Chk_Channel(1) = Me.CheckBox2
        Chk_Channel(2) = Me.CheckBox3
        Chk_Channel(3) = Me.CheckBox4
        Chk_Channel(4) = Me.CheckBox5
        Chk_Channel(5) = Me.CheckBox6
        Chk_Channel(6) = Me.CheckBox7
        Chk_Channel(7) = Me.CheckBox8
        'Ini Label array
        Lab_Channel(0) = Me.Label8
        Lab_Channel(1) = Me.Label9
        Lab_Channel(2) = Me.Label10
        Lab_Channel(3) = Me.Label11
        Lab_Channel(4) = Me.Label12
        Lab_Channel(5) = Me.Label13
        Lab_Channel(6) = Me.Label14
        Lab_Channel(7) = Me.Label15
        Me.UnitCombo(0) = Me.ComboBox1
        Me.UnitCombo(1) = Me.ComboBox2
        Me.UnitCombo(2) = Me.ComboBox3
        Me.UnitCombo(3) = Me.ComboBox4
        Me.UnitCombo(4) = Me.ComboBox5
        Me.UnitCombo(5) = Me.ComboBox6
        Me.UnitCombo(6) = Me.ComboBox7
        Me.UnitCombo(7) = Me.ComboBox8
        AddMath(0) = Me.TextBox1
        AddMath(1) = Me.TextBox2
        AddMath(2) = Me.TextBox3
        AddMath(3) = Me.TextBox4
        AddMath(4) = Me.TextBox5
        AddMath(5) = Me.TextBox6
        AddMath(6) = Me.TextBox7
        AddMath(7) = Me.TextBox8
        MultiMath(0) = Me.TextBox9
        MultiMath(1) = Me.TextBox10
        MultiMath(2) = Me.TextBox11
        MultiMath(3) = Me.TextBox12
        MultiMath(4) = Me.TextBox13
        MultiMath(5) = Me.TextBox14
        MultiMath(6) = Me.TextBox15
        MultiMath(7) = Me.TextBox16
        Pen_Width(0) = Me.txtWidth1
        Pen_Width(1) = Me.txtWidth2
        Pen_Width(2) = Me.txtWidth3
        Pen_Width(3) = Me.txtWidth4
        Pen_Width(4) = Me.txtWidth5
        Pen_Width(5) = Me.txtWidth6
        Pen_Width(6) = Me.txtWidth7
        Pen_Width(7) = Me.txtWidth8
        ' Rotary motors on control function revisions above 5 get counts and angle units only,
        ' with slots 2 to 4 left empty. Every other case gets counts plus the nm, um, mm and m
        ' scales, in that order.
        If ((Revisions.ControlFunction > 5) And (MotTyp = MotorType.Rotary)) Then
            PosUnit(0) = "cnt"
            PosUnit(1) = "Degree"
            PosUnit(2) = ""
            PosUnit(3) = ""
            PosUnit(4) = ""
            VelUnit(0) = "cnt/s"
            VelUnit(1) = "RPS"
            VelUnit(2) = ""
            VelUnit(3) = ""
            VelUnit(4) = ""
            AccUnit(0) = "cnt/s²"
            AccUnit(1) = "RPS/s"
            AccUnit(2) = ""
            AccUnit(3) = ""
            AccUnit(4) = ""
        Else
            PosUnit(0) = "cnt"
            PosUnit(1) = "nm"
            PosUnit(2) = "um"
            PosUnit(3) = "mm"
            PosUnit(4) = "m"
            VelUnit(0) = "cnt/s"
            VelUnit(1) = "nm/s"
            VelUnit(2) = "um/s"
            VelUnit(3) = "mm/s"
            VelUnit(4) = "m/s"
            AccUnit(0) = "cnt/s²"
            AccUnit(1) = "nm/s²"
            AccUnit(2) = "um/s²"
            AccUnit(3) = "mm/s²"
            AccUnit(4) = "m/s²"
        End If
        ' Each row holds a reference to the unit array itself, so later changes to PosUnit and the
        ' others show up here too. Rows 5 and 7 share the same count-unit array.
        Me.UnitTable(0) = PosUnit
        Me.UnitTable(1) = VelUnit
        Me.UnitTable(2) = AccUnit
        Me.UnitTable(3) = CurUnit
        Me.UnitTable(4) = VolUnit
        Me.UnitTable(5) = CntUnit
        Me.UnitTable(7) = CntUnit
        Me.UnitTable(6) = RadUnit
        Me.UnitTable(8) = NoneUnit
    End Sub
#End Region
    ''' <summary>
    ''' The order matters. The control arrays must be filled before the loop that attaches
    ''' CheckedChanged handlers, because that loop reads Chk_Channel and would hit empty slots
    ''' otherwise.
    ''' </summary>
    Private Sub Scope_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        'simulated binding textbox to variale 
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox1, AddressOf Me.TextBox1_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ' Every channel offset and multiplier box uses the same call. The full Integer range sits
        ' in the two numeric slots.
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox2, AddressOf Me.TextBox2_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox3, AddressOf Me.TextBox3_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox4, AddressOf Me.TextBox4_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox5, AddressOf Me.TextBox5_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox6, AddressOf Me.TextBox6_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox7, AddressOf Me.TextBox7_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox8, AddressOf Me.TextBox8_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox9, AddressOf Me.TextBox9_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox10, AddressOf Me.TextBox10_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox11, AddressOf Me.TextBox11_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox12, AddressOf Me.TextBox12_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox13, AddressOf Me.TextBox13_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox14, AddressOf Me.TextBox14_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox15, AddressOf Me.TextBox15_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.TextBox16, AddressOf Me.TextBox16_TextChanged, True, True, Integer.MinValue, Integer.MaxValue, Nothing, Nothing, False)
        'Line width
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth1, AddressOf Me.txtWidth1_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth2, AddressOf Me.txtWidth2_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth3, AddressOf Me.txtWidth3_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth4, AddressOf Me.txtWidth4_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth5, AddressOf Me.txtWidth5_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth6, AddressOf Me.txtWidth6_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth7, AddressOf Me.txtWidth7_Leave, False, False, 1, 11, Nothing, "NaN", False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtWidth8, AddressOf Me.txtWidth8_Leave, False, False, 1, 11, Nothing, "NaN", False)

        'XY mode
        ModuleTextBoxValidator.TextBoxBinder(Me.txtXMax, AddressOf Me.txtXMax_Leave, AddressOf Me.txtXMax_TextChanged, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtXMin, AddressOf Me.txtXMin_Leave, AddressOf Me.txtXMin_TextChanged, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtYMax, AddressOf Me.txtYMax_Leave, AddressOf Me.txtYMax_TextChanged, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtYMin, AddressOf Me.txtYMin_Leave, AddressOf Me.txtYMin_TextChanged, False)
        'Plot XY
        ModuleTextBoxValidator.TextBoxBinder(Me.txtXMaxPlotXY, AddressOf Me.txtXMaxPlotXY_Leave, AddressOf Me.txtXMaxPlotXY_TextChanged, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtXMinPlotXY, AddressOf Me.txtXMinPlotXY_Leave, AddressOf Me.txtXMinPlotXY_TextChanged, False)
        'FFT
        ModuleTextBoxValidator.TextBoxBinder(Me.txtFFTYMax, AddressOf Me.txtFFTYMax_Leave, AddressOf Me.txtFFTYMax_TextChanged, False)
        ModuleTextBoxValidator.TextBoxBinder(Me.txtFFTYMin, AddressOf Me.txtFFTYMin_Leave, AddressOf Me.txtFFTYMin_TextChanged, False)
        'Mask
        ModuleTextBoxValidator.TextBoxBinder(Me.txtMask, Nothing, "^0b[01]*$\b", False)

        ' Index i of each marker array is channel i+1, so they line up with Chk_Channel and the
        ' other per-channel arrays. They are built before markClear runs.
        marksCH = New Label() {lblCH1, lblCH2, lblCH3, lblCH4, lblCH5, lblCH6, lblCH7, lblCH8}
        marksA = New Label() {lblCH1A, lblCH2A, lblCH3A, lblCH4A, lblCH5A, lblCH6A, lblCH7A, lblCH8A}
        marksB = New Label() {lblCH1B, lblCH2B, lblCH3B, lblCH4B, lblCH5B, lblCH6B, lblCH7B, lblCH8B}
        deltas = New Label() {lblDelta1, lblDelta2, lblDelta3, lblDelta4, lblDelta5, lblDelta6, lblDelta7, lblDelta8}


        Ini_Controllor_Ctrls()
        Ini_Chart_Data()
        Ini_ColorCombobox()

        ' One shared handler serves all eight channel check boxes.
        For i = 0 To Chk_Channel.Count - 1
            AddHandler Chk_Channel(i).CheckedChanged, AddressOf checkbox_checkedChanged
        Next i

        markClear()

        'Init Chart Data
        chartDFT.ChartAreas(0).AxisX.Minimum = Double.NaN
        chartDFT.ChartAreas(0).AxisX.Maximum = Double.NaN
        chartDFT.ChartAreas(0).AxisY.Minimum = 0
        chartDFT.ChartAreas(0).AxisY.Maximum = 100
        ' The integers are turned into text by implicit conversion.
        txtFFTYMin.Text = 0
        txtFFTYMax.Text = 100
        tscbXAxisType.SelectedIndex = 0
        tscbYAxisType.SelectedIndex = 0

        ' Allocates the buffered drawing surface from the panel's client rectangle as it is at
        ' load time.
        ScrollBuffer = currentContext.Allocate(Me.pnlNormal.CreateGraphics(), Me.pnlNormal.ClientRectangle)
        ' Removing before adding keeps one subscription per event, even if this form loads more
        ' than once while the Scope form stays alive. Removing a handler that is not attached does
        ' nothing, and without this step each event could run the handler twice.
        RemoveHandler My.Forms.Scope.ChangeCh, AddressOf Set_ChannelPanel
        AddHandler My.Forms.Scope.ChangeCh, AddressOf Set_ChannelPanel

        RemoveHandler My.Forms.Scope.Set_Chart, AddressOf Set_ChartParam
        AddHandler My.Forms.Scope.Set_Chart, AddressOf Set_ChartParam

        RemoveHandler My.Forms.Scope.PlotXY, AddressOf PlotXY
        AddHandler My.Forms.Scope.PlotXY, AddressOf PlotXY

        RemoveHandler My.Forms.Scope.ScopeStop, AddressOf scopeStop
        AddHandler My.Forms.Scope.ScopeStop, AddressOf scopeStop


    End Sub


    'When user want to clear all in scroll mode
    Private Sub checkbox_checkedChanged(sender As Object, e As System.EventArgs)
        ' A checkbox change clears the plot only while the scope is running in scroll mode. In
        ' other modes, or when stopped, the existing traces stay.
        If (Scope_On_Flag) Then
            If (Chart_P.Xaxis.Rolling = Scope_Type.Scroll) Then
                Plot_Clear()
            End If
        End If
    End Sub

    Private Sub Scope_Chart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches from the Scope form's events, so they no longer call into this closing window.
        RemoveHandler My.Forms.Scope.PlotXY, AddressOf PlotXY
        RemoveHandler My.Forms.Scope.ChangeCh, AddressOf Set_ChannelPanel
        RemoveHandler My.Forms.Scope.Set_Chart, AddressOf Set_ChartParam
        RemoveHandler My.Forms.Scope.ScopeStop, AddressOf scopeStop
        ' The window caption tells listeners which chart closed.
        RaiseEvent PlotClose(Me.Text)

        ' CancelAsync only asks the worker to stop. The DFT work has to check for the cancel
        ' request itself, so it may still be running when the form goes away.
        If bwDFT.IsBusy Then
            bwDFT.CancelAsync()
        End If
    End Sub

    Private Sub Scope_Chart_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Activation, like the move and resize handlers below, ends by asking the Scope form to
        ' update its MDI children.
        ModuleCrossThreads.ControlBringToFront(Me)
        My.Forms.Scope.UpdateMdiChildren()
    End Sub

    ''' <summary>
    ''' One handler serves both moves and resizes.
    ''' </summary>
    Private Sub Scope_Chart_Sub_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged, Me.Resize
        My.Forms.Scope.UpdateMdiChildren()
    End Sub

End Class
