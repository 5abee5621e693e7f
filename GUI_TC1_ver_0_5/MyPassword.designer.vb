<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyPassword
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
        Me.tlpPasswordCfm = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblPassWMsg = New System.Windows.Forms.Label()
        Me.txtPassWotd = New System.Windows.Forms.TextBox()
        Me.tlpPasswordCfm.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPasswordCfm
        '
        Me.tlpPasswordCfm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpPasswordCfm.ColumnCount = 1
        Me.tlpPasswordCfm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPasswordCfm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPasswordCfm.Controls.Add(Me.Cancel_Button, 0, 0)
        Me.tlpPasswordCfm.Location = New System.Drawing.Point(61, 94)
        Me.tlpPasswordCfm.Name = "tlpPasswordCfm"
        Me.tlpPasswordCfm.RowCount = 1
        Me.tlpPasswordCfm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPasswordCfm.Size = New System.Drawing.Size(351, 29)
        Me.tlpPasswordCfm.TabIndex = 3
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(136, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(78, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblPassWMsg
        '
        Me.lblPassWMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPassWMsg.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lblPassWMsg.Location = New System.Drawing.Point(5, 9)
        Me.lblPassWMsg.Name = "lblPassWMsg"
        Me.lblPassWMsg.Size = New System.Drawing.Size(449, 46)
        Me.lblPassWMsg.TabIndex = 4
        Me.lblPassWMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPassWotd
        '
        Me.txtPassWotd.Location = New System.Drawing.Point(142, 66)
        Me.txtPassWotd.Name = "txtPassWotd"
        Me.txtPassWotd.Size = New System.Drawing.Size(189, 22)
        Me.txtPassWotd.TabIndex = 5
        '
        'MyPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(457, 126)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPassWotd)
        Me.Controls.Add(Me.lblPassWMsg)
        Me.Controls.Add(Me.tlpPasswordCfm)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "MyPassword"
        Me.Text = "Password"
        Me.tlpPasswordCfm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlpPasswordCfm As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPassWMsg As System.Windows.Forms.Label
    Friend WithEvents txtPassWotd As System.Windows.Forms.TextBox
End Class
