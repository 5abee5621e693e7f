<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoPhaseMove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoPhaseMove))
        Me.tbMoving = New System.Windows.Forms.TrackBar
        Me.lblMoveForward = New System.Windows.Forms.Label
        CType(Me.tbMoving, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbMoving
        '
        Me.tbMoving.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.tbMoving, "tbMoving")
        Me.tbMoving.LargeChange = 1
        Me.tbMoving.Maximum = 100
        Me.tbMoving.Minimum = -100
        Me.tbMoving.Name = "tbMoving"
        Me.tbMoving.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblMoveForward
        '
        resources.ApplyResources(Me.lblMoveForward, "lblMoveForward")
        Me.lblMoveForward.Name = "lblMoveForward"
        '
        'AutoPhaseMove
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbMoving)
        Me.Controls.Add(Me.lblMoveForward)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutoPhaseMove"
        Me.ShowIcon = False
        Me.TopMost = True
        CType(Me.tbMoving, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbMoving As System.Windows.Forms.TrackBar
    Friend WithEvents lblMoveForward As System.Windows.Forms.Label
End Class
