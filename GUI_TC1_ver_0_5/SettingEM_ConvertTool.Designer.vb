<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingEM_ConvertTool
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim LineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.LineAnnotation = New System.Windows.Forms.DataVisualization.Charting.LineAnnotation()
        Dim LineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.LineAnnotation = New System.Windows.Forms.DataVisualization.Charting.LineAnnotation()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tlpMid = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnConvert = New System.Windows.Forms.Button()
        Me.lblOriDgvName = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dgvUserDefine = New System.Windows.Forms.DataGridView()
        Me.DataGridViewNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPosition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvConverted = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewPosColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.lblConvertDgv = New System.Windows.Forms.Label()
        Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
        Me.ChartView = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Lab_ErrMpStart = New System.Windows.Forms.Label()
        Me.TxtBox_Start = New System.Windows.Forms.TextBox()
        Me.TxtBox_Points = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBox_nonBinaryInterv = New System.Windows.Forms.TextBox()
        Me.Lab_ErrMapInterv = New System.Windows.Forms.Label()
        Me.tlpMid.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgvUserDefine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConverted, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpBottom.SuspendLayout()
        CType(Me.ChartView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTop.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMid
        '
        Me.tlpMid.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlpMid.ColumnCount = 2
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMid.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.tlpMid.Controls.Add(Me.dgvUserDefine, 0, 1)
        Me.tlpMid.Controls.Add(Me.dgvConverted, 0, 1)
        Me.tlpMid.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.tlpMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpMid.Location = New System.Drawing.Point(0, 53)
        Me.tlpMid.Name = "tlpMid"
        Me.tlpMid.RowCount = 2
        Me.tlpMid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpMid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMid.Size = New System.Drawing.Size(710, 237)
        Me.tlpMid.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnLoad, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnConvert, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOriDgvName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSave, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(351, 28)
        Me.TableLayoutPanel2.TabIndex = 20
        '
        'btnLoad
        '
        Me.btnLoad.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnLoad.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.Location = New System.Drawing.Point(128, 3)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(61, 22)
        Me.btnLoad.TabIndex = 22
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnConvert
        '
        Me.btnConvert.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnConvert.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConvert.Location = New System.Drawing.Point(272, 3)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(65, 22)
        Me.btnConvert.TabIndex = 0
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'lblOriDgvName
        '
        Me.lblOriDgvName.AutoSize = True
        Me.lblOriDgvName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblOriDgvName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriDgvName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblOriDgvName.Location = New System.Drawing.Point(3, 0)
        Me.lblOriDgvName.Name = "lblOriDgvName"
        Me.lblOriDgvName.Size = New System.Drawing.Size(48, 28)
        Me.lblOriDgvName.TabIndex = 20
        Me.lblOriDgvName.Text = "Origin"
        Me.lblOriDgvName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(198, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(65, 22)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'dgvUserDefine
        '
        Me.dgvUserDefine.AllowUserToAddRows = False
        Me.dgvUserDefine.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvUserDefine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvUserDefine.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvUserDefine.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvUserDefine.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvUserDefine.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Verdana", 8.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserDefine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvUserDefine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserDefine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewNumber, Me.DataGridViewPosition, Me.DataGridViewError})
        Me.dgvUserDefine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUserDefine.GridColor = System.Drawing.Color.DimGray
        Me.dgvUserDefine.Location = New System.Drawing.Point(4, 35)
        Me.dgvUserDefine.Name = "dgvUserDefine"
        Me.dgvUserDefine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUserDefine.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvUserDefine.RowHeadersVisible = False
        Me.dgvUserDefine.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgvUserDefine.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvUserDefine.RowTemplate.Height = 24
        Me.dgvUserDefine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUserDefine.Size = New System.Drawing.Size(347, 198)
        Me.dgvUserDefine.TabIndex = 18
        '
        'DataGridViewNumber
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewNumber.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewNumber.HeaderText = "No."
        Me.DataGridViewNumber.Name = "DataGridViewNumber"
        Me.DataGridViewNumber.ReadOnly = True
        Me.DataGridViewNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewNumber.Width = 50
        '
        'DataGridViewPosition
        '
        Me.DataGridViewPosition.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewPosition.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewPosition.HeaderText = "Position (count)"
        Me.DataGridViewPosition.Name = "DataGridViewPosition"
        Me.DataGridViewPosition.ReadOnly = True
        Me.DataGridViewPosition.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPosition.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewError
        '
        Me.DataGridViewError.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewError.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewError.HeaderText = "Error (count)"
        Me.DataGridViewError.Name = "DataGridViewError"
        Me.DataGridViewError.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewError.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgvConverted
        '
        Me.dgvConverted.AllowUserToAddRows = False
        Me.dgvConverted.AllowUserToDeleteRows = False
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvConverted.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvConverted.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConverted.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvConverted.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvConverted.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConverted.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvConverted.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConverted.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewPosColumn, Me.ErrorColumn})
        Me.dgvConverted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConverted.GridColor = System.Drawing.Color.DimGray
        Me.dgvConverted.Location = New System.Drawing.Point(358, 35)
        Me.dgvConverted.Name = "dgvConverted"
        Me.dgvConverted.ReadOnly = True
        Me.dgvConverted.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.NullValue = Nothing
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConverted.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvConverted.RowHeadersVisible = False
        Me.dgvConverted.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dgvConverted.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvConverted.RowTemplate.Height = 24
        Me.dgvConverted.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvConverted.Size = New System.Drawing.Size(348, 198)
        Me.dgvConverted.TabIndex = 17
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn3.HeaderText = "No."
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewPosColumn
        '
        Me.DataGridViewPosColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewPosColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewPosColumn.HeaderText = "Position (count)"
        Me.DataGridViewPosColumn.Name = "DataGridViewPosColumn"
        Me.DataGridViewPosColumn.ReadOnly = True
        Me.DataGridViewPosColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPosColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ErrorColumn
        '
        Me.ErrorColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.ErrorColumn.HeaderText = "Error (count)"
        Me.ErrorColumn.Name = "ErrorColumn"
        Me.ErrorColumn.ReadOnly = True
        Me.ErrorColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ErrorColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnApply, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblConvertDgv, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(356, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(352, 28)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(284, 3)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(65, 22)
        Me.btnApply.TabIndex = 0
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'lblConvertDgv
        '
        Me.lblConvertDgv.AutoSize = True
        Me.lblConvertDgv.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblConvertDgv.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvertDgv.ForeColor = System.Drawing.Color.Red
        Me.lblConvertDgv.Location = New System.Drawing.Point(3, 0)
        Me.lblConvertDgv.Name = "lblConvertDgv"
        Me.lblConvertDgv.Size = New System.Drawing.Size(75, 28)
        Me.lblConvertDgv.TabIndex = 1
        Me.lblConvertDgv.Text = "Converted"
        Me.lblConvertDgv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpBottom
        '
        Me.tlpBottom.ColumnCount = 1
        Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottom.Controls.Add(Me.ChartView, 0, 0)
        Me.tlpBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBottom.Location = New System.Drawing.Point(0, 290)
        Me.tlpBottom.Name = "tlpBottom"
        Me.tlpBottom.RowCount = 1
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.tlpBottom.Size = New System.Drawing.Size(710, 250)
        Me.tlpBottom.TabIndex = 1
        '
        'ChartView
        '
        LineAnnotation1.Name = "LineAnnotation1"
        LineAnnotation2.Name = "LineAnnotation2"
        Me.ChartView.Annotations.Add(LineAnnotation1)
        Me.ChartView.Annotations.Add(LineAnnotation2)
        Me.ChartView.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisX.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.LineWidth = 2
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisX.MajorGrid.LineWidth = 2
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.Title = "Position"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.LineWidth = 2
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisY.MajorGrid.LineWidth = 2
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisY.Title = "Error"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.Name = "ChartArea1"
        Me.ChartView.ChartAreas.Add(ChartArea3)
        Me.ChartView.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Me.ChartView.Legends.Add(Legend3)
        Me.ChartView.Location = New System.Drawing.Point(3, 3)
        Me.ChartView.Name = "ChartView"
        Series5.BorderWidth = 3
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.DodgerBlue
        Series5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series5.Legend = "Legend1"
        Series5.Name = "Original"
        Series6.BorderWidth = 3
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Red
        Series6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series6.Legend = "Legend1"
        Series6.Name = "Converted"
        Me.ChartView.Series.Add(Series5)
        Me.ChartView.Series.Add(Series6)
        Me.ChartView.Size = New System.Drawing.Size(704, 244)
        Me.ChartView.TabIndex = 2
        Me.ChartView.Text = "Chart1"
        '
        'tlpTop
        '
        Me.tlpTop.ColumnCount = 1
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.Controls.Add(Me.pnlTop, 0, 0)
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlpTop.Location = New System.Drawing.Point(0, 0)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 1
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tlpTop.Size = New System.Drawing.Size(710, 53)
        Me.tlpTop.TabIndex = 3
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Lab_ErrMpStart)
        Me.pnlTop.Controls.Add(Me.TxtBox_Start)
        Me.pnlTop.Controls.Add(Me.TxtBox_Points)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.TxtBox_nonBinaryInterv)
        Me.pnlTop.Controls.Add(Me.Lab_ErrMapInterv)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(704, 47)
        Me.pnlTop.TabIndex = 0
        '
        'Lab_ErrMpStart
        '
        Me.Lab_ErrMpStart.AutoSize = True
        Me.Lab_ErrMpStart.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Lab_ErrMpStart.ForeColor = System.Drawing.Color.Black
        Me.Lab_ErrMpStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lab_ErrMpStart.Location = New System.Drawing.Point(134, 16)
        Me.Lab_ErrMpStart.Name = "Lab_ErrMpStart"
        Me.Lab_ErrMpStart.Size = New System.Drawing.Size(42, 14)
        Me.Lab_ErrMpStart.TabIndex = 49
        Me.Lab_ErrMpStart.Text = "count"
        '
        'TxtBox_Start
        '
        Me.TxtBox_Start.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TxtBox_Start.Location = New System.Drawing.Point(50, 12)
        Me.TxtBox_Start.Name = "TxtBox_Start"
        Me.TxtBox_Start.Size = New System.Drawing.Size(84, 22)
        Me.TxtBox_Start.TabIndex = 48
        Me.TxtBox_Start.Text = "0"
        Me.TxtBox_Start.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtBox_Points
        '
        Me.TxtBox_Points.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TxtBox_Points.Location = New System.Drawing.Point(317, 13)
        Me.TxtBox_Points.MaxLength = 100
        Me.TxtBox_Points.Name = "TxtBox_Points"
        Me.TxtBox_Points.Size = New System.Drawing.Size(84, 22)
        Me.TxtBox_Points.TabIndex = 49
        Me.TxtBox_Points.Text = "2"
        Me.TxtBox_Points.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(9, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Start"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(226, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Point number"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(451, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Interval"
        '
        'TxtBox_nonBinaryInterv
        '
        Me.TxtBox_nonBinaryInterv.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TxtBox_nonBinaryInterv.Location = New System.Drawing.Point(507, 14)
        Me.TxtBox_nonBinaryInterv.MaxLength = 10
        Me.TxtBox_nonBinaryInterv.Name = "TxtBox_nonBinaryInterv"
        Me.TxtBox_nonBinaryInterv.Size = New System.Drawing.Size(84, 22)
        Me.TxtBox_nonBinaryInterv.TabIndex = 50
        Me.TxtBox_nonBinaryInterv.Text = "2"
        Me.TxtBox_nonBinaryInterv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lab_ErrMapInterv
        '
        Me.Lab_ErrMapInterv.AutoSize = True
        Me.Lab_ErrMapInterv.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Lab_ErrMapInterv.ForeColor = System.Drawing.Color.Black
        Me.Lab_ErrMapInterv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lab_ErrMapInterv.Location = New System.Drawing.Point(591, 17)
        Me.Lab_ErrMapInterv.Name = "Lab_ErrMapInterv"
        Me.Lab_ErrMapInterv.Size = New System.Drawing.Size(42, 14)
        Me.Lab_ErrMapInterv.TabIndex = 45
        Me.Lab_ErrMapInterv.Text = "count"
        '
        'SettingEM_ConvertTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 540)
        Me.Controls.Add(Me.tlpBottom)
        Me.Controls.Add(Me.tlpMid)
        Me.Controls.Add(Me.tlpTop)
        Me.Name = "SettingEM_ConvertTool"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ErrorMapping_ConvertTool"
        Me.tlpMid.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dgvUserDefine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConverted, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpBottom.ResumeLayout(False)
        CType(Me.ChartView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTop.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChartView As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents dgvUserDefine As System.Windows.Forms.DataGridView
    Friend WithEvents dgvConverted As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPosColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lblConvertDgv As System.Windows.Forms.Label
    Friend WithEvents lblOriDgvName As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBox_nonBinaryInterv As System.Windows.Forms.TextBox
    Friend WithEvents Lab_ErrMapInterv As System.Windows.Forms.Label
    Friend WithEvents Lab_ErrMpStart As System.Windows.Forms.Label
    Friend WithEvents TxtBox_Start As System.Windows.Forms.TextBox
    Friend WithEvents TxtBox_Points As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewPosition As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewError As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
