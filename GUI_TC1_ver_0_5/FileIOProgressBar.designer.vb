<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileIOProgressBar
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
        Me.pbFileIO = New Framework.Controls.XpProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pbFileIO
        '
        Me.pbFileIO.BackColor = System.Drawing.Color.DimGray
        Me.pbFileIO.ColorBackGround = System.Drawing.Color.Gray
        Me.pbFileIO.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbFileIO.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbFileIO.ColorText = System.Drawing.Color.White
        Me.pbFileIO.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbFileIO.ForeColor = System.Drawing.Color.White
        Me.pbFileIO.Location = New System.Drawing.Point(57, 31)
        Me.pbFileIO.Name = "pbFileIO"
        Me.pbFileIO.Position = 0
        Me.pbFileIO.PositionMax = 100
        Me.pbFileIO.PositionMin = 0
        Me.pbFileIO.Size = New System.Drawing.Size(258, 29)
        Me.pbFileIO.SteepDistance = CType(0, Byte)
        Me.pbFileIO.SteepWidth = CType(1, Byte)
        Me.pbFileIO.TabIndex = 1
        Me.pbFileIO.TextShadow = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(146, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FileIOProgressBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 94)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.pbFileIO)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FileIOProgressBar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "(Save/Load) progress"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbFileIO As Framework.Controls.XpProgressBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
