<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingMotorData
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
        Me.dgvMotor = New System.Windows.Forms.DataGridView()
        Me.colMotorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMotorType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPolePitch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFeedback = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbFeature = New System.Windows.Forms.GroupBox()
        Me.btnNewMotor = New System.Windows.Forms.Button()
        CType(Me.dgvMotor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFeature.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMotor
        '
        Me.dgvMotor.AllowUserToAddRows = False
        Me.dgvMotor.AllowUserToDeleteRows = False
        Me.dgvMotor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMotorName, Me.colMotorType, Me.colPolePitch, Me.colFeedback})
        Me.dgvMotor.Location = New System.Drawing.Point(12, 12)
        Me.dgvMotor.Name = "dgvMotor"
        Me.dgvMotor.ReadOnly = True
        Me.dgvMotor.RowHeadersVisible = False
        Me.dgvMotor.Size = New System.Drawing.Size(520, 200)
        Me.dgvMotor.TabIndex = 0
        '
        'colMotorName
        '
        Me.colMotorName.HeaderText = "Motor Name"
        Me.colMotorName.Name = "colMotorName"
        Me.colMotorName.Width = 160
        '
        'colMotorType
        '
        Me.colMotorType.HeaderText = "Motor Type"
        Me.colMotorType.Name = "colMotorType"
        Me.colMotorType.Width = 120
        '
        'colPolePitch
        '
        Me.colPolePitch.HeaderText = "Pole Pitch"
        Me.colPolePitch.Name = "colPolePitch"
        '
        'colFeedback
        '
        Me.colFeedback.HeaderText = "Feedback Selection"
        Me.colFeedback.Name = "colFeedback"
        Me.colFeedback.Width = 137
        '
        'gbFeature
        '
        Me.gbFeature.Controls.Add(Me.btnNewMotor)
        Me.gbFeature.Location = New System.Drawing.Point(12, 220)
        Me.gbFeature.Name = "gbFeature"
        Me.gbFeature.Size = New System.Drawing.Size(520, 200)
        Me.gbFeature.TabIndex = 1
        Me.gbFeature.TabStop = False
        Me.gbFeature.Text = "Feature"
        '
        'btnNewMotor
        '
        Me.btnNewMotor.Location = New System.Drawing.Point(12, 24)
        Me.btnNewMotor.Name = "btnNewMotor"
        Me.btnNewMotor.Size = New System.Drawing.Size(120, 30)
        Me.btnNewMotor.TabIndex = 0
        Me.btnNewMotor.Text = "New Motor"
        Me.btnNewMotor.UseVisualStyleBackColor = True
        '
        'SettingMotorData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 432)
        Me.Controls.Add(Me.dgvMotor)
        Me.Controls.Add(Me.gbFeature)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Name = "SettingMotorData"
        Me.Text = "Motor Data"
        CType(Me.dgvMotor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFeature.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMotor As System.Windows.Forms.DataGridView
    Friend WithEvents colMotorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMotorType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPolePitch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFeedback As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbFeature As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewMotor As System.Windows.Forms.Button
End Class
