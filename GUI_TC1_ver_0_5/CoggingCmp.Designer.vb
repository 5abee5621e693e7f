Partial Class CoggingCmp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.2R)
        Dim LineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.LineAnnotation = New System.Windows.Forms.DataVisualization.Charting.LineAnnotation()
        Dim LineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.LineAnnotation = New System.Windows.Forms.DataVisualization.Charting.LineAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOptionReg = New System.Windows.Forms.Label()
        Me.txtOptionReg = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.tlpParameter = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOrder = New System.Windows.Forms.Label()
        Me.txtOrder_1 = New System.Windows.Forms.TextBox()
        Me.txtAmp_1 = New System.Windows.Forms.TextBox()
        Me.txtPhase_1 = New System.Windows.Forms.TextBox()
        Me.txtShiftFactor_1 = New System.Windows.Forms.TextBox()
        Me.txtOrder_2 = New System.Windows.Forms.TextBox()
        Me.txtAmp_2 = New System.Windows.Forms.TextBox()
        Me.txtPhase_2 = New System.Windows.Forms.TextBox()
        Me.txtShiftFactor_2 = New System.Windows.Forms.TextBox()
        Me.txtOrder_3 = New System.Windows.Forms.TextBox()
        Me.txtAmp_3 = New System.Windows.Forms.TextBox()
        Me.txtPhase_3 = New System.Windows.Forms.TextBox()
        Me.txtShiftFactor_3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblAmp = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.lblShiftFactor = New System.Windows.Forms.Label()
        Me.lblPosPer = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPosPerUnit = New System.Windows.Forms.Label()
        Me.txtPosPer = New System.Windows.Forms.TextBox()
        Me.ChartCogging = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpTest = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAcceleration = New System.Windows.Forms.Label()
        Me.txtAcceleration = New System.Windows.Forms.TextBox()
        Me.lblMoveVelocity = New System.Windows.Forms.Label()
        Me.lblMoveLength = New System.Windows.Forms.Label()
        Me.txtMoveVelocity = New System.Windows.Forms.TextBox()
        Me.txtMoveLength = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.lblGoal = New System.Windows.Forms.Label()
        Me.chartDFT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblCostingTime = New System.Windows.Forms.Label()
        Me.lblCostingTimeTitle = New System.Windows.Forms.Label()
        Me.pbMoveProgress = New Framework.Controls.XpProgressBar()
        Me.pnlParameter = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbHarmonic = New System.Windows.Forms.RadioButton()
        Me.rbNone = New System.Windows.Forms.RadioButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.tbcType = New System.Windows.Forms.TabControl()
        Me.tpHarmonic = New System.Windows.Forms.TabPage()
        Me.pnlType1Bottom = New System.Windows.Forms.Panel()
        Me.tbcChart = New System.Windows.Forms.TabControl()
        Me.tpChartMeasurement = New System.Windows.Forms.TabPage()
        Me.pnlCoggingRight = New System.Windows.Forms.Panel()
        Me.pnlCoggingLeft = New System.Windows.Forms.Panel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.chkResult = New System.Windows.Forms.CheckBox()
        Me.chkMeasurement = New System.Windows.Forms.CheckBox()
        Me.chkCompensation = New System.Windows.Forms.CheckBox()
        Me.tpChartDFT = New System.Windows.Forms.TabPage()
        Me.pnlDFTRight = New System.Windows.Forms.Panel()
        Me.pnlDFTLeft = New System.Windows.Forms.Panel()
        Me.dgvDFT = New System.Windows.Forms.DataGridView()
        Me.Order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amplitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDFTApply = New System.Windows.Forms.Button()
        Me.pnlType1Top = New System.Windows.Forms.Panel()
        Me.tlpDFTSelectOrderCount = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOrderColumn = New System.Windows.Forms.Label()
        Me.cbbOrderRange = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpParameter.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.ChartCogging, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTest.SuspendLayout()
        CType(Me.chartDFT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlParameter.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.tbcType.SuspendLayout()
        Me.tpHarmonic.SuspendLayout()
        Me.pnlType1Bottom.SuspendLayout()
        Me.tbcChart.SuspendLayout()
        Me.tpChartMeasurement.SuspendLayout()
        Me.pnlCoggingRight.SuspendLayout()
        Me.pnlCoggingLeft.SuspendLayout()
        Me.tpChartDFT.SuspendLayout()
        Me.pnlDFTRight.SuspendLayout()
        Me.pnlDFTLeft.SuspendLayout()
        CType(Me.dgvDFT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlType1Top.SuspendLayout()
        Me.tlpDFTSelectOrderCount.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblOptionReg, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOptionReg, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 46)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(293, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblOptionReg
        '
        Me.lblOptionReg.AutoSize = True
        Me.lblOptionReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOptionReg.ForeColor = System.Drawing.Color.White
        Me.lblOptionReg.Location = New System.Drawing.Point(4, 1)
        Me.lblOptionReg.Name = "lblOptionReg"
        Me.lblOptionReg.Size = New System.Drawing.Size(167, 29)
        Me.lblOptionReg.TabIndex = 4
        Me.lblOptionReg.Text = "Option Register"
        Me.lblOptionReg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOptionReg
        '
        Me.txtOptionReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOptionReg.Location = New System.Drawing.Point(178, 4)
        Me.txtOptionReg.Name = "txtOptionReg"
        Me.txtOptionReg.Size = New System.Drawing.Size(111, 22)
        Me.txtOptionReg.TabIndex = 4
        Me.txtOptionReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblType.ForeColor = System.Drawing.Color.White
        Me.lblType.Location = New System.Drawing.Point(4, 1)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(74, 29)
        Me.lblType.TabIndex = 4
        Me.lblType.Text = "Type"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpParameter
        '
        Me.tlpParameter.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpParameter.ColumnCount = 4
        Me.tlpParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tlpParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tlpParameter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tlpParameter.Controls.Add(Me.lblOrder, 0, 1)
        Me.tlpParameter.Controls.Add(Me.txtOrder_1, 1, 1)
        Me.tlpParameter.Controls.Add(Me.txtAmp_1, 1, 2)
        Me.tlpParameter.Controls.Add(Me.txtPhase_1, 1, 3)
        Me.tlpParameter.Controls.Add(Me.txtShiftFactor_1, 1, 4)
        Me.tlpParameter.Controls.Add(Me.txtOrder_2, 2, 1)
        Me.tlpParameter.Controls.Add(Me.txtAmp_2, 2, 2)
        Me.tlpParameter.Controls.Add(Me.txtPhase_2, 2, 3)
        Me.tlpParameter.Controls.Add(Me.txtShiftFactor_2, 2, 4)
        Me.tlpParameter.Controls.Add(Me.txtOrder_3, 3, 1)
        Me.tlpParameter.Controls.Add(Me.txtAmp_3, 3, 2)
        Me.tlpParameter.Controls.Add(Me.txtPhase_3, 3, 3)
        Me.tlpParameter.Controls.Add(Me.txtShiftFactor_3, 3, 4)
        Me.tlpParameter.Controls.Add(Me.Label5, 1, 0)
        Me.tlpParameter.Controls.Add(Me.Label6, 2, 0)
        Me.tlpParameter.Controls.Add(Me.Label7, 3, 0)
        Me.tlpParameter.Controls.Add(Me.lblAmp, 0, 2)
        Me.tlpParameter.Controls.Add(Me.lblPhase, 0, 3)
        Me.tlpParameter.Controls.Add(Me.lblShiftFactor, 0, 4)
        Me.tlpParameter.Location = New System.Drawing.Point(17, 11)
        Me.tlpParameter.Name = "tlpParameter"
        Me.tlpParameter.RowCount = 5
        Me.tlpParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpParameter.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpParameter.Size = New System.Drawing.Size(471, 143)
        Me.tlpParameter.TabIndex = 3
        '
        'lblOrder
        '
        Me.lblOrder.AutoSize = True
        Me.lblOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOrder.ForeColor = System.Drawing.Color.White
        Me.lblOrder.Location = New System.Drawing.Point(4, 29)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(152, 27)
        Me.lblOrder.TabIndex = 4
        Me.lblOrder.Text = "Order"
        Me.lblOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrder_1
        '
        Me.txtOrder_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrder_1.Location = New System.Drawing.Point(163, 32)
        Me.txtOrder_1.Name = "txtOrder_1"
        Me.txtOrder_1.Size = New System.Drawing.Size(96, 22)
        Me.txtOrder_1.TabIndex = 4
        Me.txtOrder_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAmp_1
        '
        Me.txtAmp_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmp_1.Location = New System.Drawing.Point(163, 60)
        Me.txtAmp_1.Name = "txtAmp_1"
        Me.txtAmp_1.Size = New System.Drawing.Size(96, 22)
        Me.txtAmp_1.TabIndex = 5
        Me.txtAmp_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhase_1
        '
        Me.txtPhase_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhase_1.Location = New System.Drawing.Point(163, 88)
        Me.txtPhase_1.Name = "txtPhase_1"
        Me.txtPhase_1.Size = New System.Drawing.Size(96, 22)
        Me.txtPhase_1.TabIndex = 6
        Me.txtPhase_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtShiftFactor_1
        '
        Me.txtShiftFactor_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShiftFactor_1.Location = New System.Drawing.Point(163, 116)
        Me.txtShiftFactor_1.Name = "txtShiftFactor_1"
        Me.txtShiftFactor_1.Size = New System.Drawing.Size(96, 22)
        Me.txtShiftFactor_1.TabIndex = 7
        Me.txtShiftFactor_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOrder_2
        '
        Me.txtOrder_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrder_2.Location = New System.Drawing.Point(266, 32)
        Me.txtOrder_2.Name = "txtOrder_2"
        Me.txtOrder_2.Size = New System.Drawing.Size(96, 22)
        Me.txtOrder_2.TabIndex = 8
        Me.txtOrder_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAmp_2
        '
        Me.txtAmp_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmp_2.Location = New System.Drawing.Point(266, 60)
        Me.txtAmp_2.Name = "txtAmp_2"
        Me.txtAmp_2.Size = New System.Drawing.Size(96, 22)
        Me.txtAmp_2.TabIndex = 9
        Me.txtAmp_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhase_2
        '
        Me.txtPhase_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhase_2.Location = New System.Drawing.Point(266, 88)
        Me.txtPhase_2.Name = "txtPhase_2"
        Me.txtPhase_2.Size = New System.Drawing.Size(96, 22)
        Me.txtPhase_2.TabIndex = 10
        Me.txtPhase_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtShiftFactor_2
        '
        Me.txtShiftFactor_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShiftFactor_2.Location = New System.Drawing.Point(266, 116)
        Me.txtShiftFactor_2.Name = "txtShiftFactor_2"
        Me.txtShiftFactor_2.Size = New System.Drawing.Size(96, 22)
        Me.txtShiftFactor_2.TabIndex = 11
        Me.txtShiftFactor_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOrder_3
        '
        Me.txtOrder_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOrder_3.Location = New System.Drawing.Point(369, 32)
        Me.txtOrder_3.Name = "txtOrder_3"
        Me.txtOrder_3.Size = New System.Drawing.Size(98, 22)
        Me.txtOrder_3.TabIndex = 12
        Me.txtOrder_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAmp_3
        '
        Me.txtAmp_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmp_3.Location = New System.Drawing.Point(369, 60)
        Me.txtAmp_3.Name = "txtAmp_3"
        Me.txtAmp_3.Size = New System.Drawing.Size(98, 22)
        Me.txtAmp_3.TabIndex = 13
        Me.txtAmp_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPhase_3
        '
        Me.txtPhase_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhase_3.Location = New System.Drawing.Point(369, 88)
        Me.txtPhase_3.Name = "txtPhase_3"
        Me.txtPhase_3.Size = New System.Drawing.Size(98, 22)
        Me.txtPhase_3.TabIndex = 14
        Me.txtPhase_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtShiftFactor_3
        '
        Me.txtShiftFactor_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShiftFactor_3.Location = New System.Drawing.Point(369, 116)
        Me.txtShiftFactor_3.Name = "txtShiftFactor_3"
        Me.txtShiftFactor_3.Size = New System.Drawing.Size(98, 22)
        Me.txtShiftFactor_3.TabIndex = 15
        Me.txtShiftFactor_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(163, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 27)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(266, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 27)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "2"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(369, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 27)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "3"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAmp
        '
        Me.lblAmp.AutoSize = True
        Me.lblAmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAmp.ForeColor = System.Drawing.Color.White
        Me.lblAmp.Location = New System.Drawing.Point(4, 57)
        Me.lblAmp.Name = "lblAmp"
        Me.lblAmp.Size = New System.Drawing.Size(152, 27)
        Me.lblAmp.TabIndex = 19
        Me.lblAmp.Text = "Amplitude (A)"
        Me.lblAmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPhase.ForeColor = System.Drawing.Color.White
        Me.lblPhase.Location = New System.Drawing.Point(4, 85)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(152, 27)
        Me.lblPhase.TabIndex = 20
        Me.lblPhase.Text = "Phase (rad)"
        Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShiftFactor
        '
        Me.lblShiftFactor.AutoSize = True
        Me.lblShiftFactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShiftFactor.ForeColor = System.Drawing.Color.White
        Me.lblShiftFactor.Location = New System.Drawing.Point(4, 113)
        Me.lblShiftFactor.Name = "lblShiftFactor"
        Me.lblShiftFactor.Size = New System.Drawing.Size(152, 29)
        Me.lblShiftFactor.TabIndex = 21
        Me.lblShiftFactor.Text = "ShiftFactor (rad/cnt/s)"
        Me.lblShiftFactor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosPer
        '
        Me.lblPosPer.AutoSize = True
        Me.lblPosPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPosPer.ForeColor = System.Drawing.Color.White
        Me.lblPosPer.Location = New System.Drawing.Point(4, 1)
        Me.lblPosPer.Name = "lblPosPer"
        Me.lblPosPer.Size = New System.Drawing.Size(167, 29)
        Me.lblPosPer.TabIndex = 5
        Me.lblPosPer.Text = "Harmonic position period"
        Me.lblPosPer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblPosPerUnit, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPosPer, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPosPer, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(7, 76)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(346, 31)
        Me.TableLayoutPanel3.TabIndex = 6
        '
        'lblPosPerUnit
        '
        Me.lblPosPerUnit.AutoSize = True
        Me.lblPosPerUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPosPerUnit.ForeColor = System.Drawing.Color.White
        Me.lblPosPerUnit.Location = New System.Drawing.Point(296, 1)
        Me.lblPosPerUnit.Name = "lblPosPerUnit"
        Me.lblPosPerUnit.Size = New System.Drawing.Size(46, 29)
        Me.lblPosPerUnit.TabIndex = 7
        Me.lblPosPerUnit.Text = "count"
        Me.lblPosPerUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPosPer
        '
        Me.txtPosPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPosPer.Location = New System.Drawing.Point(178, 4)
        Me.txtPosPer.Name = "txtPosPer"
        Me.txtPosPer.Size = New System.Drawing.Size(111, 22)
        Me.txtPosPer.TabIndex = 8
        Me.txtPosPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChartCogging
        '
        Me.ChartCogging.BackColor = System.Drawing.Color.Black
        ChartArea3.AxisX.Interval = 60.0R
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.Maximum = 360.0R
        ChartArea3.AxisX.Minimum = 0.0R
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisX.Title = "Degree"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.Interval = 0.1R
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.Maximum = 0.2R
        ChartArea3.AxisY.Minimum = -0.2R
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea3.AxisY.Title = "Motor Current (A)"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.Silver
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.Name = "ChartArea1"
        Me.ChartCogging.ChartAreas.Add(ChartArea3)
        Me.ChartCogging.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartCogging.Location = New System.Drawing.Point(0, 0)
        Me.ChartCogging.Name = "ChartCogging"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Color = System.Drawing.Color.DeepSkyBlue
        Series9.MarkerColor = System.Drawing.Color.Red
        Series9.MarkerSize = 2
        Series9.Name = "Measurement"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series10.Color = System.Drawing.Color.Orange
        Series10.MarkerSize = 2
        Series10.Name = "Compensation"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.OrangeRed
        Series11.Enabled = False
        Series11.Name = "Result"
        Series12.ChartArea = "ChartArea1"
        Series12.Name = "emptyPoint"
        DataPoint1.Color = System.Drawing.Color.Transparent
        Series12.Points.Add(DataPoint1)
        Me.ChartCogging.Series.Add(Series9)
        Me.ChartCogging.Series.Add(Series10)
        Me.ChartCogging.Series.Add(Series11)
        Me.ChartCogging.Series.Add(Series12)
        Me.ChartCogging.Size = New System.Drawing.Size(681, 194)
        Me.ChartCogging.TabIndex = 7
        Me.ChartCogging.Text = "Chart1"
        '
        'tlpTest
        '
        Me.tlpTest.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpTest.ColumnCount = 2
        Me.tlpTest.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTest.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.tlpTest.Controls.Add(Me.lblAcceleration, 0, 2)
        Me.tlpTest.Controls.Add(Me.txtAcceleration, 0, 2)
        Me.tlpTest.Controls.Add(Me.lblMoveVelocity, 0, 1)
        Me.tlpTest.Controls.Add(Me.lblMoveLength, 0, 0)
        Me.tlpTest.Controls.Add(Me.txtMoveVelocity, 1, 1)
        Me.tlpTest.Controls.Add(Me.txtMoveLength, 1, 0)
        Me.tlpTest.Location = New System.Drawing.Point(419, 21)
        Me.tlpTest.Name = "tlpTest"
        Me.tlpTest.RowCount = 3
        Me.tlpTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlpTest.Size = New System.Drawing.Size(274, 89)
        Me.tlpTest.TabIndex = 8
        '
        'lblAcceleration
        '
        Me.lblAcceleration.AutoSize = True
        Me.lblAcceleration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAcceleration.ForeColor = System.Drawing.Color.White
        Me.lblAcceleration.Location = New System.Drawing.Point(4, 59)
        Me.lblAcceleration.Name = "lblAcceleration"
        Me.lblAcceleration.Size = New System.Drawing.Size(147, 29)
        Me.lblAcceleration.TabIndex = 6
        Me.lblAcceleration.Text = "Acceleration(RPS/s)"
        Me.lblAcceleration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAcceleration
        '
        Me.txtAcceleration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAcceleration.Location = New System.Drawing.Point(158, 62)
        Me.txtAcceleration.Name = "txtAcceleration"
        Me.txtAcceleration.Size = New System.Drawing.Size(112, 22)
        Me.txtAcceleration.TabIndex = 5
        Me.txtAcceleration.Text = "1"
        Me.txtAcceleration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMoveVelocity
        '
        Me.lblMoveVelocity.AutoSize = True
        Me.lblMoveVelocity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMoveVelocity.ForeColor = System.Drawing.Color.White
        Me.lblMoveVelocity.Location = New System.Drawing.Point(4, 30)
        Me.lblMoveVelocity.Name = "lblMoveVelocity"
        Me.lblMoveVelocity.Size = New System.Drawing.Size(147, 28)
        Me.lblMoveVelocity.TabIndex = 4
        Me.lblMoveVelocity.Text = "Velocity(RPS)"
        Me.lblMoveVelocity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMoveLength
        '
        Me.lblMoveLength.AutoSize = True
        Me.lblMoveLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMoveLength.ForeColor = System.Drawing.Color.White
        Me.lblMoveLength.Location = New System.Drawing.Point(4, 1)
        Me.lblMoveLength.Name = "lblMoveLength"
        Me.lblMoveLength.Size = New System.Drawing.Size(147, 28)
        Me.lblMoveLength.TabIndex = 4
        Me.lblMoveLength.Text = "Length(degree)"
        Me.lblMoveLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMoveVelocity
        '
        Me.txtMoveVelocity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMoveVelocity.Location = New System.Drawing.Point(158, 33)
        Me.txtMoveVelocity.Name = "txtMoveVelocity"
        Me.txtMoveVelocity.Size = New System.Drawing.Size(112, 22)
        Me.txtMoveVelocity.TabIndex = 4
        Me.txtMoveVelocity.Text = "0.01"
        Me.txtMoveVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMoveLength
        '
        Me.txtMoveLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMoveLength.Location = New System.Drawing.Point(158, 4)
        Me.txtMoveLength.Name = "txtMoveLength"
        Me.txtMoveLength.Size = New System.Drawing.Size(112, 22)
        Me.txtMoveLength.TabIndex = 2
        Me.txtMoveLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Interval = 25
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(699, 85)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 13
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnAbort
        '
        Me.btnAbort.Enabled = False
        Me.btnAbort.Location = New System.Drawing.Point(796, 85)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(75, 23)
        Me.btnAbort.TabIndex = 14
        Me.btnAbort.Text = "Abort"
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'lblGoal
        '
        Me.lblGoal.BackColor = System.Drawing.Color.Transparent
        Me.lblGoal.ForeColor = System.Drawing.Color.White
        Me.lblGoal.Location = New System.Drawing.Point(707, 16)
        Me.lblGoal.Name = "lblGoal"
        Me.lblGoal.Size = New System.Drawing.Size(127, 21)
        Me.lblGoal.TabIndex = 15
        Me.lblGoal.Text = "Count"
        Me.lblGoal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGoal.Visible = False
        '
        'chartDFT
        '
        LineAnnotation1.Name = "AnnotAmp"
        LineAnnotation2.Name = "AnnotPhase"
        Me.chartDFT.Annotations.Add(LineAnnotation1)
        Me.chartDFT.Annotations.Add(LineAnnotation2)
        Me.chartDFT.BackColor = System.Drawing.Color.Black
        Me.chartDFT.BorderlineWidth = 10
        ChartArea1.AxisX.Interval = 1.0R
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.LineWidth = 2
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.Maximum = 17.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisX.MinorGrid.Interval = 1.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.Title = "Order"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Red
        ChartArea1.AxisY.LineColor = System.Drawing.Color.Red
        ChartArea1.AxisY.LineWidth = 3
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.Red
        ChartArea1.AxisY.Minimum = 0.0R
        ChartArea1.AxisY.MinorGrid.Interval = 1.0R
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisY.Title = "Amplitude (A)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.Red
        ChartArea1.AxisY2.Interval = 1.57R
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.Aqua
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.Aqua
        ChartArea1.AxisY2.LineWidth = 3
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.Aqua
        ChartArea1.AxisY2.Maximum = 6.28R
        ChartArea1.AxisY2.Minimum = 0.0R
        ChartArea1.AxisY2.Title = "Phase (rad) "
        ChartArea1.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.Aqua
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.chartDFT.ChartAreas.Add(ChartArea1)
        Me.chartDFT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chartDFT.Location = New System.Drawing.Point(0, 0)
        Me.chartDFT.Name = "chartDFT"
        Series1.ChartArea = "ChartArea1"
        Series1.Color = System.Drawing.Color.Red
        Series1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Name = "Magnitude"
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.MarkerColor = System.Drawing.Color.Aqua
        Series2.MarkerSize = 7
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Phase"
        Series2.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.chartDFT.Series.Add(Series1)
        Me.chartDFT.Series.Add(Series2)
        Me.chartDFT.Size = New System.Drawing.Size(648, 194)
        Me.chartDFT.SuppressExceptions = True
        Me.chartDFT.TabIndex = 16
        Me.chartDFT.Text = "Chart FFT"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblCostingTime)
        Me.pnlTop.Controls.Add(Me.lblCostingTimeTitle)
        Me.pnlTop.Controls.Add(Me.pbMoveProgress)
        Me.pnlTop.Controls.Add(Me.tlpTest)
        Me.pnlTop.Controls.Add(Me.btnStart)
        Me.pnlTop.Controls.Add(Me.btnAbort)
        Me.pnlTop.Controls.Add(Me.pnlParameter)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(884, 124)
        Me.pnlTop.TabIndex = 18
        '
        'lblCostingTime
        '
        Me.lblCostingTime.BackColor = System.Drawing.Color.Transparent
        Me.lblCostingTime.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostingTime.ForeColor = System.Drawing.Color.White
        Me.lblCostingTime.Location = New System.Drawing.Point(812, 22)
        Me.lblCostingTime.Name = "lblCostingTime"
        Me.lblCostingTime.Size = New System.Drawing.Size(58, 21)
        Me.lblCostingTime.TabIndex = 17
        Me.lblCostingTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCostingTimeTitle
        '
        Me.lblCostingTimeTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblCostingTimeTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostingTimeTitle.ForeColor = System.Drawing.Color.White
        Me.lblCostingTimeTitle.Location = New System.Drawing.Point(697, 23)
        Me.lblCostingTimeTitle.Name = "lblCostingTimeTitle"
        Me.lblCostingTimeTitle.Size = New System.Drawing.Size(115, 21)
        Me.lblCostingTimeTitle.TabIndex = 16
        Me.lblCostingTimeTitle.Text = "Estimated run time"
        Me.lblCostingTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbMoveProgress
        '
        Me.pbMoveProgress.BackColor = System.Drawing.Color.DimGray
        Me.pbMoveProgress.ColorBackGround = System.Drawing.Color.Gray
        Me.pbMoveProgress.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbMoveProgress.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbMoveProgress.ColorText = System.Drawing.Color.White
        Me.pbMoveProgress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbMoveProgress.ForeColor = System.Drawing.Color.White
        Me.pbMoveProgress.Location = New System.Drawing.Point(698, 50)
        Me.pbMoveProgress.Name = "pbMoveProgress"
        Me.pbMoveProgress.Position = 0
        Me.pbMoveProgress.PositionMax = 100
        Me.pbMoveProgress.PositionMin = 0
        Me.pbMoveProgress.Size = New System.Drawing.Size(174, 25)
        Me.pbMoveProgress.SteepDistance = CType(0, Byte)
        Me.pbMoveProgress.SteepWidth = CType(1, Byte)
        Me.pbMoveProgress.TabIndex = 5
        Me.pbMoveProgress.TextShadow = False
        '
        'pnlParameter
        '
        Me.pnlParameter.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlParameter.Controls.Add(Me.TableLayoutPanel3)
        Me.pnlParameter.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlParameter.Location = New System.Drawing.Point(7, 4)
        Me.pnlParameter.Name = "pnlParameter"
        Me.pnlParameter.Size = New System.Drawing.Size(379, 117)
        Me.pnlParameter.TabIndex = 18
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 210.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblType, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(293, 31)
        Me.TableLayoutPanel2.TabIndex = 7
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.rbHarmonic, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.rbNone, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(85, 4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(204, 23)
        Me.TableLayoutPanel5.TabIndex = 5
        '
        'rbHarmonic
        '
        Me.rbHarmonic.AutoSize = True
        Me.rbHarmonic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbHarmonic.ForeColor = System.Drawing.Color.White
        Me.rbHarmonic.Location = New System.Drawing.Point(105, 3)
        Me.rbHarmonic.Name = "rbHarmonic"
        Me.rbHarmonic.Size = New System.Drawing.Size(96, 17)
        Me.rbHarmonic.TabIndex = 1
        Me.rbHarmonic.TabStop = True
        Me.rbHarmonic.Tag = "1"
        Me.rbHarmonic.Text = "Harmonic"
        Me.rbHarmonic.UseVisualStyleBackColor = True
        '
        'rbNone
        '
        Me.rbNone.AutoSize = True
        Me.rbNone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbNone.ForeColor = System.Drawing.Color.White
        Me.rbNone.Location = New System.Drawing.Point(3, 3)
        Me.rbNone.Name = "rbNone"
        Me.rbNone.Size = New System.Drawing.Size(96, 17)
        Me.rbNone.TabIndex = 0
        Me.rbNone.TabStop = True
        Me.rbNone.Tag = "0"
        Me.rbNone.Text = "None"
        Me.rbNone.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.tbcType)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 124)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(884, 430)
        Me.pnlBottom.TabIndex = 19
        '
        'tbcType
        '
        Me.tbcType.Controls.Add(Me.tpHarmonic)
        Me.tbcType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcType.Location = New System.Drawing.Point(0, 0)
        Me.tbcType.Name = "tbcType"
        Me.tbcType.SelectedIndex = 0
        Me.tbcType.Size = New System.Drawing.Size(884, 430)
        Me.tbcType.TabIndex = 17
        '
        'tpHarmonic
        '
        Me.tpHarmonic.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpHarmonic.Controls.Add(Me.pnlType1Bottom)
        Me.tpHarmonic.Controls.Add(Me.pnlType1Top)
        Me.tpHarmonic.Location = New System.Drawing.Point(4, 23)
        Me.tpHarmonic.Name = "tpHarmonic"
        Me.tpHarmonic.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHarmonic.Size = New System.Drawing.Size(876, 403)
        Me.tpHarmonic.TabIndex = 0
        Me.tpHarmonic.Text = "Harmonic"
        '
        'pnlType1Bottom
        '
        Me.pnlType1Bottom.Controls.Add(Me.tbcChart)
        Me.pnlType1Bottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlType1Bottom.Location = New System.Drawing.Point(3, 169)
        Me.pnlType1Bottom.Name = "pnlType1Bottom"
        Me.pnlType1Bottom.Size = New System.Drawing.Size(870, 231)
        Me.pnlType1Bottom.TabIndex = 19
        '
        'tbcChart
        '
        Me.tbcChart.Controls.Add(Me.tpChartMeasurement)
        Me.tbcChart.Controls.Add(Me.tpChartDFT)
        Me.tbcChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcChart.Location = New System.Drawing.Point(0, 0)
        Me.tbcChart.Name = "tbcChart"
        Me.tbcChart.Padding = New System.Drawing.Point(6, 5)
        Me.tbcChart.SelectedIndex = 0
        Me.tbcChart.Size = New System.Drawing.Size(870, 231)
        Me.tbcChart.TabIndex = 0
        '
        'tpChartMeasurement
        '
        Me.tpChartMeasurement.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpChartMeasurement.Controls.Add(Me.pnlCoggingRight)
        Me.tpChartMeasurement.Controls.Add(Me.pnlCoggingLeft)
        Me.tpChartMeasurement.Location = New System.Drawing.Point(4, 27)
        Me.tpChartMeasurement.Name = "tpChartMeasurement"
        Me.tpChartMeasurement.Padding = New System.Windows.Forms.Padding(3)
        Me.tpChartMeasurement.Size = New System.Drawing.Size(862, 200)
        Me.tpChartMeasurement.TabIndex = 0
        Me.tpChartMeasurement.Text = "Measurement"
        '
        'pnlCoggingRight
        '
        Me.pnlCoggingRight.Controls.Add(Me.ChartCogging)
        Me.pnlCoggingRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCoggingRight.Location = New System.Drawing.Point(178, 3)
        Me.pnlCoggingRight.Name = "pnlCoggingRight"
        Me.pnlCoggingRight.Size = New System.Drawing.Size(681, 194)
        Me.pnlCoggingRight.TabIndex = 9
        '
        'pnlCoggingLeft
        '
        Me.pnlCoggingLeft.Controls.Add(Me.btnExport)
        Me.pnlCoggingLeft.Controls.Add(Me.chkResult)
        Me.pnlCoggingLeft.Controls.Add(Me.chkMeasurement)
        Me.pnlCoggingLeft.Controls.Add(Me.chkCompensation)
        Me.pnlCoggingLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCoggingLeft.Location = New System.Drawing.Point(3, 3)
        Me.pnlCoggingLeft.Name = "pnlCoggingLeft"
        Me.pnlCoggingLeft.Size = New System.Drawing.Size(175, 194)
        Me.pnlCoggingLeft.TabIndex = 8
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(34, 134)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 18
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'chkResult
        '
        Me.chkResult.AutoSize = True
        Me.chkResult.ForeColor = System.Drawing.Color.OrangeRed
        Me.chkResult.Location = New System.Drawing.Point(34, 96)
        Me.chkResult.Name = "chkResult"
        Me.chkResult.Size = New System.Drawing.Size(65, 18)
        Me.chkResult.TabIndex = 2
        Me.chkResult.Text = "Result"
        Me.chkResult.UseVisualStyleBackColor = True
        '
        'chkMeasurement
        '
        Me.chkMeasurement.AutoSize = True
        Me.chkMeasurement.Checked = True
        Me.chkMeasurement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMeasurement.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkMeasurement.Location = New System.Drawing.Point(34, 61)
        Me.chkMeasurement.Name = "chkMeasurement"
        Me.chkMeasurement.Size = New System.Drawing.Size(112, 18)
        Me.chkMeasurement.TabIndex = 1
        Me.chkMeasurement.Text = "Measurement"
        Me.chkMeasurement.UseVisualStyleBackColor = True
        '
        'chkCompensation
        '
        Me.chkCompensation.AutoSize = True
        Me.chkCompensation.Checked = True
        Me.chkCompensation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCompensation.ForeColor = System.Drawing.Color.Orange
        Me.chkCompensation.Location = New System.Drawing.Point(34, 28)
        Me.chkCompensation.Name = "chkCompensation"
        Me.chkCompensation.Size = New System.Drawing.Size(117, 18)
        Me.chkCompensation.TabIndex = 0
        Me.chkCompensation.Text = "Compensation"
        Me.chkCompensation.UseVisualStyleBackColor = True
        '
        'tpChartDFT
        '
        Me.tpChartDFT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpChartDFT.Controls.Add(Me.pnlDFTRight)
        Me.tpChartDFT.Controls.Add(Me.pnlDFTLeft)
        Me.tpChartDFT.Location = New System.Drawing.Point(4, 27)
        Me.tpChartDFT.Name = "tpChartDFT"
        Me.tpChartDFT.Padding = New System.Windows.Forms.Padding(3)
        Me.tpChartDFT.Size = New System.Drawing.Size(862, 200)
        Me.tpChartDFT.TabIndex = 1
        Me.tpChartDFT.Text = "DFT"
        '
        'pnlDFTRight
        '
        Me.pnlDFTRight.Controls.Add(Me.chartDFT)
        Me.pnlDFTRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDFTRight.Location = New System.Drawing.Point(211, 3)
        Me.pnlDFTRight.Name = "pnlDFTRight"
        Me.pnlDFTRight.Size = New System.Drawing.Size(648, 194)
        Me.pnlDFTRight.TabIndex = 18
        '
        'pnlDFTLeft
        '
        Me.pnlDFTLeft.Controls.Add(Me.tlpDFTSelectOrderCount)
        Me.pnlDFTLeft.Controls.Add(Me.dgvDFT)
        Me.pnlDFTLeft.Controls.Add(Me.btnDFTApply)
        Me.pnlDFTLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDFTLeft.Location = New System.Drawing.Point(3, 3)
        Me.pnlDFTLeft.Name = "pnlDFTLeft"
        Me.pnlDFTLeft.Size = New System.Drawing.Size(208, 194)
        Me.pnlDFTLeft.TabIndex = 17
        '
        'dgvDFT
        '
        Me.dgvDFT.AllowUserToAddRows = False
        Me.dgvDFT.AllowUserToDeleteRows = False
        Me.dgvDFT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDFT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDFT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDFT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Order, Me.Amplitude, Me.Phase})
        Me.dgvDFT.EnableHeadersVisualStyles = False
        Me.dgvDFT.Location = New System.Drawing.Point(-3, 28)
        Me.dgvDFT.Name = "dgvDFT"
        Me.dgvDFT.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDFT.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDFT.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvDFT.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDFT.RowTemplate.Height = 24
        Me.dgvDFT.Size = New System.Drawing.Size(208, 122)
        Me.dgvDFT.TabIndex = 19
        '
        'Order
        '
        Me.Order.HeaderText = "Order"
        Me.Order.Name = "Order"
        Me.Order.ReadOnly = True
        Me.Order.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Order.Width = 47
        '
        'Amplitude
        '
        Me.Amplitude.HeaderText = "Amplitude"
        Me.Amplitude.Name = "Amplitude"
        Me.Amplitude.ReadOnly = True
        Me.Amplitude.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Amplitude.Width = 79
        '
        'Phase
        '
        Me.Phase.HeaderText = "Phase"
        Me.Phase.Name = "Phase"
        Me.Phase.ReadOnly = True
        Me.Phase.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Phase.Width = 79
        '
        'btnDFTApply
        '
        Me.btnDFTApply.Location = New System.Drawing.Point(109, 154)
        Me.btnDFTApply.Name = "btnDFTApply"
        Me.btnDFTApply.Size = New System.Drawing.Size(93, 23)
        Me.btnDFTApply.TabIndex = 18
        Me.btnDFTApply.Text = "Apply Top 3"
        Me.btnDFTApply.UseVisualStyleBackColor = True
        '
        'pnlType1Top
        '
        Me.pnlType1Top.Controls.Add(Me.tlpParameter)
        Me.pnlType1Top.Controls.Add(Me.lblGoal)
        Me.pnlType1Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlType1Top.Location = New System.Drawing.Point(3, 3)
        Me.pnlType1Top.Name = "pnlType1Top"
        Me.pnlType1Top.Size = New System.Drawing.Size(870, 166)
        Me.pnlType1Top.TabIndex = 18
        '
        'tlpDFTSelectOrderCount
        '
        Me.tlpDFTSelectOrderCount.ColumnCount = 2
        Me.tlpDFTSelectOrderCount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDFTSelectOrderCount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDFTSelectOrderCount.Controls.Add(Me.lblOrderColumn, 0, 0)
        Me.tlpDFTSelectOrderCount.Controls.Add(Me.cbbOrderRange, 1, 0)
        Me.tlpDFTSelectOrderCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpDFTSelectOrderCount.Location = New System.Drawing.Point(0, 0)
        Me.tlpDFTSelectOrderCount.Name = "tlpDFTSelectOrderCount"
        Me.tlpDFTSelectOrderCount.RowCount = 1
        Me.tlpDFTSelectOrderCount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDFTSelectOrderCount.Size = New System.Drawing.Size(208, 23)
        Me.tlpDFTSelectOrderCount.TabIndex = 20
        '
        'lblOrderColumn
        '
        Me.lblOrderColumn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOrderColumn.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderColumn.ForeColor = System.Drawing.Color.White
        Me.lblOrderColumn.Location = New System.Drawing.Point(3, 1)
        Me.lblOrderColumn.Name = "lblOrderColumn"
        Me.lblOrderColumn.Size = New System.Drawing.Size(98, 21)
        Me.lblOrderColumn.TabIndex = 16
        Me.lblOrderColumn.Text = "Order range"
        Me.lblOrderColumn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbbOrderRange
        '
        Me.cbbOrderRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbOrderRange.FormattingEnabled = True
        Me.cbbOrderRange.Items.AddRange(New Object() {"16", "64", "All"})
        Me.cbbOrderRange.Location = New System.Drawing.Point(107, 3)
        Me.cbbOrderRange.Name = "cbbOrderRange"
        Me.cbbOrderRange.Size = New System.Drawing.Size(98, 22)
        Me.cbbOrderRange.TabIndex = 17
        '
        'CoggingCmp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(884, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoggingCmp"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "EmptyForm"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpParameter.ResumeLayout(False)
        Me.tlpParameter.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.ChartCogging, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTest.ResumeLayout(False)
        Me.tlpTest.PerformLayout()
        CType(Me.chartDFT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlParameter.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.tbcType.ResumeLayout(False)
        Me.tpHarmonic.ResumeLayout(False)
        Me.pnlType1Bottom.ResumeLayout(False)
        Me.tbcChart.ResumeLayout(False)
        Me.tpChartMeasurement.ResumeLayout(False)
        Me.pnlCoggingRight.ResumeLayout(False)
        Me.pnlCoggingLeft.ResumeLayout(False)
        Me.pnlCoggingLeft.PerformLayout()
        Me.tpChartDFT.ResumeLayout(False)
        Me.pnlDFTRight.ResumeLayout(False)
        Me.pnlDFTLeft.ResumeLayout(False)
        CType(Me.dgvDFT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlType1Top.ResumeLayout(False)
        Me.tlpDFTSelectOrderCount.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
