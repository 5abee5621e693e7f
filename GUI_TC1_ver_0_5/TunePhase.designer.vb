Partial Class TunePhase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TunePhase))
        Me.chkHallCommu = New System.Windows.Forms.CheckBox()
        Me.chkHallContChk = New System.Windows.Forms.CheckBox()
        Me.gbPhaseFind = New System.Windows.Forms.GroupBox()
        Me.tcMode = New System.Windows.Forms.TabControl()
        Me.tpFZ = New System.Windows.Forms.TabPage()
        Me.tlpPZ = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPhaseFindTestTime = New System.Windows.Forms.TextBox()
        Me.lblPhaseFindTestCurrentUnit = New System.Windows.Forms.Label()
        Me.lblPhaseFindTestCurrent = New System.Windows.Forms.Label()
        Me.lblPhaseFindTestTime = New System.Windows.Forms.Label()
        Me.lblPhaseFindTestTimeUnit = New System.Windows.Forms.Label()
        Me.txtPhaseFindTestCurrent = New System.Windows.Forms.TextBox()
        Me.chkWait = New System.Windows.Forms.CheckBox()
        Me.tpHall = New System.Windows.Forms.TabPage()
        Me.tpAbs = New System.Windows.Forms.TabPage()
        Me.tlpAbsEnc = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTWAAbsEncSTZeroOffset = New System.Windows.Forms.Label()
        Me.txtTWAAbsEncSTZeroOffset = New System.Windows.Forms.TextBox()
        Me.tpSinCos = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSinCosOffset = New System.Windows.Forms.Label()
        Me.txtSinCosOffset = New System.Windows.Forms.TextBox()
        Me.lblSinCosRatio = New System.Windows.Forms.Label()
        Me.txtSinCosRatio = New System.Windows.Forms.TextBox()
        Me.tpUnknown = New System.Windows.Forms.TabPage()
        Me.lblUnknown = New System.Windows.Forms.Label()
        Me.tlpPhaseFindMode = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPhasingMode = New System.Windows.Forms.Label()
        Me.cbbPhasingMode = New System.Windows.Forms.ComboBox()
        Me.pnlPhaseFind = New System.Windows.Forms.Panel()
        Me.btnStartPhaseFind = New System.Windows.Forms.Button()
        Me.btnCancelPhaseFind = New System.Windows.Forms.Button()
        Me.pbPhaseFind = New Framework.Controls.XpProgressBar()
        Me.chkAutoPhase = New System.Windows.Forms.CheckBox()
        Me.gbAutoPhase = New System.Windows.Forms.GroupBox()
        Me.chkRotaryPolepitch = New System.Windows.Forms.CheckBox()
        Me.pnlAutoPhase = New System.Windows.Forms.Panel()
        Me.btnStartAutoPhase = New System.Windows.Forms.Button()
        Me.btnCancelAutoPhase = New System.Windows.Forms.Button()
        Me.tlpHallcode = New System.Windows.Forms.TableLayoutPanel()
        Me.lblHA = New System.Windows.Forms.Label()
        Me.lblHCLight = New System.Windows.Forms.Label()
        Me.lblHBLight = New System.Windows.Forms.Label()
        Me.lblHC = New System.Windows.Forms.Label()
        Me.lblHB = New System.Windows.Forms.Label()
        Me.lblHALight = New System.Windows.Forms.Label()
        Me.pbAutoPhase = New Framework.Controls.XpProgressBar()
        Me.tlpAP = New System.Windows.Forms.TableLayoutPanel()
        Me.lblThetaSweepVelocityUnit = New System.Windows.Forms.Label()
        Me.txtThetaSweepVelocity = New System.Windows.Forms.TextBox()
        Me.lblThetaSweepVelocity = New System.Windows.Forms.Label()
        Me.lblAutoPhaseTestTimeUnit = New System.Windows.Forms.Label()
        Me.lblAutoPhaseTestCurrentUnit = New System.Windows.Forms.Label()
        Me.lblAutoPhaseTestTime = New System.Windows.Forms.Label()
        Me.lblAutoPhaseTestCurrent = New System.Windows.Forms.Label()
        Me.txtAutoPhaseTestTime = New System.Windows.Forms.TextBox()
        Me.txtAutoPhaseTestCurrent = New System.Windows.Forms.TextBox()
        Me.lblCycleMargin = New System.Windows.Forms.Label()
        Me.txtCycleMargin = New System.Windows.Forms.TextBox()
        Me.lblCycleMarginUnit = New System.Windows.Forms.Label()
        Me.lblActualPolePitchCycle = New System.Windows.Forms.Label()
        Me.txtActualPolePitchCycle = New System.Windows.Forms.TextBox()
        Me.chkSwap = New System.Windows.Forms.CheckBox()
        Me.gbHallHexagon = New System.Windows.Forms.GroupBox()
        Me.txtH46 = New System.Windows.Forms.TextBox()
        Me.txtH64 = New System.Windows.Forms.TextBox()
        Me.txtH44 = New System.Windows.Forms.TextBox()
        Me.txtH54 = New System.Windows.Forms.TextBox()
        Me.txtH45 = New System.Windows.Forms.TextBox()
        Me.txtH55 = New System.Windows.Forms.TextBox()
        Me.txtH15 = New System.Windows.Forms.TextBox()
        Me.txtH51 = New System.Windows.Forms.TextBox()
        Me.txtH66 = New System.Windows.Forms.TextBox()
        Me.txtH62 = New System.Windows.Forms.TextBox()
        Me.txtH26 = New System.Windows.Forms.TextBox()
        Me.txtH22 = New System.Windows.Forms.TextBox()
        Me.txtH23 = New System.Windows.Forms.TextBox()
        Me.txtH32 = New System.Windows.Forms.TextBox()
        Me.txtH33 = New System.Windows.Forms.TextBox()
        Me.txtH31 = New System.Windows.Forms.TextBox()
        Me.txtH13 = New System.Windows.Forms.TextBox()
        Me.txtH11 = New System.Windows.Forms.TextBox()
        Me.pbHexagon = New System.Windows.Forms.PictureBox()
        Me.tcHall = New System.Windows.Forms.TabControl()
        Me.tpHallTable = New System.Windows.Forms.TabPage()
        Me.tpHallCheck = New System.Windows.Forms.TabPage()
        Me.pnlPlot = New System.Windows.Forms.Panel()
        Me.tlpManualBar = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAutoSearchEdge = New System.Windows.Forms.Button()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.lblManual = New System.Windows.Forms.Label()
        Me.lblManualXValueUnit = New System.Windows.Forms.Label()
        Me.txtManualXValue = New System.Windows.Forms.TextBox()
        Me.lblManualXValue = New System.Windows.Forms.Label()
        Me.btnManualStop = New System.Windows.Forms.Button()
        Me.btnManualStart = New System.Windows.Forms.Button()
        Me.btnAutoApplyEdge = New System.Windows.Forms.Button()
        Me.gbPhaseFind.SuspendLayout()
        Me.tcMode.SuspendLayout()
        Me.tpFZ.SuspendLayout()
        Me.tlpPZ.SuspendLayout()
        Me.tpHall.SuspendLayout()
        Me.tpAbs.SuspendLayout()
        Me.tlpAbsEnc.SuspendLayout()
        Me.tpSinCos.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tpUnknown.SuspendLayout()
        Me.tlpPhaseFindMode.SuspendLayout()
        Me.pnlPhaseFind.SuspendLayout()
        Me.gbAutoPhase.SuspendLayout()
        Me.pnlAutoPhase.SuspendLayout()
        Me.tlpHallcode.SuspendLayout()
        Me.tlpAP.SuspendLayout()
        Me.gbHallHexagon.SuspendLayout()
        CType(Me.pbHexagon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcHall.SuspendLayout()
        Me.tpHallTable.SuspendLayout()
        Me.tpHallCheck.SuspendLayout()
        Me.tlpManualBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkHallCommu
        '
        resources.ApplyResources(Me.chkHallCommu, "chkHallCommu")
        Me.chkHallCommu.ForeColor = System.Drawing.Color.White
        Me.chkHallCommu.Name = "chkHallCommu"
        Me.chkHallCommu.UseVisualStyleBackColor = True
        '
        'chkHallContChk
        '
        resources.ApplyResources(Me.chkHallContChk, "chkHallContChk")
        Me.chkHallContChk.ForeColor = System.Drawing.Color.White
        Me.chkHallContChk.Name = "chkHallContChk"
        Me.chkHallContChk.UseVisualStyleBackColor = True
        '
        'gbPhaseFind
        '
        Me.gbPhaseFind.Controls.Add(Me.tcMode)
        Me.gbPhaseFind.Controls.Add(Me.tlpPhaseFindMode)
        Me.gbPhaseFind.Controls.Add(Me.pnlPhaseFind)
        Me.gbPhaseFind.Controls.Add(Me.pbPhaseFind)
        resources.ApplyResources(Me.gbPhaseFind, "gbPhaseFind")
        Me.gbPhaseFind.ForeColor = System.Drawing.Color.White
        Me.gbPhaseFind.Name = "gbPhaseFind"
        Me.gbPhaseFind.TabStop = False
        '
        'tcMode
        '
        Me.tcMode.Controls.Add(Me.tpFZ)
        Me.tcMode.Controls.Add(Me.tpHall)
        Me.tcMode.Controls.Add(Me.tpAbs)
        Me.tcMode.Controls.Add(Me.tpSinCos)
        Me.tcMode.Controls.Add(Me.tpUnknown)
        resources.ApplyResources(Me.tcMode, "tcMode")
        Me.tcMode.Name = "tcMode"
        Me.tcMode.SelectedIndex = 0
        '
        'tpFZ
        '
        Me.tpFZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpFZ.Controls.Add(Me.tlpPZ)
        Me.tpFZ.Controls.Add(Me.chkWait)
        resources.ApplyResources(Me.tpFZ, "tpFZ")
        Me.tpFZ.Name = "tpFZ"
        '
        'tlpPZ
        '
        resources.ApplyResources(Me.tlpPZ, "tlpPZ")
        Me.tlpPZ.Controls.Add(Me.txtPhaseFindTestTime, 1, 1)
        Me.tlpPZ.Controls.Add(Me.lblPhaseFindTestCurrentUnit, 2, 0)
        Me.tlpPZ.Controls.Add(Me.lblPhaseFindTestCurrent, 0, 0)
        Me.tlpPZ.Controls.Add(Me.lblPhaseFindTestTime, 0, 1)
        Me.tlpPZ.Controls.Add(Me.lblPhaseFindTestTimeUnit, 2, 1)
        Me.tlpPZ.Controls.Add(Me.txtPhaseFindTestCurrent, 1, 0)
        Me.tlpPZ.ForeColor = System.Drawing.Color.White
        Me.tlpPZ.Name = "tlpPZ"
        '
        'txtPhaseFindTestTime
        '
        resources.ApplyResources(Me.txtPhaseFindTestTime, "txtPhaseFindTestTime")
        Me.txtPhaseFindTestTime.Name = "txtPhaseFindTestTime"
        '
        'lblPhaseFindTestCurrentUnit
        '
        resources.ApplyResources(Me.lblPhaseFindTestCurrentUnit, "lblPhaseFindTestCurrentUnit")
        Me.lblPhaseFindTestCurrentUnit.Name = "lblPhaseFindTestCurrentUnit"
        '
        'lblPhaseFindTestCurrent
        '
        resources.ApplyResources(Me.lblPhaseFindTestCurrent, "lblPhaseFindTestCurrent")
        Me.lblPhaseFindTestCurrent.Name = "lblPhaseFindTestCurrent"
        '
        'lblPhaseFindTestTime
        '
        resources.ApplyResources(Me.lblPhaseFindTestTime, "lblPhaseFindTestTime")
        Me.lblPhaseFindTestTime.Name = "lblPhaseFindTestTime"
        '
        'lblPhaseFindTestTimeUnit
        '
        resources.ApplyResources(Me.lblPhaseFindTestTimeUnit, "lblPhaseFindTestTimeUnit")
        Me.lblPhaseFindTestTimeUnit.Name = "lblPhaseFindTestTimeUnit"
        '
        'txtPhaseFindTestCurrent
        '
        resources.ApplyResources(Me.txtPhaseFindTestCurrent, "txtPhaseFindTestCurrent")
        Me.txtPhaseFindTestCurrent.Name = "txtPhaseFindTestCurrent"
        '
        'chkWait
        '
        resources.ApplyResources(Me.chkWait, "chkWait")
        Me.chkWait.ForeColor = System.Drawing.Color.White
        Me.chkWait.Name = "chkWait"
        Me.chkWait.UseVisualStyleBackColor = True
        '
        'tpHall
        '
        Me.tpHall.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpHall.Controls.Add(Me.chkHallContChk)
        Me.tpHall.Controls.Add(Me.chkHallCommu)
        resources.ApplyResources(Me.tpHall, "tpHall")
        Me.tpHall.Name = "tpHall"
        '
        'tpAbs
        '
        Me.tpAbs.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAbs.Controls.Add(Me.tlpAbsEnc)
        resources.ApplyResources(Me.tpAbs, "tpAbs")
        Me.tpAbs.Name = "tpAbs"
        '
        'tlpAbsEnc
        '
        resources.ApplyResources(Me.tlpAbsEnc, "tlpAbsEnc")
        Me.tlpAbsEnc.Controls.Add(Me.lblTWAAbsEncSTZeroOffset, 0, 0)
        Me.tlpAbsEnc.Controls.Add(Me.txtTWAAbsEncSTZeroOffset, 1, 0)
        Me.tlpAbsEnc.Name = "tlpAbsEnc"
        '
        'lblTWAAbsEncSTZeroOffset
        '
        resources.ApplyResources(Me.lblTWAAbsEncSTZeroOffset, "lblTWAAbsEncSTZeroOffset")
        Me.lblTWAAbsEncSTZeroOffset.ForeColor = System.Drawing.Color.White
        Me.lblTWAAbsEncSTZeroOffset.Name = "lblTWAAbsEncSTZeroOffset"
        '
        'txtTWAAbsEncSTZeroOffset
        '
        resources.ApplyResources(Me.txtTWAAbsEncSTZeroOffset, "txtTWAAbsEncSTZeroOffset")
        Me.txtTWAAbsEncSTZeroOffset.Name = "txtTWAAbsEncSTZeroOffset"
        '
        'tpSinCos
        '
        Me.tpSinCos.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpSinCos.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.tpSinCos, "tpSinCos")
        Me.tpSinCos.Name = "tpSinCos"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblSinCosOffset, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSinCosOffset, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSinCosRatio, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSinCosRatio, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblSinCosOffset
        '
        resources.ApplyResources(Me.lblSinCosOffset, "lblSinCosOffset")
        Me.lblSinCosOffset.ForeColor = System.Drawing.Color.White
        Me.lblSinCosOffset.Name = "lblSinCosOffset"
        '
        'txtSinCosOffset
        '
        resources.ApplyResources(Me.txtSinCosOffset, "txtSinCosOffset")
        Me.txtSinCosOffset.Name = "txtSinCosOffset"
        '
        'lblSinCosRatio
        '
        resources.ApplyResources(Me.lblSinCosRatio, "lblSinCosRatio")
        Me.lblSinCosRatio.ForeColor = System.Drawing.Color.White
        Me.lblSinCosRatio.Name = "lblSinCosRatio"
        '
        'txtSinCosRatio
        '
        resources.ApplyResources(Me.txtSinCosRatio, "txtSinCosRatio")
        Me.txtSinCosRatio.Name = "txtSinCosRatio"
        '
        'tpUnknown
        '
        Me.tpUnknown.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpUnknown.Controls.Add(Me.lblUnknown)
        resources.ApplyResources(Me.tpUnknown, "tpUnknown")
        Me.tpUnknown.Name = "tpUnknown"
        '
        'lblUnknown
        '
        resources.ApplyResources(Me.lblUnknown, "lblUnknown")
        Me.lblUnknown.ForeColor = System.Drawing.Color.Brown
        Me.lblUnknown.Name = "lblUnknown"
        '
        'tlpPhaseFindMode
        '
        resources.ApplyResources(Me.tlpPhaseFindMode, "tlpPhaseFindMode")
        Me.tlpPhaseFindMode.Controls.Add(Me.lblPhasingMode, 0, 0)
        Me.tlpPhaseFindMode.Controls.Add(Me.cbbPhasingMode, 1, 0)
        Me.tlpPhaseFindMode.Name = "tlpPhaseFindMode"
        '
        'lblPhasingMode
        '
        resources.ApplyResources(Me.lblPhasingMode, "lblPhasingMode")
        Me.lblPhasingMode.ForeColor = System.Drawing.Color.White
        Me.lblPhasingMode.Name = "lblPhasingMode"
        '
        'cbbPhasingMode
        '
        resources.ApplyResources(Me.cbbPhasingMode, "cbbPhasingMode")
        Me.cbbPhasingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbPhasingMode.FormattingEnabled = True
        Me.cbbPhasingMode.Items.AddRange(New Object() {resources.GetString("cbbPhasingMode.Items"), resources.GetString("cbbPhasingMode.Items1"), resources.GetString("cbbPhasingMode.Items2")})
        Me.cbbPhasingMode.Name = "cbbPhasingMode"
        '
        'pnlPhaseFind
        '
        Me.pnlPhaseFind.Controls.Add(Me.btnStartPhaseFind)
        Me.pnlPhaseFind.Controls.Add(Me.btnCancelPhaseFind)
        resources.ApplyResources(Me.pnlPhaseFind, "pnlPhaseFind")
        Me.pnlPhaseFind.Name = "pnlPhaseFind"
        '
        'btnStartPhaseFind
        '
        resources.ApplyResources(Me.btnStartPhaseFind, "btnStartPhaseFind")
        Me.btnStartPhaseFind.ForeColor = System.Drawing.Color.Black
        Me.btnStartPhaseFind.Name = "btnStartPhaseFind"
        Me.btnStartPhaseFind.Tag = "2"
        Me.btnStartPhaseFind.UseVisualStyleBackColor = True
        '
        'btnCancelPhaseFind
        '
        resources.ApplyResources(Me.btnCancelPhaseFind, "btnCancelPhaseFind")
        Me.btnCancelPhaseFind.ForeColor = System.Drawing.Color.Black
        Me.btnCancelPhaseFind.Name = "btnCancelPhaseFind"
        Me.btnCancelPhaseFind.Tag = "3"
        Me.btnCancelPhaseFind.UseVisualStyleBackColor = True
        '
        'pbPhaseFind
        '
        Me.pbPhaseFind.BackColor = System.Drawing.Color.DimGray
        Me.pbPhaseFind.ColorBackGround = System.Drawing.Color.Gray
        Me.pbPhaseFind.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbPhaseFind.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbPhaseFind.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbPhaseFind, "pbPhaseFind")
        Me.pbPhaseFind.ForeColor = System.Drawing.Color.White
        Me.pbPhaseFind.Name = "pbPhaseFind"
        Me.pbPhaseFind.Position = 0
        Me.pbPhaseFind.PositionMax = 100
        Me.pbPhaseFind.PositionMin = 0
        Me.pbPhaseFind.SteepDistance = CType(0, Byte)
        Me.pbPhaseFind.SteepWidth = CType(1, Byte)
        Me.pbPhaseFind.TextShadow = False
        '
        'chkAutoPhase
        '
        resources.ApplyResources(Me.chkAutoPhase, "chkAutoPhase")
        Me.chkAutoPhase.ForeColor = System.Drawing.Color.White
        Me.chkAutoPhase.Name = "chkAutoPhase"
        Me.chkAutoPhase.UseVisualStyleBackColor = True
        '
        'gbAutoPhase
        '
        Me.gbAutoPhase.Controls.Add(Me.chkRotaryPolepitch)
        Me.gbAutoPhase.Controls.Add(Me.pnlAutoPhase)
        Me.gbAutoPhase.Controls.Add(Me.tlpHallcode)
        Me.gbAutoPhase.Controls.Add(Me.pbAutoPhase)
        Me.gbAutoPhase.Controls.Add(Me.tlpAP)
        resources.ApplyResources(Me.gbAutoPhase, "gbAutoPhase")
        Me.gbAutoPhase.ForeColor = System.Drawing.Color.White
        Me.gbAutoPhase.Name = "gbAutoPhase"
        Me.gbAutoPhase.TabStop = False
        '
        'chkRotaryPolepitch
        '
        resources.ApplyResources(Me.chkRotaryPolepitch, "chkRotaryPolepitch")
        Me.chkRotaryPolepitch.ForeColor = System.Drawing.Color.White
        Me.chkRotaryPolepitch.Name = "chkRotaryPolepitch"
        Me.chkRotaryPolepitch.UseVisualStyleBackColor = True
        '
        'pnlAutoPhase
        '
        Me.pnlAutoPhase.Controls.Add(Me.btnStartAutoPhase)
        Me.pnlAutoPhase.Controls.Add(Me.btnCancelAutoPhase)
        resources.ApplyResources(Me.pnlAutoPhase, "pnlAutoPhase")
        Me.pnlAutoPhase.Name = "pnlAutoPhase"
        '
        'btnStartAutoPhase
        '
        resources.ApplyResources(Me.btnStartAutoPhase, "btnStartAutoPhase")
        Me.btnStartAutoPhase.ForeColor = System.Drawing.Color.Black
        Me.btnStartAutoPhase.Name = "btnStartAutoPhase"
        Me.btnStartAutoPhase.Tag = "0"
        Me.btnStartAutoPhase.UseVisualStyleBackColor = True
        '
        'btnCancelAutoPhase
        '
        resources.ApplyResources(Me.btnCancelAutoPhase, "btnCancelAutoPhase")
        Me.btnCancelAutoPhase.ForeColor = System.Drawing.Color.Black
        Me.btnCancelAutoPhase.Name = "btnCancelAutoPhase"
        Me.btnCancelAutoPhase.Tag = "1"
        Me.btnCancelAutoPhase.UseVisualStyleBackColor = True
        '
        'tlpHallcode
        '
        resources.ApplyResources(Me.tlpHallcode, "tlpHallcode")
        Me.tlpHallcode.Controls.Add(Me.lblHA, 0, 0)
        Me.tlpHallcode.Controls.Add(Me.lblHCLight, 2, 1)
        Me.tlpHallcode.Controls.Add(Me.lblHBLight, 1, 1)
        Me.tlpHallcode.Controls.Add(Me.lblHC, 2, 0)
        Me.tlpHallcode.Controls.Add(Me.lblHB, 1, 0)
        Me.tlpHallcode.Controls.Add(Me.lblHALight, 0, 1)
        Me.tlpHallcode.Name = "tlpHallcode"
        '
        'lblHA
        '
        resources.ApplyResources(Me.lblHA, "lblHA")
        Me.lblHA.Name = "lblHA"
        '
        'lblHCLight
        '
        resources.ApplyResources(Me.lblHCLight, "lblHCLight")
        Me.lblHCLight.ForeColor = System.Drawing.Color.Red
        Me.lblHCLight.Name = "lblHCLight"
        '
        'lblHBLight
        '
        resources.ApplyResources(Me.lblHBLight, "lblHBLight")
        Me.lblHBLight.ForeColor = System.Drawing.Color.Red
        Me.lblHBLight.Name = "lblHBLight"
        '
        'lblHC
        '
        resources.ApplyResources(Me.lblHC, "lblHC")
        Me.lblHC.Name = "lblHC"
        '
        'lblHB
        '
        resources.ApplyResources(Me.lblHB, "lblHB")
        Me.lblHB.Name = "lblHB"
        '
        'lblHALight
        '
        resources.ApplyResources(Me.lblHALight, "lblHALight")
        Me.lblHALight.ForeColor = System.Drawing.Color.Red
        Me.lblHALight.Name = "lblHALight"
        '
        'pbAutoPhase
        '
        Me.pbAutoPhase.BackColor = System.Drawing.Color.DimGray
        Me.pbAutoPhase.ColorBackGround = System.Drawing.Color.Gray
        Me.pbAutoPhase.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbAutoPhase.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbAutoPhase.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbAutoPhase, "pbAutoPhase")
        Me.pbAutoPhase.ForeColor = System.Drawing.Color.White
        Me.pbAutoPhase.Name = "pbAutoPhase"
        Me.pbAutoPhase.Position = 0
        Me.pbAutoPhase.PositionMax = 100
        Me.pbAutoPhase.PositionMin = 0
        Me.pbAutoPhase.SteepDistance = CType(0, Byte)
        Me.pbAutoPhase.SteepWidth = CType(1, Byte)
        Me.pbAutoPhase.TextShadow = False
        '
        'tlpAP
        '
        resources.ApplyResources(Me.tlpAP, "tlpAP")
        Me.tlpAP.Controls.Add(Me.lblThetaSweepVelocityUnit, 2, 3)
        Me.tlpAP.Controls.Add(Me.txtThetaSweepVelocity, 1, 3)
        Me.tlpAP.Controls.Add(Me.lblThetaSweepVelocity, 0, 3)
        Me.tlpAP.Controls.Add(Me.lblAutoPhaseTestTimeUnit, 2, 1)
        Me.tlpAP.Controls.Add(Me.lblAutoPhaseTestCurrentUnit, 2, 0)
        Me.tlpAP.Controls.Add(Me.lblAutoPhaseTestTime, 0, 1)
        Me.tlpAP.Controls.Add(Me.lblAutoPhaseTestCurrent, 0, 0)
        Me.tlpAP.Controls.Add(Me.txtAutoPhaseTestTime, 1, 1)
        Me.tlpAP.Controls.Add(Me.txtAutoPhaseTestCurrent, 1, 0)
        Me.tlpAP.Controls.Add(Me.lblCycleMargin, 0, 2)
        Me.tlpAP.Controls.Add(Me.txtCycleMargin, 1, 2)
        Me.tlpAP.Controls.Add(Me.lblCycleMarginUnit, 2, 2)
        Me.tlpAP.Controls.Add(Me.lblActualPolePitchCycle, 0, 4)
        Me.tlpAP.Controls.Add(Me.txtActualPolePitchCycle, 1, 4)
        Me.tlpAP.ForeColor = System.Drawing.Color.White
        Me.tlpAP.Name = "tlpAP"
        '
        'lblThetaSweepVelocityUnit
        '
        resources.ApplyResources(Me.lblThetaSweepVelocityUnit, "lblThetaSweepVelocityUnit")
        Me.lblThetaSweepVelocityUnit.Name = "lblThetaSweepVelocityUnit"
        '
        'txtThetaSweepVelocity
        '
        resources.ApplyResources(Me.txtThetaSweepVelocity, "txtThetaSweepVelocity")
        Me.txtThetaSweepVelocity.Name = "txtThetaSweepVelocity"
        '
        'lblThetaSweepVelocity
        '
        resources.ApplyResources(Me.lblThetaSweepVelocity, "lblThetaSweepVelocity")
        Me.lblThetaSweepVelocity.Name = "lblThetaSweepVelocity"
        '
        'lblAutoPhaseTestTimeUnit
        '
        resources.ApplyResources(Me.lblAutoPhaseTestTimeUnit, "lblAutoPhaseTestTimeUnit")
        Me.lblAutoPhaseTestTimeUnit.Name = "lblAutoPhaseTestTimeUnit"
        '
        'lblAutoPhaseTestCurrentUnit
        '
        resources.ApplyResources(Me.lblAutoPhaseTestCurrentUnit, "lblAutoPhaseTestCurrentUnit")
        Me.lblAutoPhaseTestCurrentUnit.Name = "lblAutoPhaseTestCurrentUnit"
        '
        'lblAutoPhaseTestTime
        '
        resources.ApplyResources(Me.lblAutoPhaseTestTime, "lblAutoPhaseTestTime")
        Me.lblAutoPhaseTestTime.Name = "lblAutoPhaseTestTime"
        '
        'lblAutoPhaseTestCurrent
        '
        resources.ApplyResources(Me.lblAutoPhaseTestCurrent, "lblAutoPhaseTestCurrent")
        Me.lblAutoPhaseTestCurrent.Name = "lblAutoPhaseTestCurrent"
        '
        'txtAutoPhaseTestTime
        '
        resources.ApplyResources(Me.txtAutoPhaseTestTime, "txtAutoPhaseTestTime")
        Me.txtAutoPhaseTestTime.Name = "txtAutoPhaseTestTime"
        '
        'txtAutoPhaseTestCurrent
        '
        resources.ApplyResources(Me.txtAutoPhaseTestCurrent, "txtAutoPhaseTestCurrent")
        Me.txtAutoPhaseTestCurrent.Name = "txtAutoPhaseTestCurrent"
        '
        'lblCycleMargin
        '
        resources.ApplyResources(Me.lblCycleMargin, "lblCycleMargin")
        Me.lblCycleMargin.Name = "lblCycleMargin"
        '
        'txtCycleMargin
        '
        resources.ApplyResources(Me.txtCycleMargin, "txtCycleMargin")
        Me.txtCycleMargin.Name = "txtCycleMargin"
        '
        'lblCycleMarginUnit
        '
        resources.ApplyResources(Me.lblCycleMarginUnit, "lblCycleMarginUnit")
        Me.lblCycleMarginUnit.Name = "lblCycleMarginUnit"
        '
        'lblActualPolePitchCycle
        '
        resources.ApplyResources(Me.lblActualPolePitchCycle, "lblActualPolePitchCycle")
        Me.lblActualPolePitchCycle.Name = "lblActualPolePitchCycle"
        '
        'txtActualPolePitchCycle
        '
        resources.ApplyResources(Me.txtActualPolePitchCycle, "txtActualPolePitchCycle")
        Me.txtActualPolePitchCycle.Name = "txtActualPolePitchCycle"
        '
        'chkSwap
        '
        resources.ApplyResources(Me.chkSwap, "chkSwap")
        Me.chkSwap.ForeColor = System.Drawing.Color.White
        Me.chkSwap.Name = "chkSwap"
        Me.chkSwap.UseVisualStyleBackColor = True
        '
        'gbHallHexagon
        '
        Me.gbHallHexagon.BackColor = System.Drawing.Color.Transparent
        Me.gbHallHexagon.Controls.Add(Me.txtH46)
        Me.gbHallHexagon.Controls.Add(Me.txtH64)
        Me.gbHallHexagon.Controls.Add(Me.txtH44)
        Me.gbHallHexagon.Controls.Add(Me.txtH54)
        Me.gbHallHexagon.Controls.Add(Me.txtH45)
        Me.gbHallHexagon.Controls.Add(Me.txtH55)
        Me.gbHallHexagon.Controls.Add(Me.txtH15)
        Me.gbHallHexagon.Controls.Add(Me.txtH51)
        Me.gbHallHexagon.Controls.Add(Me.txtH66)
        Me.gbHallHexagon.Controls.Add(Me.txtH62)
        Me.gbHallHexagon.Controls.Add(Me.txtH26)
        Me.gbHallHexagon.Controls.Add(Me.txtH22)
        Me.gbHallHexagon.Controls.Add(Me.txtH23)
        Me.gbHallHexagon.Controls.Add(Me.txtH32)
        Me.gbHallHexagon.Controls.Add(Me.txtH33)
        Me.gbHallHexagon.Controls.Add(Me.txtH31)
        Me.gbHallHexagon.Controls.Add(Me.txtH13)
        Me.gbHallHexagon.Controls.Add(Me.txtH11)
        Me.gbHallHexagon.Controls.Add(Me.pbHexagon)
        resources.ApplyResources(Me.gbHallHexagon, "gbHallHexagon")
        Me.gbHallHexagon.Name = "gbHallHexagon"
        Me.gbHallHexagon.TabStop = False
        '
        'txtH46
        '
        resources.ApplyResources(Me.txtH46, "txtH46")
        Me.txtH46.Name = "txtH46"
        Me.txtH46.Tag = "38,52"
        '
        'txtH64
        '
        resources.ApplyResources(Me.txtH64, "txtH64")
        Me.txtH64.Name = "txtH64"
        Me.txtH64.Tag = "52"
        '
        'txtH44
        '
        resources.ApplyResources(Me.txtH44, "txtH44")
        Me.txtH44.Name = "txtH44"
        Me.txtH44.Tag = "36"
        '
        'txtH54
        '
        resources.ApplyResources(Me.txtH54, "txtH54")
        Me.txtH54.Name = "txtH54"
        Me.txtH54.Tag = "44,37"
        '
        'txtH45
        '
        resources.ApplyResources(Me.txtH45, "txtH45")
        Me.txtH45.Name = "txtH45"
        Me.txtH45.Tag = "37"
        '
        'txtH55
        '
        resources.ApplyResources(Me.txtH55, "txtH55")
        Me.txtH55.Name = "txtH55"
        Me.txtH55.Tag = "45"
        '
        'txtH15
        '
        resources.ApplyResources(Me.txtH15, "txtH15")
        Me.txtH15.Name = "txtH15"
        Me.txtH15.Tag = "13,41"
        '
        'txtH51
        '
        resources.ApplyResources(Me.txtH51, "txtH51")
        Me.txtH51.Name = "txtH51"
        Me.txtH51.Tag = "41"
        '
        'txtH66
        '
        resources.ApplyResources(Me.txtH66, "txtH66")
        Me.txtH66.Name = "txtH66"
        Me.txtH66.Tag = "54"
        '
        'txtH62
        '
        resources.ApplyResources(Me.txtH62, "txtH62")
        Me.txtH62.Name = "txtH62"
        Me.txtH62.Tag = "50,22"
        '
        'txtH26
        '
        resources.ApplyResources(Me.txtH26, "txtH26")
        Me.txtH26.Name = "txtH26"
        Me.txtH26.Tag = "22"
        '
        'txtH22
        '
        resources.ApplyResources(Me.txtH22, "txtH22")
        Me.txtH22.Name = "txtH22"
        Me.txtH22.Tag = "18"
        '
        'txtH23
        '
        resources.ApplyResources(Me.txtH23, "txtH23")
        Me.txtH23.Name = "txtH23"
        Me.txtH23.Tag = "19,26"
        '
        'txtH32
        '
        resources.ApplyResources(Me.txtH32, "txtH32")
        Me.txtH32.Name = "txtH32"
        Me.txtH32.Tag = "26"
        '
        'txtH33
        '
        resources.ApplyResources(Me.txtH33, "txtH33")
        Me.txtH33.Name = "txtH33"
        Me.txtH33.Tag = "27"
        '
        'txtH31
        '
        resources.ApplyResources(Me.txtH31, "txtH31")
        Me.txtH31.Name = "txtH31"
        Me.txtH31.Tag = "25,11"
        '
        'txtH13
        '
        resources.ApplyResources(Me.txtH13, "txtH13")
        Me.txtH13.Name = "txtH13"
        Me.txtH13.Tag = "11"
        '
        'txtH11
        '
        resources.ApplyResources(Me.txtH11, "txtH11")
        Me.txtH11.Name = "txtH11"
        Me.txtH11.Tag = "9"
        '
        'pbHexagon
        '
        Me.pbHexagon.Image = My.Resources.Resources.TunePhaseHall
        resources.ApplyResources(Me.pbHexagon, "pbHexagon")
        Me.pbHexagon.Name = "pbHexagon"
        Me.pbHexagon.TabStop = False
        '
        'tcHall
        '
        Me.tcHall.Controls.Add(Me.tpHallTable)
        Me.tcHall.Controls.Add(Me.tpHallCheck)
        resources.ApplyResources(Me.tcHall, "tcHall")
        Me.tcHall.Name = "tcHall"
        Me.tcHall.SelectedIndex = 0
        '
        'tpHallTable
        '
        Me.tpHallTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpHallTable.Controls.Add(Me.gbHallHexagon)
        resources.ApplyResources(Me.tpHallTable, "tpHallTable")
        Me.tpHallTable.Name = "tpHallTable"
        '
        'tpHallCheck
        '
        Me.tpHallCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpHallCheck.Controls.Add(Me.pnlPlot)
        Me.tpHallCheck.Controls.Add(Me.tlpManualBar)
        resources.ApplyResources(Me.tpHallCheck, "tpHallCheck")
        Me.tpHallCheck.Name = "tpHallCheck"
        '
        'pnlPlot
        '
        Me.pnlPlot.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.pnlPlot, "pnlPlot")
        Me.pnlPlot.Name = "pnlPlot"
        '
        'tlpManualBar
        '
        Me.tlpManualBar.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tlpManualBar, "tlpManualBar")
        Me.tlpManualBar.Controls.Add(Me.btnAutoSearchEdge, 3, 1)
        Me.tlpManualBar.Controls.Add(Me.lblAuto, 2, 1)
        Me.tlpManualBar.Controls.Add(Me.lblManual, 2, 0)
        Me.tlpManualBar.Controls.Add(Me.lblManualXValueUnit, 5, 0)
        Me.tlpManualBar.Controls.Add(Me.txtManualXValue, 4, 0)
        Me.tlpManualBar.Controls.Add(Me.lblManualXValue, 3, 0)
        Me.tlpManualBar.Controls.Add(Me.btnManualStop, 1, 0)
        Me.tlpManualBar.Controls.Add(Me.btnManualStart, 0, 0)
        Me.tlpManualBar.Controls.Add(Me.btnAutoApplyEdge, 4, 1)
        Me.tlpManualBar.Name = "tlpManualBar"
        '
        'btnAutoSearchEdge
        '
        resources.ApplyResources(Me.btnAutoSearchEdge, "btnAutoSearchEdge")
        Me.btnAutoSearchEdge.ForeColor = System.Drawing.Color.Black
        Me.btnAutoSearchEdge.Name = "btnAutoSearchEdge"
        Me.btnAutoSearchEdge.Tag = "0"
        Me.btnAutoSearchEdge.UseVisualStyleBackColor = True
        '
        'lblAuto
        '
        resources.ApplyResources(Me.lblAuto, "lblAuto")
        Me.lblAuto.ForeColor = System.Drawing.Color.White
        Me.lblAuto.Name = "lblAuto"
        '
        'lblManual
        '
        resources.ApplyResources(Me.lblManual, "lblManual")
        Me.lblManual.ForeColor = System.Drawing.Color.White
        Me.lblManual.Name = "lblManual"
        '
        'lblManualXValueUnit
        '
        resources.ApplyResources(Me.lblManualXValueUnit, "lblManualXValueUnit")
        Me.lblManualXValueUnit.ForeColor = System.Drawing.Color.White
        Me.lblManualXValueUnit.Name = "lblManualXValueUnit"
        '
        'txtManualXValue
        '
        resources.ApplyResources(Me.txtManualXValue, "txtManualXValue")
        Me.txtManualXValue.BackColor = System.Drawing.Color.Black
        Me.txtManualXValue.ForeColor = System.Drawing.Color.White
        Me.txtManualXValue.Name = "txtManualXValue"
        Me.txtManualXValue.ReadOnly = True
        '
        'lblManualXValue
        '
        resources.ApplyResources(Me.lblManualXValue, "lblManualXValue")
        Me.lblManualXValue.ForeColor = System.Drawing.Color.White
        Me.lblManualXValue.Name = "lblManualXValue"
        '
        'btnManualStop
        '
        resources.ApplyResources(Me.btnManualStop, "btnManualStop")
        Me.btnManualStop.ForeColor = System.Drawing.Color.Black
        Me.btnManualStop.Name = "btnManualStop"
        Me.btnManualStop.Tag = "0"
        Me.btnManualStop.UseVisualStyleBackColor = True
        '
        'btnManualStart
        '
        resources.ApplyResources(Me.btnManualStart, "btnManualStart")
        Me.btnManualStart.ForeColor = System.Drawing.Color.Black
        Me.btnManualStart.Name = "btnManualStart"
        Me.btnManualStart.Tag = "0"
        Me.btnManualStart.UseVisualStyleBackColor = True
        '
        'btnAutoApplyEdge
        '
        resources.ApplyResources(Me.btnAutoApplyEdge, "btnAutoApplyEdge")
        Me.btnAutoApplyEdge.ForeColor = System.Drawing.Color.Black
        Me.btnAutoApplyEdge.Name = "btnAutoApplyEdge"
        Me.btnAutoApplyEdge.Tag = "0"
        Me.btnAutoApplyEdge.UseVisualStyleBackColor = True
        '
        'TunePhase
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.tcHall)
        Me.Controls.Add(Me.chkSwap)
        Me.Controls.Add(Me.gbPhaseFind)
        Me.Controls.Add(Me.chkAutoPhase)
        Me.Controls.Add(Me.gbAutoPhase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TunePhase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.gbPhaseFind.ResumeLayout(False)
        Me.tcMode.ResumeLayout(False)
        Me.tpFZ.ResumeLayout(False)
        Me.tlpPZ.ResumeLayout(False)
        Me.tlpPZ.PerformLayout()
        Me.tpHall.ResumeLayout(False)
        Me.tpHall.PerformLayout()
        Me.tpAbs.ResumeLayout(False)
        Me.tlpAbsEnc.ResumeLayout(False)
        Me.tlpAbsEnc.PerformLayout()
        Me.tpSinCos.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tpUnknown.ResumeLayout(False)
        Me.tpUnknown.PerformLayout()
        Me.tlpPhaseFindMode.ResumeLayout(False)
        Me.tlpPhaseFindMode.PerformLayout()
        Me.pnlPhaseFind.ResumeLayout(False)
        Me.gbAutoPhase.ResumeLayout(False)
        Me.gbAutoPhase.PerformLayout()
        Me.pnlAutoPhase.ResumeLayout(False)
        Me.tlpHallcode.ResumeLayout(False)
        Me.tlpHallcode.PerformLayout()
        Me.tlpAP.ResumeLayout(False)
        Me.tlpAP.PerformLayout()
        Me.gbHallHexagon.ResumeLayout(False)
        Me.gbHallHexagon.PerformLayout()
        CType(Me.pbHexagon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcHall.ResumeLayout(False)
        Me.tpHallTable.ResumeLayout(False)
        Me.tpHallCheck.ResumeLayout(False)
        Me.tlpManualBar.ResumeLayout(False)
        Me.tlpManualBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
