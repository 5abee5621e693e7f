<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Script_RegisterView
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
        Me.dgvRegister = New System.Windows.Forms.DataGridView()
        Me.colIRName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIRValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFRName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFRValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRegister
        '
        Me.dgvRegister.AllowUserToAddRows = False
        Me.dgvRegister.AllowUserToDeleteRows = False
        Me.dgvRegister.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIRName, Me.colIRValue, Me.colFRName, Me.colFRValue})
        Me.dgvRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRegister.Name = "dgvRegister"
        Me.dgvRegister.ReadOnly = True
        Me.dgvRegister.RowHeadersVisible = False
        Me.dgvRegister.TabIndex = 0
        '
        'colIRName
        '
        Me.colIRName.HeaderText = "Register"
        Me.colIRName.Name = "colIRName"
        Me.colIRName.Width = 70
        '
        'colIRValue
        '
        Me.colIRValue.HeaderText = "Value"
        Me.colIRValue.Name = "colIRValue"
        '
        'colFRName
        '
        Me.colFRName.HeaderText = "Register"
        Me.colFRName.Name = "colFRName"
        Me.colFRName.Width = 70
        '
        'colFRValue
        '
        Me.colFRValue.HeaderText = "Value"
        Me.colFRValue.Name = "colFRValue"
        '
        'Script_RegisterView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 480)
        Me.Controls.Add(Me.dgvRegister)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Script_RegisterView"
        Me.Text = "Register Viewer"
        CType(Me.dgvRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvRegister As System.Windows.Forms.DataGridView
    Friend WithEvents colIRName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIRValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFRName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFRValue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
