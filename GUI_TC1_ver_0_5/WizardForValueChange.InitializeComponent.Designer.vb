Partial Class WizardForValueChange
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WizardForValueChange))
        Me.tcDivider = New System.Windows.Forms.TabControl()
        Me.tpMotorType = New System.Windows.Forms.TabPage()
        Me.pnlMT = New System.Windows.Forms.Panel()
        Me.btn_MT_Apply = New System.Windows.Forms.Button()
        Me.tlpMT = New System.Windows.Forms.TableLayoutPanel()
        Me.cbb_MT_NewEncoderType = New System.Windows.Forms.ComboBox()
        Me.txt_MT_CurrentEncoderType = New System.Windows.Forms.TextBox()
        Me.lbl_MT_EncoderType = New System.Windows.Forms.Label()
        Me.txt_MT_CurrentRotaryMode = New System.Windows.Forms.TextBox()
        Me.txt_MT_CurrentMT = New System.Windows.Forms.TextBox()
        Me.lbl_MT_New = New System.Windows.Forms.Label()
        Me.lbl_MT_Arrow = New System.Windows.Forms.Label()
        Me.lbl_MT_Current = New System.Windows.Forms.Label()
        Me.lbl_MT_Name = New System.Windows.Forms.Label()
        Me.cbb_MT_NewRotaryMode = New System.Windows.Forms.ComboBox()
        Me.lbl_MT_RotaryMode = New System.Windows.Forms.Label()
        Me.cbb_MT_NewMotorType = New System.Windows.Forms.ComboBox()
        Me.lbl_MT_MotorType = New System.Windows.Forms.Label()
        Me.tpFeedback = New System.Windows.Forms.TabPage()
        Me.pnlFB = New System.Windows.Forms.Panel()
        Me.pnl_FB_bottom = New System.Windows.Forms.Panel()
        Me.btn_FB_Rescale = New System.Windows.Forms.Button()
        Me.btn_FB_Apply = New System.Windows.Forms.Button()
        Me.btn_FB_Back = New System.Windows.Forms.Button()
        Me.gb_FB_top = New System.Windows.Forms.GroupBox()
        Me.cbb_FB_EncoderType = New System.Windows.Forms.ComboBox()
        Me.btn_FB_Next = New System.Windows.Forms.Button()
        Me.txt_FB_ShowNewResolution = New System.Windows.Forms.TextBox()
        Me.tc_FB_Encoder = New System.Windows.Forms.TabControl()
        Me.tpABZ = New System.Windows.Forms.TabPage()
        Me.lbl_FB_ABZpolepitchUnit = New System.Windows.Forms.Label()
        Me.txt_FB_ABZpolepitch = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ABZpolepitch = New System.Windows.Forms.Label()
        Me.lbl_FB_ABZresolutionUnit = New System.Windows.Forms.Label()
        Me.txt_FB_ABZresolution = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ABZresolution = New System.Windows.Forms.Label()
        Me.tpSinCos = New System.Windows.Forms.TabPage()
        Me.pnl_FB_SinCosResolution = New System.Windows.Forms.Panel()
        Me.lbl_FB_SinCosResolution = New System.Windows.Forms.Label()
        Me.lbl_FB_SinCosResolutionUnit = New System.Windows.Forms.Label()
        Me.txt_FB_SinCosResolution = New System.Windows.Forms.TextBox()
        Me.txt_FB_SinCosFundCycCnt = New System.Windows.Forms.TextBox()
        Me.lbl_FB_SinCosFundCycleCnt = New System.Windows.Forms.Label()
        Me.txt_FB_SinCosInterpolationFactor = New System.Windows.Forms.TextBox()
        Me.lbl_FB_SinCosInterpolationFactor = New System.Windows.Forms.Label()
        Me.tpBissC = New System.Windows.Forms.TabPage()
        Me.pnl_FB_BissResolution = New System.Windows.Forms.Panel()
        Me.lbl_FB_BissResolution = New System.Windows.Forms.Label()
        Me.lbl_FB_BissResolutionUnit = New System.Windows.Forms.Label()
        Me.txt_FB_BissResolution = New System.Windows.Forms.TextBox()
        Me.txt_FB_BissMTBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_BissMTurnBitLen = New System.Windows.Forms.Label()
        Me.txt_FB_BissSTBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_BissSTurnBitLen = New System.Windows.Forms.Label()
        Me.tpTamagawa = New System.Windows.Forms.TabPage()
        Me.txt_FB_TamagawaENID = New System.Windows.Forms.TextBox()
        Me.lbl_FB_TamagawaENID = New System.Windows.Forms.Label()
        Me.txt_FB_TamagawaMTurnBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_TamagawaMTurnBitLen = New System.Windows.Forms.Label()
        Me.txt_FB_TamagawaSTurnBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_TamagawaSTurnBitLen = New System.Windows.Forms.Label()
        Me.tpEnDAT = New System.Windows.Forms.TabPage()
        Me.pnl_FB_EnDatResolution = New System.Windows.Forms.Panel()
        Me.lbl_FB_EnDatResolution = New System.Windows.Forms.Label()
        Me.lbl_FB_EnDatResolutionUnit = New System.Windows.Forms.Label()
        Me.txt_FB_EnDatResolution = New System.Windows.Forms.TextBox()
        Me.txt_FB_EnDatMTurnBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_EnDatMTurnBitLen = New System.Windows.Forms.Label()
        Me.txt_FB_EnDatSTurnBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_EnDatSTurnBitLen = New System.Windows.Forms.Label()
        Me.tpResolver = New System.Windows.Forms.TabPage()
        Me.txt_FB_ResolverFundCycleCnt = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ResolverFundCycleCnt = New System.Windows.Forms.Label()
        Me.txt_FB_ResolverInterpolationFactor = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ResolverInterpolationFactor = New System.Windows.Forms.Label()
        Me.tpNikon = New System.Windows.Forms.TabPage()
        Me.cbb_FB_NikonType = New System.Windows.Forms.ComboBox()
        Me.lbl_FB_NikonType = New System.Windows.Forms.Label()
        Me.txt_FB_NikonMTBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_NikonMTBitLen = New System.Windows.Forms.Label()
        Me.txt_FB_NikonSTBitLen = New System.Windows.Forms.TextBox()
        Me.lbl_FB_NikonSTBitLen = New System.Windows.Forms.Label()
        Me.tpUnknown = New System.Windows.Forms.TabPage()
        Me.lbl_FB_UnknownType = New System.Windows.Forms.Label()
        Me.lbl_FB_ShowNewResolution = New System.Windows.Forms.Label()
        Me.lbl_FB_EncoderType = New System.Windows.Forms.Label()
        Me.lbl_FB_Postscript = New System.Windows.Forms.Label()
        Me.pnl_FB_mid = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt_FB_NewProfileDec = New System.Windows.Forms.TextBox()
        Me.txt_FB_CUrrentProfileDec = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewProfileAcc = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentProfileAcc = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewProfileVelocity = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentProfileVelocity = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ProfileDecUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ProfileAccUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ProfileVelocityUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ProfileDec = New System.Windows.Forms.Label()
        Me.lbl_FB_ProfileAcc = New System.Windows.Forms.Label()
        Me.lbl_FB_ProfileVelocity = New System.Windows.Forms.Label()
        Me.lbl_FB_HomeAccUnit = New System.Windows.Forms.Label()
        Me.txt_FB_NewHomeAcc = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentHomeAcc = New System.Windows.Forms.TextBox()
        Me.lbl_FB_HomeAcc = New System.Windows.Forms.Label()
        Me.lbl_FB_HomeSpeedIndexUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_HomeSpeedSwitchUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_QuickStopDecUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_MotorStuckVelUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_OverVelocityProtectUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_MotorRatedSpeedUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_UnderPosFaultLimitUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_OverPosFaultLimitUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ModuloMinUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ModuloMaxUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_PolepitchUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_ResolutionUnit = New System.Windows.Forms.Label()
        Me.lbl_FB_Unit = New System.Windows.Forms.Label()
        Me.txt_FB_NewHomeSpeedIndex = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewHomeSpeedSwitch = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewQuickStopDec = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewMotorStuckVel = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewOverVelocityProtect = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewMotorRatedSpeed = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewUnderPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewOverPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewModuloMin = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewModuloMax = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewPolepitch = New System.Windows.Forms.TextBox()
        Me.txt_FB_NewResolution = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentHomeSpeedIndex = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentHomeSpeedSwitch = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentQuickStopDec = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentMotorStuckVel = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentOverVelocityProtect = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentMotorRatedSpeed = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentUnderPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentOverPosFaultLimit = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentModuloMin = New System.Windows.Forms.TextBox()
        Me.lbl_FB_HomeSpeedSwitch = New System.Windows.Forms.Label()
        Me.lbl_FB_MotorStuckVel = New System.Windows.Forms.Label()
        Me.lbl_FB_HomeSpeedIndex = New System.Windows.Forms.Label()
        Me.lbl_FB_QuickStopDec = New System.Windows.Forms.Label()
        Me.lbl_FB_OverPosFaultLimit = New System.Windows.Forms.Label()
        Me.lbl_FB_ModuloMin = New System.Windows.Forms.Label()
        Me.lbl_FB_UnderPosFaultLimit = New System.Windows.Forms.Label()
        Me.lbl_FB_OverVelocityProtect = New System.Windows.Forms.Label()
        Me.lbl_FB_MotorRatedSpeed = New System.Windows.Forms.Label()
        Me.txt_FB_CurrentModuloMax = New System.Windows.Forms.TextBox()
        Me.lbl_FB_ModuloMax = New System.Windows.Forms.Label()
        Me.txt_FB_CurrentPolepitch = New System.Windows.Forms.TextBox()
        Me.txt_FB_CurrentResolution = New System.Windows.Forms.TextBox()
        Me.lbl_FB_New = New System.Windows.Forms.Label()
        Me.lbl_FB_Arrow = New System.Windows.Forms.Label()
        Me.lbl_FB_Current = New System.Windows.Forms.Label()
        Me.lbl_FB_Name = New System.Windows.Forms.Label()
        Me.lbl_FB_Polepitch = New System.Windows.Forms.Label()
        Me.lbl_FB_Resolution = New System.Windows.Forms.Label()
        Me.txt_FB_OriEncoderType = New System.Windows.Forms.TextBox()
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tcDivider.SuspendLayout()
        Me.tpMotorType.SuspendLayout()
        Me.pnlMT.SuspendLayout()
        Me.tlpMT.SuspendLayout()
        Me.tpFeedback.SuspendLayout()
        Me.pnlFB.SuspendLayout()
        Me.pnl_FB_bottom.SuspendLayout()
        Me.gb_FB_top.SuspendLayout()
        Me.tc_FB_Encoder.SuspendLayout()
        Me.tpABZ.SuspendLayout()
        Me.tpSinCos.SuspendLayout()
        Me.pnl_FB_SinCosResolution.SuspendLayout()
        Me.tpBissC.SuspendLayout()
        Me.pnl_FB_BissResolution.SuspendLayout()
        Me.tpTamagawa.SuspendLayout()
        Me.tpEnDAT.SuspendLayout()
        Me.pnl_FB_EnDatResolution.SuspendLayout()
        Me.tpResolver.SuspendLayout()
        Me.tpNikon.SuspendLayout()
        Me.tpUnknown.SuspendLayout()
        Me.pnl_FB_mid.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcDivider
        '
        Me.tcDivider.Controls.Add(Me.tpMotorType)
        Me.tcDivider.Controls.Add(Me.tpFeedback)
        resources.ApplyResources(Me.tcDivider, "tcDivider")
        Me.tcDivider.Name = "tcDivider"
        Me.tcDivider.SelectedIndex = 0
        '
        'tpMotorType
        '
        Me.tpMotorType.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpMotorType.Controls.Add(Me.pnlMT)
        resources.ApplyResources(Me.tpMotorType, "tpMotorType")
        Me.tpMotorType.Name = "tpMotorType"
        '
        'pnlMT
        '
        Me.pnlMT.Controls.Add(Me.btn_MT_Apply)
        Me.pnlMT.Controls.Add(Me.tlpMT)
        resources.ApplyResources(Me.pnlMT, "pnlMT")
        Me.pnlMT.Name = "pnlMT"
        '
        'btn_MT_Apply
        '
        Me.btn_MT_Apply.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btn_MT_Apply, "btn_MT_Apply")
        Me.btn_MT_Apply.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_MT_Apply.Name = "btn_MT_Apply"
        Me.btn_MT_Apply.UseVisualStyleBackColor = False
        '
        'tlpMT
        '
        resources.ApplyResources(Me.tlpMT, "tlpMT")
        Me.tlpMT.Controls.Add(Me.cbb_MT_NewEncoderType, 3, 3)
        Me.tlpMT.Controls.Add(Me.txt_MT_CurrentEncoderType, 1, 3)
        Me.tlpMT.Controls.Add(Me.lbl_MT_EncoderType, 0, 3)
        Me.tlpMT.Controls.Add(Me.txt_MT_CurrentRotaryMode, 1, 2)
        Me.tlpMT.Controls.Add(Me.txt_MT_CurrentMT, 1, 1)
        Me.tlpMT.Controls.Add(Me.lbl_MT_New, 3, 0)
        Me.tlpMT.Controls.Add(Me.lbl_MT_Arrow, 2, 0)
        Me.tlpMT.Controls.Add(Me.lbl_MT_Current, 1, 0)
        Me.tlpMT.Controls.Add(Me.lbl_MT_Name, 0, 0)
        Me.tlpMT.Controls.Add(Me.cbb_MT_NewRotaryMode, 3, 2)
        Me.tlpMT.Controls.Add(Me.lbl_MT_RotaryMode, 0, 2)
        Me.tlpMT.Controls.Add(Me.cbb_MT_NewMotorType, 3, 1)
        Me.tlpMT.Controls.Add(Me.lbl_MT_MotorType, 0, 1)
        Me.tlpMT.Name = "tlpMT"
        '
        'cbb_MT_NewEncoderType
        '
        resources.ApplyResources(Me.cbb_MT_NewEncoderType, "cbb_MT_NewEncoderType")
        Me.cbb_MT_NewEncoderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_MT_NewEncoderType.DropDownWidth = 100
        Me.cbb_MT_NewEncoderType.FormattingEnabled = True
        Me.cbb_MT_NewEncoderType.Items.AddRange(New Object() {resources.GetString("cbb_MT_NewEncoderType.Items"), resources.GetString("cbb_MT_NewEncoderType.Items1")})
        Me.cbb_MT_NewEncoderType.Name = "cbb_MT_NewEncoderType"
        '
        'txt_MT_CurrentEncoderType
        '
        resources.ApplyResources(Me.txt_MT_CurrentEncoderType, "txt_MT_CurrentEncoderType")
        Me.txt_MT_CurrentEncoderType.Name = "txt_MT_CurrentEncoderType"
        Me.txt_MT_CurrentEncoderType.ReadOnly = True
        '
        'lbl_MT_EncoderType
        '
        resources.ApplyResources(Me.lbl_MT_EncoderType, "lbl_MT_EncoderType")
        Me.lbl_MT_EncoderType.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_EncoderType.Name = "lbl_MT_EncoderType"
        '
        'txt_MT_CurrentRotaryMode
        '
        resources.ApplyResources(Me.txt_MT_CurrentRotaryMode, "txt_MT_CurrentRotaryMode")
        Me.txt_MT_CurrentRotaryMode.Name = "txt_MT_CurrentRotaryMode"
        Me.txt_MT_CurrentRotaryMode.ReadOnly = True
        '
        'txt_MT_CurrentMT
        '
        resources.ApplyResources(Me.txt_MT_CurrentMT, "txt_MT_CurrentMT")
        Me.txt_MT_CurrentMT.Name = "txt_MT_CurrentMT"
        Me.txt_MT_CurrentMT.ReadOnly = True
        '
        'lbl_MT_New
        '
        resources.ApplyResources(Me.lbl_MT_New, "lbl_MT_New")
        Me.lbl_MT_New.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_New.Name = "lbl_MT_New"
        '
        'lbl_MT_Arrow
        '
        resources.ApplyResources(Me.lbl_MT_Arrow, "lbl_MT_Arrow")
        Me.lbl_MT_Arrow.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_Arrow.Name = "lbl_MT_Arrow"
        '
        'lbl_MT_Current
        '
        resources.ApplyResources(Me.lbl_MT_Current, "lbl_MT_Current")
        Me.lbl_MT_Current.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_Current.Name = "lbl_MT_Current"
        '
        'lbl_MT_Name
        '
        resources.ApplyResources(Me.lbl_MT_Name, "lbl_MT_Name")
        Me.lbl_MT_Name.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_Name.Name = "lbl_MT_Name"
        '
        'cbb_MT_NewRotaryMode
        '
        resources.ApplyResources(Me.cbb_MT_NewRotaryMode, "cbb_MT_NewRotaryMode")
        Me.cbb_MT_NewRotaryMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_MT_NewRotaryMode.FormattingEnabled = True
        Me.cbb_MT_NewRotaryMode.Items.AddRange(New Object() {resources.GetString("cbb_MT_NewRotaryMode.Items"), resources.GetString("cbb_MT_NewRotaryMode.Items1")})
        Me.cbb_MT_NewRotaryMode.Name = "cbb_MT_NewRotaryMode"
        '
        'lbl_MT_RotaryMode
        '
        resources.ApplyResources(Me.lbl_MT_RotaryMode, "lbl_MT_RotaryMode")
        Me.lbl_MT_RotaryMode.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_RotaryMode.Name = "lbl_MT_RotaryMode"
        '
        'cbb_MT_NewMotorType
        '
        resources.ApplyResources(Me.cbb_MT_NewMotorType, "cbb_MT_NewMotorType")
        Me.cbb_MT_NewMotorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_MT_NewMotorType.FormattingEnabled = True
        Me.cbb_MT_NewMotorType.Items.AddRange(New Object() {resources.GetString("cbb_MT_NewMotorType.Items"), resources.GetString("cbb_MT_NewMotorType.Items1")})
        Me.cbb_MT_NewMotorType.Name = "cbb_MT_NewMotorType"
        '
        'lbl_MT_MotorType
        '
        resources.ApplyResources(Me.lbl_MT_MotorType, "lbl_MT_MotorType")
        Me.lbl_MT_MotorType.ForeColor = System.Drawing.Color.White
        Me.lbl_MT_MotorType.Name = "lbl_MT_MotorType"
        '
        'tpFeedback
        '
        Me.tpFeedback.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpFeedback.Controls.Add(Me.pnlFB)
        Me.tpFeedback.Controls.Add(Me.txt_FB_OriEncoderType)
        resources.ApplyResources(Me.tpFeedback, "tpFeedback")
        Me.tpFeedback.Name = "tpFeedback"
        '
        'pnlFB
        '
        Me.pnlFB.Controls.Add(Me.pnl_FB_bottom)
        Me.pnlFB.Controls.Add(Me.gb_FB_top)
        Me.pnlFB.Controls.Add(Me.lbl_FB_Postscript)
        Me.pnlFB.Controls.Add(Me.pnl_FB_mid)
        resources.ApplyResources(Me.pnlFB, "pnlFB")
        Me.pnlFB.Name = "pnlFB"
        '
        'pnl_FB_bottom
        '
        Me.pnl_FB_bottom.Controls.Add(Me.btn_FB_Rescale)
        Me.pnl_FB_bottom.Controls.Add(Me.btn_FB_Apply)
        Me.pnl_FB_bottom.Controls.Add(Me.btn_FB_Back)
        resources.ApplyResources(Me.pnl_FB_bottom, "pnl_FB_bottom")
        Me.pnl_FB_bottom.Name = "pnl_FB_bottom"
        '
        'btn_FB_Rescale
        '
        Me.btn_FB_Rescale.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btn_FB_Rescale, "btn_FB_Rescale")
        Me.btn_FB_Rescale.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_FB_Rescale.Name = "btn_FB_Rescale"
        Me.btn_FB_Rescale.UseVisualStyleBackColor = False
        '
        'btn_FB_Apply
        '
        Me.btn_FB_Apply.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btn_FB_Apply, "btn_FB_Apply")
        Me.btn_FB_Apply.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_FB_Apply.Name = "btn_FB_Apply"
        Me.btn_FB_Apply.UseVisualStyleBackColor = False
        '
        'btn_FB_Back
        '
        Me.btn_FB_Back.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btn_FB_Back, "btn_FB_Back")
        Me.btn_FB_Back.Name = "btn_FB_Back"
        Me.btn_FB_Back.UseVisualStyleBackColor = False
        '
        'gb_FB_top
        '
        Me.gb_FB_top.Controls.Add(Me.cbb_FB_EncoderType)
        Me.gb_FB_top.Controls.Add(Me.btn_FB_Next)
        Me.gb_FB_top.Controls.Add(Me.txt_FB_ShowNewResolution)
        Me.gb_FB_top.Controls.Add(Me.tc_FB_Encoder)
        Me.gb_FB_top.Controls.Add(Me.lbl_FB_ShowNewResolution)
        Me.gb_FB_top.Controls.Add(Me.lbl_FB_EncoderType)
        resources.ApplyResources(Me.gb_FB_top, "gb_FB_top")
        Me.gb_FB_top.Name = "gb_FB_top"
        Me.gb_FB_top.TabStop = False
        '
        'cbb_FB_EncoderType
        '
        Me.cbb_FB_EncoderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbb_FB_EncoderType, "cbb_FB_EncoderType")
        Me.cbb_FB_EncoderType.FormattingEnabled = True
        Me.cbb_FB_EncoderType.Items.AddRange(New Object() {resources.GetString("cbb_FB_EncoderType.Items"), resources.GetString("cbb_FB_EncoderType.Items1"), resources.GetString("cbb_FB_EncoderType.Items2"), resources.GetString("cbb_FB_EncoderType.Items3"), resources.GetString("cbb_FB_EncoderType.Items4"), resources.GetString("cbb_FB_EncoderType.Items5"), resources.GetString("cbb_FB_EncoderType.Items6"), resources.GetString("cbb_FB_EncoderType.Items7"), resources.GetString("cbb_FB_EncoderType.Items8")})
        Me.cbb_FB_EncoderType.Name = "cbb_FB_EncoderType"
        '
        'btn_FB_Next
        '
        Me.btn_FB_Next.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btn_FB_Next, "btn_FB_Next")
        Me.btn_FB_Next.Name = "btn_FB_Next"
        Me.btn_FB_Next.UseVisualStyleBackColor = False
        '
        'txt_FB_ShowNewResolution
        '
        resources.ApplyResources(Me.txt_FB_ShowNewResolution, "txt_FB_ShowNewResolution")
        Me.txt_FB_ShowNewResolution.Name = "txt_FB_ShowNewResolution"
        '
        'tc_FB_Encoder
        '
        Me.tc_FB_Encoder.Controls.Add(Me.tpABZ)
        Me.tc_FB_Encoder.Controls.Add(Me.tpSinCos)
        Me.tc_FB_Encoder.Controls.Add(Me.tpBissC)
        Me.tc_FB_Encoder.Controls.Add(Me.tpTamagawa)
        Me.tc_FB_Encoder.Controls.Add(Me.tpEnDAT)
        Me.tc_FB_Encoder.Controls.Add(Me.tpResolver)
        Me.tc_FB_Encoder.Controls.Add(Me.tpNikon)
        Me.tc_FB_Encoder.Controls.Add(Me.tpUnknown)
        resources.ApplyResources(Me.tc_FB_Encoder, "tc_FB_Encoder")
        Me.tc_FB_Encoder.Name = "tc_FB_Encoder"
        Me.tc_FB_Encoder.SelectedIndex = 0
        '
        'tpABZ
        '
        Me.tpABZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpABZ.Controls.Add(Me.lbl_FB_ABZpolepitchUnit)
        Me.tpABZ.Controls.Add(Me.txt_FB_ABZpolepitch)
        Me.tpABZ.Controls.Add(Me.lbl_FB_ABZpolepitch)
        Me.tpABZ.Controls.Add(Me.lbl_FB_ABZresolutionUnit)
        Me.tpABZ.Controls.Add(Me.txt_FB_ABZresolution)
        Me.tpABZ.Controls.Add(Me.lbl_FB_ABZresolution)
        resources.ApplyResources(Me.tpABZ, "tpABZ")
        Me.tpABZ.Name = "tpABZ"
        '
        'lbl_FB_ABZpolepitchUnit
        '
        resources.ApplyResources(Me.lbl_FB_ABZpolepitchUnit, "lbl_FB_ABZpolepitchUnit")
        Me.lbl_FB_ABZpolepitchUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ABZpolepitchUnit.Name = "lbl_FB_ABZpolepitchUnit"
        '
        'txt_FB_ABZpolepitch
        '
        Me.txt_FB_ABZpolepitch.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt_FB_ABZpolepitch, "txt_FB_ABZpolepitch")
        Me.txt_FB_ABZpolepitch.Name = "txt_FB_ABZpolepitch"
        '
        'lbl_FB_ABZpolepitch
        '
        resources.ApplyResources(Me.lbl_FB_ABZpolepitch, "lbl_FB_ABZpolepitch")
        Me.lbl_FB_ABZpolepitch.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ABZpolepitch.Name = "lbl_FB_ABZpolepitch"
        '
        'lbl_FB_ABZresolutionUnit
        '
        resources.ApplyResources(Me.lbl_FB_ABZresolutionUnit, "lbl_FB_ABZresolutionUnit")
        Me.lbl_FB_ABZresolutionUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ABZresolutionUnit.Name = "lbl_FB_ABZresolutionUnit"
        '
        'txt_FB_ABZresolution
        '
        resources.ApplyResources(Me.txt_FB_ABZresolution, "txt_FB_ABZresolution")
        Me.txt_FB_ABZresolution.Name = "txt_FB_ABZresolution"
        '
        'lbl_FB_ABZresolution
        '
        resources.ApplyResources(Me.lbl_FB_ABZresolution, "lbl_FB_ABZresolution")
        Me.lbl_FB_ABZresolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ABZresolution.Name = "lbl_FB_ABZresolution"
        '
        'tpSinCos
        '
        Me.tpSinCos.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpSinCos.Controls.Add(Me.pnl_FB_SinCosResolution)
        Me.tpSinCos.Controls.Add(Me.txt_FB_SinCosFundCycCnt)
        Me.tpSinCos.Controls.Add(Me.lbl_FB_SinCosFundCycleCnt)
        Me.tpSinCos.Controls.Add(Me.txt_FB_SinCosInterpolationFactor)
        Me.tpSinCos.Controls.Add(Me.lbl_FB_SinCosInterpolationFactor)
        resources.ApplyResources(Me.tpSinCos, "tpSinCos")
        Me.tpSinCos.Name = "tpSinCos"
        '
        'pnl_FB_SinCosResolution
        '
        Me.pnl_FB_SinCosResolution.Controls.Add(Me.lbl_FB_SinCosResolution)
        Me.pnl_FB_SinCosResolution.Controls.Add(Me.lbl_FB_SinCosResolutionUnit)
        Me.pnl_FB_SinCosResolution.Controls.Add(Me.txt_FB_SinCosResolution)
        resources.ApplyResources(Me.pnl_FB_SinCosResolution, "pnl_FB_SinCosResolution")
        Me.pnl_FB_SinCosResolution.Name = "pnl_FB_SinCosResolution"
        '
        'lbl_FB_SinCosResolution
        '
        resources.ApplyResources(Me.lbl_FB_SinCosResolution, "lbl_FB_SinCosResolution")
        Me.lbl_FB_SinCosResolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_SinCosResolution.Name = "lbl_FB_SinCosResolution"
        '
        'lbl_FB_SinCosResolutionUnit
        '
        resources.ApplyResources(Me.lbl_FB_SinCosResolutionUnit, "lbl_FB_SinCosResolutionUnit")
        Me.lbl_FB_SinCosResolutionUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_SinCosResolutionUnit.Name = "lbl_FB_SinCosResolutionUnit"
        '
        'txt_FB_SinCosResolution
        '
        resources.ApplyResources(Me.txt_FB_SinCosResolution, "txt_FB_SinCosResolution")
        Me.txt_FB_SinCosResolution.Name = "txt_FB_SinCosResolution"
        '
        'txt_FB_SinCosFundCycCnt
        '
        resources.ApplyResources(Me.txt_FB_SinCosFundCycCnt, "txt_FB_SinCosFundCycCnt")
        Me.txt_FB_SinCosFundCycCnt.Name = "txt_FB_SinCosFundCycCnt"
        '
        'lbl_FB_SinCosFundCycleCnt
        '
        resources.ApplyResources(Me.lbl_FB_SinCosFundCycleCnt, "lbl_FB_SinCosFundCycleCnt")
        Me.lbl_FB_SinCosFundCycleCnt.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_SinCosFundCycleCnt.Name = "lbl_FB_SinCosFundCycleCnt"
        '
        'txt_FB_SinCosInterpolationFactor
        '
        Me.txt_FB_SinCosInterpolationFactor.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt_FB_SinCosInterpolationFactor, "txt_FB_SinCosInterpolationFactor")
        Me.txt_FB_SinCosInterpolationFactor.Name = "txt_FB_SinCosInterpolationFactor"
        '
        'lbl_FB_SinCosInterpolationFactor
        '
        resources.ApplyResources(Me.lbl_FB_SinCosInterpolationFactor, "lbl_FB_SinCosInterpolationFactor")
        Me.lbl_FB_SinCosInterpolationFactor.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_SinCosInterpolationFactor.Name = "lbl_FB_SinCosInterpolationFactor"
        '
        'tpBissC
        '
        Me.tpBissC.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpBissC.Controls.Add(Me.pnl_FB_BissResolution)
        Me.tpBissC.Controls.Add(Me.txt_FB_BissMTBitLen)
        Me.tpBissC.Controls.Add(Me.lbl_FB_BissMTurnBitLen)
        Me.tpBissC.Controls.Add(Me.txt_FB_BissSTBitLen)
        Me.tpBissC.Controls.Add(Me.lbl_FB_BissSTurnBitLen)
        resources.ApplyResources(Me.tpBissC, "tpBissC")
        Me.tpBissC.Name = "tpBissC"
        '
        'pnl_FB_BissResolution
        '
        Me.pnl_FB_BissResolution.Controls.Add(Me.lbl_FB_BissResolution)
        Me.pnl_FB_BissResolution.Controls.Add(Me.lbl_FB_BissResolutionUnit)
        Me.pnl_FB_BissResolution.Controls.Add(Me.txt_FB_BissResolution)
        resources.ApplyResources(Me.pnl_FB_BissResolution, "pnl_FB_BissResolution")
        Me.pnl_FB_BissResolution.Name = "pnl_FB_BissResolution"
        '
        'lbl_FB_BissResolution
        '
        resources.ApplyResources(Me.lbl_FB_BissResolution, "lbl_FB_BissResolution")
        Me.lbl_FB_BissResolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_BissResolution.Name = "lbl_FB_BissResolution"
        '
        'lbl_FB_BissResolutionUnit
        '
        resources.ApplyResources(Me.lbl_FB_BissResolutionUnit, "lbl_FB_BissResolutionUnit")
        Me.lbl_FB_BissResolutionUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_BissResolutionUnit.Name = "lbl_FB_BissResolutionUnit"
        '
        'txt_FB_BissResolution
        '
        resources.ApplyResources(Me.txt_FB_BissResolution, "txt_FB_BissResolution")
        Me.txt_FB_BissResolution.Name = "txt_FB_BissResolution"
        '
        'txt_FB_BissMTBitLen
        '
        resources.ApplyResources(Me.txt_FB_BissMTBitLen, "txt_FB_BissMTBitLen")
        Me.txt_FB_BissMTBitLen.Name = "txt_FB_BissMTBitLen"
        '
        'lbl_FB_BissMTurnBitLen
        '
        Me.lbl_FB_BissMTurnBitLen.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl_FB_BissMTurnBitLen, "lbl_FB_BissMTurnBitLen")
        Me.lbl_FB_BissMTurnBitLen.Name = "lbl_FB_BissMTurnBitLen"
        '
        'txt_FB_BissSTBitLen
        '
        Me.txt_FB_BissSTBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.txt_FB_BissSTBitLen, "txt_FB_BissSTBitLen")
        Me.txt_FB_BissSTBitLen.Name = "txt_FB_BissSTBitLen"
        '
        'lbl_FB_BissSTurnBitLen
        '
        Me.lbl_FB_BissSTurnBitLen.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl_FB_BissSTurnBitLen, "lbl_FB_BissSTurnBitLen")
        Me.lbl_FB_BissSTurnBitLen.Name = "lbl_FB_BissSTurnBitLen"
        '
        'tpTamagawa
        '
        Me.tpTamagawa.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpTamagawa.Controls.Add(Me.txt_FB_TamagawaENID)
        Me.tpTamagawa.Controls.Add(Me.lbl_FB_TamagawaENID)
        Me.tpTamagawa.Controls.Add(Me.txt_FB_TamagawaMTurnBitLen)
        Me.tpTamagawa.Controls.Add(Me.lbl_FB_TamagawaMTurnBitLen)
        Me.tpTamagawa.Controls.Add(Me.txt_FB_TamagawaSTurnBitLen)
        Me.tpTamagawa.Controls.Add(Me.lbl_FB_TamagawaSTurnBitLen)
        resources.ApplyResources(Me.tpTamagawa, "tpTamagawa")
        Me.tpTamagawa.Name = "tpTamagawa"
        '
        'txt_FB_TamagawaENID
        '
        resources.ApplyResources(Me.txt_FB_TamagawaENID, "txt_FB_TamagawaENID")
        Me.txt_FB_TamagawaENID.Name = "txt_FB_TamagawaENID"
        '
        'lbl_FB_TamagawaENID
        '
        resources.ApplyResources(Me.lbl_FB_TamagawaENID, "lbl_FB_TamagawaENID")
        Me.lbl_FB_TamagawaENID.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_TamagawaENID.Name = "lbl_FB_TamagawaENID"
        '
        'txt_FB_TamagawaMTurnBitLen
        '
        resources.ApplyResources(Me.txt_FB_TamagawaMTurnBitLen, "txt_FB_TamagawaMTurnBitLen")
        Me.txt_FB_TamagawaMTurnBitLen.Name = "txt_FB_TamagawaMTurnBitLen"
        '
        'lbl_FB_TamagawaMTurnBitLen
        '
        resources.ApplyResources(Me.lbl_FB_TamagawaMTurnBitLen, "lbl_FB_TamagawaMTurnBitLen")
        Me.lbl_FB_TamagawaMTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_TamagawaMTurnBitLen.Name = "lbl_FB_TamagawaMTurnBitLen"
        '
        'txt_FB_TamagawaSTurnBitLen
        '
        resources.ApplyResources(Me.txt_FB_TamagawaSTurnBitLen, "txt_FB_TamagawaSTurnBitLen")
        Me.txt_FB_TamagawaSTurnBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_FB_TamagawaSTurnBitLen.Name = "txt_FB_TamagawaSTurnBitLen"
        '
        'lbl_FB_TamagawaSTurnBitLen
        '
        resources.ApplyResources(Me.lbl_FB_TamagawaSTurnBitLen, "lbl_FB_TamagawaSTurnBitLen")
        Me.lbl_FB_TamagawaSTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_TamagawaSTurnBitLen.Name = "lbl_FB_TamagawaSTurnBitLen"
        '
        'tpEnDAT
        '
        Me.tpEnDAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpEnDAT.Controls.Add(Me.pnl_FB_EnDatResolution)
        Me.tpEnDAT.Controls.Add(Me.txt_FB_EnDatMTurnBitLen)
        Me.tpEnDAT.Controls.Add(Me.lbl_FB_EnDatMTurnBitLen)
        Me.tpEnDAT.Controls.Add(Me.txt_FB_EnDatSTurnBitLen)
        Me.tpEnDAT.Controls.Add(Me.lbl_FB_EnDatSTurnBitLen)
        resources.ApplyResources(Me.tpEnDAT, "tpEnDAT")
        Me.tpEnDAT.Name = "tpEnDAT"
        '
        'pnl_FB_EnDatResolution
        '
        Me.pnl_FB_EnDatResolution.Controls.Add(Me.lbl_FB_EnDatResolution)
        Me.pnl_FB_EnDatResolution.Controls.Add(Me.lbl_FB_EnDatResolutionUnit)
        Me.pnl_FB_EnDatResolution.Controls.Add(Me.txt_FB_EnDatResolution)
        resources.ApplyResources(Me.pnl_FB_EnDatResolution, "pnl_FB_EnDatResolution")
        Me.pnl_FB_EnDatResolution.Name = "pnl_FB_EnDatResolution"
        '
        'lbl_FB_EnDatResolution
        '
        resources.ApplyResources(Me.lbl_FB_EnDatResolution, "lbl_FB_EnDatResolution")
        Me.lbl_FB_EnDatResolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_EnDatResolution.Name = "lbl_FB_EnDatResolution"
        '
        'lbl_FB_EnDatResolutionUnit
        '
        resources.ApplyResources(Me.lbl_FB_EnDatResolutionUnit, "lbl_FB_EnDatResolutionUnit")
        Me.lbl_FB_EnDatResolutionUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_EnDatResolutionUnit.Name = "lbl_FB_EnDatResolutionUnit"
        '
        'txt_FB_EnDatResolution
        '
        resources.ApplyResources(Me.txt_FB_EnDatResolution, "txt_FB_EnDatResolution")
        Me.txt_FB_EnDatResolution.Name = "txt_FB_EnDatResolution"
        '
        'txt_FB_EnDatMTurnBitLen
        '
        resources.ApplyResources(Me.txt_FB_EnDatMTurnBitLen, "txt_FB_EnDatMTurnBitLen")
        Me.txt_FB_EnDatMTurnBitLen.Name = "txt_FB_EnDatMTurnBitLen"
        '
        'lbl_FB_EnDatMTurnBitLen
        '
        resources.ApplyResources(Me.lbl_FB_EnDatMTurnBitLen, "lbl_FB_EnDatMTurnBitLen")
        Me.lbl_FB_EnDatMTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_EnDatMTurnBitLen.Name = "lbl_FB_EnDatMTurnBitLen"
        '
        'txt_FB_EnDatSTurnBitLen
        '
        resources.ApplyResources(Me.txt_FB_EnDatSTurnBitLen, "txt_FB_EnDatSTurnBitLen")
        Me.txt_FB_EnDatSTurnBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_FB_EnDatSTurnBitLen.Name = "txt_FB_EnDatSTurnBitLen"
        '
        'lbl_FB_EnDatSTurnBitLen
        '
        resources.ApplyResources(Me.lbl_FB_EnDatSTurnBitLen, "lbl_FB_EnDatSTurnBitLen")
        Me.lbl_FB_EnDatSTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_EnDatSTurnBitLen.Name = "lbl_FB_EnDatSTurnBitLen"
        '
        'tpResolver
        '
        Me.tpResolver.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpResolver.Controls.Add(Me.txt_FB_ResolverFundCycleCnt)
        Me.tpResolver.Controls.Add(Me.lbl_FB_ResolverFundCycleCnt)
        Me.tpResolver.Controls.Add(Me.txt_FB_ResolverInterpolationFactor)
        Me.tpResolver.Controls.Add(Me.lbl_FB_ResolverInterpolationFactor)
        resources.ApplyResources(Me.tpResolver, "tpResolver")
        Me.tpResolver.Name = "tpResolver"
        '
        'txt_FB_ResolverFundCycleCnt
        '
        resources.ApplyResources(Me.txt_FB_ResolverFundCycleCnt, "txt_FB_ResolverFundCycleCnt")
        Me.txt_FB_ResolverFundCycleCnt.Name = "txt_FB_ResolverFundCycleCnt"
        '
        'lbl_FB_ResolverFundCycleCnt
        '
        resources.ApplyResources(Me.lbl_FB_ResolverFundCycleCnt, "lbl_FB_ResolverFundCycleCnt")
        Me.lbl_FB_ResolverFundCycleCnt.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ResolverFundCycleCnt.Name = "lbl_FB_ResolverFundCycleCnt"
        '
        'txt_FB_ResolverInterpolationFactor
        '
        Me.txt_FB_ResolverInterpolationFactor.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt_FB_ResolverInterpolationFactor, "txt_FB_ResolverInterpolationFactor")
        Me.txt_FB_ResolverInterpolationFactor.Name = "txt_FB_ResolverInterpolationFactor"
        '
        'lbl_FB_ResolverInterpolationFactor
        '
        resources.ApplyResources(Me.lbl_FB_ResolverInterpolationFactor, "lbl_FB_ResolverInterpolationFactor")
        Me.lbl_FB_ResolverInterpolationFactor.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ResolverInterpolationFactor.Name = "lbl_FB_ResolverInterpolationFactor"
        '
        'tpNikon
        '
        Me.tpNikon.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.tpNikon.Controls.Add(Me.cbb_FB_NikonType)
        Me.tpNikon.Controls.Add(Me.lbl_FB_NikonType)
        Me.tpNikon.Controls.Add(Me.txt_FB_NikonMTBitLen)
        Me.tpNikon.Controls.Add(Me.lbl_FB_NikonMTBitLen)
        Me.tpNikon.Controls.Add(Me.txt_FB_NikonSTBitLen)
        Me.tpNikon.Controls.Add(Me.lbl_FB_NikonSTBitLen)
        resources.ApplyResources(Me.tpNikon, "tpNikon")
        Me.tpNikon.Name = "tpNikon"
        '
        'cbb_FB_NikonType
        '
        Me.cbb_FB_NikonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbb_FB_NikonType, "cbb_FB_NikonType")
        Me.cbb_FB_NikonType.FormattingEnabled = True
        Me.cbb_FB_NikonType.Items.AddRange(New Object() {resources.GetString("cbb_FB_NikonType.Items"), resources.GetString("cbb_FB_NikonType.Items1"), resources.GetString("cbb_FB_NikonType.Items2"), resources.GetString("cbb_FB_NikonType.Items3"), resources.GetString("cbb_FB_NikonType.Items4"), resources.GetString("cbb_FB_NikonType.Items5"), resources.GetString("cbb_FB_NikonType.Items6"), resources.GetString("cbb_FB_NikonType.Items7"), resources.GetString("cbb_FB_NikonType.Items8")})
        Me.cbb_FB_NikonType.Name = "cbb_FB_NikonType"
        '
        'lbl_FB_NikonType
        '
        resources.ApplyResources(Me.lbl_FB_NikonType, "lbl_FB_NikonType")
        Me.lbl_FB_NikonType.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_NikonType.Name = "lbl_FB_NikonType"
        '
        'txt_FB_NikonMTBitLen
        '
        resources.ApplyResources(Me.txt_FB_NikonMTBitLen, "txt_FB_NikonMTBitLen")
        Me.txt_FB_NikonMTBitLen.Name = "txt_FB_NikonMTBitLen"
        '
        'lbl_FB_NikonMTBitLen
        '
        resources.ApplyResources(Me.lbl_FB_NikonMTBitLen, "lbl_FB_NikonMTBitLen")
        Me.lbl_FB_NikonMTBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_NikonMTBitLen.Name = "lbl_FB_NikonMTBitLen"
        '
        'txt_FB_NikonSTBitLen
        '
        resources.ApplyResources(Me.txt_FB_NikonSTBitLen, "txt_FB_NikonSTBitLen")
        Me.txt_FB_NikonSTBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_FB_NikonSTBitLen.Name = "txt_FB_NikonSTBitLen"
        '
        'lbl_FB_NikonSTBitLen
        '
        resources.ApplyResources(Me.lbl_FB_NikonSTBitLen, "lbl_FB_NikonSTBitLen")
        Me.lbl_FB_NikonSTBitLen.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_NikonSTBitLen.Name = "lbl_FB_NikonSTBitLen"
        '
        'tpUnknown
        '
        Me.tpUnknown.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tpUnknown.Controls.Add(Me.lbl_FB_UnknownType)
        resources.ApplyResources(Me.tpUnknown, "tpUnknown")
        Me.tpUnknown.Name = "tpUnknown"
        '
        'lbl_FB_UnknownType
        '
        resources.ApplyResources(Me.lbl_FB_UnknownType, "lbl_FB_UnknownType")
        Me.lbl_FB_UnknownType.ForeColor = System.Drawing.Color.Red
        Me.lbl_FB_UnknownType.Name = "lbl_FB_UnknownType"
        '
        'lbl_FB_ShowNewResolution
        '
        resources.ApplyResources(Me.lbl_FB_ShowNewResolution, "lbl_FB_ShowNewResolution")
        Me.lbl_FB_ShowNewResolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ShowNewResolution.Name = "lbl_FB_ShowNewResolution"
        '
        'lbl_FB_EncoderType
        '
        resources.ApplyResources(Me.lbl_FB_EncoderType, "lbl_FB_EncoderType")
        Me.lbl_FB_EncoderType.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_EncoderType.Name = "lbl_FB_EncoderType"
        '
        'lbl_FB_Postscript
        '
        resources.ApplyResources(Me.lbl_FB_Postscript, "lbl_FB_Postscript")
        Me.lbl_FB_Postscript.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Postscript.Name = "lbl_FB_Postscript"
        '
        'pnl_FB_mid
        '
        resources.ApplyResources(Me.pnl_FB_mid, "pnl_FB_mid")
        Me.pnl_FB_mid.Controls.Add(Me.TableLayoutPanel1)
        Me.pnl_FB_mid.Name = "pnl_FB_mid"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewProfileDec, 3, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CUrrentProfileDec, 1, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewProfileAcc, 3, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentProfileAcc, 1, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewProfileVelocity, 3, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentProfileVelocity, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileDecUnit, 4, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileAccUnit, 4, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileVelocityUnit, 4, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileDec, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileAcc, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ProfileVelocity, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeAccUnit, 4, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewHomeAcc, 3, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentHomeAcc, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeAcc, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeSpeedIndexUnit, 4, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeSpeedSwitchUnit, 4, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_QuickStopDecUnit, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_MotorStuckVelUnit, 4, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_OverVelocityProtectUnit, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_MotorRatedSpeedUnit, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_UnderPosFaultLimitUnit, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_OverPosFaultLimitUnit, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ModuloMinUnit, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ModuloMaxUnit, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_PolepitchUnit, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ResolutionUnit, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Unit, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewHomeSpeedIndex, 3, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewHomeSpeedSwitch, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewQuickStopDec, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewMotorStuckVel, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewOverVelocityProtect, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewMotorRatedSpeed, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewUnderPosFaultLimit, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewOverPosFaultLimit, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewModuloMin, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewModuloMax, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewPolepitch, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_NewResolution, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentHomeSpeedIndex, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentHomeSpeedSwitch, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentQuickStopDec, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentMotorStuckVel, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentOverVelocityProtect, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentMotorRatedSpeed, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentUnderPosFaultLimit, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentOverPosFaultLimit, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentModuloMin, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeSpeedSwitch, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_MotorStuckVel, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_HomeSpeedIndex, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_QuickStopDec, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_OverPosFaultLimit, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ModuloMin, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_UnderPosFaultLimit, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_OverVelocityProtect, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_MotorRatedSpeed, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentModuloMax, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_ModuloMax, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentPolepitch, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txt_FB_CurrentResolution, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_New, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Arrow, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Current, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Name, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Polepitch, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FB_Resolution, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txt_FB_NewProfileDec
        '
        resources.ApplyResources(Me.txt_FB_NewProfileDec, "txt_FB_NewProfileDec")
        Me.txt_FB_NewProfileDec.Name = "txt_FB_NewProfileDec"
        '
        'txt_FB_CUrrentProfileDec
        '
        resources.ApplyResources(Me.txt_FB_CUrrentProfileDec, "txt_FB_CUrrentProfileDec")
        Me.txt_FB_CUrrentProfileDec.Name = "txt_FB_CUrrentProfileDec"
        '
        'txt_FB_NewProfileAcc
        '
        resources.ApplyResources(Me.txt_FB_NewProfileAcc, "txt_FB_NewProfileAcc")
        Me.txt_FB_NewProfileAcc.Name = "txt_FB_NewProfileAcc"
        '
        'txt_FB_CurrentProfileAcc
        '
        resources.ApplyResources(Me.txt_FB_CurrentProfileAcc, "txt_FB_CurrentProfileAcc")
        Me.txt_FB_CurrentProfileAcc.Name = "txt_FB_CurrentProfileAcc"
        '
        'txt_FB_NewProfileVelocity
        '
        resources.ApplyResources(Me.txt_FB_NewProfileVelocity, "txt_FB_NewProfileVelocity")
        Me.txt_FB_NewProfileVelocity.Name = "txt_FB_NewProfileVelocity"
        '
        'txt_FB_CurrentProfileVelocity
        '
        resources.ApplyResources(Me.txt_FB_CurrentProfileVelocity, "txt_FB_CurrentProfileVelocity")
        Me.txt_FB_CurrentProfileVelocity.Name = "txt_FB_CurrentProfileVelocity"
        '
        'lbl_FB_ProfileDecUnit
        '
        resources.ApplyResources(Me.lbl_FB_ProfileDecUnit, "lbl_FB_ProfileDecUnit")
        Me.lbl_FB_ProfileDecUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileDecUnit.Name = "lbl_FB_ProfileDecUnit"
        '
        'lbl_FB_ProfileAccUnit
        '
        resources.ApplyResources(Me.lbl_FB_ProfileAccUnit, "lbl_FB_ProfileAccUnit")
        Me.lbl_FB_ProfileAccUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileAccUnit.Name = "lbl_FB_ProfileAccUnit"
        '
        'lbl_FB_ProfileVelocityUnit
        '
        resources.ApplyResources(Me.lbl_FB_ProfileVelocityUnit, "lbl_FB_ProfileVelocityUnit")
        Me.lbl_FB_ProfileVelocityUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileVelocityUnit.Name = "lbl_FB_ProfileVelocityUnit"
        '
        'lbl_FB_ProfileDec
        '
        resources.ApplyResources(Me.lbl_FB_ProfileDec, "lbl_FB_ProfileDec")
        Me.lbl_FB_ProfileDec.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileDec.Name = "lbl_FB_ProfileDec"
        '
        'lbl_FB_ProfileAcc
        '
        resources.ApplyResources(Me.lbl_FB_ProfileAcc, "lbl_FB_ProfileAcc")
        Me.lbl_FB_ProfileAcc.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileAcc.Name = "lbl_FB_ProfileAcc"
        '
        'lbl_FB_ProfileVelocity
        '
        resources.ApplyResources(Me.lbl_FB_ProfileVelocity, "lbl_FB_ProfileVelocity")
        Me.lbl_FB_ProfileVelocity.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ProfileVelocity.Name = "lbl_FB_ProfileVelocity"
        '
        'lbl_FB_HomeAccUnit
        '
        resources.ApplyResources(Me.lbl_FB_HomeAccUnit, "lbl_FB_HomeAccUnit")
        Me.lbl_FB_HomeAccUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeAccUnit.Name = "lbl_FB_HomeAccUnit"
        '
        'txt_FB_NewHomeAcc
        '
        resources.ApplyResources(Me.txt_FB_NewHomeAcc, "txt_FB_NewHomeAcc")
        Me.txt_FB_NewHomeAcc.Name = "txt_FB_NewHomeAcc"
        '
        'txt_FB_CurrentHomeAcc
        '
        resources.ApplyResources(Me.txt_FB_CurrentHomeAcc, "txt_FB_CurrentHomeAcc")
        Me.txt_FB_CurrentHomeAcc.Name = "txt_FB_CurrentHomeAcc"
        Me.txt_FB_CurrentHomeAcc.ReadOnly = True
        '
        'lbl_FB_HomeAcc
        '
        resources.ApplyResources(Me.lbl_FB_HomeAcc, "lbl_FB_HomeAcc")
        Me.lbl_FB_HomeAcc.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeAcc.Name = "lbl_FB_HomeAcc"
        '
        'lbl_FB_HomeSpeedIndexUnit
        '
        resources.ApplyResources(Me.lbl_FB_HomeSpeedIndexUnit, "lbl_FB_HomeSpeedIndexUnit")
        Me.lbl_FB_HomeSpeedIndexUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeSpeedIndexUnit.Name = "lbl_FB_HomeSpeedIndexUnit"
        '
        'lbl_FB_HomeSpeedSwitchUnit
        '
        resources.ApplyResources(Me.lbl_FB_HomeSpeedSwitchUnit, "lbl_FB_HomeSpeedSwitchUnit")
        Me.lbl_FB_HomeSpeedSwitchUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeSpeedSwitchUnit.Name = "lbl_FB_HomeSpeedSwitchUnit"
        '
        'lbl_FB_QuickStopDecUnit
        '
        resources.ApplyResources(Me.lbl_FB_QuickStopDecUnit, "lbl_FB_QuickStopDecUnit")
        Me.lbl_FB_QuickStopDecUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_QuickStopDecUnit.Name = "lbl_FB_QuickStopDecUnit"
        '
        'lbl_FB_MotorStuckVelUnit
        '
        resources.ApplyResources(Me.lbl_FB_MotorStuckVelUnit, "lbl_FB_MotorStuckVelUnit")
        Me.lbl_FB_MotorStuckVelUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_MotorStuckVelUnit.Name = "lbl_FB_MotorStuckVelUnit"
        '
        'lbl_FB_OverVelocityProtectUnit
        '
        resources.ApplyResources(Me.lbl_FB_OverVelocityProtectUnit, "lbl_FB_OverVelocityProtectUnit")
        Me.lbl_FB_OverVelocityProtectUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_OverVelocityProtectUnit.Name = "lbl_FB_OverVelocityProtectUnit"
        '
        'lbl_FB_MotorRatedSpeedUnit
        '
        resources.ApplyResources(Me.lbl_FB_MotorRatedSpeedUnit, "lbl_FB_MotorRatedSpeedUnit")
        Me.lbl_FB_MotorRatedSpeedUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_MotorRatedSpeedUnit.Name = "lbl_FB_MotorRatedSpeedUnit"
        '
        'lbl_FB_UnderPosFaultLimitUnit
        '
        resources.ApplyResources(Me.lbl_FB_UnderPosFaultLimitUnit, "lbl_FB_UnderPosFaultLimitUnit")
        Me.lbl_FB_UnderPosFaultLimitUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_UnderPosFaultLimitUnit.Name = "lbl_FB_UnderPosFaultLimitUnit"
        '
        'lbl_FB_OverPosFaultLimitUnit
        '
        resources.ApplyResources(Me.lbl_FB_OverPosFaultLimitUnit, "lbl_FB_OverPosFaultLimitUnit")
        Me.lbl_FB_OverPosFaultLimitUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_OverPosFaultLimitUnit.Name = "lbl_FB_OverPosFaultLimitUnit"
        '
        'lbl_FB_ModuloMinUnit
        '
        resources.ApplyResources(Me.lbl_FB_ModuloMinUnit, "lbl_FB_ModuloMinUnit")
        Me.lbl_FB_ModuloMinUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ModuloMinUnit.Name = "lbl_FB_ModuloMinUnit"
        '
        'lbl_FB_ModuloMaxUnit
        '
        resources.ApplyResources(Me.lbl_FB_ModuloMaxUnit, "lbl_FB_ModuloMaxUnit")
        Me.lbl_FB_ModuloMaxUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ModuloMaxUnit.Name = "lbl_FB_ModuloMaxUnit"
        '
        'lbl_FB_PolepitchUnit
        '
        resources.ApplyResources(Me.lbl_FB_PolepitchUnit, "lbl_FB_PolepitchUnit")
        Me.lbl_FB_PolepitchUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_PolepitchUnit.Name = "lbl_FB_PolepitchUnit"
        '
        'lbl_FB_ResolutionUnit
        '
        resources.ApplyResources(Me.lbl_FB_ResolutionUnit, "lbl_FB_ResolutionUnit")
        Me.lbl_FB_ResolutionUnit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ResolutionUnit.Name = "lbl_FB_ResolutionUnit"
        '
        'lbl_FB_Unit
        '
        resources.ApplyResources(Me.lbl_FB_Unit, "lbl_FB_Unit")
        Me.lbl_FB_Unit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Unit.Name = "lbl_FB_Unit"
        '
        'txt_FB_NewHomeSpeedIndex
        '
        resources.ApplyResources(Me.txt_FB_NewHomeSpeedIndex, "txt_FB_NewHomeSpeedIndex")
        Me.txt_FB_NewHomeSpeedIndex.Name = "txt_FB_NewHomeSpeedIndex"
        '
        'txt_FB_NewHomeSpeedSwitch
        '
        resources.ApplyResources(Me.txt_FB_NewHomeSpeedSwitch, "txt_FB_NewHomeSpeedSwitch")
        Me.txt_FB_NewHomeSpeedSwitch.Name = "txt_FB_NewHomeSpeedSwitch"
        '
        'txt_FB_NewQuickStopDec
        '
        resources.ApplyResources(Me.txt_FB_NewQuickStopDec, "txt_FB_NewQuickStopDec")
        Me.txt_FB_NewQuickStopDec.Name = "txt_FB_NewQuickStopDec"
        '
        'txt_FB_NewMotorStuckVel
        '
        resources.ApplyResources(Me.txt_FB_NewMotorStuckVel, "txt_FB_NewMotorStuckVel")
        Me.txt_FB_NewMotorStuckVel.Name = "txt_FB_NewMotorStuckVel"
        '
        'txt_FB_NewOverVelocityProtect
        '
        resources.ApplyResources(Me.txt_FB_NewOverVelocityProtect, "txt_FB_NewOverVelocityProtect")
        Me.txt_FB_NewOverVelocityProtect.Name = "txt_FB_NewOverVelocityProtect"
        '
        'txt_FB_NewMotorRatedSpeed
        '
        resources.ApplyResources(Me.txt_FB_NewMotorRatedSpeed, "txt_FB_NewMotorRatedSpeed")
        Me.txt_FB_NewMotorRatedSpeed.Name = "txt_FB_NewMotorRatedSpeed"
        '
        'txt_FB_NewUnderPosFaultLimit
        '
        resources.ApplyResources(Me.txt_FB_NewUnderPosFaultLimit, "txt_FB_NewUnderPosFaultLimit")
        Me.txt_FB_NewUnderPosFaultLimit.Name = "txt_FB_NewUnderPosFaultLimit"
        '
        'txt_FB_NewOverPosFaultLimit
        '
        resources.ApplyResources(Me.txt_FB_NewOverPosFaultLimit, "txt_FB_NewOverPosFaultLimit")
        Me.txt_FB_NewOverPosFaultLimit.Name = "txt_FB_NewOverPosFaultLimit"
        '
        'txt_FB_NewModuloMin
        '
        resources.ApplyResources(Me.txt_FB_NewModuloMin, "txt_FB_NewModuloMin")
        Me.txt_FB_NewModuloMin.Name = "txt_FB_NewModuloMin"
        '
        'txt_FB_NewModuloMax
        '
        resources.ApplyResources(Me.txt_FB_NewModuloMax, "txt_FB_NewModuloMax")
        Me.txt_FB_NewModuloMax.Name = "txt_FB_NewModuloMax"
        '
        'txt_FB_NewPolepitch
        '
        resources.ApplyResources(Me.txt_FB_NewPolepitch, "txt_FB_NewPolepitch")
        Me.txt_FB_NewPolepitch.Name = "txt_FB_NewPolepitch"
        '
        'txt_FB_NewResolution
        '
        resources.ApplyResources(Me.txt_FB_NewResolution, "txt_FB_NewResolution")
        Me.txt_FB_NewResolution.Name = "txt_FB_NewResolution"
        '
        'txt_FB_CurrentHomeSpeedIndex
        '
        resources.ApplyResources(Me.txt_FB_CurrentHomeSpeedIndex, "txt_FB_CurrentHomeSpeedIndex")
        Me.txt_FB_CurrentHomeSpeedIndex.Name = "txt_FB_CurrentHomeSpeedIndex"
        Me.txt_FB_CurrentHomeSpeedIndex.ReadOnly = True
        '
        'txt_FB_CurrentHomeSpeedSwitch
        '
        resources.ApplyResources(Me.txt_FB_CurrentHomeSpeedSwitch, "txt_FB_CurrentHomeSpeedSwitch")
        Me.txt_FB_CurrentHomeSpeedSwitch.Name = "txt_FB_CurrentHomeSpeedSwitch"
        Me.txt_FB_CurrentHomeSpeedSwitch.ReadOnly = True
        '
        'txt_FB_CurrentQuickStopDec
        '
        resources.ApplyResources(Me.txt_FB_CurrentQuickStopDec, "txt_FB_CurrentQuickStopDec")
        Me.txt_FB_CurrentQuickStopDec.Name = "txt_FB_CurrentQuickStopDec"
        Me.txt_FB_CurrentQuickStopDec.ReadOnly = True
        '
        'txt_FB_CurrentMotorStuckVel
        '
        resources.ApplyResources(Me.txt_FB_CurrentMotorStuckVel, "txt_FB_CurrentMotorStuckVel")
        Me.txt_FB_CurrentMotorStuckVel.Name = "txt_FB_CurrentMotorStuckVel"
        Me.txt_FB_CurrentMotorStuckVel.ReadOnly = True
        '
        'txt_FB_CurrentOverVelocityProtect
        '
        resources.ApplyResources(Me.txt_FB_CurrentOverVelocityProtect, "txt_FB_CurrentOverVelocityProtect")
        Me.txt_FB_CurrentOverVelocityProtect.Name = "txt_FB_CurrentOverVelocityProtect"
        Me.txt_FB_CurrentOverVelocityProtect.ReadOnly = True
        '
        'txt_FB_CurrentMotorRatedSpeed
        '
        resources.ApplyResources(Me.txt_FB_CurrentMotorRatedSpeed, "txt_FB_CurrentMotorRatedSpeed")
        Me.txt_FB_CurrentMotorRatedSpeed.Name = "txt_FB_CurrentMotorRatedSpeed"
        Me.txt_FB_CurrentMotorRatedSpeed.ReadOnly = True
        '
        'txt_FB_CurrentUnderPosFaultLimit
        '
        resources.ApplyResources(Me.txt_FB_CurrentUnderPosFaultLimit, "txt_FB_CurrentUnderPosFaultLimit")
        Me.txt_FB_CurrentUnderPosFaultLimit.Name = "txt_FB_CurrentUnderPosFaultLimit"
        Me.txt_FB_CurrentUnderPosFaultLimit.ReadOnly = True
        '
        'txt_FB_CurrentOverPosFaultLimit
        '
        resources.ApplyResources(Me.txt_FB_CurrentOverPosFaultLimit, "txt_FB_CurrentOverPosFaultLimit")
        Me.txt_FB_CurrentOverPosFaultLimit.Name = "txt_FB_CurrentOverPosFaultLimit"
        Me.txt_FB_CurrentOverPosFaultLimit.ReadOnly = True
        '
        'txt_FB_CurrentModuloMin
        '
        resources.ApplyResources(Me.txt_FB_CurrentModuloMin, "txt_FB_CurrentModuloMin")
        Me.txt_FB_CurrentModuloMin.Name = "txt_FB_CurrentModuloMin"
        Me.txt_FB_CurrentModuloMin.ReadOnly = True
        '
        'lbl_FB_HomeSpeedSwitch
        '
        resources.ApplyResources(Me.lbl_FB_HomeSpeedSwitch, "lbl_FB_HomeSpeedSwitch")
        Me.lbl_FB_HomeSpeedSwitch.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeSpeedSwitch.Name = "lbl_FB_HomeSpeedSwitch"
        '
        'lbl_FB_MotorStuckVel
        '
        resources.ApplyResources(Me.lbl_FB_MotorStuckVel, "lbl_FB_MotorStuckVel")
        Me.lbl_FB_MotorStuckVel.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_MotorStuckVel.Name = "lbl_FB_MotorStuckVel"
        '
        'lbl_FB_HomeSpeedIndex
        '
        resources.ApplyResources(Me.lbl_FB_HomeSpeedIndex, "lbl_FB_HomeSpeedIndex")
        Me.lbl_FB_HomeSpeedIndex.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_HomeSpeedIndex.Name = "lbl_FB_HomeSpeedIndex"
        '
        'lbl_FB_QuickStopDec
        '
        resources.ApplyResources(Me.lbl_FB_QuickStopDec, "lbl_FB_QuickStopDec")
        Me.lbl_FB_QuickStopDec.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_QuickStopDec.Name = "lbl_FB_QuickStopDec"
        '
        'lbl_FB_OverPosFaultLimit
        '
        resources.ApplyResources(Me.lbl_FB_OverPosFaultLimit, "lbl_FB_OverPosFaultLimit")
        Me.lbl_FB_OverPosFaultLimit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_OverPosFaultLimit.Name = "lbl_FB_OverPosFaultLimit"
        '
        'lbl_FB_ModuloMin
        '
        resources.ApplyResources(Me.lbl_FB_ModuloMin, "lbl_FB_ModuloMin")
        Me.lbl_FB_ModuloMin.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ModuloMin.Name = "lbl_FB_ModuloMin"
        '
        'lbl_FB_UnderPosFaultLimit
        '
        resources.ApplyResources(Me.lbl_FB_UnderPosFaultLimit, "lbl_FB_UnderPosFaultLimit")
        Me.lbl_FB_UnderPosFaultLimit.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_UnderPosFaultLimit.Name = "lbl_FB_UnderPosFaultLimit"
        '
        'lbl_FB_OverVelocityProtect
        '
        resources.ApplyResources(Me.lbl_FB_OverVelocityProtect, "lbl_FB_OverVelocityProtect")
        Me.lbl_FB_OverVelocityProtect.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_OverVelocityProtect.Name = "lbl_FB_OverVelocityProtect"
        '
        'lbl_FB_MotorRatedSpeed
        '
        resources.ApplyResources(Me.lbl_FB_MotorRatedSpeed, "lbl_FB_MotorRatedSpeed")
        Me.lbl_FB_MotorRatedSpeed.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_MotorRatedSpeed.Name = "lbl_FB_MotorRatedSpeed"
        '
        'txt_FB_CurrentModuloMax
        '
        resources.ApplyResources(Me.txt_FB_CurrentModuloMax, "txt_FB_CurrentModuloMax")
        Me.txt_FB_CurrentModuloMax.Name = "txt_FB_CurrentModuloMax"
        Me.txt_FB_CurrentModuloMax.ReadOnly = True
        '
        'lbl_FB_ModuloMax
        '
        resources.ApplyResources(Me.lbl_FB_ModuloMax, "lbl_FB_ModuloMax")
        Me.lbl_FB_ModuloMax.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_ModuloMax.Name = "lbl_FB_ModuloMax"
        '
        'txt_FB_CurrentPolepitch
        '
        resources.ApplyResources(Me.txt_FB_CurrentPolepitch, "txt_FB_CurrentPolepitch")
        Me.txt_FB_CurrentPolepitch.Name = "txt_FB_CurrentPolepitch"
        Me.txt_FB_CurrentPolepitch.ReadOnly = True
        '
        'txt_FB_CurrentResolution
        '
        resources.ApplyResources(Me.txt_FB_CurrentResolution, "txt_FB_CurrentResolution")
        Me.txt_FB_CurrentResolution.Name = "txt_FB_CurrentResolution"
        Me.txt_FB_CurrentResolution.ReadOnly = True
        '
        'lbl_FB_New
        '
        resources.ApplyResources(Me.lbl_FB_New, "lbl_FB_New")
        Me.lbl_FB_New.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_New.Name = "lbl_FB_New"
        '
        'lbl_FB_Arrow
        '
        resources.ApplyResources(Me.lbl_FB_Arrow, "lbl_FB_Arrow")
        Me.lbl_FB_Arrow.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Arrow.Name = "lbl_FB_Arrow"
        '
        'lbl_FB_Current
        '
        resources.ApplyResources(Me.lbl_FB_Current, "lbl_FB_Current")
        Me.lbl_FB_Current.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Current.Name = "lbl_FB_Current"
        '
        'lbl_FB_Name
        '
        resources.ApplyResources(Me.lbl_FB_Name, "lbl_FB_Name")
        Me.lbl_FB_Name.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Name.Name = "lbl_FB_Name"
        '
        'lbl_FB_Polepitch
        '
        resources.ApplyResources(Me.lbl_FB_Polepitch, "lbl_FB_Polepitch")
        Me.lbl_FB_Polepitch.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Polepitch.Name = "lbl_FB_Polepitch"
        '
        'lbl_FB_Resolution
        '
        resources.ApplyResources(Me.lbl_FB_Resolution, "lbl_FB_Resolution")
        Me.lbl_FB_Resolution.ForeColor = System.Drawing.Color.White
        Me.lbl_FB_Resolution.Name = "lbl_FB_Resolution"
        '
        'txt_FB_OriEncoderType
        '
        resources.ApplyResources(Me.txt_FB_OriEncoderType, "txt_FB_OriEncoderType")
        Me.txt_FB_OriEncoderType.Name = "txt_FB_OriEncoderType"
        Me.txt_FB_OriEncoderType.TabStop = False
        '
        'tlpTop
        '
        resources.ApplyResources(Me.tlpTop, "tlpTop")
        Me.tlpTop.Controls.Add(Me.btnCancel, 1, 0)
        Me.tlpTop.Name = "tlpTop"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.ForeColor = System.Drawing.Color.Red
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'WizardForValueChange
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Controls.Add(Me.tcDivider)
        Me.Controls.Add(Me.tlpTop)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WizardForValueChange"
        Me.ShowIcon = False
        Me.TopMost = True
        Me.tcDivider.ResumeLayout(False)
        Me.tpMotorType.ResumeLayout(False)
        Me.pnlMT.ResumeLayout(False)
        Me.tlpMT.ResumeLayout(False)
        Me.tlpMT.PerformLayout()
        Me.tpFeedback.ResumeLayout(False)
        Me.tpFeedback.PerformLayout()
        Me.pnlFB.ResumeLayout(False)
        Me.pnl_FB_bottom.ResumeLayout(False)
        Me.gb_FB_top.ResumeLayout(False)
        Me.gb_FB_top.PerformLayout()
        Me.tc_FB_Encoder.ResumeLayout(False)
        Me.tpABZ.ResumeLayout(False)
        Me.tpABZ.PerformLayout()
        Me.tpSinCos.ResumeLayout(False)
        Me.tpSinCos.PerformLayout()
        Me.pnl_FB_SinCosResolution.ResumeLayout(False)
        Me.pnl_FB_SinCosResolution.PerformLayout()
        Me.tpBissC.ResumeLayout(False)
        Me.tpBissC.PerformLayout()
        Me.pnl_FB_BissResolution.ResumeLayout(False)
        Me.pnl_FB_BissResolution.PerformLayout()
        Me.tpTamagawa.ResumeLayout(False)
        Me.tpTamagawa.PerformLayout()
        Me.tpEnDAT.ResumeLayout(False)
        Me.tpEnDAT.PerformLayout()
        Me.pnl_FB_EnDatResolution.ResumeLayout(False)
        Me.pnl_FB_EnDatResolution.PerformLayout()
        Me.tpResolver.ResumeLayout(False)
        Me.tpResolver.PerformLayout()
        Me.tpNikon.ResumeLayout(False)
        Me.tpNikon.PerformLayout()
        Me.tpUnknown.ResumeLayout(False)
        Me.tpUnknown.PerformLayout()
        Me.pnl_FB_mid.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
