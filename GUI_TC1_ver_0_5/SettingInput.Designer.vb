<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingInput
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvInput = New System.Windows.Forms.DataGridView()
        Me.PinNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Light = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Invert = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Functions = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dgvInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvInput
        '
        Me.dgvInput.AllowUserToAddRows = False
        Me.dgvInput.AllowUserToDeleteRows = False
        Me.dgvInput.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInput.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvInput.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvInput.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvInput.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvInput.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInput.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvInput.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInput.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PinNO, Me.Light, Me.Invert, Me.Functions})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInput.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvInput.GridColor = System.Drawing.Color.DimGray
        Me.dgvInput.Location = New System.Drawing.Point(0, 0)
        Me.dgvInput.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.dgvInput.Name = "dgvInput"
        Me.dgvInput.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Verdana", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.NullValue = Nothing
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInput.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvInput.RowHeadersVisible = False
        Me.dgvInput.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgvInput.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvInput.RowTemplate.Height = 24
        Me.dgvInput.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInput.Size = New System.Drawing.Size(662, 464)
        Me.dgvInput.TabIndex = 16
        '
        'PinNO
        '
        Me.PinNO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        Me.PinNO.DefaultCellStyle = DataGridViewCellStyle17
        Me.PinNO.HeaderText = "Pin No."
        Me.PinNO.MinimumWidth = 110
        Me.PinNO.Name = "PinNO"
        Me.PinNO.ReadOnly = True
        Me.PinNO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PinNO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PinNO.ToolTipText = "Pin Number"
        Me.PinNO.Width = 110
        '
        'Light
        '
        Me.Light.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Verdana", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Red
        Me.Light.DefaultCellStyle = DataGridViewCellStyle18
        Me.Light.FillWeight = 50.0!
        Me.Light.HeaderText = ""
        Me.Light.MinimumWidth = 20
        Me.Light.Name = "Light"
        Me.Light.ReadOnly = True
        Me.Light.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Light.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Light.ToolTipText = "Pin Status"
        Me.Light.Width = 20
        '
        'Invert
        '
        Me.Invert.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.NullValue = False
        Me.Invert.DefaultCellStyle = DataGridViewCellStyle19
        Me.Invert.FalseValue = "0"
        Me.Invert.HeaderText = "Invert"
        Me.Invert.IndeterminateValue = "0"
        Me.Invert.MinimumWidth = 65
        Me.Invert.Name = "Invert"
        Me.Invert.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Invert.ToolTipText = "Checked :Active Low , Unchecked:Active High"
        Me.Invert.TrueValue = "1"
        Me.Invert.Width = 65
        '
        'Functions
        '
        Me.Functions.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Functions.DefaultCellStyle = DataGridViewCellStyle20
        Me.Functions.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Functions.FillWeight = 120.0!
        Me.Functions.HeaderText = "Function"
        Me.Functions.MinimumWidth = 110
        Me.Functions.Name = "Functions"
        Me.Functions.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Functions.ToolTipText = "Forward Limit Switch"
        Me.Functions.Width = 110
        '
        'Timer1
        '
        '
        'SettingInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(662, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvInput)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingInput"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "EmptyForm"
        CType(Me.dgvInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected Friend WithEvents dgvInput As System.Windows.Forms.DataGridView
    Friend WithEvents PinNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Light As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Invert As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Functions As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
