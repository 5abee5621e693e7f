<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Statistics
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvStatistics = New System.Windows.Forms.DataGridView()
        Me.DataSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Minimum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Maximum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Average = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P2P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StdDev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvStatistics, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvStatistics
        '
        Me.dgvStatistics.AllowUserToAddRows = False
        Me.dgvStatistics.AllowUserToDeleteRows = False
        Me.dgvStatistics.AllowUserToResizeRows = False
        Me.dgvStatistics.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvStatistics.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvStatistics.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvStatistics.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatistics.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvStatistics.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatistics.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataSource, Me.Unit, Me.Minimum, Me.Maximum, Me.Average, Me.P2P, Me.Sum, Me.RMS, Me.StdDev})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStatistics.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvStatistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStatistics.GridColor = System.Drawing.Color.DimGray
        Me.dgvStatistics.Location = New System.Drawing.Point(0, 0)
        Me.dgvStatistics.Name = "dgvStatistics"
        Me.dgvStatistics.ReadOnly = True
        Me.dgvStatistics.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatistics.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvStatistics.RowHeadersVisible = False
        Me.dgvStatistics.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgvStatistics.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvStatistics.RowTemplate.Height = 24
        Me.dgvStatistics.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStatistics.Size = New System.Drawing.Size(633, 460)
        Me.dgvStatistics.TabIndex = 4
        '
        'DataSource
        '
        Me.DataSource.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.DataSource.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataSource.FillWeight = 1.0!
        Me.DataSource.HeaderText = "DataSource"
        Me.DataSource.Name = "DataSource"
        Me.DataSource.ReadOnly = True
        Me.DataSource.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataSource.ToolTipText = "DataSource"
        '
        'Unit
        '
        Me.Unit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.Unit.DefaultCellStyle = DataGridViewCellStyle6
        Me.Unit.FillWeight = 1.0!
        Me.Unit.HeaderText = "Unit"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        Me.Unit.Visible = False
        '
        'Minimum
        '
        Me.Minimum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.Minimum.DefaultCellStyle = DataGridViewCellStyle7
        Me.Minimum.FillWeight = 1.0!
        Me.Minimum.HeaderText = "Minimum"
        Me.Minimum.Name = "Minimum"
        Me.Minimum.ReadOnly = True
        Me.Minimum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Minimum.ToolTipText = "Minimum value"
        '
        'Maximum
        '
        Me.Maximum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Maximum.DefaultCellStyle = DataGridViewCellStyle8
        Me.Maximum.FillWeight = 1.0!
        Me.Maximum.HeaderText = "Maximum"
        Me.Maximum.Name = "Maximum"
        Me.Maximum.ReadOnly = True
        Me.Maximum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Maximum.ToolTipText = "Maximum value"
        '
        'Average
        '
        Me.Average.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Average.DefaultCellStyle = DataGridViewCellStyle9
        Me.Average.FillWeight = 1.0!
        Me.Average.HeaderText = "Average"
        Me.Average.Name = "Average"
        Me.Average.ReadOnly = True
        Me.Average.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Average.ToolTipText = "Average"
        '
        'P2P
        '
        Me.P2P.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.P2P.DefaultCellStyle = DataGridViewCellStyle10
        Me.P2P.FillWeight = 1.0!
        Me.P2P.HeaderText = "P2P"
        Me.P2P.Name = "P2P"
        Me.P2P.ReadOnly = True
        Me.P2P.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.P2P.ToolTipText = "Peak to Peak"
        '
        'Sum
        '
        Me.Sum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        Me.Sum.DefaultCellStyle = DataGridViewCellStyle11
        Me.Sum.FillWeight = 1.0!
        Me.Sum.HeaderText = "Sum"
        Me.Sum.Name = "Sum"
        Me.Sum.ReadOnly = True
        Me.Sum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Sum.ToolTipText = "Sum"
        '
        'RMS
        '
        Me.RMS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        Me.RMS.DefaultCellStyle = DataGridViewCellStyle12
        Me.RMS.FillWeight = 1.0!
        Me.RMS.HeaderText = "RMS"
        Me.RMS.Name = "RMS"
        Me.RMS.ReadOnly = True
        Me.RMS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RMS.ToolTipText = "Root mean square"
        '
        'StdDev
        '
        Me.StdDev.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.StdDev.DefaultCellStyle = DataGridViewCellStyle13
        Me.StdDev.FillWeight = 1.0!
        Me.StdDev.HeaderText = "Std. Dev."
        Me.StdDev.Name = "StdDev"
        Me.StdDev.ReadOnly = True
        Me.StdDev.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StdDev.ToolTipText = "Standard Deviation"
        '
        'Statistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 460)
        Me.Controls.Add(Me.dgvStatistics)
        Me.Name = "Statistics"
        Me.ShowIcon = False
        Me.Text = "Statistics"
        CType(Me.dgvStatistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvStatistics As System.Windows.Forms.DataGridView
    Friend WithEvents DataSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Minimum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Maximum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Average As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P2P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StdDev As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
