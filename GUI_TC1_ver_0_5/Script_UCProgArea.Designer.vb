<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Script_UCProgArea
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.tbCont = New System.Windows.Forms.TextBox()
        Me.ListColuNum = New System.Windows.Forms.ListBox()
        Me.ListBP = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'tbCont
        '
        Me.tbCont.AcceptsTab = True
        Me.tbCont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbCont.Multiline = True
        Me.tbCont.Name = "tbCont"
        Me.tbCont.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbCont.TabIndex = 0
        Me.tbCont.WordWrap = False
        '
        'ListColuNum
        '
        Me.ListColuNum.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListColuNum.Name = "ListColuNum"
        Me.ListColuNum.Size = New System.Drawing.Size(40, 300)
        Me.ListColuNum.TabIndex = 1
        '
        'ListBP
        '
        Me.ListBP.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBP.ForeColor = System.Drawing.Color.Red
        Me.ListBP.Name = "ListBP"
        Me.ListBP.Size = New System.Drawing.Size(24, 300)
        Me.ListBP.TabIndex = 2
        '
        'Script_UCProgArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbCont)
        Me.Controls.Add(Me.ListColuNum)
        Me.Controls.Add(Me.ListBP)
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Name = "Script_UCProgArea"
        Me.Size = New System.Drawing.Size(640, 280)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbCont As System.Windows.Forms.TextBox
    Friend WithEvents ListColuNum As System.Windows.Forms.ListBox
    Friend WithEvents ListBP As System.Windows.Forms.ListBox
End Class
