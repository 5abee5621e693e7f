Partial Class TrialRun
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrialRun))
        Me.gbMonitor = New System.Windows.Forms.GroupBox()
        Me.tlpMonitor = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCh8Unit = New System.Windows.Forms.Label()
        Me.lblCh7Unit = New System.Windows.Forms.Label()
        Me.lblCh6Unit = New System.Windows.Forms.Label()
        Me.lblCh5Unit = New System.Windows.Forms.Label()
        Me.lblCh4Unit = New System.Windows.Forms.Label()
        Me.lblCh3Unit = New System.Windows.Forms.Label()
        Me.lblCh2Unit = New System.Windows.Forms.Label()
        Me.lblCh1Unit = New System.Windows.Forms.Label()
        Me.lblUnitL = New System.Windows.Forms.Label()
        Me.txtCh8 = New System.Windows.Forms.TextBox()
        Me.txtCh7 = New System.Windows.Forms.TextBox()
        Me.txtCh6 = New System.Windows.Forms.TextBox()
        Me.txtCh5 = New System.Windows.Forms.TextBox()
        Me.lblCh1 = New System.Windows.Forms.Label()
        Me.lblValueR = New System.Windows.Forms.Label()
        Me.lblSourceR = New System.Windows.Forms.Label()
        Me.txtCh1 = New System.Windows.Forms.TextBox()
        Me.lblValueL = New System.Windows.Forms.Label()
        Me.lblSourceL = New System.Windows.Forms.Label()
        Me.lblChNumR = New System.Windows.Forms.Label()
        Me.lblChNumL = New System.Windows.Forms.Label()
        Me.lblCh2 = New System.Windows.Forms.Label()
        Me.lblCh3 = New System.Windows.Forms.Label()
        Me.lblCh4 = New System.Windows.Forms.Label()
        Me.lblCh5 = New System.Windows.Forms.Label()
        Me.lblCh6 = New System.Windows.Forms.Label()
        Me.lblCh7 = New System.Windows.Forms.Label()
        Me.lblCh8 = New System.Windows.Forms.Label()
        Me.cbbCh1 = New System.Windows.Forms.ComboBox()
        Me.cbbCh2 = New System.Windows.Forms.ComboBox()
        Me.cbbCh3 = New System.Windows.Forms.ComboBox()
        Me.cbbCh4 = New System.Windows.Forms.ComboBox()
        Me.cbbCh5 = New System.Windows.Forms.ComboBox()
        Me.cbbCh6 = New System.Windows.Forms.ComboBox()
        Me.cbbCh7 = New System.Windows.Forms.ComboBox()
        Me.cbbCh8 = New System.Windows.Forms.ComboBox()
        Me.txtCh2 = New System.Windows.Forms.TextBox()
        Me.txtCh3 = New System.Windows.Forms.TextBox()
        Me.txtCh4 = New System.Windows.Forms.TextBox()
        Me.lblUnitR = New System.Windows.Forms.Label()
        Me.gbMotion = New System.Windows.Forms.GroupBox()
        Me.tlpTopRight = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTrigger = New System.Windows.Forms.Panel()
        Me.btnMotorOn = New System.Windows.Forms.Button()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnReverse = New System.Windows.Forms.Button()
        Me.btnZero = New System.Windows.Forms.Button()
        Me.tlpTopLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbControlMode = New System.Windows.Forms.ComboBox()
        Me.lblCM = New System.Windows.Forms.Label()
        Me.tcMode = New CSharpWin.TabControlEx()
        Me.tpDirectPos = New System.Windows.Forms.TabPage()
        Me.tlpDP = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDPTP = New System.Windows.Forms.Label()
        Me.txtDPTP = New System.Windows.Forms.TextBox()
        Me.lblDPTPUnit = New System.Windows.Forms.Label()
        Me.tpDirectVel = New System.Windows.Forms.TabPage()
        Me.tlpDV = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDVTV = New System.Windows.Forms.Label()
        Me.txtDVTV = New System.Windows.Forms.TextBox()
        Me.lblDVTVUnit = New System.Windows.Forms.Label()
        Me.tpDirectCur = New System.Windows.Forms.TabPage()
        Me.tlpDC = New System.Windows.Forms.TableLayoutPanel()
        Me.txtIdRefSoft = New System.Windows.Forms.TextBox()
        Me.lblDCTC = New System.Windows.Forms.Label()
        Me.txtDCTC = New System.Windows.Forms.TextBox()
        Me.lblDCTCUnit = New System.Windows.Forms.Label()
        Me.lblIdRefSoft = New System.Windows.Forms.Label()
        Me.lblIdRefSoftUnit = New System.Windows.Forms.Label()
        Me.tpProfilePos = New System.Windows.Forms.TabPage()
        Me.lblCostingTimeTitle = New System.Windows.Forms.Label()
        Me.txtCostingTime = New System.Windows.Forms.TextBox()
        Me.gbPPRepeat = New System.Windows.Forms.GroupBox()
        Me.txtPPDwellTime = New System.Windows.Forms.TextBox()
        Me.lblPPDwellTime = New System.Windows.Forms.Label()
        Me.btnPPMoveStop = New System.Windows.Forms.Button()
        Me.tlpPP = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPPPVUnit = New System.Windows.Forms.Label()
        Me.lblPPPDUnit = New System.Windows.Forms.Label()
        Me.txtPPPD = New System.Windows.Forms.TextBox()
        Me.lblPPPD = New System.Windows.Forms.Label()
        Me.txtPPPV = New System.Windows.Forms.TextBox()
        Me.lblPPPV = New System.Windows.Forms.Label()
        Me.lblPPSCS = New System.Windows.Forms.Label()
        Me.txtPPSCS = New System.Windows.Forms.TextBox()
        Me.lblPPSCSUnit = New System.Windows.Forms.Label()
        Me.lblPPPA = New System.Windows.Forms.Label()
        Me.txtPPPA = New System.Windows.Forms.TextBox()
        Me.lblPPPAUnit = New System.Windows.Forms.Label()
        Me.gbPPMoveRelative = New System.Windows.Forms.GroupBox()
        Me.btnPP_ReltMoveForward = New System.Windows.Forms.Button()
        Me.btnPP_ReltMoveBackward = New System.Windows.Forms.Button()
        Me.chkPPRelativeRepetitive = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPPTP = New System.Windows.Forms.Label()
        Me.txtPPTP = New System.Windows.Forms.TextBox()
        Me.lblPPTPUnit = New System.Windows.Forms.Label()
        Me.gbPPMoveAbsolute = New System.Windows.Forms.GroupBox()
        Me.chkPPAbsoluteRepetitive = New System.Windows.Forms.CheckBox()
        Me.btnPP_AbsMoveToPosB = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPP_AbsPosB = New System.Windows.Forms.Label()
        Me.txtPP_AbsPosB = New System.Windows.Forms.TextBox()
        Me.lblPP_AbsPosBUnit = New System.Windows.Forms.Label()
        Me.btnPP_AbsSetPosB = New System.Windows.Forms.Button()
        Me.btnPP_AbsMoveToPosA = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPP_AbsPosA = New System.Windows.Forms.Label()
        Me.txtPP_AbsPosA = New System.Windows.Forms.TextBox()
        Me.lblPP_AbsPosAUnit = New System.Windows.Forms.Label()
        Me.btnPP_AbsSetPosA = New System.Windows.Forms.Button()
        Me.tpProfileVel = New System.Windows.Forms.TabPage()
        Me.tlpPV = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPVTV = New System.Windows.Forms.Label()
        Me.txtPVTV = New System.Windows.Forms.TextBox()
        Me.lblPVTVUnit = New System.Windows.Forms.Label()
        Me.lblPVPV = New System.Windows.Forms.Label()
        Me.txtPVPV = New System.Windows.Forms.TextBox()
        Me.lblPVPVUnit = New System.Windows.Forms.Label()
        Me.lblPVPA = New System.Windows.Forms.Label()
        Me.txtPVPA = New System.Windows.Forms.TextBox()
        Me.lblPVPAUnit = New System.Windows.Forms.Label()
        Me.lblPVPD = New System.Windows.Forms.Label()
        Me.txtPVPD = New System.Windows.Forms.TextBox()
        Me.lblPVPDUnit = New System.Windows.Forms.Label()
        Me.tpProfileCur = New System.Windows.Forms.TabPage()
        Me.tlpPC = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPCTC = New System.Windows.Forms.Label()
        Me.txtPCTC = New System.Windows.Forms.TextBox()
        Me.lblPCTCUnit = New System.Windows.Forms.Label()
        Me.lblPCCS = New System.Windows.Forms.Label()
        Me.txtPCCS = New System.Windows.Forms.TextBox()
        Me.lblPCCSUnit = New System.Windows.Forms.Label()
        Me.tpUnsupport = New System.Windows.Forms.TabPage()
        Me.lblNonControllable = New System.Windows.Forms.Label()
        Me.gbCalibr = New System.Windows.Forms.GroupBox()
        Me.tlpCalM1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCalbData = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnShiftMove = New System.Windows.Forms.Button()
        Me.btnStopShiftMove = New System.Windows.Forms.Button()
        Me.lblDistan = New System.Windows.Forms.Label()
        Me.lblPart = New System.Windows.Forms.Label()
        Me.txtShiftTimes = New System.Windows.Forms.TextBox()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.txtDistan = New System.Windows.Forms.TextBox()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.lblWTime = New System.Windows.Forms.Label()
        Me.txtWTime = New System.Windows.Forms.TextBox()
        Me.pnlCaliPict = New System.Windows.Forms.Panel()
        Me.lblShowCy = New System.Windows.Forms.Label()
        Me.tlpCycle = New System.Windows.Forms.TableLayoutPanel()
        Me.chkFillErrMapData = New System.Windows.Forms.CheckBox()
        Me.txtCycles = New System.Windows.Forms.TextBox()
        Me.lblCycle = New System.Windows.Forms.Label()
        Me.llabBackErrM = New System.Windows.Forms.LinkLabel()
        Me.tmrPeriod = New System.Windows.Forms.Timer(Me.components)
        Me.tmr4Sec = New System.Windows.Forms.Timer(Me.components)
        Me.timerPPmodeDwellTime = New System.Windows.Forms.Timer(Me.components)
        Me.gbMonitor.SuspendLayout()
        Me.tlpMonitor.SuspendLayout()
        Me.gbMotion.SuspendLayout()
        Me.tlpTopRight.SuspendLayout()
        Me.pnlTrigger.SuspendLayout()
        Me.tlpTopLeft.SuspendLayout()
        Me.tcMode.SuspendLayout()
        Me.tpDirectPos.SuspendLayout()
        Me.tlpDP.SuspendLayout()
        Me.tpDirectVel.SuspendLayout()
        Me.tlpDV.SuspendLayout()
        Me.tpDirectCur.SuspendLayout()
        Me.tlpDC.SuspendLayout()
        Me.tpProfilePos.SuspendLayout()
        Me.gbPPRepeat.SuspendLayout()
        Me.tlpPP.SuspendLayout()
        Me.gbPPMoveRelative.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbPPMoveAbsolute.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tpProfileVel.SuspendLayout()
        Me.tlpPV.SuspendLayout()
        Me.tpProfileCur.SuspendLayout()
        Me.tlpPC.SuspendLayout()
        Me.tpUnsupport.SuspendLayout()
        Me.gbCalibr.SuspendLayout()
        Me.tlpCalM1.SuspendLayout()
        Me.tlpCalbData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlCaliPict.SuspendLayout()
        Me.tlpCycle.SuspendLayout()
        Me.SuspendLayout()
        'gbMonitor
        Me.gbMonitor.Controls.Add(Me.tlpMonitor)
        resources.ApplyResources(Me.gbMonitor, "gbMonitor")
        Me.gbMonitor.ForeColor = System.Drawing.Color.White
        Me.gbMonitor.Name = "gbMonitor"
        Me.gbMonitor.TabStop = False
        'tlpMonitor
        resources.ApplyResources(Me.tlpMonitor, "tlpMonitor")
        Me.tlpMonitor.Controls.Add(Me.lblCh8Unit, 7, 4)
        Me.tlpMonitor.Controls.Add(Me.lblCh7Unit, 7, 3)
        Me.tlpMonitor.Controls.Add(Me.lblCh6Unit, 7, 2)
        Me.tlpMonitor.Controls.Add(Me.lblCh5Unit, 7, 1)
        Me.tlpMonitor.Controls.Add(Me.lblCh4Unit, 3, 4)
        Me.tlpMonitor.Controls.Add(Me.lblCh3Unit, 3, 3)
        Me.tlpMonitor.Controls.Add(Me.lblCh2Unit, 3, 2)
        Me.tlpMonitor.Controls.Add(Me.lblCh1Unit, 3, 1)
        Me.tlpMonitor.Controls.Add(Me.lblUnitL, 3, 0)
        Me.tlpMonitor.Controls.Add(Me.txtCh8, 6, 4)
        Me.tlpMonitor.Controls.Add(Me.txtCh7, 6, 3)
        Me.tlpMonitor.Controls.Add(Me.txtCh6, 6, 2)
        Me.tlpMonitor.Controls.Add(Me.txtCh5, 6, 1)
        Me.tlpMonitor.Controls.Add(Me.lblCh1, 0, 1)
        Me.tlpMonitor.Controls.Add(Me.lblValueR, 6, 0)
        Me.tlpMonitor.Controls.Add(Me.lblSourceR, 5, 0)
        Me.tlpMonitor.Controls.Add(Me.txtCh1, 2, 1)
        Me.tlpMonitor.Controls.Add(Me.lblValueL, 2, 0)
        Me.tlpMonitor.Controls.Add(Me.lblSourceL, 1, 0)
        Me.tlpMonitor.Controls.Add(Me.lblChNumR, 4, 0)
        Me.tlpMonitor.Controls.Add(Me.lblChNumL, 0, 0)
        Me.tlpMonitor.Controls.Add(Me.lblCh2, 0, 2)
        Me.tlpMonitor.Controls.Add(Me.lblCh3, 0, 3)
        Me.tlpMonitor.Controls.Add(Me.lblCh4, 0, 4)
        Me.tlpMonitor.Controls.Add(Me.lblCh5, 4, 1)
        Me.tlpMonitor.Controls.Add(Me.lblCh6, 4, 2)
        Me.tlpMonitor.Controls.Add(Me.lblCh7, 4, 3)
        Me.tlpMonitor.Controls.Add(Me.lblCh8, 4, 4)
        Me.tlpMonitor.Controls.Add(Me.cbbCh1, 1, 1)
        Me.tlpMonitor.Controls.Add(Me.cbbCh2, 1, 2)
        Me.tlpMonitor.Controls.Add(Me.cbbCh3, 1, 3)
        Me.tlpMonitor.Controls.Add(Me.cbbCh4, 1, 4)
        Me.tlpMonitor.Controls.Add(Me.cbbCh5, 5, 1)
        Me.tlpMonitor.Controls.Add(Me.cbbCh6, 5, 2)
        Me.tlpMonitor.Controls.Add(Me.cbbCh7, 5, 3)
        Me.tlpMonitor.Controls.Add(Me.cbbCh8, 5, 4)
        Me.tlpMonitor.Controls.Add(Me.txtCh2, 2, 2)
        Me.tlpMonitor.Controls.Add(Me.txtCh3, 2, 3)
        Me.tlpMonitor.Controls.Add(Me.txtCh4, 2, 4)
        Me.tlpMonitor.Controls.Add(Me.lblUnitR, 7, 0)
        Me.tlpMonitor.Name = "tlpMonitor"
        'lblCh8Unit
        resources.ApplyResources(Me.lblCh8Unit, "lblCh8Unit")
        Me.lblCh8Unit.Name = "lblCh8Unit"
        'lblCh7Unit
        resources.ApplyResources(Me.lblCh7Unit, "lblCh7Unit")
        Me.lblCh7Unit.Name = "lblCh7Unit"
        'lblCh6Unit
        resources.ApplyResources(Me.lblCh6Unit, "lblCh6Unit")
        Me.lblCh6Unit.Name = "lblCh6Unit"
        'lblCh5Unit
        resources.ApplyResources(Me.lblCh5Unit, "lblCh5Unit")
        Me.lblCh5Unit.Name = "lblCh5Unit"
        'lblCh4Unit
        resources.ApplyResources(Me.lblCh4Unit, "lblCh4Unit")
        Me.lblCh4Unit.Name = "lblCh4Unit"
        'lblCh3Unit
        resources.ApplyResources(Me.lblCh3Unit, "lblCh3Unit")
        Me.lblCh3Unit.Name = "lblCh3Unit"
        'lblCh2Unit
        resources.ApplyResources(Me.lblCh2Unit, "lblCh2Unit")
        Me.lblCh2Unit.Name = "lblCh2Unit"
        'lblCh1Unit
        resources.ApplyResources(Me.lblCh1Unit, "lblCh1Unit")
        Me.lblCh1Unit.Name = "lblCh1Unit"
        'lblUnitL
        resources.ApplyResources(Me.lblUnitL, "lblUnitL")
        Me.lblUnitL.Name = "lblUnitL"
        'txtCh8
        Me.txtCh8.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh8, "txtCh8")
        Me.txtCh8.ForeColor = System.Drawing.Color.White
        Me.txtCh8.Name = "txtCh8"
        Me.txtCh8.ReadOnly = True
        'txtCh7
        Me.txtCh7.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh7, "txtCh7")
        Me.txtCh7.ForeColor = System.Drawing.Color.White
        Me.txtCh7.Name = "txtCh7"
        Me.txtCh7.ReadOnly = True
        'txtCh6
        Me.txtCh6.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh6, "txtCh6")
        Me.txtCh6.ForeColor = System.Drawing.Color.White
        Me.txtCh6.Name = "txtCh6"
        Me.txtCh6.ReadOnly = True
        'txtCh5
        Me.txtCh5.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh5, "txtCh5")
        Me.txtCh5.ForeColor = System.Drawing.Color.White
        Me.txtCh5.Name = "txtCh5"
        Me.txtCh5.ReadOnly = True
        'lblCh1
        resources.ApplyResources(Me.lblCh1, "lblCh1")
        Me.lblCh1.Name = "lblCh1"
        'lblValueR
        resources.ApplyResources(Me.lblValueR, "lblValueR")
        Me.lblValueR.Name = "lblValueR"
        'lblSourceR
        resources.ApplyResources(Me.lblSourceR, "lblSourceR")
        Me.lblSourceR.Name = "lblSourceR"
        'txtCh1
        Me.txtCh1.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh1, "txtCh1")
        Me.txtCh1.ForeColor = System.Drawing.Color.White
        Me.txtCh1.Name = "txtCh1"
        Me.txtCh1.ReadOnly = True
        'lblValueL
        resources.ApplyResources(Me.lblValueL, "lblValueL")
        Me.lblValueL.Name = "lblValueL"
        'lblSourceL
        resources.ApplyResources(Me.lblSourceL, "lblSourceL")
        Me.lblSourceL.Name = "lblSourceL"
        'lblChNumR
        resources.ApplyResources(Me.lblChNumR, "lblChNumR")
        Me.lblChNumR.Name = "lblChNumR"
        'lblChNumL
        resources.ApplyResources(Me.lblChNumL, "lblChNumL")
        Me.lblChNumL.Name = "lblChNumL"
        'lblCh2
        resources.ApplyResources(Me.lblCh2, "lblCh2")
        Me.lblCh2.Name = "lblCh2"
        'lblCh3
        resources.ApplyResources(Me.lblCh3, "lblCh3")
        Me.lblCh3.Name = "lblCh3"
        'lblCh4
        resources.ApplyResources(Me.lblCh4, "lblCh4")
        Me.lblCh4.Name = "lblCh4"
        'lblCh5
        resources.ApplyResources(Me.lblCh5, "lblCh5")
        Me.lblCh5.Name = "lblCh5"
        'lblCh6
        resources.ApplyResources(Me.lblCh6, "lblCh6")
        Me.lblCh6.Name = "lblCh6"
        'lblCh7
        resources.ApplyResources(Me.lblCh7, "lblCh7")
        Me.lblCh7.Name = "lblCh7"
        'lblCh8
        resources.ApplyResources(Me.lblCh8, "lblCh8")
        Me.lblCh8.Name = "lblCh8"
        'cbbCh1
        resources.ApplyResources(Me.cbbCh1, "cbbCh1")
        Me.cbbCh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh1.FormattingEnabled = True
        Me.cbbCh1.Name = "cbbCh1"
        Me.cbbCh1.Tag = "0"
        'cbbCh2
        resources.ApplyResources(Me.cbbCh2, "cbbCh2")
        Me.cbbCh2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh2.FormattingEnabled = True
        Me.cbbCh2.Name = "cbbCh2"
        Me.cbbCh2.Tag = "1"
        'cbbCh3
        resources.ApplyResources(Me.cbbCh3, "cbbCh3")
        Me.cbbCh3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh3.FormattingEnabled = True
        Me.cbbCh3.Name = "cbbCh3"
        Me.cbbCh3.Tag = "2"
        'cbbCh4
        resources.ApplyResources(Me.cbbCh4, "cbbCh4")
        Me.cbbCh4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh4.FormattingEnabled = True
        Me.cbbCh4.Name = "cbbCh4"
        Me.cbbCh4.Tag = "3"
        'cbbCh5
        resources.ApplyResources(Me.cbbCh5, "cbbCh5")
        Me.cbbCh5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh5.FormattingEnabled = True
        Me.cbbCh5.Name = "cbbCh5"
        Me.cbbCh5.Tag = "4"
        'cbbCh6
        resources.ApplyResources(Me.cbbCh6, "cbbCh6")
        Me.cbbCh6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh6.FormattingEnabled = True
        Me.cbbCh6.Name = "cbbCh6"
        Me.cbbCh6.Tag = "5"
        'cbbCh7
        resources.ApplyResources(Me.cbbCh7, "cbbCh7")
        Me.cbbCh7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh7.FormattingEnabled = True
        Me.cbbCh7.Name = "cbbCh7"
        Me.cbbCh7.Tag = "6"
        'cbbCh8
        resources.ApplyResources(Me.cbbCh8, "cbbCh8")
        Me.cbbCh8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbCh8.FormattingEnabled = True
        Me.cbbCh8.Name = "cbbCh8"
        Me.cbbCh8.Tag = "7"
        'txtCh2
        Me.txtCh2.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh2, "txtCh2")
        Me.txtCh2.ForeColor = System.Drawing.Color.White
        Me.txtCh2.Name = "txtCh2"
        Me.txtCh2.ReadOnly = True
        'txtCh3
        Me.txtCh3.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh3, "txtCh3")
        Me.txtCh3.ForeColor = System.Drawing.Color.White
        Me.txtCh3.Name = "txtCh3"
        Me.txtCh3.ReadOnly = True
        'txtCh4
        Me.txtCh4.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCh4, "txtCh4")
        Me.txtCh4.ForeColor = System.Drawing.Color.White
        Me.txtCh4.Name = "txtCh4"
        Me.txtCh4.ReadOnly = True
        'lblUnitR
        resources.ApplyResources(Me.lblUnitR, "lblUnitR")
        Me.lblUnitR.Name = "lblUnitR"
        'gbMotion
        Me.gbMotion.Controls.Add(Me.tlpTopRight)
        Me.gbMotion.Controls.Add(Me.tlpTopLeft)
        Me.gbMotion.Controls.Add(Me.tcMode)
        resources.ApplyResources(Me.gbMotion, "gbMotion")
        Me.gbMotion.ForeColor = System.Drawing.Color.White
        Me.gbMotion.Name = "gbMotion"
        Me.gbMotion.TabStop = False
        'tlpTopRight
        resources.ApplyResources(Me.tlpTopRight, "tlpTopRight")
        Me.tlpTopRight.Controls.Add(Me.pnlTrigger, 0, 0)
        Me.tlpTopRight.Controls.Add(Me.btnRun, 1, 0)
        Me.tlpTopRight.Controls.Add(Me.btnReverse, 2, 0)
        Me.tlpTopRight.Controls.Add(Me.btnZero, 3, 0)
        Me.tlpTopRight.Name = "tlpTopRight"
        'pnlTrigger
        Me.pnlTrigger.Controls.Add(Me.btnMotorOn)
        resources.ApplyResources(Me.pnlTrigger, "pnlTrigger")
        Me.pnlTrigger.Name = "pnlTrigger"
        'btnMotorOn
        resources.ApplyResources(Me.btnMotorOn, "btnMotorOn")
        Me.btnMotorOn.ForeColor = System.Drawing.Color.Black
        Me.btnMotorOn.Name = "btnMotorOn"
        Me.btnMotorOn.UseVisualStyleBackColor = True
        'btnRun
        resources.ApplyResources(Me.btnRun, "btnRun")
        Me.btnRun.ForeColor = System.Drawing.Color.Black
        Me.btnRun.Name = "btnRun"
        Me.btnRun.UseVisualStyleBackColor = True
        'btnReverse
        resources.ApplyResources(Me.btnReverse, "btnReverse")
        Me.btnReverse.ForeColor = System.Drawing.Color.Black
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.UseVisualStyleBackColor = True
        'btnZero
        resources.ApplyResources(Me.btnZero, "btnZero")
        Me.btnZero.ForeColor = System.Drawing.Color.Black
        Me.btnZero.Name = "btnZero"
        Me.btnZero.UseVisualStyleBackColor = True
        'tlpTopLeft
        resources.ApplyResources(Me.tlpTopLeft, "tlpTopLeft")
        Me.tlpTopLeft.Controls.Add(Me.cbbControlMode, 1, 0)
        Me.tlpTopLeft.Controls.Add(Me.lblCM, 0, 0)
        Me.tlpTopLeft.Name = "tlpTopLeft"
        'cbbControlMode
        resources.ApplyResources(Me.cbbControlMode, "cbbControlMode")
        Me.cbbControlMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbControlMode.FormattingEnabled = True
        Me.cbbControlMode.Items.AddRange(New Object() {resources.GetString("cbbControlMode.Items"), resources.GetString("cbbControlMode.Items1"), resources.GetString("cbbControlMode.Items2"), resources.GetString("cbbControlMode.Items3"), resources.GetString("cbbControlMode.Items4"), resources.GetString("cbbControlMode.Items5"), resources.GetString("cbbControlMode.Items6"), resources.GetString("cbbControlMode.Items7"), resources.GetString("cbbControlMode.Items8"), resources.GetString("cbbControlMode.Items9"), resources.GetString("cbbControlMode.Items10"), resources.GetString("cbbControlMode.Items11"), resources.GetString("cbbControlMode.Items12"), resources.GetString("cbbControlMode.Items13"), resources.GetString("cbbControlMode.Items14"), resources.GetString("cbbControlMode.Items15")})
        Me.cbbControlMode.Name = "cbbControlMode"
        'lblCM
        resources.ApplyResources(Me.lblCM, "lblCM")
        Me.lblCM.Name = "lblCM"
        'tcMode
        Me.tcMode.ArrowColor = System.Drawing.Color.DimGray
        Me.tcMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcMode.BaseColor = System.Drawing.Color.LightGray
        Me.tcMode.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcMode.Controls.Add(Me.tpDirectPos)
        Me.tcMode.Controls.Add(Me.tpDirectVel)
        Me.tcMode.Controls.Add(Me.tpDirectCur)
        Me.tcMode.Controls.Add(Me.tpProfilePos)
        Me.tcMode.Controls.Add(Me.tpProfileVel)
        Me.tcMode.Controls.Add(Me.tpProfileCur)
        Me.tcMode.Controls.Add(Me.tpUnsupport)
        resources.ApplyResources(Me.tcMode, "tcMode")
        Me.tcMode.Name = "tcMode"
        Me.tcMode.SelectedIndex = 0
        'tpDirectPos
        Me.tpDirectPos.Controls.Add(Me.tlpDP)
        resources.ApplyResources(Me.tpDirectPos, "tpDirectPos")
        Me.tpDirectPos.Name = "tpDirectPos"
        'tlpDP
        resources.ApplyResources(Me.tlpDP, "tlpDP")
        Me.tlpDP.Controls.Add(Me.lblDPTP, 0, 0)
        Me.tlpDP.Controls.Add(Me.txtDPTP, 1, 0)
        Me.tlpDP.Controls.Add(Me.lblDPTPUnit, 2, 0)
        Me.tlpDP.Name = "tlpDP"
        'lblDPTP
        resources.ApplyResources(Me.lblDPTP, "lblDPTP")
        Me.lblDPTP.Name = "lblDPTP"
        'txtDPTP
        resources.ApplyResources(Me.txtDPTP, "txtDPTP")
        Me.txtDPTP.Name = "txtDPTP"
        Me.txtDPTP.Tag = "DPTP"
        'lblDPTPUnit
        resources.ApplyResources(Me.lblDPTPUnit, "lblDPTPUnit")
        Me.lblDPTPUnit.Name = "lblDPTPUnit"
        'tpDirectVel
        Me.tpDirectVel.Controls.Add(Me.tlpDV)
        resources.ApplyResources(Me.tpDirectVel, "tpDirectVel")
        Me.tpDirectVel.Name = "tpDirectVel"
        'tlpDV
        resources.ApplyResources(Me.tlpDV, "tlpDV")
        Me.tlpDV.Controls.Add(Me.lblDVTV, 0, 0)
        Me.tlpDV.Controls.Add(Me.txtDVTV, 1, 0)
        Me.tlpDV.Controls.Add(Me.lblDVTVUnit, 2, 0)
        Me.tlpDV.Name = "tlpDV"
        'lblDVTV
        resources.ApplyResources(Me.lblDVTV, "lblDVTV")
        Me.lblDVTV.Name = "lblDVTV"
        'txtDVTV
        resources.ApplyResources(Me.txtDVTV, "txtDVTV")
        Me.txtDVTV.Name = "txtDVTV"
        Me.txtDVTV.Tag = "DVTV"
        'lblDVTVUnit
        resources.ApplyResources(Me.lblDVTVUnit, "lblDVTVUnit")
        Me.lblDVTVUnit.Name = "lblDVTVUnit"
        'tpDirectCur
        Me.tpDirectCur.Controls.Add(Me.tlpDC)
        resources.ApplyResources(Me.tpDirectCur, "tpDirectCur")
        Me.tpDirectCur.Name = "tpDirectCur"
        'tlpDC
        resources.ApplyResources(Me.tlpDC, "tlpDC")
        Me.tlpDC.Controls.Add(Me.txtIdRefSoft, 4, 0)
        Me.tlpDC.Controls.Add(Me.lblDCTC, 0, 0)
        Me.tlpDC.Controls.Add(Me.txtDCTC, 1, 0)
        Me.tlpDC.Controls.Add(Me.lblDCTCUnit, 2, 0)
        Me.tlpDC.Controls.Add(Me.lblIdRefSoft, 3, 0)
        Me.tlpDC.Controls.Add(Me.lblIdRefSoftUnit, 5, 0)
        Me.tlpDC.Name = "tlpDC"
        'txtIdRefSoft
        resources.ApplyResources(Me.txtIdRefSoft, "txtIdRefSoft")
        Me.txtIdRefSoft.Name = "txtIdRefSoft"
        Me.txtIdRefSoft.Tag = "DCTC"
        'lblDCTC
        resources.ApplyResources(Me.lblDCTC, "lblDCTC")
        Me.lblDCTC.Name = "lblDCTC"
        'txtDCTC
        resources.ApplyResources(Me.txtDCTC, "txtDCTC")
        Me.txtDCTC.Name = "txtDCTC"
        Me.txtDCTC.Tag = "DCTC"
        'lblDCTCUnit
        resources.ApplyResources(Me.lblDCTCUnit, "lblDCTCUnit")
        Me.lblDCTCUnit.Name = "lblDCTCUnit"
        'lblIdRefSoft
        resources.ApplyResources(Me.lblIdRefSoft, "lblIdRefSoft")
        Me.lblIdRefSoft.Name = "lblIdRefSoft"
        'lblIdRefSoftUnit
        resources.ApplyResources(Me.lblIdRefSoftUnit, "lblIdRefSoftUnit")
        Me.lblIdRefSoftUnit.Name = "lblIdRefSoftUnit"
        'tpProfilePos
        Me.tpProfilePos.Controls.Add(Me.lblCostingTimeTitle)
        Me.tpProfilePos.Controls.Add(Me.txtCostingTime)
        Me.tpProfilePos.Controls.Add(Me.gbPPRepeat)
        Me.tpProfilePos.Controls.Add(Me.tlpPP)
        Me.tpProfilePos.Controls.Add(Me.gbPPMoveRelative)
        Me.tpProfilePos.Controls.Add(Me.gbPPMoveAbsolute)
        resources.ApplyResources(Me.tpProfilePos, "tpProfilePos")
        Me.tpProfilePos.Name = "tpProfilePos"
        'lblCostingTimeTitle
        Me.lblCostingTimeTitle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblCostingTimeTitle, "lblCostingTimeTitle")
        Me.lblCostingTimeTitle.ForeColor = System.Drawing.Color.White
        Me.lblCostingTimeTitle.Name = "lblCostingTimeTitle"
        'txtCostingTime
        Me.txtCostingTime.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCostingTime, "txtCostingTime")
        Me.txtCostingTime.ForeColor = System.Drawing.Color.White
        Me.txtCostingTime.Name = "txtCostingTime"
        Me.txtCostingTime.ReadOnly = True
        'gbPPRepeat
        Me.gbPPRepeat.Controls.Add(Me.txtPPDwellTime)
        Me.gbPPRepeat.Controls.Add(Me.lblPPDwellTime)
        Me.gbPPRepeat.Controls.Add(Me.btnPPMoveStop)
        Me.gbPPRepeat.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbPPRepeat, "gbPPRepeat")
        Me.gbPPRepeat.Name = "gbPPRepeat"
        Me.gbPPRepeat.TabStop = False
        'txtPPDwellTime
        resources.ApplyResources(Me.txtPPDwellTime, "txtPPDwellTime")
        Me.txtPPDwellTime.Name = "txtPPDwellTime"
        'lblPPDwellTime
        resources.ApplyResources(Me.lblPPDwellTime, "lblPPDwellTime")
        Me.lblPPDwellTime.Name = "lblPPDwellTime"
        'btnPPMoveStop
        Me.btnPPMoveStop.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPPMoveStop, "btnPPMoveStop")
        Me.btnPPMoveStop.Name = "btnPPMoveStop"
        Me.btnPPMoveStop.UseVisualStyleBackColor = True
        'tlpPP
        resources.ApplyResources(Me.tlpPP, "tlpPP")
        Me.tlpPP.Controls.Add(Me.lblPPPVUnit, 2, 1)
        Me.tlpPP.Controls.Add(Me.lblPPPDUnit, 2, 3)
        Me.tlpPP.Controls.Add(Me.txtPPPD, 1, 3)
        Me.tlpPP.Controls.Add(Me.lblPPPD, 0, 3)
        Me.tlpPP.Controls.Add(Me.txtPPPV, 1, 1)
        Me.tlpPP.Controls.Add(Me.lblPPPV, 0, 1)
        Me.tlpPP.Controls.Add(Me.lblPPSCS, 0, 0)
        Me.tlpPP.Controls.Add(Me.txtPPSCS, 1, 0)
        Me.tlpPP.Controls.Add(Me.lblPPSCSUnit, 2, 0)
        Me.tlpPP.Controls.Add(Me.lblPPPA, 0, 2)
        Me.tlpPP.Controls.Add(Me.txtPPPA, 1, 2)
        Me.tlpPP.Controls.Add(Me.lblPPPAUnit, 2, 2)
        Me.tlpPP.Name = "tlpPP"
        'lblPPPVUnit
        resources.ApplyResources(Me.lblPPPVUnit, "lblPPPVUnit")
        Me.lblPPPVUnit.Name = "lblPPPVUnit"
        'lblPPPDUnit
        resources.ApplyResources(Me.lblPPPDUnit, "lblPPPDUnit")
        Me.lblPPPDUnit.Name = "lblPPPDUnit"
        'txtPPPD
        resources.ApplyResources(Me.txtPPPD, "txtPPPD")
        Me.txtPPPD.Name = "txtPPPD"
        'lblPPPD
        resources.ApplyResources(Me.lblPPPD, "lblPPPD")
        Me.lblPPPD.Name = "lblPPPD"
        'txtPPPV
        resources.ApplyResources(Me.txtPPPV, "txtPPPV")
        Me.txtPPPV.Name = "txtPPPV"
        'lblPPPV
        resources.ApplyResources(Me.lblPPPV, "lblPPPV")
        Me.lblPPPV.Name = "lblPPPV"
        'lblPPSCS
        resources.ApplyResources(Me.lblPPSCS, "lblPPSCS")
        Me.lblPPSCS.Name = "lblPPSCS"
        'txtPPSCS
        resources.ApplyResources(Me.txtPPSCS, "txtPPSCS")
        Me.txtPPSCS.Name = "txtPPSCS"
        'lblPPSCSUnit
        resources.ApplyResources(Me.lblPPSCSUnit, "lblPPSCSUnit")
        Me.lblPPSCSUnit.Name = "lblPPSCSUnit"
        'lblPPPA
        resources.ApplyResources(Me.lblPPPA, "lblPPPA")
        Me.lblPPPA.Name = "lblPPPA"
        'txtPPPA
        resources.ApplyResources(Me.txtPPPA, "txtPPPA")
        Me.txtPPPA.Name = "txtPPPA"
        'lblPPPAUnit
        resources.ApplyResources(Me.lblPPPAUnit, "lblPPPAUnit")
        Me.lblPPPAUnit.Name = "lblPPPAUnit"
        'gbPPMoveRelative
        Me.gbPPMoveRelative.Controls.Add(Me.btnPP_ReltMoveForward)
        Me.gbPPMoveRelative.Controls.Add(Me.btnPP_ReltMoveBackward)
        Me.gbPPMoveRelative.Controls.Add(Me.chkPPRelativeRepetitive)
        Me.gbPPMoveRelative.Controls.Add(Me.TableLayoutPanel1)
        Me.gbPPMoveRelative.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbPPMoveRelative, "gbPPMoveRelative")
        Me.gbPPMoveRelative.Name = "gbPPMoveRelative"
        Me.gbPPMoveRelative.TabStop = False
        'btnPP_ReltMoveForward
        Me.btnPP_ReltMoveForward.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_ReltMoveForward, "btnPP_ReltMoveForward")
        Me.btnPP_ReltMoveForward.Name = "btnPP_ReltMoveForward"
        Me.btnPP_ReltMoveForward.UseVisualStyleBackColor = True
        'btnPP_ReltMoveBackward
        Me.btnPP_ReltMoveBackward.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_ReltMoveBackward, "btnPP_ReltMoveBackward")
        Me.btnPP_ReltMoveBackward.Name = "btnPP_ReltMoveBackward"
        Me.btnPP_ReltMoveBackward.UseVisualStyleBackColor = True
        'chkPPRelativeRepetitive
        resources.ApplyResources(Me.chkPPRelativeRepetitive, "chkPPRelativeRepetitive")
        Me.chkPPRelativeRepetitive.Name = "chkPPRelativeRepetitive"
        Me.chkPPRelativeRepetitive.UseVisualStyleBackColor = True
        'TableLayoutPanel1
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblPPTP, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPPTP, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPPTPUnit, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        'lblPPTP
        resources.ApplyResources(Me.lblPPTP, "lblPPTP")
        Me.lblPPTP.Name = "lblPPTP"
        'txtPPTP
        resources.ApplyResources(Me.txtPPTP, "txtPPTP")
        Me.txtPPTP.Name = "txtPPTP"
        Me.txtPPTP.Tag = "PPTP"
        'lblPPTPUnit
        resources.ApplyResources(Me.lblPPTPUnit, "lblPPTPUnit")
        Me.lblPPTPUnit.Name = "lblPPTPUnit"
        'gbPPMoveAbsolute
        Me.gbPPMoveAbsolute.Controls.Add(Me.chkPPAbsoluteRepetitive)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsMoveToPosB)
        Me.gbPPMoveAbsolute.Controls.Add(Me.TableLayoutPanel4)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsSetPosB)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsMoveToPosA)
        Me.gbPPMoveAbsolute.Controls.Add(Me.TableLayoutPanel3)
        Me.gbPPMoveAbsolute.Controls.Add(Me.btnPP_AbsSetPosA)
        Me.gbPPMoveAbsolute.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbPPMoveAbsolute, "gbPPMoveAbsolute")
        Me.gbPPMoveAbsolute.Name = "gbPPMoveAbsolute"
        Me.gbPPMoveAbsolute.TabStop = False
        'chkPPAbsoluteRepetitive
        resources.ApplyResources(Me.chkPPAbsoluteRepetitive, "chkPPAbsoluteRepetitive")
        Me.chkPPAbsoluteRepetitive.Name = "chkPPAbsoluteRepetitive"
        Me.chkPPAbsoluteRepetitive.UseVisualStyleBackColor = True
        'btnPP_AbsMoveToPosB
        Me.btnPP_AbsMoveToPosB.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_AbsMoveToPosB, "btnPP_AbsMoveToPosB")
        Me.btnPP_AbsMoveToPosB.Name = "btnPP_AbsMoveToPosB"
        Me.btnPP_AbsMoveToPosB.UseVisualStyleBackColor = True
        'TableLayoutPanel4
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblPP_AbsPosB, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtPP_AbsPosB, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPP_AbsPosBUnit, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        'lblPP_AbsPosB
        resources.ApplyResources(Me.lblPP_AbsPosB, "lblPP_AbsPosB")
        Me.lblPP_AbsPosB.Name = "lblPP_AbsPosB"
        'txtPP_AbsPosB
        resources.ApplyResources(Me.txtPP_AbsPosB, "txtPP_AbsPosB")
        Me.txtPP_AbsPosB.Name = "txtPP_AbsPosB"
        Me.txtPP_AbsPosB.Tag = "PPTP"
        'lblPP_AbsPosBUnit
        resources.ApplyResources(Me.lblPP_AbsPosBUnit, "lblPP_AbsPosBUnit")
        Me.lblPP_AbsPosBUnit.Name = "lblPP_AbsPosBUnit"
        'btnPP_AbsSetPosB
        Me.btnPP_AbsSetPosB.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_AbsSetPosB, "btnPP_AbsSetPosB")
        Me.btnPP_AbsSetPosB.Name = "btnPP_AbsSetPosB"
        Me.btnPP_AbsSetPosB.UseVisualStyleBackColor = True
        'btnPP_AbsMoveToPosA
        Me.btnPP_AbsMoveToPosA.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_AbsMoveToPosA, "btnPP_AbsMoveToPosA")
        Me.btnPP_AbsMoveToPosA.Name = "btnPP_AbsMoveToPosA"
        Me.btnPP_AbsMoveToPosA.UseVisualStyleBackColor = True
        'TableLayoutPanel3
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblPP_AbsPosA, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPP_AbsPosA, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPP_AbsPosAUnit, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        'lblPP_AbsPosA
        resources.ApplyResources(Me.lblPP_AbsPosA, "lblPP_AbsPosA")
        Me.lblPP_AbsPosA.Name = "lblPP_AbsPosA"
        'txtPP_AbsPosA
        resources.ApplyResources(Me.txtPP_AbsPosA, "txtPP_AbsPosA")
        Me.txtPP_AbsPosA.Name = "txtPP_AbsPosA"
        Me.txtPP_AbsPosA.Tag = "PPTP"
        'lblPP_AbsPosAUnit
        resources.ApplyResources(Me.lblPP_AbsPosAUnit, "lblPP_AbsPosAUnit")
        Me.lblPP_AbsPosAUnit.Name = "lblPP_AbsPosAUnit"
        'btnPP_AbsSetPosA
        Me.btnPP_AbsSetPosA.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnPP_AbsSetPosA, "btnPP_AbsSetPosA")
        Me.btnPP_AbsSetPosA.Name = "btnPP_AbsSetPosA"
        Me.btnPP_AbsSetPosA.UseVisualStyleBackColor = True
        'tpProfileVel
        Me.tpProfileVel.Controls.Add(Me.tlpPV)
        resources.ApplyResources(Me.tpProfileVel, "tpProfileVel")
        Me.tpProfileVel.Name = "tpProfileVel"
        'tlpPV
        resources.ApplyResources(Me.tlpPV, "tlpPV")
        Me.tlpPV.Controls.Add(Me.lblPVTV, 0, 0)
        Me.tlpPV.Controls.Add(Me.txtPVTV, 1, 0)
        Me.tlpPV.Controls.Add(Me.lblPVTVUnit, 2, 0)
        Me.tlpPV.Controls.Add(Me.lblPVPV, 3, 0)
        Me.tlpPV.Controls.Add(Me.txtPVPV, 4, 0)
        Me.tlpPV.Controls.Add(Me.lblPVPVUnit, 5, 0)
        Me.tlpPV.Controls.Add(Me.lblPVPA, 0, 1)
        Me.tlpPV.Controls.Add(Me.txtPVPA, 1, 1)
        Me.tlpPV.Controls.Add(Me.lblPVPAUnit, 2, 1)
        Me.tlpPV.Controls.Add(Me.lblPVPD, 3, 1)
        Me.tlpPV.Controls.Add(Me.txtPVPD, 4, 1)
        Me.tlpPV.Controls.Add(Me.lblPVPDUnit, 5, 1)
        Me.tlpPV.Name = "tlpPV"
        'lblPVTV
        resources.ApplyResources(Me.lblPVTV, "lblPVTV")
        Me.lblPVTV.Name = "lblPVTV"
        'txtPVTV
        resources.ApplyResources(Me.txtPVTV, "txtPVTV")
        Me.txtPVTV.Name = "txtPVTV"
        Me.txtPVTV.Tag = "PVTV"
        'lblPVTVUnit
        resources.ApplyResources(Me.lblPVTVUnit, "lblPVTVUnit")
        Me.lblPVTVUnit.Name = "lblPVTVUnit"
        'lblPVPV
        resources.ApplyResources(Me.lblPVPV, "lblPVPV")
        Me.lblPVPV.Name = "lblPVPV"
        'txtPVPV
        resources.ApplyResources(Me.txtPVPV, "txtPVPV")
        Me.txtPVPV.Name = "txtPVPV"
        'lblPVPVUnit
        resources.ApplyResources(Me.lblPVPVUnit, "lblPVPVUnit")
        Me.lblPVPVUnit.Name = "lblPVPVUnit"
        'lblPVPA
        resources.ApplyResources(Me.lblPVPA, "lblPVPA")
        Me.lblPVPA.Name = "lblPVPA"
        'txtPVPA
        resources.ApplyResources(Me.txtPVPA, "txtPVPA")
        Me.txtPVPA.Name = "txtPVPA"
        'lblPVPAUnit
        resources.ApplyResources(Me.lblPVPAUnit, "lblPVPAUnit")
        Me.lblPVPAUnit.Name = "lblPVPAUnit"
        'lblPVPD
        resources.ApplyResources(Me.lblPVPD, "lblPVPD")
        Me.lblPVPD.Name = "lblPVPD"
        'txtPVPD
        resources.ApplyResources(Me.txtPVPD, "txtPVPD")
        Me.txtPVPD.Name = "txtPVPD"
        'lblPVPDUnit
        resources.ApplyResources(Me.lblPVPDUnit, "lblPVPDUnit")
        Me.lblPVPDUnit.Name = "lblPVPDUnit"
        'tpProfileCur
        Me.tpProfileCur.Controls.Add(Me.tlpPC)
        resources.ApplyResources(Me.tpProfileCur, "tpProfileCur")
        Me.tpProfileCur.Name = "tpProfileCur"
        'tlpPC
        resources.ApplyResources(Me.tlpPC, "tlpPC")
        Me.tlpPC.Controls.Add(Me.lblPCTC, 0, 0)
        Me.tlpPC.Controls.Add(Me.txtPCTC, 1, 0)
        Me.tlpPC.Controls.Add(Me.lblPCTCUnit, 2, 0)
        Me.tlpPC.Controls.Add(Me.lblPCCS, 3, 0)
        Me.tlpPC.Controls.Add(Me.txtPCCS, 4, 0)
        Me.tlpPC.Controls.Add(Me.lblPCCSUnit, 5, 0)
        Me.tlpPC.Name = "tlpPC"
        'lblPCTC
        resources.ApplyResources(Me.lblPCTC, "lblPCTC")
        Me.lblPCTC.Name = "lblPCTC"
        'txtPCTC
        resources.ApplyResources(Me.txtPCTC, "txtPCTC")
        Me.txtPCTC.Name = "txtPCTC"
        Me.txtPCTC.Tag = "PCTC"
        'lblPCTCUnit
        resources.ApplyResources(Me.lblPCTCUnit, "lblPCTCUnit")
        Me.lblPCTCUnit.Name = "lblPCTCUnit"
        'lblPCCS
        resources.ApplyResources(Me.lblPCCS, "lblPCCS")
        Me.lblPCCS.Name = "lblPCCS"
        'txtPCCS
        resources.ApplyResources(Me.txtPCCS, "txtPCCS")
        Me.txtPCCS.Name = "txtPCCS"
        'lblPCCSUnit
        resources.ApplyResources(Me.lblPCCSUnit, "lblPCCSUnit")
        Me.lblPCCSUnit.Name = "lblPCCSUnit"
        'tpUnsupport
        Me.tpUnsupport.Controls.Add(Me.lblNonControllable)
        resources.ApplyResources(Me.tpUnsupport, "tpUnsupport")
        Me.tpUnsupport.Name = "tpUnsupport"
        'lblNonControllable
        resources.ApplyResources(Me.lblNonControllable, "lblNonControllable")
        Me.lblNonControllable.ForeColor = System.Drawing.Color.Red
        Me.lblNonControllable.Name = "lblNonControllable"
        'gbCalibr
        Me.gbCalibr.Controls.Add(Me.tlpCalM1)
        resources.ApplyResources(Me.gbCalibr, "gbCalibr")
        Me.gbCalibr.ForeColor = System.Drawing.Color.White
        Me.gbCalibr.Name = "gbCalibr"
        Me.gbCalibr.TabStop = False
        'tlpCalM1
        resources.ApplyResources(Me.tlpCalM1, "tlpCalM1")
        Me.tlpCalM1.Controls.Add(Me.tlpCalbData, 0, 1)
        Me.tlpCalM1.Controls.Add(Me.pnlCaliPict, 0, 0)
        Me.tlpCalM1.Name = "tlpCalM1"
        'tlpCalbData
        resources.ApplyResources(Me.tlpCalbData, "tlpCalbData")
        Me.tlpCalbData.Controls.Add(Me.Panel1, 8, 0)
        Me.tlpCalbData.Controls.Add(Me.lblDistan, 0, 0)
        Me.tlpCalbData.Controls.Add(Me.lblPart, 2, 0)
        Me.tlpCalbData.Controls.Add(Me.txtShiftTimes, 3, 0)
        Me.tlpCalbData.Controls.Add(Me.lblOffset, 4, 0)
        Me.tlpCalbData.Controls.Add(Me.txtDistan, 1, 0)
        Me.tlpCalbData.Controls.Add(Me.txtOffset, 5, 0)
        Me.tlpCalbData.Controls.Add(Me.lblWTime, 6, 0)
        Me.tlpCalbData.Controls.Add(Me.txtWTime, 7, 0)
        Me.tlpCalbData.Name = "tlpCalbData"
        'Panel1
        Me.Panel1.Controls.Add(Me.btnShiftMove)
        Me.Panel1.Controls.Add(Me.btnStopShiftMove)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'btnShiftMove
        resources.ApplyResources(Me.btnShiftMove, "btnShiftMove")
        Me.btnShiftMove.ForeColor = System.Drawing.Color.Black
        Me.btnShiftMove.Name = "btnShiftMove"
        Me.btnShiftMove.UseVisualStyleBackColor = True
        'btnStopShiftMove
        resources.ApplyResources(Me.btnStopShiftMove, "btnStopShiftMove")
        Me.btnStopShiftMove.ForeColor = System.Drawing.Color.Black
        Me.btnStopShiftMove.Name = "btnStopShiftMove"
        Me.btnStopShiftMove.UseVisualStyleBackColor = True
        'lblDistan
        resources.ApplyResources(Me.lblDistan, "lblDistan")
        Me.lblDistan.Name = "lblDistan"
        'lblPart
        resources.ApplyResources(Me.lblPart, "lblPart")
        Me.lblPart.Name = "lblPart"
        'txtShiftTimes
        resources.ApplyResources(Me.txtShiftTimes, "txtShiftTimes")
        Me.txtShiftTimes.Name = "txtShiftTimes"
        'lblOffset
        resources.ApplyResources(Me.lblOffset, "lblOffset")
        Me.lblOffset.Name = "lblOffset"
        'txtDistan
        resources.ApplyResources(Me.txtDistan, "txtDistan")
        Me.txtDistan.Name = "txtDistan"
        'txtOffset
        resources.ApplyResources(Me.txtOffset, "txtOffset")
        Me.txtOffset.Name = "txtOffset"
        'lblWTime
        resources.ApplyResources(Me.lblWTime, "lblWTime")
        Me.lblWTime.Name = "lblWTime"
        'txtWTime
        resources.ApplyResources(Me.txtWTime, "txtWTime")
        Me.txtWTime.Name = "txtWTime"
        'pnlCaliPict
        Me.pnlCaliPict.BackgroundImage = My.Resources.Resources.MovingFlow
        resources.ApplyResources(Me.pnlCaliPict, "pnlCaliPict")
        Me.pnlCaliPict.Controls.Add(Me.lblShowCy)
        Me.pnlCaliPict.Controls.Add(Me.tlpCycle)
        Me.pnlCaliPict.Controls.Add(Me.llabBackErrM)
        Me.pnlCaliPict.Name = "pnlCaliPict"
        'lblShowCy
        resources.ApplyResources(Me.lblShowCy, "lblShowCy")
        Me.lblShowCy.Name = "lblShowCy"
        'tlpCycle
        resources.ApplyResources(Me.tlpCycle, "tlpCycle")
        Me.tlpCycle.Controls.Add(Me.chkFillErrMapData, 0, 0)
        Me.tlpCycle.Controls.Add(Me.txtCycles, 1, 0)
        Me.tlpCycle.Controls.Add(Me.lblCycle, 2, 0)
        Me.tlpCycle.Name = "tlpCycle"
        'chkFillErrMapData
        resources.ApplyResources(Me.chkFillErrMapData, "chkFillErrMapData")
        Me.chkFillErrMapData.Name = "chkFillErrMapData"
        Me.chkFillErrMapData.UseVisualStyleBackColor = True
        'txtCycles
        resources.ApplyResources(Me.txtCycles, "txtCycles")
        Me.txtCycles.Name = "txtCycles"
        'lblCycle
        resources.ApplyResources(Me.lblCycle, "lblCycle")
        Me.lblCycle.Name = "lblCycle"
        'llabBackErrM
        resources.ApplyResources(Me.llabBackErrM, "llabBackErrM")
        Me.llabBackErrM.BackColor = System.Drawing.SystemColors.Control
        Me.llabBackErrM.LinkColor = System.Drawing.Color.DarkBlue
        Me.llabBackErrM.Name = "llabBackErrM"
        Me.llabBackErrM.TabStop = True
        'tmrPeriod
        Me.tmrPeriod.Interval = 2500
        'tmr4Sec
        Me.tmr4Sec.Interval = 4000
        'timerPPmodeDwellTime
        Me.timerPPmodeDwellTime.Interval = 30
        'TrialRun
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.gbCalibr)
        Me.Controls.Add(Me.gbMotion)
        Me.Controls.Add(Me.gbMonitor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TrialRun"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.gbMonitor.ResumeLayout(False)
        Me.tlpMonitor.ResumeLayout(False)
        Me.tlpMonitor.PerformLayout()
        Me.gbMotion.ResumeLayout(False)
        Me.tlpTopRight.ResumeLayout(False)
        Me.pnlTrigger.ResumeLayout(False)
        Me.tlpTopLeft.ResumeLayout(False)
        Me.tlpTopLeft.PerformLayout()
        Me.tcMode.ResumeLayout(False)
        Me.tpDirectPos.ResumeLayout(False)
        Me.tlpDP.ResumeLayout(False)
        Me.tlpDP.PerformLayout()
        Me.tpDirectVel.ResumeLayout(False)
        Me.tlpDV.ResumeLayout(False)
        Me.tlpDV.PerformLayout()
        Me.tpDirectCur.ResumeLayout(False)
        Me.tlpDC.ResumeLayout(False)
        Me.tlpDC.PerformLayout()
        Me.tpProfilePos.ResumeLayout(False)
        Me.tpProfilePos.PerformLayout()
        Me.gbPPRepeat.ResumeLayout(False)
        Me.gbPPRepeat.PerformLayout()
        Me.tlpPP.ResumeLayout(False)
        Me.tlpPP.PerformLayout()
        Me.gbPPMoveRelative.ResumeLayout(False)
        Me.gbPPMoveRelative.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbPPMoveAbsolute.ResumeLayout(False)
        Me.gbPPMoveAbsolute.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tpProfileVel.ResumeLayout(False)
        Me.tlpPV.ResumeLayout(False)
        Me.tlpPV.PerformLayout()
        Me.tpProfileCur.ResumeLayout(False)
        Me.tlpPC.ResumeLayout(False)
        Me.tlpPC.PerformLayout()
        Me.tpUnsupport.ResumeLayout(False)
        Me.tpUnsupport.PerformLayout()
        Me.gbCalibr.ResumeLayout(False)
        Me.tlpCalM1.ResumeLayout(False)
        Me.tlpCalbData.ResumeLayout(False)
        Me.tlpCalbData.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlCaliPict.ResumeLayout(False)
        Me.pnlCaliPict.PerformLayout()
        Me.tlpCycle.ResumeLayout(False)
        Me.tlpCycle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
