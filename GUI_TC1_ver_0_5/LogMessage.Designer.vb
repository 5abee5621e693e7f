<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogMessage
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
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.cmsMessage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtMessage
        '
        Me.txtMessage.ContextMenu = Nothing ' Mono's TextBox has its own Cut/Copy menu, which shows before ContextMenuStrip
        Me.txtMessage.ContextMenuStrip = Me.cmsMessage
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(0, 0)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(379, 304)
        Me.txtMessage.TabIndex = 1
        '
        'cmsMessage
        '
        Me.cmsMessage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiClear})
        Me.cmsMessage.Name = "cmsMessage"
        Me.cmsMessage.Size = New System.Drawing.Size(104, 26)
        '
        'tsmiClear
        '
        Me.tsmiClear.Name = "tsmiClear"
        Me.tsmiClear.Size = New System.Drawing.Size(103, 22)
        Me.tsmiClear.Text = "Clear"
        '
        'LogMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 304)
        Me.Controls.Add(Me.txtMessage)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "LogMessage"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LogMessage"
        Me.cmsMessage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents cmsMessage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiClear As System.Windows.Forms.ToolStripMenuItem
End Class
