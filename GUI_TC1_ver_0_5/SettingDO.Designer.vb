<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingDO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingDO))
        Me.chkPwrOffDynBreak = New System.Windows.Forms.CheckBox()
        Me.gbHoldingBrake = New System.Windows.Forms.GroupBox()
        Me.tlpHoldingBreak = New System.Windows.Forms.TableLayoutPanel()
        Me.txtHBAT = New System.Windows.Forms.TextBox()
        Me.lblHBVT = New System.Windows.Forms.Label()
        Me.lblHBAT = New System.Windows.Forms.Label()
        Me.lblHBVTUnit = New System.Windows.Forms.Label()
        Me.lblHBATUnit = New System.Windows.Forms.Label()
        Me.txtHBVT = New System.Windows.Forms.TextBox()
        Me.tlpActiveBreak = New System.Windows.Forms.TableLayoutPanel()
        Me.txtABCL = New System.Windows.Forms.TextBox()
        Me.lblABCL = New System.Windows.Forms.Label()
        Me.lblABCLUnit = New System.Windows.Forms.Label()
        Me.gbStopOption = New System.Windows.Forms.GroupBox()
        Me.tlpSO = New System.Windows.Forms.TableLayoutPanel()
        Me.lblShutdown = New System.Windows.Forms.Label()
        Me.lblOperationDisable = New System.Windows.Forms.Label()
        Me.lblHalt = New System.Windows.Forms.Label()
        Me.lblFault = New System.Windows.Forms.Label()
        Me.lblQuickStop = New System.Windows.Forms.Label()
        Me.lblForwardLimit = New System.Windows.Forms.Label()
        Me.lblBackwardLimit = New System.Windows.Forms.Label()
        Me.lblAbort = New System.Windows.Forms.Label()
        Me.cbbAbort = New System.Windows.Forms.ComboBox()
        Me.cbbQuickStop = New System.Windows.Forms.ComboBox()
        Me.cbbShutdown = New System.Windows.Forms.ComboBox()
        Me.cbbOperationDisable = New System.Windows.Forms.ComboBox()
        Me.cbbHalt = New System.Windows.Forms.ComboBox()
        Me.cbbFault = New System.Windows.Forms.ComboBox()
        Me.cbbForwardLimit = New System.Windows.Forms.ComboBox()
        Me.cbbBackwardLimit = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblShutdownVelocity = New System.Windows.Forms.Label()
        Me.lblShutdownVelocityUnit = New System.Windows.Forms.Label()
        Me.txtShutdownVelocity = New System.Windows.Forms.TextBox()
        Me.gbDynamicBreak = New System.Windows.Forms.GroupBox()
        Me.gbHoldingBrake.SuspendLayout()
        Me.tlpHoldingBreak.SuspendLayout()
        Me.tlpActiveBreak.SuspendLayout()
        Me.gbStopOption.SuspendLayout()
        Me.tlpSO.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbDynamicBreak.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkPwrOffDynBreak
        '
        resources.ApplyResources(Me.chkPwrOffDynBreak, "chkPwrOffDynBreak")
        Me.chkPwrOffDynBreak.ForeColor = System.Drawing.Color.White
        Me.chkPwrOffDynBreak.Name = "chkPwrOffDynBreak"
        Me.chkPwrOffDynBreak.UseVisualStyleBackColor = True
        '
        'gbHoldingBrake
        '
        Me.gbHoldingBrake.Controls.Add(Me.tlpHoldingBreak)
        resources.ApplyResources(Me.gbHoldingBrake, "gbHoldingBrake")
        Me.gbHoldingBrake.ForeColor = System.Drawing.Color.White
        Me.gbHoldingBrake.Name = "gbHoldingBrake"
        Me.gbHoldingBrake.TabStop = False
        '
        'tlpHoldingBreak
        '
        resources.ApplyResources(Me.tlpHoldingBreak, "tlpHoldingBreak")
        Me.tlpHoldingBreak.Controls.Add(Me.txtHBAT, 1, 1)
        Me.tlpHoldingBreak.Controls.Add(Me.lblHBVT, 0, 0)
        Me.tlpHoldingBreak.Controls.Add(Me.lblHBAT, 0, 1)
        Me.tlpHoldingBreak.Controls.Add(Me.lblHBVTUnit, 2, 0)
        Me.tlpHoldingBreak.Controls.Add(Me.lblHBATUnit, 2, 1)
        Me.tlpHoldingBreak.Controls.Add(Me.txtHBVT, 1, 0)
        Me.tlpHoldingBreak.Name = "tlpHoldingBreak"
        '
        'txtHBAT
        '
        resources.ApplyResources(Me.txtHBAT, "txtHBAT")
        Me.txtHBAT.Name = "txtHBAT"
        '
        'lblHBVT
        '
        resources.ApplyResources(Me.lblHBVT, "lblHBVT")
        Me.lblHBVT.Name = "lblHBVT"
        '
        'lblHBAT
        '
        resources.ApplyResources(Me.lblHBAT, "lblHBAT")
        Me.lblHBAT.Name = "lblHBAT"
        '
        'lblHBVTUnit
        '
        resources.ApplyResources(Me.lblHBVTUnit, "lblHBVTUnit")
        Me.lblHBVTUnit.Name = "lblHBVTUnit"
        '
        'lblHBATUnit
        '
        resources.ApplyResources(Me.lblHBATUnit, "lblHBATUnit")
        Me.lblHBATUnit.Name = "lblHBATUnit"
        '
        'txtHBVT
        '
        resources.ApplyResources(Me.txtHBVT, "txtHBVT")
        Me.txtHBVT.Name = "txtHBVT"
        '
        'tlpActiveBreak
        '
        resources.ApplyResources(Me.tlpActiveBreak, "tlpActiveBreak")
        Me.tlpActiveBreak.Controls.Add(Me.txtABCL, 1, 0)
        Me.tlpActiveBreak.Controls.Add(Me.lblABCL, 0, 0)
        Me.tlpActiveBreak.Controls.Add(Me.lblABCLUnit, 2, 0)
        Me.tlpActiveBreak.Name = "tlpActiveBreak"
        '
        'txtABCL
        '
        resources.ApplyResources(Me.txtABCL, "txtABCL")
        Me.txtABCL.Name = "txtABCL"
        '
        'lblABCL
        '
        Me.lblABCL.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblABCL, "lblABCL")
        Me.lblABCL.Name = "lblABCL"
        '
        'lblABCLUnit
        '
        Me.lblABCLUnit.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblABCLUnit, "lblABCLUnit")
        Me.lblABCLUnit.Name = "lblABCLUnit"
        '
        'gbStopOption
        '
        Me.gbStopOption.Controls.Add(Me.tlpSO)
        resources.ApplyResources(Me.gbStopOption, "gbStopOption")
        Me.gbStopOption.ForeColor = System.Drawing.Color.White
        Me.gbStopOption.Name = "gbStopOption"
        Me.gbStopOption.TabStop = False
        '
        'tlpSO
        '
        resources.ApplyResources(Me.tlpSO, "tlpSO")
        Me.tlpSO.Controls.Add(Me.lblShutdown, 0, 2)
        Me.tlpSO.Controls.Add(Me.lblOperationDisable, 0, 3)
        Me.tlpSO.Controls.Add(Me.lblHalt, 0, 4)
        Me.tlpSO.Controls.Add(Me.lblFault, 0, 5)
        Me.tlpSO.Controls.Add(Me.lblQuickStop, 0, 1)
        Me.tlpSO.Controls.Add(Me.lblForwardLimit, 0, 6)
        Me.tlpSO.Controls.Add(Me.lblBackwardLimit, 0, 7)
        Me.tlpSO.Controls.Add(Me.lblAbort, 0, 0)
        Me.tlpSO.Controls.Add(Me.cbbAbort, 1, 0)
        Me.tlpSO.Controls.Add(Me.cbbQuickStop, 1, 1)
        Me.tlpSO.Controls.Add(Me.cbbShutdown, 1, 2)
        Me.tlpSO.Controls.Add(Me.cbbOperationDisable, 1, 3)
        Me.tlpSO.Controls.Add(Me.cbbHalt, 1, 4)
        Me.tlpSO.Controls.Add(Me.cbbFault, 1, 5)
        Me.tlpSO.Controls.Add(Me.cbbForwardLimit, 1, 6)
        Me.tlpSO.Controls.Add(Me.cbbBackwardLimit, 1, 7)
        Me.tlpSO.ForeColor = System.Drawing.Color.White
        Me.tlpSO.Name = "tlpSO"
        '
        'lblShutdown
        '
        resources.ApplyResources(Me.lblShutdown, "lblShutdown")
        Me.lblShutdown.Name = "lblShutdown"
        '
        'lblOperationDisable
        '
        resources.ApplyResources(Me.lblOperationDisable, "lblOperationDisable")
        Me.lblOperationDisable.Name = "lblOperationDisable"
        '
        'lblHalt
        '
        resources.ApplyResources(Me.lblHalt, "lblHalt")
        Me.lblHalt.Name = "lblHalt"
        '
        'lblFault
        '
        resources.ApplyResources(Me.lblFault, "lblFault")
        Me.lblFault.Name = "lblFault"
        '
        'lblQuickStop
        '
        resources.ApplyResources(Me.lblQuickStop, "lblQuickStop")
        Me.lblQuickStop.Name = "lblQuickStop"
        '
        'lblForwardLimit
        '
        resources.ApplyResources(Me.lblForwardLimit, "lblForwardLimit")
        Me.lblForwardLimit.Name = "lblForwardLimit"
        '
        'lblBackwardLimit
        '
        resources.ApplyResources(Me.lblBackwardLimit, "lblBackwardLimit")
        Me.lblBackwardLimit.Name = "lblBackwardLimit"
        '
        'lblAbort
        '
        resources.ApplyResources(Me.lblAbort, "lblAbort")
        Me.lblAbort.Name = "lblAbort"
        '
        'cbbAbort
        '
        resources.ApplyResources(Me.cbbAbort, "cbbAbort")
        Me.cbbAbort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAbort.FormattingEnabled = True
        Me.cbbAbort.Items.AddRange(New Object() {resources.GetString("cbbAbort.Items"), resources.GetString("cbbAbort.Items1"), resources.GetString("cbbAbort.Items2"), resources.GetString("cbbAbort.Items3")})
        Me.cbbAbort.Name = "cbbAbort"
        Me.cbbAbort.Tag = "0"
        '
        'cbbQuickStop
        '
        resources.ApplyResources(Me.cbbQuickStop, "cbbQuickStop")
        Me.cbbQuickStop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbQuickStop.FormattingEnabled = True
        Me.cbbQuickStop.Items.AddRange(New Object() {resources.GetString("cbbQuickStop.Items"), resources.GetString("cbbQuickStop.Items1"), resources.GetString("cbbQuickStop.Items2"), resources.GetString("cbbQuickStop.Items3"), resources.GetString("cbbQuickStop.Items4"), resources.GetString("cbbQuickStop.Items5")})
        Me.cbbQuickStop.Name = "cbbQuickStop"
        Me.cbbQuickStop.Tag = "1"
        '
        'cbbShutdown
        '
        resources.ApplyResources(Me.cbbShutdown, "cbbShutdown")
        Me.cbbShutdown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbShutdown.FormattingEnabled = True
        Me.cbbShutdown.Items.AddRange(New Object() {resources.GetString("cbbShutdown.Items"), resources.GetString("cbbShutdown.Items1"), resources.GetString("cbbShutdown.Items2")})
        Me.cbbShutdown.Name = "cbbShutdown"
        Me.cbbShutdown.Tag = "2"
        '
        'cbbOperationDisable
        '
        resources.ApplyResources(Me.cbbOperationDisable, "cbbOperationDisable")
        Me.cbbOperationDisable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbOperationDisable.FormattingEnabled = True
        Me.cbbOperationDisable.Items.AddRange(New Object() {resources.GetString("cbbOperationDisable.Items"), resources.GetString("cbbOperationDisable.Items1"), resources.GetString("cbbOperationDisable.Items2")})
        Me.cbbOperationDisable.Name = "cbbOperationDisable"
        Me.cbbOperationDisable.Tag = "3"
        '
        'cbbHalt
        '
        resources.ApplyResources(Me.cbbHalt, "cbbHalt")
        Me.cbbHalt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbHalt.FormattingEnabled = True
        Me.cbbHalt.Items.AddRange(New Object() {resources.GetString("cbbHalt.Items"), resources.GetString("cbbHalt.Items1"), resources.GetString("cbbHalt.Items2"), resources.GetString("cbbHalt.Items3"), resources.GetString("cbbHalt.Items4"), resources.GetString("cbbHalt.Items5")})
        Me.cbbHalt.Name = "cbbHalt"
        Me.cbbHalt.Tag = "4"
        '
        'cbbFault
        '
        resources.ApplyResources(Me.cbbFault, "cbbFault")
        Me.cbbFault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbFault.FormattingEnabled = True
        Me.cbbFault.Items.AddRange(New Object() {resources.GetString("cbbFault.Items"), resources.GetString("cbbFault.Items1"), resources.GetString("cbbFault.Items2"), resources.GetString("cbbFault.Items3"), resources.GetString("cbbFault.Items4"), resources.GetString("cbbFault.Items5")})
        Me.cbbFault.Name = "cbbFault"
        Me.cbbFault.Tag = "5"
        '
        'cbbForwardLimit
        '
        resources.ApplyResources(Me.cbbForwardLimit, "cbbForwardLimit")
        Me.cbbForwardLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbForwardLimit.FormattingEnabled = True
        Me.cbbForwardLimit.Items.AddRange(New Object() {resources.GetString("cbbForwardLimit.Items"), resources.GetString("cbbForwardLimit.Items1"), resources.GetString("cbbForwardLimit.Items2"), resources.GetString("cbbForwardLimit.Items3")})
        Me.cbbForwardLimit.Name = "cbbForwardLimit"
        Me.cbbForwardLimit.Tag = "6"
        '
        'cbbBackwardLimit
        '
        resources.ApplyResources(Me.cbbBackwardLimit, "cbbBackwardLimit")
        Me.cbbBackwardLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbBackwardLimit.FormattingEnabled = True
        Me.cbbBackwardLimit.Items.AddRange(New Object() {resources.GetString("cbbBackwardLimit.Items"), resources.GetString("cbbBackwardLimit.Items1"), resources.GetString("cbbBackwardLimit.Items2"), resources.GetString("cbbBackwardLimit.Items3")})
        Me.cbbBackwardLimit.Name = "cbbBackwardLimit"
        Me.cbbBackwardLimit.Tag = "7"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblShutdownVelocity, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblShutdownVelocityUnit, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShutdownVelocity, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblShutdownVelocity
        '
        resources.ApplyResources(Me.lblShutdownVelocity, "lblShutdownVelocity")
        Me.lblShutdownVelocity.ForeColor = System.Drawing.Color.White
        Me.lblShutdownVelocity.Name = "lblShutdownVelocity"
        '
        'lblShutdownVelocityUnit
        '
        resources.ApplyResources(Me.lblShutdownVelocityUnit, "lblShutdownVelocityUnit")
        Me.lblShutdownVelocityUnit.ForeColor = System.Drawing.Color.White
        Me.lblShutdownVelocityUnit.Name = "lblShutdownVelocityUnit"
        '
        'txtShutdownVelocity
        '
        resources.ApplyResources(Me.txtShutdownVelocity, "txtShutdownVelocity")
        Me.txtShutdownVelocity.Name = "txtShutdownVelocity"
        '
        'gbDynamicBreak
        '
        Me.gbDynamicBreak.Controls.Add(Me.TableLayoutPanel1)
        Me.gbDynamicBreak.Controls.Add(Me.tlpActiveBreak)
        Me.gbDynamicBreak.Controls.Add(Me.chkPwrOffDynBreak)
        Me.gbDynamicBreak.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbDynamicBreak, "gbDynamicBreak")
        Me.gbDynamicBreak.Name = "gbDynamicBreak"
        Me.gbDynamicBreak.TabStop = False
        '
        'SettingDO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.gbDynamicBreak)
        Me.Controls.Add(Me.gbHoldingBrake)
        Me.Controls.Add(Me.gbStopOption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingDO"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.gbHoldingBrake.ResumeLayout(False)
        Me.tlpHoldingBreak.ResumeLayout(False)
        Me.tlpHoldingBreak.PerformLayout()
        Me.tlpActiveBreak.ResumeLayout(False)
        Me.tlpActiveBreak.PerformLayout()
        Me.gbStopOption.ResumeLayout(False)
        Me.tlpSO.ResumeLayout(False)
        Me.tlpSO.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbDynamicBreak.ResumeLayout(False)
        Me.gbDynamicBreak.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkPwrOffDynBreak As CheckBox
    Friend WithEvents gbHoldingBrake As GroupBox
    Friend WithEvents tlpHoldingBreak As TableLayoutPanel
    Friend WithEvents txtHBAT As TextBox
    Friend WithEvents lblHBVT As Label
    Friend WithEvents lblHBAT As Label
    Friend WithEvents lblHBVTUnit As Label
    Friend WithEvents lblHBATUnit As Label
    Friend WithEvents txtHBVT As TextBox
    Friend WithEvents tlpActiveBreak As TableLayoutPanel
    Friend WithEvents txtABCL As TextBox
    Friend WithEvents lblABCLUnit As Label
    Friend WithEvents lblABCL As Label
    Friend WithEvents gbStopOption As GroupBox
    Friend WithEvents tlpSO As TableLayoutPanel
    Friend WithEvents lblShutdown As Label
    Friend WithEvents lblOperationDisable As Label
    Friend WithEvents lblHalt As Label
    Friend WithEvents lblFault As Label
    Friend WithEvents lblQuickStop As Label
    Friend WithEvents lblForwardLimit As Label
    Friend WithEvents lblBackwardLimit As Label
    Friend WithEvents lblAbort As Label
    Friend WithEvents cbbAbort As ComboBox
    Friend WithEvents cbbQuickStop As ComboBox
    Friend WithEvents cbbShutdown As ComboBox
    Friend WithEvents cbbOperationDisable As ComboBox
    Friend WithEvents cbbHalt As ComboBox
    Friend WithEvents cbbFault As ComboBox
    Friend WithEvents cbbForwardLimit As ComboBox
    Friend WithEvents cbbBackwardLimit As ComboBox
    Friend WithEvents gbDynamicBreak As GroupBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblShutdownVelocity As Label
    Friend WithEvents lblShutdownVelocityUnit As Label
    Friend WithEvents txtShutdownVelocity As TextBox
End Class
