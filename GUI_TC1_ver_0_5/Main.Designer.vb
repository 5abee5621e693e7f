<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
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

    ''' <summary>
    ''' Laid out in code, with no .resx: the tool strip on top, the status strip at the bottom, the
    ''' page tree on the left and the MDI client area filling the rest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tspTop = New System.Windows.Forms.ToolStrip()
        Me.tsbLoadFile = New System.Windows.Forms.ToolStripButton()
        Me.tsddbSave = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiSaveToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveToFlash = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbMotorOff = New System.Windows.Forms.ToolStripButton()
        Me.tsbScope = New System.Windows.Forms.ToolStripButton()
        Me.tsbBLClient = New System.Windows.Forms.ToolStripButton()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.tschPreview = New System.Windows.Forms.ToolStripControlHost(Me.chkPreview)
        Me.stsBottom = New System.Windows.Forms.StatusStrip()
        Me.tsslConnection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslMotor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.trvLeft = New System.Windows.Forms.TreeView()
        Me.tspTop.SuspendLayout()
        Me.stsBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'tspTop
        '
        Me.tspTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbLoadFile, Me.tsddbSave, Me.tsbMotorOff, Me.tsbScope, Me.tsbBLClient, Me.tschPreview})
        Me.tspTop.Name = "tspTop"
        '
        'tsbLoadFile
        '
        Me.tsbLoadFile.Enabled = False
        Me.tsbLoadFile.Image = My.Resources.Resources.LoadFile
        Me.tsbLoadFile.Name = "tsbLoadFile"
        Me.tsbLoadFile.Text = "Load File"
        '
        'tsddbSave
        '
        Me.tsddbSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSaveToFile, Me.tsmiSaveToFlash})
        Me.tsddbSave.Enabled = False
        Me.tsddbSave.Image = My.Resources.Resources.SaveFile
        Me.tsddbSave.Name = "tsddbSave"
        Me.tsddbSave.Text = "Save"
        '
        'tsmiSaveToFile
        '
        Me.tsmiSaveToFile.Name = "tsmiSaveToFile"
        Me.tsmiSaveToFile.Text = "Save to File"
        '
        'tsmiSaveToFlash
        '
        Me.tsmiSaveToFlash.Name = "tsmiSaveToFlash"
        Me.tsmiSaveToFlash.Text = "Save to Flash"
        '
        'tsbMotorOff
        '
        Me.tsbMotorOff.Image = My.Resources.Resources.TurnOff
        Me.tsbMotorOff.Name = "tsbMotorOff"
        Me.tsbMotorOff.Text = "Motor Off"
        '
        'tsbScope
        '
        Me.tsbScope.Name = "tsbScope"
        Me.tsbScope.Text = "Scope"
        '
        'tsbBLClient
        '
        Me.tsbBLClient.Name = "tsbBLClient"
        Me.tsbBLClient.Text = "Firmware Update"
        '
        'chkPreview
        '
        Me.chkPreview.AutoCheck = False
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Text = "Preview"
        '
        'tschPreview
        '
        Me.tschPreview.Name = "tschPreview"
        '
        'stsBottom
        '
        Me.stsBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslConnection, Me.tsslMotor})
        Me.stsBottom.Name = "stsBottom"
        '
        'tsslConnection
        '
        Me.tsslConnection.Image = My.Resources.Resources.redLight
        Me.tsslConnection.Name = "tsslConnection"
        Me.tsslConnection.Text = "Disconnected"
        '
        'tsslMotor
        '
        Me.tsslMotor.Image = My.Resources.Resources.ExcuteOff
        Me.tsslMotor.Name = "tsslMotor"
        Me.tsslMotor.Text = "Motor Off"
        '
        'trvLeft
        '
        Me.trvLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.trvLeft.HideSelection = False
        Me.trvLeft.Name = "trvLeft"
        ' Each node's key is the name of the form SelectForm opens for it.
        Me.trvLeft.Nodes.Add("Communication", "Communication")
        With Me.trvLeft.Nodes.Add("Setting", "Setting").Nodes
            .Add("SettingMotorData", "Motor Data")
            .Add("SettingMT", "Motor")
            .Add("SettingMP", "Power Stage")
            .Add("SettingFeedback", "Feedback")
            .Add("SettingInput", "Digital Input")
            .Add("SettingOutput", "Digital Output")
            .Add("SettingAC", "Auxiliary Command")
            .Add("SettingDO", "Stop Options")
            .Add("SettingPC", "Position Comparator")
            .Add("SettingEM", "Error Mapping")
            .Add("SettingFieldbus", "Fieldbus")
        End With
        With Me.trvLeft.Nodes.Add("Tune", "Tune").Nodes
            .Add("TuneCurrent", "Current Loop")
            .Add("TunePhase", "Phase")
            .Add("TuneVelocity", "Velocity Loop")
            .Add("TunePosition", "Position Loop")
            .Add("TuneGS", "Gain Scheduling")
        End With
        Me.trvLeft.Nodes.Add("TrialRun", "Trial Run")
        Me.trvLeft.Nodes.Add("CoggingCmp", "Cogging Compensation")
        Me.trvLeft.Nodes.Add("Script", "Script")
        Me.trvLeft.Nodes.Add("Script_IL_Editor", "IL Editor")
        Me.trvLeft.Nodes.Add("ErrorLog", "Error Log")
        Me.trvLeft.Nodes.Add("ShowIOStatus", "I/O Status")
        Me.trvLeft.Nodes.Add("LogMessage", "Exception Log")
        Me.trvLeft.Nodes.Add("Preference", "Preference")
        Me.trvLeft.Width = 180
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 720)
        Me.Controls.Add(Me.trvLeft)
        Me.Controls.Add(Me.stsBottom)
        Me.Controls.Add(Me.tspTop)
        Me.IsMdiContainer = True
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "0.5"
        Me.tspTop.ResumeLayout(False)
        Me.tspTop.PerformLayout()
        Me.stsBottom.ResumeLayout(False)
        Me.stsBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tspTop As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbLoadFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsddbSave As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiSaveToFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveToFlash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMotorOff As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbScope As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBLClient As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents tschPreview As System.Windows.Forms.ToolStripControlHost
    Friend WithEvents stsBottom As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslConnection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMotor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents trvLeft As System.Windows.Forms.TreeView
End Class
