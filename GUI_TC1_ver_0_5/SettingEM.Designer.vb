<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingEM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.TxtBox_Start = New System.Windows.Forms.TextBox()
        Me.lblInterv = New System.Windows.Forms.Label()
        Me.TxtBox_Interv = New System.Windows.Forms.TextBox()
        Me.lblPoints = New System.Windows.Forms.Label()
        Me.TxtBox_Points = New System.Windows.Forms.TextBox()
        Me.lblPosUnit = New System.Windows.Forms.Label()
        Me.CboBox_PosUnit = New System.Windows.Forms.ComboBox()
        Me.lblErrUnit = New System.Windows.Forms.Label()
        Me.CboBox_ErrUnit = New System.Windows.Forms.ComboBox()
        Me.btnConvertTool = New System.Windows.Forms.Button()
        Me.btnCalibrate = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.DataGridView_ErrMap = New System.Windows.Forms.DataGridView()
        Me.DataGridViewNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPosColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chart_ErrMap = New System.Windows.Forms.DataVisualization.Charting.Chart()
        CType(Me.DataGridView_ErrMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_ErrMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 15)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Text = "Start"
        '
        'TxtBox_Start
        '
        Me.TxtBox_Start.Location = New System.Drawing.Point(90, 12)
        Me.TxtBox_Start.Name = "TxtBox_Start"
        Me.TxtBox_Start.Size = New System.Drawing.Size(100, 22)
        Me.TxtBox_Start.TabIndex = 0
        Me.TxtBox_Start.Text = "0"
        '
        'lblInterv
        '
        Me.lblInterv.AutoSize = True
        Me.lblInterv.Location = New System.Drawing.Point(210, 15)
        Me.lblInterv.Name = "lblInterv"
        Me.lblInterv.Text = "Interval (2^n cnt)"
        '
        'TxtBox_Interv
        '
        Me.TxtBox_Interv.Location = New System.Drawing.Point(340, 12)
        Me.TxtBox_Interv.Name = "TxtBox_Interv"
        Me.TxtBox_Interv.Size = New System.Drawing.Size(60, 22)
        Me.TxtBox_Interv.TabIndex = 1
        Me.TxtBox_Interv.Text = "10"
        '
        'lblPoints
        '
        Me.lblPoints.AutoSize = True
        Me.lblPoints.Location = New System.Drawing.Point(420, 15)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.Text = "Points"
        '
        'TxtBox_Points
        '
        Me.TxtBox_Points.Location = New System.Drawing.Point(480, 12)
        Me.TxtBox_Points.Name = "TxtBox_Points"
        Me.TxtBox_Points.Size = New System.Drawing.Size(60, 22)
        Me.TxtBox_Points.TabIndex = 2
        Me.TxtBox_Points.Text = "2"
        '
        'lblPosUnit
        '
        Me.lblPosUnit.AutoSize = True
        Me.lblPosUnit.Location = New System.Drawing.Point(12, 47)
        Me.lblPosUnit.Name = "lblPosUnit"
        Me.lblPosUnit.Text = "Position Unit"
        '
        'CboBox_PosUnit
        '
        Me.CboBox_PosUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBox_PosUnit.Location = New System.Drawing.Point(90, 44)
        Me.CboBox_PosUnit.Name = "CboBox_PosUnit"
        Me.CboBox_PosUnit.Size = New System.Drawing.Size(100, 22)
        Me.CboBox_PosUnit.TabIndex = 3
        '
        'lblErrUnit
        '
        Me.lblErrUnit.AutoSize = True
        Me.lblErrUnit.Location = New System.Drawing.Point(210, 47)
        Me.lblErrUnit.Name = "lblErrUnit"
        Me.lblErrUnit.Text = "Error Unit"
        '
        'CboBox_ErrUnit
        '
        Me.CboBox_ErrUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBox_ErrUnit.Location = New System.Drawing.Point(340, 44)
        Me.CboBox_ErrUnit.Name = "CboBox_ErrUnit"
        Me.CboBox_ErrUnit.Size = New System.Drawing.Size(100, 22)
        Me.CboBox_ErrUnit.TabIndex = 4
        '
        'btnConvertTool
        '
        Me.btnConvertTool.Location = New System.Drawing.Point(560, 10)
        Me.btnConvertTool.Name = "btnConvertTool"
        Me.btnConvertTool.Size = New System.Drawing.Size(110, 25)
        Me.btnConvertTool.TabIndex = 5
        Me.btnConvertTool.Text = "Convert Tool"
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Location = New System.Drawing.Point(560, 42)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(110, 25)
        Me.btnCalibrate.TabIndex = 6
        Me.btnCalibrate.Text = "Calibrate"
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(680, 10)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(100, 25)
        Me.btnRead.TabIndex = 9
        Me.btnRead.Text = "Read"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(680, 42)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(100, 25)
        Me.btnWrite.TabIndex = 10
        Me.btnWrite.Text = "Write"
        '
        'DataGridView_ErrMap
        '
        Me.DataGridView_ErrMap.AllowUserToAddRows = False
        Me.DataGridView_ErrMap.AllowUserToDeleteRows = False
        Me.DataGridView_ErrMap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_ErrMap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewNumberColumn, Me.DataGridViewPosColumn, Me.ErrorColumn})
        Me.DataGridView_ErrMap.Location = New System.Drawing.Point(12, 80)
        Me.DataGridView_ErrMap.Name = "DataGridView_ErrMap"
        Me.DataGridView_ErrMap.RowHeadersVisible = False
        Me.DataGridView_ErrMap.Size = New System.Drawing.Size(300, 400)
        Me.DataGridView_ErrMap.TabIndex = 7
        '
        'DataGridViewNumberColumn
        '
        Me.DataGridViewNumberColumn.HeaderText = "No."
        Me.DataGridViewNumberColumn.Name = "DataGridViewNumberColumn"
        Me.DataGridViewNumberColumn.ReadOnly = True
        Me.DataGridViewNumberColumn.Width = 50
        '
        'DataGridViewPosColumn
        '
        Me.DataGridViewPosColumn.HeaderText = "Position"
        Me.DataGridViewPosColumn.Name = "DataGridViewPosColumn"
        Me.DataGridViewPosColumn.ReadOnly = True
        Me.DataGridViewPosColumn.Width = 120
        '
        'ErrorColumn
        '
        Me.ErrorColumn.HeaderText = "Error"
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.Width = 110
        '
        'Chart_ErrMap
        '
        Me.Chart_ErrMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.AxisX.Title = "Position"
        ChartArea1.AxisY.Title = "Error"
        ChartArea1.Name = "ChartArea1"
        Me.Chart_ErrMap.ChartAreas.Add(ChartArea1)
        Me.Chart_ErrMap.Location = New System.Drawing.Point(320, 80)
        Me.Chart_ErrMap.Name = "Chart_ErrMap"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.DodgerBlue
        Series1.Name = "ErrorMap"
        Me.Chart_ErrMap.Series.Add(Series1)
        Me.Chart_ErrMap.Size = New System.Drawing.Size(460, 400)
        Me.Chart_ErrMap.TabIndex = 8
        '
        'SettingEM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 492)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.TxtBox_Start)
        Me.Controls.Add(Me.lblInterv)
        Me.Controls.Add(Me.TxtBox_Interv)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.TxtBox_Points)
        Me.Controls.Add(Me.lblPosUnit)
        Me.Controls.Add(Me.CboBox_PosUnit)
        Me.Controls.Add(Me.lblErrUnit)
        Me.Controls.Add(Me.CboBox_ErrUnit)
        Me.Controls.Add(Me.btnConvertTool)
        Me.Controls.Add(Me.btnCalibrate)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.DataGridView_ErrMap)
        Me.Controls.Add(Me.Chart_ErrMap)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Name = "SettingEM"
        Me.Text = "Error Mapping"
        CType(Me.DataGridView_ErrMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_ErrMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents TxtBox_Start As System.Windows.Forms.TextBox
    Friend WithEvents lblInterv As System.Windows.Forms.Label
    Friend WithEvents TxtBox_Interv As System.Windows.Forms.TextBox
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents TxtBox_Points As System.Windows.Forms.TextBox
    Friend WithEvents lblPosUnit As System.Windows.Forms.Label
    Friend WithEvents CboBox_PosUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblErrUnit As System.Windows.Forms.Label
    Friend WithEvents CboBox_ErrUnit As System.Windows.Forms.ComboBox
    Friend WithEvents btnConvertTool As System.Windows.Forms.Button
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents DataGridView_ErrMap As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPosColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chart_ErrMap As System.Windows.Forms.DataVisualization.Charting.Chart
End Class
