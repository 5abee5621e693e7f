<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingMT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingMT))
        Me.tabControl = New CSharpWin.TabControlEx()
        Me.tpMotorType = New System.Windows.Forms.TabPage()
        Me.pbModeOptim = New System.Windows.Forms.PictureBox()
        Me.pbModePos = New System.Windows.Forms.PictureBox()
        Me.pbModeNeg = New System.Windows.Forms.PictureBox()
        Me.pbModeNormal = New System.Windows.Forms.PictureBox()
        Me.tlpMotorType = New System.Windows.Forms.TableLayoutPanel()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.lblRotMode = New System.Windows.Forms.Label()
        Me.lblMotorType = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbbMotorType = New System.Windows.Forms.ComboBox()
        Me.cbbRotMode = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMotorLoadMassUnit = New System.Windows.Forms.Label()
        Me.lblMotorEMFconstantUnit = New System.Windows.Forms.Label()
        Me.lblMotorInductanceUnit = New System.Windows.Forms.Label()
        Me.lblMotorResistanceUnit = New System.Windows.Forms.Label()
        Me.txtMotorLoadMass = New System.Windows.Forms.TextBox()
        Me.txtMotorEMFconstant = New System.Windows.Forms.TextBox()
        Me.txtMotorInductance = New System.Windows.Forms.TextBox()
        Me.txtMotorResistance = New System.Windows.Forms.TextBox()
        Me.lblMotorEMFconstant = New System.Windows.Forms.Label()
        Me.lblMotorLoadMass = New System.Windows.Forms.Label()
        Me.lblMotorInductance = New System.Windows.Forms.Label()
        Me.lblMotorResistance = New System.Windows.Forms.Label()
        Me.tabControl.SuspendLayout()
        Me.tpMotorType.SuspendLayout()
        CType(Me.pbModeOptim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbModePos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbModeNeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbModeNormal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMotorType.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.ArrowColor = System.Drawing.Color.DimGray
        Me.tabControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tabControl.BaseColor = System.Drawing.Color.LightGray
        Me.tabControl.BorderColor = System.Drawing.Color.White
        Me.tabControl.Controls.Add(Me.tpMotorType)
        resources.ApplyResources(Me.tabControl, "tabControl")
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        '
        'tpMotorType
        '
        Me.tpMotorType.Controls.Add(Me.pbModeOptim)
        Me.tpMotorType.Controls.Add(Me.pbModePos)
        Me.tpMotorType.Controls.Add(Me.pbModeNeg)
        Me.tpMotorType.Controls.Add(Me.pbModeNormal)
        Me.tpMotorType.Controls.Add(Me.tlpMotorType)
        resources.ApplyResources(Me.tpMotorType, "tpMotorType")
        Me.tpMotorType.Name = "tpMotorType"
        '
        'pbModeOptim
        '
        Me.pbModeOptim.Image = My.Resources.Resources.optim
        resources.ApplyResources(Me.pbModeOptim, "pbModeOptim")
        Me.pbModeOptim.Name = "pbModeOptim"
        Me.pbModeOptim.TabStop = False
        '
        'pbModePos
        '
        Me.pbModePos.Image = My.Resources.Resources.OnlyPos
        resources.ApplyResources(Me.pbModePos, "pbModePos")
        Me.pbModePos.Name = "pbModePos"
        Me.pbModePos.TabStop = False
        '
        'pbModeNeg
        '
        Me.pbModeNeg.Image = My.Resources.Resources.OnlyNeg
        resources.ApplyResources(Me.pbModeNeg, "pbModeNeg")
        Me.pbModeNeg.Name = "pbModeNeg"
        Me.pbModeNeg.TabStop = False
        '
        'pbModeNormal
        '
        Me.pbModeNormal.Image = My.Resources.Resources.Normal
        resources.ApplyResources(Me.pbModeNormal, "pbModeNormal")
        Me.pbModeNormal.Name = "pbModeNormal"
        Me.pbModeNormal.TabStop = False
        '
        'tlpMotorType
        '
        resources.ApplyResources(Me.tlpMotorType, "tlpMotorType")
        Me.tlpMotorType.Controls.Add(Me.btnChange, 2, 0)
        Me.tlpMotorType.Controls.Add(Me.lblRotMode, 0, 1)
        Me.tlpMotorType.Controls.Add(Me.lblMotorType, 0, 0)
        Me.tlpMotorType.Controls.Add(Me.Label11, 2, 1)
        Me.tlpMotorType.Controls.Add(Me.cbbMotorType, 1, 0)
        Me.tlpMotorType.Controls.Add(Me.cbbRotMode, 1, 1)
        Me.tlpMotorType.ForeColor = System.Drawing.Color.White
        Me.tlpMotorType.Name = "tlpMotorType"
        '
        'btnChange
        '
        Me.btnChange.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.Name = "btnChange"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'lblRotMode
        '
        resources.ApplyResources(Me.lblRotMode, "lblRotMode")
        Me.lblRotMode.Name = "lblRotMode"
        '
        'lblMotorType
        '
        resources.ApplyResources(Me.lblMotorType, "lblMotorType")
        Me.lblMotorType.Name = "lblMotorType"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'cbbMotorType
        '
        resources.ApplyResources(Me.cbbMotorType, "cbbMotorType")
        Me.cbbMotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbMotorType.FormattingEnabled = True
        Me.cbbMotorType.Items.AddRange(New Object() {resources.GetString("cbbMotorType.Items"), resources.GetString("cbbMotorType.Items1")})
        Me.cbbMotorType.Name = "cbbMotorType"
        '
        'cbbRotMode
        '
        resources.ApplyResources(Me.cbbRotMode, "cbbRotMode")
        Me.cbbRotMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbRotMode.FormattingEnabled = True
        Me.cbbRotMode.Items.AddRange(New Object() {resources.GetString("cbbRotMode.Items"), resources.GetString("cbbRotMode.Items1")})
        Me.cbbRotMode.Name = "cbbRotMode"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorLoadMassUnit, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorEMFconstantUnit, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorInductanceUnit, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorResistanceUnit, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMotorLoadMass, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMotorEMFconstant, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMotorInductance, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMotorResistance, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorEMFconstant, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorLoadMass, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorInductance, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMotorResistance, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblMotorLoadMassUnit
        '
        resources.ApplyResources(Me.lblMotorLoadMassUnit, "lblMotorLoadMassUnit")
        Me.lblMotorLoadMassUnit.ForeColor = System.Drawing.Color.White
        Me.lblMotorLoadMassUnit.Name = "lblMotorLoadMassUnit"
        '
        'lblMotorEMFconstantUnit
        '
        resources.ApplyResources(Me.lblMotorEMFconstantUnit, "lblMotorEMFconstantUnit")
        Me.lblMotorEMFconstantUnit.ForeColor = System.Drawing.Color.White
        Me.lblMotorEMFconstantUnit.Name = "lblMotorEMFconstantUnit"
        '
        'lblMotorInductanceUnit
        '
        resources.ApplyResources(Me.lblMotorInductanceUnit, "lblMotorInductanceUnit")
        Me.lblMotorInductanceUnit.ForeColor = System.Drawing.Color.White
        Me.lblMotorInductanceUnit.Name = "lblMotorInductanceUnit"
        '
        'lblMotorResistanceUnit
        '
        resources.ApplyResources(Me.lblMotorResistanceUnit, "lblMotorResistanceUnit")
        Me.lblMotorResistanceUnit.ForeColor = System.Drawing.Color.White
        Me.lblMotorResistanceUnit.Name = "lblMotorResistanceUnit"
        '
        'txtMotorLoadMass
        '
        resources.ApplyResources(Me.txtMotorLoadMass, "txtMotorLoadMass")
        Me.txtMotorLoadMass.Name = "txtMotorLoadMass"
        '
        'txtMotorEMFconstant
        '
        resources.ApplyResources(Me.txtMotorEMFconstant, "txtMotorEMFconstant")
        Me.txtMotorEMFconstant.Name = "txtMotorEMFconstant"
        '
        'txtMotorInductance
        '
        resources.ApplyResources(Me.txtMotorInductance, "txtMotorInductance")
        Me.txtMotorInductance.Name = "txtMotorInductance"
        '
        'txtMotorResistance
        '
        resources.ApplyResources(Me.txtMotorResistance, "txtMotorResistance")
        Me.txtMotorResistance.Name = "txtMotorResistance"
        '
        'lblMotorEMFconstant
        '
        resources.ApplyResources(Me.lblMotorEMFconstant, "lblMotorEMFconstant")
        Me.lblMotorEMFconstant.ForeColor = System.Drawing.Color.White
        Me.lblMotorEMFconstant.Name = "lblMotorEMFconstant"
        '
        'lblMotorLoadMass
        '
        resources.ApplyResources(Me.lblMotorLoadMass, "lblMotorLoadMass")
        Me.lblMotorLoadMass.ForeColor = System.Drawing.Color.White
        Me.lblMotorLoadMass.Name = "lblMotorLoadMass"
        '
        'lblMotorInductance
        '
        resources.ApplyResources(Me.lblMotorInductance, "lblMotorInductance")
        Me.lblMotorInductance.ForeColor = System.Drawing.Color.White
        Me.lblMotorInductance.Name = "lblMotorInductance"
        '
        'lblMotorResistance
        '
        resources.ApplyResources(Me.lblMotorResistance, "lblMotorResistance")
        Me.lblMotorResistance.ForeColor = System.Drawing.Color.White
        Me.lblMotorResistance.Name = "lblMotorResistance"
        '
        'SettingMT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SettingMT"
        Me.tabControl.ResumeLayout(False)
        Me.tpMotorType.ResumeLayout(False)
        CType(Me.pbModeOptim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbModePos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbModeNeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbModeNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMotorType.ResumeLayout(False)
        Me.tlpMotorType.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl As CSharpWin.TabControlEx
    Friend WithEvents tpMotorType As System.Windows.Forms.TabPage
    Friend WithEvents pbModeNormal As System.Windows.Forms.PictureBox
    Friend WithEvents pbModeNeg As System.Windows.Forms.PictureBox
    Friend WithEvents pbModePos As System.Windows.Forms.PictureBox
    Friend WithEvents pbModeOptim As System.Windows.Forms.PictureBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents tlpMotorType As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRotMode As System.Windows.Forms.Label
    Friend WithEvents lblMotorType As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbbMotorType As System.Windows.Forms.ComboBox
    Friend WithEvents cbbRotMode As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtMotorLoadMass As System.Windows.Forms.TextBox
    Friend WithEvents txtMotorEMFconstant As System.Windows.Forms.TextBox
    Friend WithEvents txtMotorInductance As System.Windows.Forms.TextBox
    Friend WithEvents txtMotorResistance As System.Windows.Forms.TextBox
    Friend WithEvents lblMotorEMFconstant As System.Windows.Forms.Label
    Friend WithEvents lblMotorLoadMass As System.Windows.Forms.Label
    Friend WithEvents lblMotorInductance As System.Windows.Forms.Label
    Friend WithEvents lblMotorResistance As System.Windows.Forms.Label
    Friend WithEvents lblMotorLoadMassUnit As System.Windows.Forms.Label
    Friend WithEvents lblMotorEMFconstantUnit As System.Windows.Forms.Label
    Friend WithEvents lblMotorInductanceUnit As System.Windows.Forms.Label
    Friend WithEvents lblMotorResistanceUnit As System.Windows.Forms.Label
End Class
