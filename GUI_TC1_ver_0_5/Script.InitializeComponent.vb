Partial Class Script
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure lays out the controls the Script Designer files declare.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox_Script = New System.Windows.Forms.GroupBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.TabControl_ScriptNumber = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListView_Step = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.btnFunctionInsert = New System.Windows.Forms.Button()
        Me.btnFunctionAdd = New System.Windows.Forms.Button()
        Me.ToolStrip_ScriptControl = New System.Windows.Forms.ToolStrip()
        Me.tsbExport = New System.Windows.Forms.ToolStripButton()
        Me.tsbImport = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveScript = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddScript = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.tsbPause = New System.Windows.Forms.ToolStripButton()
        Me.tsbStop = New System.Windows.Forms.ToolStripButton()
        Me.tsbStep = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveToRom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbViewer = New System.Windows.Forms.ToolStripButton()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip_StepEdit = New System.Windows.Forms.ToolStrip()
        Me.TBox_SptName = New System.Windows.Forms.ToolStripTextBox()
        Me.StripBtn_Delete = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_Cut = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_Copy = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_Paste = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_MoveUp = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_MoveDown = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_Undo = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_CaclUndo = New System.Windows.Forms.ToolStripButton()
        Me.StripBtn_Memory = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Node_PositionTracking = New System.Windows.Forms.TabPage()
        Me.GBx_PositionTrack = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TBox_PositionFollowTime = New System.Windows.Forms.TextBox()
        Me.TBox_PositionFollowWdw = New System.Windows.Forms.TextBox()
        Me.TBox_PositionTrackTime = New System.Windows.Forms.TextBox()
        Me.TBox_PositionTrackWdw = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Node_VelocityTracking = New System.Windows.Forms.TabPage()
        Me.GBx_VelocityTracking = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TBox_VelocityTrackTime = New System.Windows.Forms.TextBox()
        Me.TBox_VelocityWdw = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Node_PositionLoopGain = New System.Windows.Forms.TabPage()
        Me.GBx_PositionLoopG = New System.Windows.Forms.GroupBox()
        Me.TBox_PosLoopKp = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Node_VelocityLoopGain = New System.Windows.Forms.TabPage()
        Me.GBx_VelocityLoop = New System.Windows.Forms.GroupBox()
        Me.TBox_VelLoopVi = New System.Windows.Forms.TextBox()
        Me.TBox_VelLoopVp = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Node_CurrentLoopGain = New System.Windows.Forms.TabPage()
        Me.GBx_CurrentLoop = New System.Windows.Forms.GroupBox()
        Me.TBox_CurrLoopCi = New System.Windows.Forms.TextBox()
        Me.TBox_CurrLoopCp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Node_PositionMove = New System.Windows.Forms.TabPage()
        Me.GBx_PositionMove = New System.Windows.Forms.GroupBox()
        Me.ChkBox_WaitForPosition = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioBt_Relative = New System.Windows.Forms.RadioButton()
        Me.RadioBt_Absolute = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioBt_Buffered = New System.Windows.Forms.RadioButton()
        Me.RadioBt_Immediately = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label_D1 = New System.Windows.Forms.Label()
        Me.Label_A1 = New System.Windows.Forms.Label()
        Me.Label_V1 = New System.Windows.Forms.Label()
        Me.Label_P1 = New System.Windows.Forms.Label()
        Me.TBox_PModeDeceleration = New System.Windows.Forms.TextBox()
        Me.TBox_PModeAcceleration = New System.Windows.Forms.TextBox()
        Me.TBox_PModeVelocity = New System.Windows.Forms.TextBox()
        Me.TBox_Position = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Node_VelocityMove = New System.Windows.Forms.TabPage()
        Me.GBx_VelocityMove = New System.Windows.Forms.GroupBox()
        Me.ChkBox_WaitForVelocity = New System.Windows.Forms.CheckBox()
        Me.Label_D2 = New System.Windows.Forms.Label()
        Me.Label_A2 = New System.Windows.Forms.Label()
        Me.Label_V2 = New System.Windows.Forms.Label()
        Me.TBox_VModeDeceleration = New System.Windows.Forms.TextBox()
        Me.TBox_VModeAcceleration = New System.Windows.Forms.TextBox()
        Me.TBox_VModeVelocity = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Node_DirectVelocity = New System.Windows.Forms.TabPage()
        Me.GBx_DirectVelocity = New System.Windows.Forms.GroupBox()
        Me.Label_V3 = New System.Windows.Forms.Label()
        Me.TBox_DirectVelocity = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Node_CurrentMove = New System.Windows.Forms.TabPage()
        Me.GBx_CurrentMove = New System.Windows.Forms.GroupBox()
        Me.ChkBox_WaitForCurrent = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TBox_CurrentRamp = New System.Windows.Forms.TextBox()
        Me.TBox_Current = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Node_WaitMoveDone = New System.Windows.Forms.TabPage()
        Me.GBx_WaitMoveDone = New System.Windows.Forms.GroupBox()
        Me.Label_TimeOutUnit = New System.Windows.Forms.Label()
        Me.Combo_WMDLabel = New System.Windows.Forms.ComboBox()
        Me.Label_JumpTo = New System.Windows.Forms.Label()
        Me.TBox_WaitMoveDone = New System.Windows.Forms.TextBox()
        Me.Label_WaitTimeOit = New System.Windows.Forms.Label()
        Me.ChkBox_WaitTimeOut = New System.Windows.Forms.CheckBox()
        Me.ChkBox_WaitMotionAbort = New System.Windows.Forms.CheckBox()
        Me.Label_WaitMoveDone = New System.Windows.Forms.Label()
        Me.Node_WaitPosition = New System.Windows.Forms.TabPage()
        Me.GBx_WaitForPosition = New System.Windows.Forms.GroupBox()
        Me.Combo_WPJLab = New System.Windows.Forms.ComboBox()
        Me.Label_WaitPosTOutUnit = New System.Windows.Forms.Label()
        Me.ComboBox_WaitPosMoreLess = New System.Windows.Forms.ComboBox()
        Me.TBox_WaitPosTimeOut = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label_WaitPosJumpSpt = New System.Windows.Forms.Label()
        Me.Label_WaitPosTOut = New System.Windows.Forms.Label()
        Me.Label_P2 = New System.Windows.Forms.Label()
        Me.ChkBox_WaitPosTimeOut = New System.Windows.Forms.CheckBox()
        Me.TBox_WaitPosPosition = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Node_WaitDelayTime = New System.Windows.Forms.TabPage()
        Me.GBx_WaitDelayTmie = New System.Windows.Forms.GroupBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TBox_WaitTime = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Node_PositionLimit = New System.Windows.Forms.TabPage()
        Me.GBx_PositionLimit = New System.Windows.Forms.GroupBox()
        Me.Label_P4 = New System.Windows.Forms.Label()
        Me.Label_P3 = New System.Windows.Forms.Label()
        Me.TBox_PosLimitMin = New System.Windows.Forms.TextBox()
        Me.TBox_PosLimitMax = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Node_VelocityLimit = New System.Windows.Forms.TabPage()
        Me.GBx_VelocityLimit = New System.Windows.Forms.GroupBox()
        Me.Label_V4 = New System.Windows.Forms.Label()
        Me.TBox_VelocityLimit = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Node_CurrentLimit = New System.Windows.Forms.TabPage()
        Me.GBx_CurrentLimit = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TBox_CurrCntLimit = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TBox_CurrI2TLimit = New System.Windows.Forms.TextBox()
        Me.TBox_CurrPeakLimit = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Node_MotorOn = New System.Windows.Forms.TabPage()
        Me.GBx_MotorOn = New System.Windows.Forms.GroupBox()
        Me.ComboBox_MotorOn = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Node_Home = New System.Windows.Forms.TabPage()
        Me.GBx_Home = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TBox_HomeDelayTime = New System.Windows.Forms.TextBox()
        Me.TBox_HomeCurrentLimit = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.ChkBox_WaitHome = New System.Windows.Forms.CheckBox()
        Me.Label_P5 = New System.Windows.Forms.Label()
        Me.TBox_HomeOffset = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ComboBox_HomeMethod = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label_A3 = New System.Windows.Forms.Label()
        Me.Label_V6 = New System.Windows.Forms.Label()
        Me.Label_V5 = New System.Windows.Forms.Label()
        Me.TBox_HomeAccDec = New System.Windows.Forms.TextBox()
        Me.TBox_HomeSlowVel = New System.Windows.Forms.TextBox()
        Me.TBox_HomeFastVel = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Node_DirectPosition = New System.Windows.Forms.TabPage()
        Me.GBx_DirectPostion = New System.Windows.Forms.GroupBox()
        Me.Label_P6 = New System.Windows.Forms.Label()
        Me.TBox_DirPosition = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Node_MotorOff = New System.Windows.Forms.TabPage()
        Me.GBx_MotorOff = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Node_DirectTorque = New System.Windows.Forms.TabPage()
        Me.GBx_DirectTorque = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TBox_DirTorqIq = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Node_DirectVoltage = New System.Windows.Forms.TabPage()
        Me.GBox_DirectVoltage = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TBox_DirVoltVq = New System.Windows.Forms.TextBox()
        Me.TBox_DirVoltVd = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Node_Unconditional_Jump = New System.Windows.Forms.TabPage()
        Me.GBox_UncondJmp = New System.Windows.Forms.GroupBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Combo_UncJLabel = New System.Windows.Forms.ComboBox()
        Me.Node_ForLoop_Jump = New System.Windows.Forms.TabPage()
        Me.GBox_ForLoop_Jump = New System.Windows.Forms.GroupBox()
        Me.Combo_ForJLabel = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TBox_ForLoopCntN = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Node_Conditional_Jump_Int = New System.Windows.Forms.TabPage()
        Me.GBox_Conditional_JumpINT = New System.Windows.Forms.GroupBox()
        Me.Combo_CondJumpReg = New System.Windows.Forms.ComboBox()
        Me.Combo_CondJumpLabel = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.TBox_CondJumpVal = New System.Windows.Forms.TextBox()
        Me.Combo_CondJumpOpera = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Node_IfRegisterSet = New System.Windows.Forms.TabPage()
        Me.GBox_ConditionalRegisterSet = New System.Windows.Forms.GroupBox()
        Me.TBox_CondRegSetReg = New System.Windows.Forms.TextBox()
        Me.TBox_CondRegSetIf = New System.Windows.Forms.TextBox()
        Me.TBox_CondRegSetVal = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TBox_CondRegSetIfVal = New System.Windows.Forms.TextBox()
        Me.Combo_CondRegSetOpera = New System.Windows.Forms.ComboBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Node_Label = New System.Windows.Forms.TabPage()
        Me.GBox_Label = New System.Windows.Forms.GroupBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.TBox_Label = New System.Windows.Forms.TextBox()
        Me.Node_IntMath = New System.Windows.Forms.TabPage()
        Me.GBox_IntMath = New System.Windows.Forms.GroupBox()
        Me.Combo_IMathResult = New System.Windows.Forms.ComboBox()
        Me.Combo_IMathOpd2 = New System.Windows.Forms.ComboBox()
        Me.Combo_IMathOperator = New System.Windows.Forms.ComboBox()
        Me.Combo_IMathOpd1 = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Lab_IntOper2 = New System.Windows.Forms.Label()
        Me.Lab_IOperator = New System.Windows.Forms.Label()
        Me.Lab_IntOper1 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Node_FloatMath = New System.Windows.Forms.TabPage()
        Me.GBox_FloatMath = New System.Windows.Forms.GroupBox()
        Me.Combo_FMathResult = New System.Windows.Forms.ComboBox()
        Me.Combo_FMathOpd2 = New System.Windows.Forms.ComboBox()
        Me.Combo_FMathOperator = New System.Windows.Forms.ComboBox()
        Me.Combo_FMathOpd1 = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Lab_FOPer2 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Node_Conditional_Jump_Float = New System.Windows.Forms.TabPage()
        Me.GBox_CondJpFloat = New System.Windows.Forms.GroupBox()
        Me.Combo_CondJpFloatReg = New System.Windows.Forms.ComboBox()
        Me.Combo_CondJpFloatLabel = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.TBox_CondJpFloatVal = New System.Windows.Forms.TextBox()
        Me.Combo_CondJpFloatOpera = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Node_GetSetRegister = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label_GSRegSetVal = New System.Windows.Forms.Label()
        Me.Label_GSRegSID = New System.Windows.Forms.Label()
        Me.TBox_GSRegSetToVal = New System.Windows.Forms.TextBox()
        Me.Label_GSRegEq = New System.Windows.Forms.Label()
        Me.TBox_GSRegSetID = New System.Windows.Forms.TextBox()
        Me.RadioBt_GSRegSet = New System.Windows.Forms.RadioButton()
        Me.Label_GSRegRegister = New System.Windows.Forms.Label()
        Me.TBox_GSRegGetToReg = New System.Windows.Forms.TextBox()
        Me.Label_GSRegSaveTo = New System.Windows.Forms.Label()
        Me.Label_GSRegGID = New System.Windows.Forms.Label()
        Me.TBox_GSRegGetID = New System.Windows.Forms.TextBox()
        Me.RadioBt_GSRegGet = New System.Windows.Forms.RadioButton()
        Me.Node_DIn_Jump = New System.Windows.Forms.TabPage()
        Me.GBox_DINJ = New System.Windows.Forms.GroupBox()
        Me.Cbo_IOJ_HL = New System.Windows.Forms.ComboBox()
        Me.Cbo_IOJ_DINP = New System.Windows.Forms.ComboBox()
        Me.Cbo_IOJ_Label = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_FunctionTree = New System.Windows.Forms.TreeView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_Mem = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ImageList_Break = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_FunctionTree = New System.Windows.Forms.ImageList(Me.components)
        Me.sfdFLASHFile = New System.Windows.Forms.SaveFileDialog()
        Me.Node_Fault = New System.Windows.Forms.TabPage()
        Me.gbFault = New System.Windows.Forms.GroupBox()
        Me.RadioBt_FaultIgnore = New System.Windows.Forms.RadioButton()
        Me.RadioBt_FaultPause = New System.Windows.Forms.RadioButton()
        Me.RadioBt_ExitScript = New System.Windows.Forms.RadioButton()
        Me.TBox_VelLoopFFAccGain = New System.Windows.Forms.TextBox()
        Me.TBox_VelLoopFFVelGain = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.sfdPanelText = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.GroupBox_Script.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.TabControl_ScriptNumber.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.ToolStrip_ScriptControl.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.ToolStrip_StepEdit.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Node_PositionTracking.SuspendLayout()
        Me.GBx_PositionTrack.SuspendLayout()
        Me.Node_VelocityTracking.SuspendLayout()
        Me.GBx_VelocityTracking.SuspendLayout()
        Me.Node_PositionLoopGain.SuspendLayout()
        Me.GBx_PositionLoopG.SuspendLayout()
        Me.Node_VelocityLoopGain.SuspendLayout()
        Me.GBx_VelocityLoop.SuspendLayout()
        Me.Node_CurrentLoopGain.SuspendLayout()
        Me.GBx_CurrentLoop.SuspendLayout()
        Me.Node_PositionMove.SuspendLayout()
        Me.GBx_PositionMove.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Node_VelocityMove.SuspendLayout()
        Me.GBx_VelocityMove.SuspendLayout()
        Me.Node_DirectVelocity.SuspendLayout()
        Me.GBx_DirectVelocity.SuspendLayout()
        Me.Node_CurrentMove.SuspendLayout()
        Me.GBx_CurrentMove.SuspendLayout()
        Me.Node_WaitMoveDone.SuspendLayout()
        Me.GBx_WaitMoveDone.SuspendLayout()
        Me.Node_WaitPosition.SuspendLayout()
        Me.GBx_WaitForPosition.SuspendLayout()
        Me.Node_WaitDelayTime.SuspendLayout()
        Me.GBx_WaitDelayTmie.SuspendLayout()
        Me.Node_PositionLimit.SuspendLayout()
        Me.GBx_PositionLimit.SuspendLayout()
        Me.Node_VelocityLimit.SuspendLayout()
        Me.GBx_VelocityLimit.SuspendLayout()
        Me.Node_CurrentLimit.SuspendLayout()
        Me.GBx_CurrentLimit.SuspendLayout()
        Me.Node_MotorOn.SuspendLayout()
        Me.GBx_MotorOn.SuspendLayout()
        Me.Node_Home.SuspendLayout()
        Me.GBx_Home.SuspendLayout()
        Me.Node_DirectPosition.SuspendLayout()
        Me.GBx_DirectPostion.SuspendLayout()
        Me.Node_MotorOff.SuspendLayout()
        Me.GBx_MotorOff.SuspendLayout()
        Me.Node_DirectTorque.SuspendLayout()
        Me.GBx_DirectTorque.SuspendLayout()
        Me.Node_DirectVoltage.SuspendLayout()
        Me.GBox_DirectVoltage.SuspendLayout()
        Me.Node_Unconditional_Jump.SuspendLayout()
        Me.GBox_UncondJmp.SuspendLayout()
        Me.Node_ForLoop_Jump.SuspendLayout()
        Me.GBox_ForLoop_Jump.SuspendLayout()
        Me.Node_Conditional_Jump_Int.SuspendLayout()
        Me.GBox_Conditional_JumpINT.SuspendLayout()
        Me.Node_IfRegisterSet.SuspendLayout()
        Me.GBox_ConditionalRegisterSet.SuspendLayout()
        Me.Node_Label.SuspendLayout()
        Me.GBox_Label.SuspendLayout()
        Me.Node_IntMath.SuspendLayout()
        Me.GBox_IntMath.SuspendLayout()
        Me.Node_FloatMath.SuspendLayout()
        Me.GBox_FloatMath.SuspendLayout()
        Me.Node_Conditional_Jump_Float.SuspendLayout()
        Me.GBox_CondJpFloat.SuspendLayout()
        Me.Node_GetSetRegister.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Node_DIn_Jump.SuspendLayout()
        Me.GBox_DINJ.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Node_Fault.SuspendLayout()
        Me.gbFault.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 650)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Size = New System.Drawing.Size(1000, 650)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer1.SplitterDistance = 220
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Size = New System.Drawing.Size(220, 650)
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer4.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer4.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnFunctionInsert, Me.btnFunctionAdd, Me.Label26})
        Me.SplitContainer4.SplitterDistance = 582
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Size = New System.Drawing.Size(776, 650)
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer5.Panel1.Controls.Add(Me.GroupBox_Script)
        Me.SplitContainer5.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer5.SplitterDistance = 431
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Size = New System.Drawing.Size(770, 412)
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer3.Panel1.Controls.Add(Me.ToolStrip_StepEdit)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer3.SplitterDistance = 27
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Size = New System.Drawing.Size(770, 381)
        Me.SplitContainer6.Panel1.Controls.Add(Me.TabControl_ScriptNumber)
        Me.SplitContainer6.Panel2Collapsed = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView_FunctionTree)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Function"
        ' Dark like the form: a node click paints every node this colour and the chosen one blue.
        Me.TreeView_FunctionTree.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TreeView_FunctionTree.ForeColor = System.Drawing.Color.White
        Me.TreeView_FunctionTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_FunctionTree.HideSelection = False
        Me.TreeView_FunctionTree.ImageList = Me.ImageList_FunctionTree
        Me.TreeView_FunctionTree.Name = "TreeView_FunctionTree"
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Parameter", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Position Tracking") With {.Name = "Node_PositionTracking"}, New System.Windows.Forms.TreeNode("Velocity Tracking") With {.Name = "Node_VelocityTracking"}, New System.Windows.Forms.TreeNode("Position Loop Gain") With {.Name = "Node_PositionLoopGain"}, New System.Windows.Forms.TreeNode("Velocity Loop Gain") With {.Name = "Node_VelocityLoopGain"}, New System.Windows.Forms.TreeNode("Current Loop Gain") With {.Name = "Node_CurrentLoopGain"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Motion", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Position Move") With {.Name = "Node_PositionMove"}, New System.Windows.Forms.TreeNode("Velocity Move") With {.Name = "Node_VelocityMove"}, New System.Windows.Forms.TreeNode("Current Move") With {.Name = "Node_CurrentMove"}, New System.Windows.Forms.TreeNode("Direct Position") With {.Name = "Node_DirectPosition"}, New System.Windows.Forms.TreeNode("Direct Velocity") With {.Name = "Node_DirectVelocity"}, New System.Windows.Forms.TreeNode("Direct Torque") With {.Name = "Node_DirectTorque"}, New System.Windows.Forms.TreeNode("Direct Voltage") With {.Name = "Node_DirectVoltage"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Wait", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Wait Move Done") With {.Name = "Node_WaitMoveDone"}, New System.Windows.Forms.TreeNode("Wait Position") With {.Name = "Node_WaitPosition"}, New System.Windows.Forms.TreeNode("Wait Delay Time") With {.Name = "Node_WaitDelayTime"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Limit", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Position Limit") With {.Name = "Node_PositionLimit"}, New System.Windows.Forms.TreeNode("Velocity Limit") With {.Name = "Node_VelocityLimit"}, New System.Windows.Forms.TreeNode("Current Limit") With {.Name = "Node_CurrentLimit"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Motor", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Motor On") With {.Name = "Node_MotorOn"}, New System.Windows.Forms.TreeNode("Motor Off") With {.Name = "Node_MotorOff"}, New System.Windows.Forms.TreeNode("Home") With {.Name = "Node_Home"}, New System.Windows.Forms.TreeNode("Fault") With {.Name = "Node_Fault"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Jump", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Label") With {.Name = "Node_Label"}, New System.Windows.Forms.TreeNode("Unconditional Jump") With {.Name = "Node_Unconditional_Jump"}, New System.Windows.Forms.TreeNode("For Loop Jump") With {.Name = "Node_ForLoop_Jump"}, New System.Windows.Forms.TreeNode("Conditional Jump Int") With {.Name = "Node_Conditional_Jump_Int"}, New System.Windows.Forms.TreeNode("Conditional Jump Float") With {.Name = "Node_Conditional_Jump_Float"}, New System.Windows.Forms.TreeNode("DIn Jump") With {.Name = "Node_DIn_Jump"}}))
        Me.TreeView_FunctionTree.Nodes.Add(New System.Windows.Forms.TreeNode("Register", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("If Register Set") With {.Name = "Node_IfRegisterSet"}, New System.Windows.Forms.TreeNode("Int Math") With {.Name = "Node_IntMath"}, New System.Windows.Forms.TreeNode("Float Math") With {.Name = "Node_FloatMath"}, New System.Windows.Forms.TreeNode("Get Set Register") With {.Name = "Node_GetSetRegister"}}))
        Me.btnFunctionAdd.Location = New System.Drawing.Point(6, 6)
        Me.btnFunctionAdd.Name = "btnFunctionAdd"
        Me.btnFunctionAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnFunctionAdd.Text = "Add"
        Me.btnFunctionAdd.UseVisualStyleBackColor = True
        Me.btnFunctionInsert.Location = New System.Drawing.Point(87, 6)
        Me.btnFunctionInsert.Name = "btnFunctionInsert"
        Me.btnFunctionInsert.Size = New System.Drawing.Size(75, 23)
        Me.btnFunctionInsert.Text = "Insert"
        Me.btnFunctionInsert.UseVisualStyleBackColor = True
        Me.Label26.Location = New System.Drawing.Point(6, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(200, 6)
        '
        'GroupBox_Script
        '
        Me.GroupBox_Script.Controls.Add(Me.SplitContainer3)
        Me.GroupBox_Script.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Script.Name = "GroupBox_Script"
        Me.GroupBox_Script.Text = "Script"
        '
        'ToolStrip_StepEdit
        '
        Me.ToolStrip_StepEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBox_SptName, Me.StripBtn_Delete, Me.StripBtn_Cut, Me.StripBtn_Copy, Me.StripBtn_Paste, Me.StripBtn_MoveUp, Me.StripBtn_MoveDown, Me.StripBtn_Undo, Me.StripBtn_CaclUndo, Me.StripBtn_Memory})
        Me.ToolStrip_StepEdit.Name = "ToolStrip_StepEdit"
        Me.TBox_SptName.Name = "TBox_SptName"
        Me.TBox_SptName.Size = New System.Drawing.Size(100, 25)
        Me.StripBtn_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Delete.Name = "StripBtn_Delete"
        Me.StripBtn_Delete.Text = "Delete"
        Me.StripBtn_Cut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Cut.Name = "StripBtn_Cut"
        Me.StripBtn_Cut.Text = "Cut"
        Me.StripBtn_Copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Copy.Name = "StripBtn_Copy"
        Me.StripBtn_Copy.Text = "Copy"
        Me.StripBtn_Paste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Paste.Name = "StripBtn_Paste"
        Me.StripBtn_Paste.Text = "Paste"
        Me.StripBtn_MoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_MoveUp.Name = "StripBtn_MoveUp"
        Me.StripBtn_MoveUp.Text = "Move Up"
        Me.StripBtn_MoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_MoveDown.Name = "StripBtn_MoveDown"
        Me.StripBtn_MoveDown.Text = "Move Down"
        Me.StripBtn_Undo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Undo.Name = "StripBtn_Undo"
        Me.StripBtn_Undo.Text = "Undo"
        Me.StripBtn_CaclUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_CaclUndo.Name = "StripBtn_CaclUndo"
        Me.StripBtn_CaclUndo.Text = "Cancel Undo"
        Me.StripBtn_Memory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StripBtn_Memory.Name = "StripBtn_Memory"
        Me.StripBtn_Memory.Text = "Memory"
        '
        'ToolStrip_ScriptControl
        '
        Me.ToolStrip_ScriptControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExport, Me.tsbImport, Me.tsbSaveScript, Me.tsbNewScript, Me.ToolStripSeparator3, Me.tsbAddScript, Me.tsbDeleteScript, Me.ToolStripSeparator1, Me.tsbRun, Me.tsbPause, Me.tsbStop, Me.tsbStep, Me.tsbSaveToRom, Me.ToolStripSeparator2, Me.tsbViewer, Me.tsbHelp, Me.ToolStripButton1})
        Me.ToolStrip_ScriptControl.Name = "ToolStrip_ScriptControl"
        Me.tsbExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbExport.Name = "tsbExport"
        Me.tsbExport.Text = "Export"
        Me.tsbImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbImport.Name = "tsbImport"
        Me.tsbImport.Text = "Import"
        Me.tsbSaveScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSaveScript.Name = "tsbSaveScript"
        Me.tsbSaveScript.Text = "Save Script"
        Me.tsbNewScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNewScript.Name = "tsbNewScript"
        Me.tsbNewScript.Text = "New Script"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.tsbAddScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAddScript.Name = "tsbAddScript"
        Me.tsbAddScript.Text = "Add Script"
        Me.tsbDeleteScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDeleteScript.Name = "tsbDeleteScript"
        Me.tsbDeleteScript.Text = "Delete Script"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Text = "Run"
        Me.tsbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPause.Name = "tsbPause"
        Me.tsbPause.Text = "Pause"
        Me.tsbStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Text = "Stop"
        Me.tsbStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbStep.Name = "tsbStep"
        Me.tsbStep.Text = "Step"
        Me.tsbSaveToRom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSaveToRom.Name = "tsbSaveToRom"
        Me.tsbSaveToRom.Text = "Save To ROM"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.tsbViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbViewer.Name = "tsbViewer"
        Me.tsbViewer.Text = "Viewer"
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Text = "Help"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Save Panel Text"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_Mem, Me.ProgressBar1})
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusLabel_Mem.Name = "StatusLabel_Mem"
        Me.StatusLabel_Mem.Text = "Script Memory usage: 0%"
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'TabControl_ScriptNumber
        '
        Me.TabControl_ScriptNumber.Controls.Add(Me.TabPage1)
        Me.TabControl_ScriptNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_ScriptNumber.Name = "TabControl_ScriptNumber"
        Me.TabControl_ScriptNumber.SelectedIndex = 0
        Me.TabPage1.Controls.Add(Me.ListView_Step)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Script0"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.ListView_Step.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 24
        Me.ColumnHeader2.Text = "Steps"
        Me.ColumnHeader2.Width = 510
        Me.ListView_Step.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Step.FullRowSelect = True
        Me.ListView_Step.HideSelection = False
        Me.ListView_Step.Name = "ListView_Step"
        Me.ListView_Step.StateImageList = Me.ImageList_Break
        Me.ListView_Step.View = System.Windows.Forms.View.Details
        Me.ImageList_Break.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_Break.Images.AddRange(New System.Drawing.Image() {Mark(Color.Empty), Mark(Color.Red), Mark(Color.Orange), Mark(Color.LimeGreen)})
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Node_PositionTracking, Me.Node_VelocityTracking, Me.Node_PositionLoopGain, Me.Node_VelocityLoopGain, Me.Node_CurrentLoopGain, Me.Node_PositionMove, Me.Node_VelocityMove, Me.Node_DirectVelocity, Me.Node_CurrentMove, Me.Node_WaitMoveDone, Me.Node_WaitPosition, Me.Node_WaitDelayTime, Me.Node_PositionLimit, Me.Node_VelocityLimit, Me.Node_CurrentLimit, Me.Node_MotorOn, Me.Node_Home, Me.Node_DirectPosition, Me.Node_MotorOff, Me.Node_DirectTorque, Me.Node_DirectVoltage, Me.Node_Unconditional_Jump, Me.Node_ForLoop_Jump, Me.Node_Conditional_Jump_Int, Me.Node_IfRegisterSet, Me.Node_Label, Me.Node_IntMath, Me.Node_FloatMath, Me.Node_Conditional_Jump_Float, Me.Node_GetSetRegister, Me.Node_DIn_Jump, Me.Node_Fault})
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Node_PositionTracking
        '
        Me.Node_PositionTracking.Controls.Add(Me.GBx_PositionTrack)
        Me.Node_PositionTracking.Name = "Node_PositionTracking"
        Me.Node_PositionTracking.Text = "Position Tracking"
        Me.Node_PositionTracking.UseVisualStyleBackColor = True
        Me.GBx_PositionTrack.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label8, Me.Label7, Me.Label6, Me.Label5, Me.TBox_PositionFollowTime, Me.TBox_PositionFollowWdw, Me.TBox_PositionTrackTime, Me.TBox_PositionTrackWdw, Me.Label4, Me.Label3, Me.Label2, Me.Label1})
        Me.GBx_PositionTrack.Location = New System.Drawing.Point(6, 6)
        Me.GBx_PositionTrack.Name = "GBx_PositionTrack"
        Me.GBx_PositionTrack.Size = New System.Drawing.Size(603, 112)
        Me.GBx_PositionTrack.Text = "Position Track"
        Me.Label8.Location = New System.Drawing.Point(10, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 17)
        Me.Label8.Text = "Position Track Wdw"
        Me.Label7.Location = New System.Drawing.Point(10, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 17)
        Me.Label7.Text = "Position Track Time"
        Me.Label6.Location = New System.Drawing.Point(10, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 17)
        Me.Label6.Text = "Position Follow Wdw"
        Me.Label5.Location = New System.Drawing.Point(305, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 17)
        Me.Label5.Text = "Position Follow Time"
        Me.TBox_PositionFollowTime.Location = New System.Drawing.Point(459, 22)
        Me.TBox_PositionFollowTime.Name = "TBox_PositionFollowTime"
        Me.TBox_PositionFollowTime.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PositionFollowWdw.Location = New System.Drawing.Point(157, 78)
        Me.TBox_PositionFollowWdw.Name = "TBox_PositionFollowWdw"
        Me.TBox_PositionFollowWdw.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PositionTrackTime.Location = New System.Drawing.Point(157, 50)
        Me.TBox_PositionTrackTime.Name = "TBox_PositionTrackTime"
        Me.TBox_PositionTrackTime.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PositionTrackWdw.Location = New System.Drawing.Point(157, 22)
        Me.TBox_PositionTrackWdw.Name = "TBox_PositionTrackWdw"
        Me.TBox_PositionTrackWdw.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Location = New System.Drawing.Point(263, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 17)
        Me.Label4.Text = "ms"
        Me.Label3.Location = New System.Drawing.Point(565, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 17)
        Me.Label3.Text = "ms"
        Me.Label2.Location = New System.Drawing.Point(305, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 6)
        Me.Label1.Location = New System.Drawing.Point(305, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 6)
        '
        'Node_VelocityTracking
        '
        Me.Node_VelocityTracking.Controls.Add(Me.GBx_VelocityTracking)
        Me.Node_VelocityTracking.Name = "Node_VelocityTracking"
        Me.Node_VelocityTracking.Text = "Velocity Tracking"
        Me.Node_VelocityTracking.UseVisualStyleBackColor = True
        Me.GBx_VelocityTracking.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.Label12, Me.TBox_VelocityTrackTime, Me.TBox_VelocityWdw, Me.Label18, Me.Label19})
        Me.GBx_VelocityTracking.Location = New System.Drawing.Point(6, 6)
        Me.GBx_VelocityTracking.Name = "GBx_VelocityTracking"
        Me.GBx_VelocityTracking.Size = New System.Drawing.Size(301, 98)
        Me.GBx_VelocityTracking.Text = "Velocity Tracking"
        Me.Label11.Location = New System.Drawing.Point(10, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 17)
        Me.Label11.Text = "Velocity Wdw"
        Me.Label12.Location = New System.Drawing.Point(10, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 17)
        Me.Label12.Text = "Velocity Track Time"
        Me.TBox_VelocityTrackTime.Location = New System.Drawing.Point(157, 50)
        Me.TBox_VelocityTrackTime.Name = "TBox_VelocityTrackTime"
        Me.TBox_VelocityTrackTime.Size = New System.Drawing.Size(100, 20)
        Me.TBox_VelocityWdw.Location = New System.Drawing.Point(157, 22)
        Me.TBox_VelocityWdw.Name = "TBox_VelocityWdw"
        Me.TBox_VelocityWdw.Size = New System.Drawing.Size(100, 20)
        Me.Label18.Location = New System.Drawing.Point(263, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 17)
        Me.Label18.Text = "ms"
        Me.Label19.Location = New System.Drawing.Point(10, 81)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(20, 6)
        '
        'Node_PositionLoopGain
        '
        Me.Node_PositionLoopGain.Controls.Add(Me.GBx_PositionLoopG)
        Me.Node_PositionLoopGain.Name = "Node_PositionLoopGain"
        Me.Node_PositionLoopGain.Text = "Position Loop Gain"
        Me.Node_PositionLoopGain.UseVisualStyleBackColor = True
        Me.GBx_PositionLoopG.Controls.AddRange(New System.Windows.Forms.Control() {Me.TBox_PosLoopKp, Me.Label16})
        Me.GBx_PositionLoopG.Location = New System.Drawing.Point(6, 6)
        Me.GBx_PositionLoopG.Name = "GBx_PositionLoopG"
        Me.GBx_PositionLoopG.Size = New System.Drawing.Size(300, 56)
        Me.GBx_PositionLoopG.Text = "Position Loop G"
        Me.TBox_PosLoopKp.Location = New System.Drawing.Point(101, 22)
        Me.TBox_PosLoopKp.Name = "TBox_PosLoopKp"
        Me.TBox_PosLoopKp.Size = New System.Drawing.Size(100, 20)
        Me.Label16.Location = New System.Drawing.Point(10, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 17)
        Me.Label16.Text = "Pos Loop Kp"
        '
        'Node_VelocityLoopGain
        '
        Me.Node_VelocityLoopGain.Controls.Add(Me.GBx_VelocityLoop)
        Me.Node_VelocityLoopGain.Name = "Node_VelocityLoopGain"
        Me.Node_VelocityLoopGain.Text = "Velocity Loop Gain"
        Me.Node_VelocityLoopGain.UseVisualStyleBackColor = True
        Me.GBx_VelocityLoop.Controls.AddRange(New System.Windows.Forms.Control() {Me.TBox_VelLoopVi, Me.TBox_VelLoopVp, Me.Label10, Me.Label15, Me.TBox_VelLoopFFAccGain, Me.TBox_VelLoopFFVelGain, Me.Label13, Me.Label14})
        Me.GBx_VelocityLoop.Location = New System.Drawing.Point(6, 6)
        Me.GBx_VelocityLoop.Name = "GBx_VelocityLoop"
        Me.GBx_VelocityLoop.Size = New System.Drawing.Size(300, 140)
        Me.GBx_VelocityLoop.Text = "Velocity Loop"
        Me.TBox_VelLoopVi.Location = New System.Drawing.Point(164, 106)
        Me.TBox_VelLoopVi.Name = "TBox_VelLoopVi"
        Me.TBox_VelLoopVi.Size = New System.Drawing.Size(100, 20)
        Me.TBox_VelLoopVp.Location = New System.Drawing.Point(164, 78)
        Me.TBox_VelLoopVp.Name = "TBox_VelLoopVp"
        Me.TBox_VelLoopVp.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Location = New System.Drawing.Point(10, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 17)
        Me.Label10.Text = "Vel Loop FF Vel Gain"
        Me.Label15.Location = New System.Drawing.Point(10, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(148, 17)
        Me.Label15.Text = "Vel Loop FF Acc Gain"
        Me.TBox_VelLoopFFAccGain.Location = New System.Drawing.Point(164, 50)
        Me.TBox_VelLoopFFAccGain.Name = "TBox_VelLoopFFAccGain"
        Me.TBox_VelLoopFFAccGain.Size = New System.Drawing.Size(100, 20)
        Me.TBox_VelLoopFFVelGain.Location = New System.Drawing.Point(164, 22)
        Me.TBox_VelLoopFFVelGain.Name = "TBox_VelLoopFFVelGain"
        Me.TBox_VelLoopFFVelGain.Size = New System.Drawing.Size(100, 20)
        Me.Label13.Location = New System.Drawing.Point(10, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(148, 17)
        Me.Label13.Text = "Vel Loop Vp"
        Me.Label14.Location = New System.Drawing.Point(10, 109)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(148, 17)
        Me.Label14.Text = "Vel Loop Vi"
        '
        'Node_CurrentLoopGain
        '
        Me.Node_CurrentLoopGain.Controls.Add(Me.GBx_CurrentLoop)
        Me.Node_CurrentLoopGain.Name = "Node_CurrentLoopGain"
        Me.Node_CurrentLoopGain.Text = "Current Loop Gain"
        Me.Node_CurrentLoopGain.UseVisualStyleBackColor = True
        Me.GBx_CurrentLoop.Controls.AddRange(New System.Windows.Forms.Control() {Me.TBox_CurrLoopCi, Me.TBox_CurrLoopCp, Me.Label9, Me.Label17})
        Me.GBx_CurrentLoop.Location = New System.Drawing.Point(6, 6)
        Me.GBx_CurrentLoop.Name = "GBx_CurrentLoop"
        Me.GBx_CurrentLoop.Size = New System.Drawing.Size(300, 84)
        Me.GBx_CurrentLoop.Text = "Current Loop"
        Me.TBox_CurrLoopCi.Location = New System.Drawing.Point(108, 50)
        Me.TBox_CurrLoopCi.Name = "TBox_CurrLoopCi"
        Me.TBox_CurrLoopCi.Size = New System.Drawing.Size(100, 20)
        Me.TBox_CurrLoopCp.Location = New System.Drawing.Point(108, 22)
        Me.TBox_CurrLoopCp.Name = "TBox_CurrLoopCp"
        Me.TBox_CurrLoopCp.Size = New System.Drawing.Size(100, 20)
        Me.Label9.Location = New System.Drawing.Point(10, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 17)
        Me.Label9.Text = "Curr Loop Cp"
        Me.Label17.Location = New System.Drawing.Point(10, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 17)
        Me.Label17.Text = "Curr Loop Ci"
        '
        'Node_PositionMove
        '
        Me.Node_PositionMove.Controls.Add(Me.GBx_PositionMove)
        Me.Node_PositionMove.Name = "Node_PositionMove"
        Me.Node_PositionMove.Text = "Position Move"
        Me.Node_PositionMove.UseVisualStyleBackColor = True
        Me.GBx_PositionMove.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkBox_WaitForPosition, Me.Panel3, Me.Panel2, Me.Label42, Me.Label41, Me.Label_D1, Me.Label_A1, Me.Label_V1, Me.Label_P1, Me.TBox_PModeDeceleration, Me.TBox_PModeAcceleration, Me.TBox_PModeVelocity, Me.TBox_Position, Me.Label37, Me.Label38, Me.Label39, Me.Label40})
        Me.GBx_PositionMove.Location = New System.Drawing.Point(6, 6)
        Me.GBx_PositionMove.Name = "GBx_PositionMove"
        Me.GBx_PositionMove.Size = New System.Drawing.Size(557, 168)
        Me.GBx_PositionMove.Text = "Position Move"
        Me.ChkBox_WaitForPosition.Location = New System.Drawing.Point(10, 134)
        Me.ChkBox_WaitForPosition.Name = "ChkBox_WaitForPosition"
        Me.ChkBox_WaitForPosition.Size = New System.Drawing.Size(149, 20)
        Me.ChkBox_WaitForPosition.Text = "Wait For Position"
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioBt_Relative, Me.RadioBt_Absolute})
        Me.Panel3.Location = New System.Drawing.Point(333, 22)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(187, 26)
        Me.RadioBt_Relative.Location = New System.Drawing.Point(3, 3)
        Me.RadioBt_Relative.Name = "RadioBt_Relative"
        Me.RadioBt_Relative.Size = New System.Drawing.Size(86, 20)
        Me.RadioBt_Relative.Text = "Relative"
        Me.RadioBt_Absolute.Location = New System.Drawing.Point(95, 3)
        Me.RadioBt_Absolute.Name = "RadioBt_Absolute"
        Me.RadioBt_Absolute.Size = New System.Drawing.Size(86, 20)
        Me.RadioBt_Absolute.Text = "Absolute"
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioBt_Buffered, Me.RadioBt_Immediately})
        Me.Panel2.Location = New System.Drawing.Point(333, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(208, 26)
        Me.RadioBt_Buffered.Location = New System.Drawing.Point(3, 3)
        Me.RadioBt_Buffered.Name = "RadioBt_Buffered"
        Me.RadioBt_Buffered.Size = New System.Drawing.Size(86, 20)
        Me.RadioBt_Buffered.Text = "Buffered"
        Me.RadioBt_Immediately.Location = New System.Drawing.Point(95, 3)
        Me.RadioBt_Immediately.Name = "RadioBt_Immediately"
        Me.RadioBt_Immediately.Size = New System.Drawing.Size(107, 20)
        Me.RadioBt_Immediately.Text = "Immediately"
        Me.Label42.Location = New System.Drawing.Point(10, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(141, 17)
        Me.Label42.Text = "Position"
        Me.Label41.Location = New System.Drawing.Point(10, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(141, 17)
        Me.Label41.Text = "P Mode Velocity"
        Me.Label_D1.Location = New System.Drawing.Point(263, 109)
        Me.Label_D1.Name = "Label_D1"
        Me.Label_D1.Size = New System.Drawing.Size(50, 17)
        Me.Label_D1.Text = "Cnt/s²"
        Me.Label_A1.Location = New System.Drawing.Point(263, 81)
        Me.Label_A1.Name = "Label_A1"
        Me.Label_A1.Size = New System.Drawing.Size(50, 17)
        Me.Label_A1.Text = "Cnt/s²"
        Me.Label_V1.Location = New System.Drawing.Point(263, 53)
        Me.Label_V1.Name = "Label_V1"
        Me.Label_V1.Size = New System.Drawing.Size(43, 17)
        Me.Label_V1.Text = "Cnt/s"
        Me.Label_P1.Location = New System.Drawing.Point(263, 25)
        Me.Label_P1.Name = "Label_P1"
        Me.Label_P1.Size = New System.Drawing.Size(29, 17)
        Me.Label_P1.Text = "Cnt"
        Me.TBox_PModeDeceleration.Location = New System.Drawing.Point(157, 106)
        Me.TBox_PModeDeceleration.Name = "TBox_PModeDeceleration"
        Me.TBox_PModeDeceleration.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PModeAcceleration.Location = New System.Drawing.Point(157, 78)
        Me.TBox_PModeAcceleration.Name = "TBox_PModeAcceleration"
        Me.TBox_PModeAcceleration.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PModeVelocity.Location = New System.Drawing.Point(157, 50)
        Me.TBox_PModeVelocity.Name = "TBox_PModeVelocity"
        Me.TBox_PModeVelocity.Size = New System.Drawing.Size(100, 20)
        Me.TBox_Position.Location = New System.Drawing.Point(157, 22)
        Me.TBox_Position.Name = "TBox_Position"
        Me.TBox_Position.Size = New System.Drawing.Size(100, 20)
        Me.Label37.Location = New System.Drawing.Point(10, 81)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(141, 17)
        Me.Label37.Text = "P Mode Acceleration"
        Me.Label38.Location = New System.Drawing.Point(10, 109)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(141, 17)
        Me.Label38.Text = "P Mode Deceleration"
        Me.Label39.Location = New System.Drawing.Point(333, 93)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 6)
        Me.Label40.Location = New System.Drawing.Point(333, 107)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(20, 6)
        '
        'Node_VelocityMove
        '
        Me.Node_VelocityMove.Controls.Add(Me.GBx_VelocityMove)
        Me.Node_VelocityMove.Name = "Node_VelocityMove"
        Me.Node_VelocityMove.Text = "Velocity Move"
        Me.Node_VelocityMove.UseVisualStyleBackColor = True
        Me.GBx_VelocityMove.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkBox_WaitForVelocity, Me.Label_D2, Me.Label_A2, Me.Label_V2, Me.TBox_VModeDeceleration, Me.TBox_VModeAcceleration, Me.TBox_VModeVelocity, Me.Label49, Me.Label50, Me.Label51})
        Me.GBx_VelocityMove.Location = New System.Drawing.Point(6, 6)
        Me.GBx_VelocityMove.Name = "GBx_VelocityMove"
        Me.GBx_VelocityMove.Size = New System.Drawing.Size(329, 140)
        Me.GBx_VelocityMove.Text = "Velocity Move"
        Me.ChkBox_WaitForVelocity.Location = New System.Drawing.Point(10, 106)
        Me.ChkBox_WaitForVelocity.Name = "ChkBox_WaitForVelocity"
        Me.ChkBox_WaitForVelocity.Size = New System.Drawing.Size(149, 20)
        Me.ChkBox_WaitForVelocity.Text = "Wait For Velocity"
        Me.Label_D2.Location = New System.Drawing.Point(263, 81)
        Me.Label_D2.Name = "Label_D2"
        Me.Label_D2.Size = New System.Drawing.Size(50, 17)
        Me.Label_D2.Text = "Cnt/s²"
        Me.Label_A2.Location = New System.Drawing.Point(263, 53)
        Me.Label_A2.Name = "Label_A2"
        Me.Label_A2.Size = New System.Drawing.Size(50, 17)
        Me.Label_A2.Text = "Cnt/s²"
        Me.Label_V2.Location = New System.Drawing.Point(263, 25)
        Me.Label_V2.Name = "Label_V2"
        Me.Label_V2.Size = New System.Drawing.Size(43, 17)
        Me.Label_V2.Text = "Cnt/s"
        Me.TBox_VModeDeceleration.Location = New System.Drawing.Point(157, 78)
        Me.TBox_VModeDeceleration.Name = "TBox_VModeDeceleration"
        Me.TBox_VModeDeceleration.Size = New System.Drawing.Size(100, 20)
        Me.TBox_VModeAcceleration.Location = New System.Drawing.Point(157, 50)
        Me.TBox_VModeAcceleration.Name = "TBox_VModeAcceleration"
        Me.TBox_VModeAcceleration.Size = New System.Drawing.Size(100, 20)
        Me.TBox_VModeVelocity.Location = New System.Drawing.Point(157, 22)
        Me.TBox_VModeVelocity.Name = "TBox_VModeVelocity"
        Me.TBox_VModeVelocity.Size = New System.Drawing.Size(100, 20)
        Me.Label49.Location = New System.Drawing.Point(10, 25)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(141, 17)
        Me.Label49.Text = "V Mode Velocity"
        Me.Label50.Location = New System.Drawing.Point(10, 53)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(141, 17)
        Me.Label50.Text = "V Mode Acceleration"
        Me.Label51.Location = New System.Drawing.Point(10, 81)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(141, 17)
        Me.Label51.Text = "V Mode Deceleration"
        '
        'Node_DirectVelocity
        '
        Me.Node_DirectVelocity.Controls.Add(Me.GBx_DirectVelocity)
        Me.Node_DirectVelocity.Name = "Node_DirectVelocity"
        Me.Node_DirectVelocity.Text = "Direct Velocity"
        Me.Node_DirectVelocity.UseVisualStyleBackColor = True
        Me.GBx_DirectVelocity.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_V3, Me.TBox_DirectVelocity, Me.Label78})
        Me.GBx_DirectVelocity.Location = New System.Drawing.Point(6, 6)
        Me.GBx_DirectVelocity.Name = "GBx_DirectVelocity"
        Me.GBx_DirectVelocity.Size = New System.Drawing.Size(300, 56)
        Me.GBx_DirectVelocity.Text = "Direct Velocity"
        Me.Label_V3.Location = New System.Drawing.Point(235, 25)
        Me.Label_V3.Name = "Label_V3"
        Me.Label_V3.Size = New System.Drawing.Size(43, 17)
        Me.Label_V3.Text = "Cnt/s"
        Me.TBox_DirectVelocity.Location = New System.Drawing.Point(129, 22)
        Me.TBox_DirectVelocity.Name = "TBox_DirectVelocity"
        Me.TBox_DirectVelocity.Size = New System.Drawing.Size(100, 20)
        Me.Label78.Location = New System.Drawing.Point(10, 25)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(113, 17)
        Me.Label78.Text = "Direct Velocity"
        '
        'Node_CurrentMove
        '
        Me.Node_CurrentMove.Controls.Add(Me.GBx_CurrentMove)
        Me.Node_CurrentMove.Name = "Node_CurrentMove"
        Me.Node_CurrentMove.Text = "Current Move"
        Me.Node_CurrentMove.UseVisualStyleBackColor = True
        Me.GBx_CurrentMove.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkBox_WaitForCurrent, Me.Label43, Me.Label48, Me.TBox_CurrentRamp, Me.TBox_Current, Me.Label52, Me.Label54})
        Me.GBx_CurrentMove.Location = New System.Drawing.Point(6, 6)
        Me.GBx_CurrentMove.Name = "GBx_CurrentMove"
        Me.GBx_CurrentMove.Size = New System.Drawing.Size(300, 140)
        Me.GBx_CurrentMove.Text = "Current Move"
        Me.ChkBox_WaitForCurrent.Location = New System.Drawing.Point(10, 78)
        Me.ChkBox_WaitForCurrent.Name = "ChkBox_WaitForCurrent"
        Me.ChkBox_WaitForCurrent.Size = New System.Drawing.Size(142, 20)
        Me.ChkBox_WaitForCurrent.Text = "Wait For Current"
        Me.Label43.Location = New System.Drawing.Point(10, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(92, 17)
        Me.Label43.Text = "Current"
        Me.Label48.Location = New System.Drawing.Point(10, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(92, 17)
        Me.Label48.Text = "Current Ramp"
        Me.TBox_CurrentRamp.Location = New System.Drawing.Point(108, 50)
        Me.TBox_CurrentRamp.Name = "TBox_CurrentRamp"
        Me.TBox_CurrentRamp.Size = New System.Drawing.Size(100, 20)
        Me.TBox_Current.Location = New System.Drawing.Point(108, 22)
        Me.TBox_Current.Name = "TBox_Current"
        Me.TBox_Current.Size = New System.Drawing.Size(100, 20)
        Me.Label52.Location = New System.Drawing.Point(10, 109)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(20, 6)
        Me.Label54.Location = New System.Drawing.Point(10, 123)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(20, 6)
        '
        'Node_WaitMoveDone
        '
        Me.Node_WaitMoveDone.Controls.Add(Me.GBx_WaitMoveDone)
        Me.Node_WaitMoveDone.Name = "Node_WaitMoveDone"
        Me.Node_WaitMoveDone.Text = "Wait Move Done"
        Me.Node_WaitMoveDone.UseVisualStyleBackColor = True
        Me.GBx_WaitMoveDone.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_TimeOutUnit, Me.Combo_WMDLabel, Me.Label_JumpTo, Me.TBox_WaitMoveDone, Me.Label_WaitTimeOit, Me.ChkBox_WaitTimeOut, Me.ChkBox_WaitMotionAbort, Me.Label_WaitMoveDone})
        Me.GBx_WaitMoveDone.Location = New System.Drawing.Point(6, 6)
        Me.GBx_WaitMoveDone.Name = "GBx_WaitMoveDone"
        Me.GBx_WaitMoveDone.Size = New System.Drawing.Size(372, 138)
        Me.GBx_WaitMoveDone.Text = "Wait Move Done"
        Me.Label_TimeOutUnit.Location = New System.Drawing.Point(334, 50)
        Me.Label_TimeOutUnit.Name = "Label_TimeOutUnit"
        Me.Label_TimeOutUnit.Size = New System.Drawing.Size(22, 17)
        Me.Label_TimeOutUnit.Text = "ms"
        Me.Combo_WMDLabel.Location = New System.Drawing.Point(164, 75)
        Me.Combo_WMDLabel.Name = "Combo_WMDLabel"
        Me.Combo_WMDLabel.Size = New System.Drawing.Size(100, 21)
        Me.Label_JumpTo.Location = New System.Drawing.Point(101, 78)
        Me.Label_JumpTo.Name = "Label_JumpTo"
        Me.Label_JumpTo.Size = New System.Drawing.Size(57, 17)
        Me.Label_JumpTo.Text = "Jump To"
        Me.TBox_WaitMoveDone.Location = New System.Drawing.Point(228, 47)
        Me.TBox_WaitMoveDone.Name = "TBox_WaitMoveDone"
        Me.TBox_WaitMoveDone.Size = New System.Drawing.Size(100, 20)
        Me.Label_WaitTimeOit.Location = New System.Drawing.Point(10, 78)
        Me.Label_WaitTimeOit.Name = "Label_WaitTimeOit"
        Me.Label_WaitTimeOit.Size = New System.Drawing.Size(85, 17)
        Me.Label_WaitTimeOit.Text = "On time out"
        Me.ChkBox_WaitTimeOut.Location = New System.Drawing.Point(101, 47)
        Me.ChkBox_WaitTimeOut.Name = "ChkBox_WaitTimeOut"
        Me.ChkBox_WaitTimeOut.Size = New System.Drawing.Size(121, 20)
        Me.ChkBox_WaitTimeOut.Text = "Wait Time Out"
        Me.ChkBox_WaitMotionAbort.Location = New System.Drawing.Point(10, 104)
        Me.ChkBox_WaitMotionAbort.Name = "ChkBox_WaitMotionAbort"
        Me.ChkBox_WaitMotionAbort.Size = New System.Drawing.Size(149, 20)
        Me.ChkBox_WaitMotionAbort.Text = "Wait Motion Abort"
        Me.Label_WaitMoveDone.Location = New System.Drawing.Point(10, 25)
        Me.Label_WaitMoveDone.Name = "Label_WaitMoveDone"
        Me.Label_WaitMoveDone.Size = New System.Drawing.Size(197, 17)
        Me.Label_WaitMoveDone.Text = "Wait until the move is done"
        '
        'Node_WaitPosition
        '
        Me.Node_WaitPosition.Controls.Add(Me.GBx_WaitForPosition)
        Me.Node_WaitPosition.Name = "Node_WaitPosition"
        Me.Node_WaitPosition.Text = "Wait Position"
        Me.Node_WaitPosition.UseVisualStyleBackColor = True
        Me.GBx_WaitForPosition.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_WPJLab, Me.Label_WaitPosTOutUnit, Me.ComboBox_WaitPosMoreLess, Me.TBox_WaitPosTimeOut, Me.Label71, Me.Label_WaitPosJumpSpt, Me.Label_WaitPosTOut, Me.Label_P2, Me.ChkBox_WaitPosTimeOut, Me.TBox_WaitPosPosition, Me.Label68})
        Me.GBx_WaitForPosition.Location = New System.Drawing.Point(6, 6)
        Me.GBx_WaitForPosition.Name = "GBx_WaitForPosition"
        Me.GBx_WaitForPosition.Size = New System.Drawing.Size(400, 128)
        Me.GBx_WaitForPosition.Text = "Wait For Position"
        Me.Combo_WPJLab.Location = New System.Drawing.Point(164, 79)
        Me.Combo_WPJLab.Name = "Combo_WPJLab"
        Me.Combo_WPJLab.Size = New System.Drawing.Size(100, 21)
        Me.Label_WaitPosTOutUnit.Location = New System.Drawing.Point(362, 54)
        Me.Label_WaitPosTOutUnit.Name = "Label_WaitPosTOutUnit"
        Me.Label_WaitPosTOutUnit.Size = New System.Drawing.Size(22, 17)
        Me.Label_WaitPosTOutUnit.Text = "ms"
        Me.ComboBox_WaitPosMoreLess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_WaitPosMoreLess.Items.AddRange(New Object() {"≤", "≥"})
        Me.ComboBox_WaitPosMoreLess.Location = New System.Drawing.Point(80, 22)
        Me.ComboBox_WaitPosMoreLess.Name = "ComboBox_WaitPosMoreLess"
        Me.ComboBox_WaitPosMoreLess.Size = New System.Drawing.Size(100, 21)
        Me.TBox_WaitPosTimeOut.Location = New System.Drawing.Point(256, 51)
        Me.TBox_WaitPosTimeOut.Name = "TBox_WaitPosTimeOut"
        Me.TBox_WaitPosTimeOut.Size = New System.Drawing.Size(100, 20)
        Me.Label71.Location = New System.Drawing.Point(10, 111)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(20, 6)
        Me.Label_WaitPosJumpSpt.Location = New System.Drawing.Point(101, 82)
        Me.Label_WaitPosJumpSpt.Name = "Label_WaitPosJumpSpt"
        Me.Label_WaitPosJumpSpt.Size = New System.Drawing.Size(57, 17)
        Me.Label_WaitPosJumpSpt.Text = "Jump To"
        Me.Label_WaitPosTOut.Location = New System.Drawing.Point(10, 82)
        Me.Label_WaitPosTOut.Name = "Label_WaitPosTOut"
        Me.Label_WaitPosTOut.Size = New System.Drawing.Size(85, 17)
        Me.Label_WaitPosTOut.Text = "On time out"
        Me.Label_P2.Location = New System.Drawing.Point(292, 25)
        Me.Label_P2.Name = "Label_P2"
        Me.Label_P2.Size = New System.Drawing.Size(29, 17)
        Me.Label_P2.Text = "Cnt"
        Me.ChkBox_WaitPosTimeOut.Location = New System.Drawing.Point(101, 51)
        Me.ChkBox_WaitPosTimeOut.Name = "ChkBox_WaitPosTimeOut"
        Me.ChkBox_WaitPosTimeOut.Size = New System.Drawing.Size(149, 20)
        Me.ChkBox_WaitPosTimeOut.Text = "Wait Pos Time Out"
        Me.TBox_WaitPosPosition.Location = New System.Drawing.Point(186, 22)
        Me.TBox_WaitPosPosition.Name = "TBox_WaitPosPosition"
        Me.TBox_WaitPosPosition.Size = New System.Drawing.Size(100, 20)
        Me.Label68.Location = New System.Drawing.Point(10, 25)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(64, 17)
        Me.Label68.Text = "Position"
        '
        'Node_WaitDelayTime
        '
        Me.Node_WaitDelayTime.Controls.Add(Me.GBx_WaitDelayTmie)
        Me.Node_WaitDelayTime.Name = "Node_WaitDelayTime"
        Me.Node_WaitDelayTime.Text = "Wait Delay Time"
        Me.Node_WaitDelayTime.UseVisualStyleBackColor = True
        Me.GBx_WaitDelayTmie.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label67, Me.TBox_WaitTime, Me.Label69})
        Me.GBx_WaitDelayTmie.Location = New System.Drawing.Point(6, 6)
        Me.GBx_WaitDelayTmie.Name = "GBx_WaitDelayTmie"
        Me.GBx_WaitDelayTmie.Size = New System.Drawing.Size(300, 56)
        Me.GBx_WaitDelayTmie.Text = "Wait Delay Time"
        Me.Label67.Location = New System.Drawing.Point(10, 25)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(71, 17)
        Me.Label67.Text = "Wait Time"
        Me.TBox_WaitTime.Location = New System.Drawing.Point(87, 22)
        Me.TBox_WaitTime.Name = "TBox_WaitTime"
        Me.TBox_WaitTime.Size = New System.Drawing.Size(100, 20)
        Me.Label69.Location = New System.Drawing.Point(193, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(22, 17)
        Me.Label69.Text = "ms"
        '
        'Node_PositionLimit
        '
        Me.Node_PositionLimit.Controls.Add(Me.GBx_PositionLimit)
        Me.Node_PositionLimit.Name = "Node_PositionLimit"
        Me.Node_PositionLimit.Text = "Position Limit"
        Me.Node_PositionLimit.UseVisualStyleBackColor = True
        Me.GBx_PositionLimit.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_P4, Me.Label_P3, Me.TBox_PosLimitMin, Me.TBox_PosLimitMax, Me.Label20, Me.Label21})
        Me.GBx_PositionLimit.Location = New System.Drawing.Point(6, 6)
        Me.GBx_PositionLimit.Name = "GBx_PositionLimit"
        Me.GBx_PositionLimit.Size = New System.Drawing.Size(300, 84)
        Me.GBx_PositionLimit.Text = "Position Limit"
        Me.Label_P4.Location = New System.Drawing.Point(221, 25)
        Me.Label_P4.Name = "Label_P4"
        Me.Label_P4.Size = New System.Drawing.Size(29, 17)
        Me.Label_P4.Text = "Cnt"
        Me.Label_P3.Location = New System.Drawing.Point(221, 53)
        Me.Label_P3.Name = "Label_P3"
        Me.Label_P3.Size = New System.Drawing.Size(29, 17)
        Me.Label_P3.Text = "Cnt"
        Me.TBox_PosLimitMin.Location = New System.Drawing.Point(115, 50)
        Me.TBox_PosLimitMin.Name = "TBox_PosLimitMin"
        Me.TBox_PosLimitMin.Size = New System.Drawing.Size(100, 20)
        Me.TBox_PosLimitMax.Location = New System.Drawing.Point(115, 22)
        Me.TBox_PosLimitMax.Name = "TBox_PosLimitMax"
        Me.TBox_PosLimitMax.Size = New System.Drawing.Size(100, 20)
        Me.Label20.Location = New System.Drawing.Point(10, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(99, 17)
        Me.Label20.Text = "Pos Limit Max"
        Me.Label21.Location = New System.Drawing.Point(10, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 17)
        Me.Label21.Text = "Pos Limit Min"
        '
        'Node_VelocityLimit
        '
        Me.Node_VelocityLimit.Controls.Add(Me.GBx_VelocityLimit)
        Me.Node_VelocityLimit.Name = "Node_VelocityLimit"
        Me.Node_VelocityLimit.Text = "Velocity Limit"
        Me.Node_VelocityLimit.UseVisualStyleBackColor = True
        Me.GBx_VelocityLimit.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_V4, Me.TBox_VelocityLimit, Me.Label27})
        Me.GBx_VelocityLimit.Location = New System.Drawing.Point(6, 6)
        Me.GBx_VelocityLimit.Name = "GBx_VelocityLimit"
        Me.GBx_VelocityLimit.Size = New System.Drawing.Size(300, 56)
        Me.GBx_VelocityLimit.Text = "Velocity Limit"
        Me.Label_V4.Location = New System.Drawing.Point(228, 25)
        Me.Label_V4.Name = "Label_V4"
        Me.Label_V4.Size = New System.Drawing.Size(43, 17)
        Me.Label_V4.Text = "Cnt/s"
        Me.TBox_VelocityLimit.Location = New System.Drawing.Point(122, 22)
        Me.TBox_VelocityLimit.Name = "TBox_VelocityLimit"
        Me.TBox_VelocityLimit.Size = New System.Drawing.Size(100, 20)
        Me.Label27.Location = New System.Drawing.Point(10, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 17)
        Me.Label27.Text = "Velocity Limit"
        '
        'Node_CurrentLimit
        '
        Me.Node_CurrentLimit.Controls.Add(Me.GBx_CurrentLimit)
        Me.Node_CurrentLimit.Name = "Node_CurrentLimit"
        Me.Node_CurrentLimit.Text = "Current Limit"
        Me.Node_CurrentLimit.UseVisualStyleBackColor = True
        Me.GBx_CurrentLimit.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label32, Me.TBox_CurrCntLimit, Me.Label31, Me.Label30, Me.Label24, Me.TBox_CurrI2TLimit, Me.TBox_CurrPeakLimit, Me.Label28, Me.Label29})
        Me.GBx_CurrentLimit.Location = New System.Drawing.Point(6, 6)
        Me.GBx_CurrentLimit.Name = "GBx_CurrentLimit"
        Me.GBx_CurrentLimit.Size = New System.Drawing.Size(300, 112)
        Me.GBx_CurrentLimit.Text = "Current Limit"
        Me.Label32.Location = New System.Drawing.Point(10, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(113, 17)
        Me.Label32.Text = "Curr Peak Limit"
        Me.TBox_CurrCntLimit.Location = New System.Drawing.Point(129, 78)
        Me.TBox_CurrCntLimit.Name = "TBox_CurrCntLimit"
        Me.TBox_CurrCntLimit.Size = New System.Drawing.Size(100, 20)
        Me.Label31.Location = New System.Drawing.Point(10, 53)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(113, 17)
        Me.Label31.Text = "Curr I2T Limit"
        Me.Label30.Location = New System.Drawing.Point(10, 81)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 17)
        Me.Label30.Text = "Curr Cnt Limit"
        Me.Label24.Location = New System.Drawing.Point(249, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 6)
        Me.TBox_CurrI2TLimit.Location = New System.Drawing.Point(129, 50)
        Me.TBox_CurrI2TLimit.Name = "TBox_CurrI2TLimit"
        Me.TBox_CurrI2TLimit.Size = New System.Drawing.Size(100, 20)
        Me.TBox_CurrPeakLimit.Location = New System.Drawing.Point(129, 22)
        Me.TBox_CurrPeakLimit.Name = "TBox_CurrPeakLimit"
        Me.TBox_CurrPeakLimit.Size = New System.Drawing.Size(100, 20)
        Me.Label28.Location = New System.Drawing.Point(249, 39)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(20, 6)
        Me.Label29.Location = New System.Drawing.Point(249, 53)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 6)
        '
        'Node_MotorOn
        '
        Me.Node_MotorOn.Controls.Add(Me.GBx_MotorOn)
        Me.Node_MotorOn.Name = "Node_MotorOn"
        Me.Node_MotorOn.Text = "Motor On"
        Me.Node_MotorOn.UseVisualStyleBackColor = True
        Me.GBx_MotorOn.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox_MotorOn, Me.Label72})
        Me.GBx_MotorOn.Location = New System.Drawing.Point(6, 6)
        Me.GBx_MotorOn.Name = "GBx_MotorOn"
        Me.GBx_MotorOn.Size = New System.Drawing.Size(300, 57)
        Me.GBx_MotorOn.Text = "Motor On"
        Me.ComboBox_MotorOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MotorOn.Items.AddRange(New Object() {"Direct Position", "Direct Velocity", "Direct Torque", "Direct Voltage", "Profile Position", "Profile Velocity", "Profile Torque", "Home"})
        Me.ComboBox_MotorOn.Location = New System.Drawing.Point(80, 22)
        Me.ComboBox_MotorOn.Name = "ComboBox_MotorOn"
        Me.ComboBox_MotorOn.Size = New System.Drawing.Size(142, 21)
        Me.Label72.Location = New System.Drawing.Point(10, 25)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(64, 17)
        Me.Label72.Text = "Motor On"
        '
        'Node_Home
        '
        Me.Node_Home.Controls.Add(Me.GBx_Home)
        Me.Node_Home.Name = "Node_Home"
        Me.Node_Home.Text = "Home"
        Me.Node_Home.UseVisualStyleBackColor = True
        Me.GBx_Home.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label44, Me.Label63, Me.TBox_HomeDelayTime, Me.TBox_HomeCurrentLimit, Me.Label64, Me.Label65, Me.ChkBox_WaitHome, Me.Label_P5, Me.TBox_HomeOffset, Me.Label59, Me.ComboBox_HomeMethod, Me.Label53, Me.Label_A3, Me.Label_V6, Me.Label_V5, Me.TBox_HomeAccDec, Me.TBox_HomeSlowVel, Me.TBox_HomeFastVel, Me.Label60, Me.Label61, Me.Label62})
        Me.GBx_Home.Location = New System.Drawing.Point(6, 6)
        Me.GBx_Home.Name = "GBx_Home"
        Me.GBx_Home.Size = New System.Drawing.Size(575, 169)
        Me.GBx_Home.Text = "Home"
        Me.Label44.Location = New System.Drawing.Point(10, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(99, 17)
        Me.Label44.Text = "Home Fast Vel"
        Me.Label63.Location = New System.Drawing.Point(10, 53)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(99, 17)
        Me.Label63.Text = "Home Slow Vel"
        Me.TBox_HomeDelayTime.Location = New System.Drawing.Point(431, 50)
        Me.TBox_HomeDelayTime.Name = "TBox_HomeDelayTime"
        Me.TBox_HomeDelayTime.Size = New System.Drawing.Size(100, 20)
        Me.TBox_HomeCurrentLimit.Location = New System.Drawing.Point(431, 22)
        Me.TBox_HomeCurrentLimit.Name = "TBox_HomeCurrentLimit"
        Me.TBox_HomeCurrentLimit.Size = New System.Drawing.Size(100, 20)
        Me.Label64.Location = New System.Drawing.Point(10, 81)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(99, 17)
        Me.Label64.Text = "Home Acc Dec"
        Me.Label65.Location = New System.Drawing.Point(10, 109)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(99, 17)
        Me.Label65.Text = "Home Method"
        Me.ChkBox_WaitHome.Location = New System.Drawing.Point(291, 78)
        Me.ChkBox_WaitHome.Name = "ChkBox_WaitHome"
        Me.ChkBox_WaitHome.Size = New System.Drawing.Size(93, 20)
        Me.ChkBox_WaitHome.Text = "Wait Home"
        Me.Label_P5.Location = New System.Drawing.Point(221, 138)
        Me.Label_P5.Name = "Label_P5"
        Me.Label_P5.Size = New System.Drawing.Size(29, 17)
        Me.Label_P5.Text = "Cnt"
        Me.TBox_HomeOffset.Location = New System.Drawing.Point(115, 135)
        Me.TBox_HomeOffset.Name = "TBox_HomeOffset"
        Me.TBox_HomeOffset.Size = New System.Drawing.Size(100, 20)
        Me.Label59.Location = New System.Drawing.Point(10, 138)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(99, 17)
        Me.Label59.Text = "Home Offset"
        Me.ComboBox_HomeMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_HomeMethod.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35"})
        Me.ComboBox_HomeMethod.Location = New System.Drawing.Point(115, 106)
        Me.ComboBox_HomeMethod.Name = "ComboBox_HomeMethod"
        Me.ComboBox_HomeMethod.Size = New System.Drawing.Size(100, 21)
        Me.Label53.Location = New System.Drawing.Point(291, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(134, 17)
        Me.Label53.Text = "Home Current Limit"
        Me.Label_A3.Location = New System.Drawing.Point(221, 81)
        Me.Label_A3.Name = "Label_A3"
        Me.Label_A3.Size = New System.Drawing.Size(50, 17)
        Me.Label_A3.Text = "Cnt/s²"
        Me.Label_V6.Location = New System.Drawing.Point(221, 25)
        Me.Label_V6.Name = "Label_V6"
        Me.Label_V6.Size = New System.Drawing.Size(43, 17)
        Me.Label_V6.Text = "Cnt/s"
        Me.Label_V5.Location = New System.Drawing.Point(221, 53)
        Me.Label_V5.Name = "Label_V5"
        Me.Label_V5.Size = New System.Drawing.Size(43, 17)
        Me.Label_V5.Text = "Cnt/s"
        Me.TBox_HomeAccDec.Location = New System.Drawing.Point(115, 78)
        Me.TBox_HomeAccDec.Name = "TBox_HomeAccDec"
        Me.TBox_HomeAccDec.Size = New System.Drawing.Size(100, 20)
        Me.TBox_HomeSlowVel.Location = New System.Drawing.Point(115, 50)
        Me.TBox_HomeSlowVel.Name = "TBox_HomeSlowVel"
        Me.TBox_HomeSlowVel.Size = New System.Drawing.Size(100, 20)
        Me.TBox_HomeFastVel.Location = New System.Drawing.Point(115, 22)
        Me.TBox_HomeFastVel.Name = "TBox_HomeFastVel"
        Me.TBox_HomeFastVel.Size = New System.Drawing.Size(100, 20)
        Me.Label60.Location = New System.Drawing.Point(291, 53)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(134, 17)
        Me.Label60.Text = "Home Delay Time"
        Me.Label61.Location = New System.Drawing.Point(537, 53)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(22, 17)
        Me.Label61.Text = "ms"
        Me.Label62.Location = New System.Drawing.Point(291, 109)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(20, 6)
        '
        'Node_DirectPosition
        '
        Me.Node_DirectPosition.Controls.Add(Me.GBx_DirectPostion)
        Me.Node_DirectPosition.Name = "Node_DirectPosition"
        Me.Node_DirectPosition.Text = "Direct Position"
        Me.Node_DirectPosition.UseVisualStyleBackColor = True
        Me.GBx_DirectPostion.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_P6, Me.TBox_DirPosition, Me.Label74})
        Me.GBx_DirectPostion.Location = New System.Drawing.Point(6, 6)
        Me.GBx_DirectPostion.Name = "GBx_DirectPostion"
        Me.GBx_DirectPostion.Size = New System.Drawing.Size(300, 56)
        Me.GBx_DirectPostion.Text = "Direct Position"
        Me.Label_P6.Location = New System.Drawing.Point(214, 25)
        Me.Label_P6.Name = "Label_P6"
        Me.Label_P6.Size = New System.Drawing.Size(29, 17)
        Me.Label_P6.Text = "Cnt"
        Me.TBox_DirPosition.Location = New System.Drawing.Point(108, 22)
        Me.TBox_DirPosition.Name = "TBox_DirPosition"
        Me.TBox_DirPosition.Size = New System.Drawing.Size(100, 20)
        Me.Label74.Location = New System.Drawing.Point(10, 25)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(92, 17)
        Me.Label74.Text = "Dir Position"
        '
        'Node_MotorOff
        '
        Me.Node_MotorOff.Controls.Add(Me.GBx_MotorOff)
        Me.Node_MotorOff.Name = "Node_MotorOff"
        Me.Node_MotorOff.Text = "Motor Off"
        Me.Node_MotorOff.UseVisualStyleBackColor = True
        Me.GBx_MotorOff.Controls.Add(Me.Label77)
        Me.GBx_MotorOff.Location = New System.Drawing.Point(6, 6)
        Me.GBx_MotorOff.Name = "GBx_MotorOff"
        Me.GBx_MotorOff.Size = New System.Drawing.Size(300, 42)
        Me.GBx_MotorOff.Text = "Motor Off"
        Me.Label77.Location = New System.Drawing.Point(10, 25)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(20, 6)
        '
        'Node_DirectTorque
        '
        Me.Node_DirectTorque.Controls.Add(Me.GBx_DirectTorque)
        Me.Node_DirectTorque.Name = "Node_DirectTorque"
        Me.Node_DirectTorque.Text = "Direct Torque"
        Me.Node_DirectTorque.UseVisualStyleBackColor = True
        Me.GBx_DirectTorque.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label79, Me.TBox_DirTorqIq, Me.Label81})
        Me.GBx_DirectTorque.Location = New System.Drawing.Point(6, 6)
        Me.GBx_DirectTorque.Name = "GBx_DirectTorque"
        Me.GBx_DirectTorque.Size = New System.Drawing.Size(300, 70)
        Me.GBx_DirectTorque.Text = "Direct Torque"
        Me.Label79.Location = New System.Drawing.Point(10, 25)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(85, 17)
        Me.Label79.Text = "Dir Torq Iq"
        Me.TBox_DirTorqIq.Location = New System.Drawing.Point(101, 22)
        Me.TBox_DirTorqIq.Name = "TBox_DirTorqIq"
        Me.TBox_DirTorqIq.Size = New System.Drawing.Size(100, 20)
        Me.Label81.Location = New System.Drawing.Point(10, 53)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 6)
        '
        'Node_DirectVoltage
        '
        Me.Node_DirectVoltage.Controls.Add(Me.GBox_DirectVoltage)
        Me.Node_DirectVoltage.Name = "Node_DirectVoltage"
        Me.Node_DirectVoltage.Text = "Direct Voltage"
        Me.Node_DirectVoltage.UseVisualStyleBackColor = True
        Me.GBox_DirectVoltage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label82, Me.Label83, Me.TBox_DirVoltVq, Me.TBox_DirVoltVd, Me.Label84, Me.Label85})
        Me.GBox_DirectVoltage.Location = New System.Drawing.Point(6, 6)
        Me.GBox_DirectVoltage.Name = "GBox_DirectVoltage"
        Me.GBox_DirectVoltage.Size = New System.Drawing.Size(300, 112)
        Me.GBox_DirectVoltage.Text = "Direct Voltage"
        Me.Label82.Location = New System.Drawing.Point(10, 25)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(85, 17)
        Me.Label82.Text = "Dir Volt Vd"
        Me.Label83.Location = New System.Drawing.Point(10, 53)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(85, 17)
        Me.Label83.Text = "Dir Volt Vq"
        Me.TBox_DirVoltVq.Location = New System.Drawing.Point(101, 50)
        Me.TBox_DirVoltVq.Name = "TBox_DirVoltVq"
        Me.TBox_DirVoltVq.Size = New System.Drawing.Size(100, 20)
        Me.TBox_DirVoltVd.Location = New System.Drawing.Point(101, 22)
        Me.TBox_DirVoltVd.Name = "TBox_DirVoltVd"
        Me.TBox_DirVoltVd.Size = New System.Drawing.Size(100, 20)
        Me.Label84.Location = New System.Drawing.Point(10, 81)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(20, 6)
        Me.Label85.Location = New System.Drawing.Point(10, 95)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(20, 6)
        '
        'Node_Unconditional_Jump
        '
        Me.Node_Unconditional_Jump.Controls.Add(Me.GBox_UncondJmp)
        Me.Node_Unconditional_Jump.Name = "Node_Unconditional_Jump"
        Me.Node_Unconditional_Jump.Text = "Unconditional Jump"
        Me.Node_Unconditional_Jump.UseVisualStyleBackColor = True
        Me.GBox_UncondJmp.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label108, Me.Combo_UncJLabel})
        Me.GBox_UncondJmp.Location = New System.Drawing.Point(6, 6)
        Me.GBox_UncondJmp.Name = "GBox_UncondJmp"
        Me.GBox_UncondJmp.Size = New System.Drawing.Size(300, 57)
        Me.GBox_UncondJmp.Text = "Uncond Jmp"
        Me.Label108.Location = New System.Drawing.Point(10, 25)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 17)
        Me.Label108.Text = "Jump To"
        Me.Combo_UncJLabel.Location = New System.Drawing.Point(73, 22)
        Me.Combo_UncJLabel.Name = "Combo_UncJLabel"
        Me.Combo_UncJLabel.Size = New System.Drawing.Size(100, 21)
        '
        'Node_ForLoop_Jump
        '
        Me.Node_ForLoop_Jump.Controls.Add(Me.GBox_ForLoop_Jump)
        Me.Node_ForLoop_Jump.Name = "Node_ForLoop_Jump"
        Me.Node_ForLoop_Jump.Text = "For Loop Jump"
        Me.Node_ForLoop_Jump.UseVisualStyleBackColor = True
        Me.GBox_ForLoop_Jump.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_ForJLabel, Me.Label109, Me.Label90, Me.TBox_ForLoopCntN, Me.Label89})
        Me.GBox_ForLoop_Jump.Location = New System.Drawing.Point(6, 6)
        Me.GBox_ForLoop_Jump.Name = "GBox_ForLoop_Jump"
        Me.GBox_ForLoop_Jump.Size = New System.Drawing.Size(300, 99)
        Me.GBox_ForLoop_Jump.Text = "For Loop Jump"
        Me.Combo_ForJLabel.Location = New System.Drawing.Point(108, 50)
        Me.Combo_ForJLabel.Name = "Combo_ForJLabel"
        Me.Combo_ForJLabel.Size = New System.Drawing.Size(100, 21)
        Me.Label109.Location = New System.Drawing.Point(10, 82)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(20, 6)
        Me.Label90.Location = New System.Drawing.Point(10, 53)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(92, 17)
        Me.Label90.Text = "Jump To"
        Me.TBox_ForLoopCntN.Location = New System.Drawing.Point(108, 22)
        Me.TBox_ForLoopCntN.Name = "TBox_ForLoopCntN"
        Me.TBox_ForLoopCntN.Size = New System.Drawing.Size(100, 20)
        Me.Label89.Location = New System.Drawing.Point(10, 25)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(92, 17)
        Me.Label89.Text = "Loop Count N"
        '
        'Node_Conditional_Jump_Int
        '
        Me.Node_Conditional_Jump_Int.Controls.Add(Me.GBox_Conditional_JumpINT)
        Me.Node_Conditional_Jump_Int.Name = "Node_Conditional_Jump_Int"
        Me.Node_Conditional_Jump_Int.Text = "Conditional Jump Int"
        Me.Node_Conditional_Jump_Int.UseVisualStyleBackColor = True
        Me.GBox_Conditional_JumpINT.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_CondJumpReg, Me.Combo_CondJumpLabel, Me.Label96, Me.TBox_CondJumpVal, Me.Combo_CondJumpOpera, Me.Label94, Me.Label93, Me.Label92, Me.Label91})
        Me.GBox_Conditional_JumpINT.Location = New System.Drawing.Point(6, 6)
        Me.GBox_Conditional_JumpINT.Name = "GBox_Conditional_JumpINT"
        Me.GBox_Conditional_JumpINT.Size = New System.Drawing.Size(366, 128)
        Me.GBox_Conditional_JumpINT.Text = "Conditional Jump INT"
        Me.Combo_CondJumpReg.Items.AddRange(New Object() {"IR1", "IR2", "IR3", "IR4", "IR5", "IR6", "IR7", "IR8", "IR9", "IR10", "IR11", "IR12", "IR13", "IR14", "IR15", "IR16", "IR17", "IR18", "IR19", "IR20", "IR21", "IR22", "IR23", "IR24", "IR25", "IR26", "IR27", "IR28", "IR29", "IR30", "IR31", "IR32"})
        Me.Combo_CondJumpReg.Location = New System.Drawing.Point(38, 22)
        Me.Combo_CondJumpReg.Name = "Combo_CondJumpReg"
        Me.Combo_CondJumpReg.Size = New System.Drawing.Size(100, 21)
        Me.Combo_CondJumpLabel.Location = New System.Drawing.Point(73, 51)
        Me.Combo_CondJumpLabel.Name = "Combo_CondJumpLabel"
        Me.Combo_CondJumpLabel.Size = New System.Drawing.Size(100, 21)
        Me.Label96.Location = New System.Drawing.Point(10, 83)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(20, 6)
        Me.TBox_CondJumpVal.Location = New System.Drawing.Point(250, 22)
        Me.TBox_CondJumpVal.Name = "TBox_CondJumpVal"
        Me.TBox_CondJumpVal.Size = New System.Drawing.Size(100, 20)
        Me.Combo_CondJumpOpera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CondJumpOpera.Items.AddRange(New Object() {">", "<", "=", "≠", "≥", "≤"})
        Me.Combo_CondJumpOpera.Location = New System.Drawing.Point(144, 22)
        Me.Combo_CondJumpOpera.Name = "Combo_CondJumpOpera"
        Me.Combo_CondJumpOpera.Size = New System.Drawing.Size(100, 21)
        Me.Label94.Location = New System.Drawing.Point(10, 97)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(20, 6)
        Me.Label93.Location = New System.Drawing.Point(10, 111)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(20, 6)
        Me.Label92.Location = New System.Drawing.Point(10, 54)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(57, 17)
        Me.Label92.Text = "Jump To"
        Me.Label91.Location = New System.Drawing.Point(10, 25)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(22, 17)
        Me.Label91.Text = "If"
        '
        'Node_IfRegisterSet
        '
        Me.Node_IfRegisterSet.Controls.Add(Me.GBox_ConditionalRegisterSet)
        Me.Node_IfRegisterSet.Name = "Node_IfRegisterSet"
        Me.Node_IfRegisterSet.Text = "If Register Set"
        Me.Node_IfRegisterSet.UseVisualStyleBackColor = True
        Me.GBox_ConditionalRegisterSet.Controls.AddRange(New System.Windows.Forms.Control() {Me.TBox_CondRegSetReg, Me.TBox_CondRegSetIf, Me.TBox_CondRegSetVal, Me.Label104, Me.Label103, Me.Label102, Me.Label101, Me.TBox_CondRegSetIfVal, Me.Combo_CondRegSetOpera, Me.Label97, Me.Label98, Me.Label99, Me.Label100})
        Me.GBox_ConditionalRegisterSet.Location = New System.Drawing.Point(6, 6)
        Me.GBox_ConditionalRegisterSet.Name = "GBox_ConditionalRegisterSet"
        Me.GBox_ConditionalRegisterSet.Size = New System.Drawing.Size(406, 113)
        Me.GBox_ConditionalRegisterSet.Text = "Conditional Register Set"
        Me.TBox_CondRegSetReg.Location = New System.Drawing.Point(52, 51)
        Me.TBox_CondRegSetReg.Name = "TBox_CondRegSetReg"
        Me.TBox_CondRegSetReg.Size = New System.Drawing.Size(100, 20)
        Me.TBox_CondRegSetIf.Location = New System.Drawing.Point(38, 22)
        Me.TBox_CondRegSetIf.Name = "TBox_CondRegSetIf"
        Me.TBox_CondRegSetIf.Size = New System.Drawing.Size(100, 20)
        Me.TBox_CondRegSetVal.Location = New System.Drawing.Point(184, 51)
        Me.TBox_CondRegSetVal.Name = "TBox_CondRegSetVal"
        Me.TBox_CondRegSetVal.Size = New System.Drawing.Size(100, 20)
        Me.Label104.Location = New System.Drawing.Point(10, 82)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(20, 6)
        Me.Label103.Location = New System.Drawing.Point(158, 54)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(20, 17)
        Me.Label103.Text = "="
        Me.Label102.Location = New System.Drawing.Point(10, 54)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(36, 17)
        Me.Label102.Text = "Then"
        Me.Label101.Location = New System.Drawing.Point(10, 25)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(22, 17)
        Me.Label101.Text = "If"
        Me.TBox_CondRegSetIfVal.Location = New System.Drawing.Point(250, 22)
        Me.TBox_CondRegSetIfVal.Name = "TBox_CondRegSetIfVal"
        Me.TBox_CondRegSetIfVal.Size = New System.Drawing.Size(100, 20)
        Me.Combo_CondRegSetOpera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CondRegSetOpera.Items.AddRange(New Object() {">", "<", "=", "≠", "≥", "≤"})
        Me.Combo_CondRegSetOpera.Location = New System.Drawing.Point(144, 22)
        Me.Combo_CondRegSetOpera.Name = "Combo_CondRegSetOpera"
        Me.Combo_CondRegSetOpera.Size = New System.Drawing.Size(100, 21)
        Me.Label97.Location = New System.Drawing.Point(10, 96)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(20, 6)
        Me.Label98.Location = New System.Drawing.Point(370, 25)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(20, 6)
        Me.Label99.Location = New System.Drawing.Point(370, 39)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(20, 6)
        Me.Label100.Location = New System.Drawing.Point(370, 53)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(20, 6)
        '
        'Node_Label
        '
        Me.Node_Label.Controls.Add(Me.GBox_Label)
        Me.Node_Label.Name = "Node_Label"
        Me.Node_Label.Text = "Label"
        Me.Node_Label.UseVisualStyleBackColor = True
        Me.GBox_Label.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label107, Me.Label106, Me.Label105, Me.TBox_Label})
        Me.GBox_Label.Location = New System.Drawing.Point(6, 6)
        Me.GBox_Label.Name = "GBox_Label"
        Me.GBox_Label.Size = New System.Drawing.Size(300, 84)
        Me.GBox_Label.Text = "Label"
        Me.Label107.Location = New System.Drawing.Point(10, 53)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(20, 6)
        Me.Label106.Location = New System.Drawing.Point(10, 67)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(20, 6)
        Me.Label105.Location = New System.Drawing.Point(10, 25)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(43, 17)
        Me.Label105.Text = "Label"
        Me.TBox_Label.Location = New System.Drawing.Point(59, 22)
        Me.TBox_Label.Name = "TBox_Label"
        Me.TBox_Label.Size = New System.Drawing.Size(100, 20)
        '
        'Node_IntMath
        '
        Me.Node_IntMath.Controls.Add(Me.GBox_IntMath)
        Me.Node_IntMath.Name = "Node_IntMath"
        Me.Node_IntMath.Text = "Int Math"
        Me.Node_IntMath.UseVisualStyleBackColor = True
        Me.GBox_IntMath.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_IMathResult, Me.Combo_IMathOpd2, Me.Combo_IMathOperator, Me.Combo_IMathOpd1, Me.Label110, Me.Lab_IntOper2, Me.Lab_IOperator, Me.Lab_IntOper1, Me.Label73})
        Me.GBox_IntMath.Location = New System.Drawing.Point(6, 6)
        Me.GBox_IntMath.Name = "GBox_IntMath"
        Me.GBox_IntMath.Size = New System.Drawing.Size(470, 82)
        Me.GBox_IntMath.Text = "Int Math"
        Me.Combo_IMathResult.Items.AddRange(New Object() {"IR1", "IR2", "IR3", "IR4", "IR5", "IR6", "IR7", "IR8", "IR9", "IR10", "IR11", "IR12", "IR13", "IR14", "IR15", "IR16", "IR17", "IR18", "IR19", "IR20", "IR21", "IR22", "IR23", "IR24", "IR25", "IR26", "IR27", "IR28", "IR29", "IR30", "IR31", "IR32"})
        Me.Combo_IMathResult.Location = New System.Drawing.Point(10, 47)
        Me.Combo_IMathResult.Name = "Combo_IMathResult"
        Me.Combo_IMathResult.Size = New System.Drawing.Size(100, 21)
        Me.Combo_IMathOpd2.Items.AddRange(New Object() {"IR1", "IR2", "IR3", "IR4", "IR5", "IR6", "IR7", "IR8", "IR9", "IR10", "IR11", "IR12", "IR13", "IR14", "IR15", "IR16", "IR17", "IR18", "IR19", "IR20", "IR21", "IR22", "IR23", "IR24", "IR25", "IR26", "IR27", "IR28", "IR29", "IR30", "IR31", "IR32"})
        Me.Combo_IMathOpd2.Location = New System.Drawing.Point(354, 47)
        Me.Combo_IMathOpd2.Name = "Combo_IMathOpd2"
        Me.Combo_IMathOpd2.Size = New System.Drawing.Size(100, 21)
        Me.Combo_IMathOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_IMathOperator.Items.AddRange(New Object() {"+", "-", "*", "/", "AND", "OR", "XOR", "NOT", "="})
        Me.Combo_IMathOperator.Location = New System.Drawing.Point(248, 47)
        Me.Combo_IMathOperator.Name = "Combo_IMathOperator"
        Me.Combo_IMathOperator.Size = New System.Drawing.Size(100, 21)
        Me.Combo_IMathOpd1.Items.AddRange(New Object() {"IR1", "IR2", "IR3", "IR4", "IR5", "IR6", "IR7", "IR8", "IR9", "IR10", "IR11", "IR12", "IR13", "IR14", "IR15", "IR16", "IR17", "IR18", "IR19", "IR20", "IR21", "IR22", "IR23", "IR24", "IR25", "IR26", "IR27", "IR28", "IR29", "IR30", "IR31", "IR32"})
        Me.Combo_IMathOpd1.Location = New System.Drawing.Point(142, 47)
        Me.Combo_IMathOpd1.Name = "Combo_IMathOpd1"
        Me.Combo_IMathOpd1.Size = New System.Drawing.Size(100, 21)
        Me.Label110.Location = New System.Drawing.Point(116, 50)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(20, 17)
        Me.Label110.Text = "="
        Me.Lab_IntOper2.Location = New System.Drawing.Point(354, 25)
        Me.Lab_IntOper2.Name = "Lab_IntOper2"
        Me.Lab_IntOper2.Size = New System.Drawing.Size(71, 17)
        Me.Lab_IntOper2.Text = "Operand 2"
        Me.Lab_IOperator.Location = New System.Drawing.Point(248, 25)
        Me.Lab_IOperator.Name = "Lab_IOperator"
        Me.Lab_IOperator.Size = New System.Drawing.Size(64, 17)
        Me.Lab_IOperator.Text = "Operator"
        Me.Lab_IntOper1.Location = New System.Drawing.Point(142, 25)
        Me.Lab_IntOper1.Name = "Lab_IntOper1"
        Me.Lab_IntOper1.Size = New System.Drawing.Size(71, 17)
        Me.Lab_IntOper1.Text = "Operand 1"
        Me.Label73.Location = New System.Drawing.Point(10, 25)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 17)
        Me.Label73.Text = "Result"
        '
        'Node_FloatMath
        '
        Me.Node_FloatMath.Controls.Add(Me.GBox_FloatMath)
        Me.Node_FloatMath.Name = "Node_FloatMath"
        Me.Node_FloatMath.Text = "Float Math"
        Me.Node_FloatMath.UseVisualStyleBackColor = True
        Me.GBox_FloatMath.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_FMathResult, Me.Combo_FMathOpd2, Me.Combo_FMathOperator, Me.Combo_FMathOpd1, Me.Label95, Me.Lab_FOPer2, Me.Label112, Me.Label113, Me.Label114})
        Me.GBox_FloatMath.Location = New System.Drawing.Point(6, 6)
        Me.GBox_FloatMath.Name = "GBox_FloatMath"
        Me.GBox_FloatMath.Size = New System.Drawing.Size(470, 82)
        Me.GBox_FloatMath.Text = "Float Math"
        Me.Combo_FMathResult.Items.AddRange(New Object() {"FR1", "FR2", "FR3", "FR4", "FR5", "FR6", "FR7", "FR8", "FR9", "FR10", "FR11", "FR12", "FR13", "FR14", "FR15", "FR16", "FR17", "FR18", "FR19", "FR20", "FR21", "FR22", "FR23", "FR24", "FR25", "FR26", "FR27", "FR28", "FR29", "FR30", "FR31", "FR32"})
        Me.Combo_FMathResult.Location = New System.Drawing.Point(10, 47)
        Me.Combo_FMathResult.Name = "Combo_FMathResult"
        Me.Combo_FMathResult.Size = New System.Drawing.Size(100, 21)
        Me.Combo_FMathOpd2.Items.AddRange(New Object() {"FR1", "FR2", "FR3", "FR4", "FR5", "FR6", "FR7", "FR8", "FR9", "FR10", "FR11", "FR12", "FR13", "FR14", "FR15", "FR16", "FR17", "FR18", "FR19", "FR20", "FR21", "FR22", "FR23", "FR24", "FR25", "FR26", "FR27", "FR28", "FR29", "FR30", "FR31", "FR32"})
        Me.Combo_FMathOpd2.Location = New System.Drawing.Point(354, 47)
        Me.Combo_FMathOpd2.Name = "Combo_FMathOpd2"
        Me.Combo_FMathOpd2.Size = New System.Drawing.Size(100, 21)
        Me.Combo_FMathOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_FMathOperator.Items.AddRange(New Object() {"+", "-", "*", "/", "Sqrt"})
        Me.Combo_FMathOperator.Location = New System.Drawing.Point(248, 47)
        Me.Combo_FMathOperator.Name = "Combo_FMathOperator"
        Me.Combo_FMathOperator.Size = New System.Drawing.Size(100, 21)
        Me.Combo_FMathOpd1.Items.AddRange(New Object() {"FR1", "FR2", "FR3", "FR4", "FR5", "FR6", "FR7", "FR8", "FR9", "FR10", "FR11", "FR12", "FR13", "FR14", "FR15", "FR16", "FR17", "FR18", "FR19", "FR20", "FR21", "FR22", "FR23", "FR24", "FR25", "FR26", "FR27", "FR28", "FR29", "FR30", "FR31", "FR32"})
        Me.Combo_FMathOpd1.Location = New System.Drawing.Point(142, 47)
        Me.Combo_FMathOpd1.Name = "Combo_FMathOpd1"
        Me.Combo_FMathOpd1.Size = New System.Drawing.Size(100, 21)
        Me.Label95.Location = New System.Drawing.Point(116, 50)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(20, 17)
        Me.Label95.Text = "="
        Me.Lab_FOPer2.Location = New System.Drawing.Point(354, 25)
        Me.Lab_FOPer2.Name = "Lab_FOPer2"
        Me.Lab_FOPer2.Size = New System.Drawing.Size(71, 17)
        Me.Lab_FOPer2.Text = "Operand 2"
        Me.Label112.Location = New System.Drawing.Point(10, 25)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(50, 17)
        Me.Label112.Text = "Result"
        Me.Label113.Location = New System.Drawing.Point(142, 25)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(71, 17)
        Me.Label113.Text = "Operand 1"
        Me.Label114.Location = New System.Drawing.Point(248, 25)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(64, 17)
        Me.Label114.Text = "Operator"
        '
        'Node_Conditional_Jump_Float
        '
        Me.Node_Conditional_Jump_Float.Controls.Add(Me.GBox_CondJpFloat)
        Me.Node_Conditional_Jump_Float.Name = "Node_Conditional_Jump_Float"
        Me.Node_Conditional_Jump_Float.Text = "Conditional Jump Float"
        Me.Node_Conditional_Jump_Float.UseVisualStyleBackColor = True
        Me.GBox_CondJpFloat.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo_CondJpFloatReg, Me.Combo_CondJpFloatLabel, Me.Label115, Me.TBox_CondJpFloatVal, Me.Combo_CondJpFloatOpera, Me.Label116, Me.Label117, Me.Label118, Me.Label119})
        Me.GBox_CondJpFloat.Location = New System.Drawing.Point(6, 6)
        Me.GBox_CondJpFloat.Name = "GBox_CondJpFloat"
        Me.GBox_CondJpFloat.Size = New System.Drawing.Size(366, 128)
        Me.GBox_CondJpFloat.Text = "Cond Jp Float"
        Me.Combo_CondJpFloatReg.Items.AddRange(New Object() {"FR1", "FR2", "FR3", "FR4", "FR5", "FR6", "FR7", "FR8", "FR9", "FR10", "FR11", "FR12", "FR13", "FR14", "FR15", "FR16", "FR17", "FR18", "FR19", "FR20", "FR21", "FR22", "FR23", "FR24", "FR25", "FR26", "FR27", "FR28", "FR29", "FR30", "FR31", "FR32"})
        Me.Combo_CondJpFloatReg.Location = New System.Drawing.Point(38, 22)
        Me.Combo_CondJpFloatReg.Name = "Combo_CondJpFloatReg"
        Me.Combo_CondJpFloatReg.Size = New System.Drawing.Size(100, 21)
        Me.Combo_CondJpFloatLabel.Location = New System.Drawing.Point(73, 51)
        Me.Combo_CondJpFloatLabel.Name = "Combo_CondJpFloatLabel"
        Me.Combo_CondJpFloatLabel.Size = New System.Drawing.Size(100, 21)
        Me.Label115.Location = New System.Drawing.Point(10, 83)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(20, 6)
        Me.TBox_CondJpFloatVal.Location = New System.Drawing.Point(250, 22)
        Me.TBox_CondJpFloatVal.Name = "TBox_CondJpFloatVal"
        Me.TBox_CondJpFloatVal.Size = New System.Drawing.Size(100, 20)
        Me.Combo_CondJpFloatOpera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CondJpFloatOpera.Items.AddRange(New Object() {">", "<", "=", "≠", "≥", "≤"})
        Me.Combo_CondJpFloatOpera.Location = New System.Drawing.Point(144, 22)
        Me.Combo_CondJpFloatOpera.Name = "Combo_CondJpFloatOpera"
        Me.Combo_CondJpFloatOpera.Size = New System.Drawing.Size(100, 21)
        Me.Label116.Location = New System.Drawing.Point(10, 25)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(22, 17)
        Me.Label116.Text = "If"
        Me.Label117.Location = New System.Drawing.Point(10, 54)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(57, 17)
        Me.Label117.Text = "Jump To"
        Me.Label118.Location = New System.Drawing.Point(10, 97)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(20, 6)
        Me.Label119.Location = New System.Drawing.Point(10, 111)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(20, 6)
        '
        'Node_GetSetRegister
        '
        Me.Node_GetSetRegister.Controls.Add(Me.GroupBox2)
        Me.Node_GetSetRegister.Name = "Node_GetSetRegister"
        Me.Node_GetSetRegister.Text = "Get Set Register"
        Me.Node_GetSetRegister.UseVisualStyleBackColor = True
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label_GSRegSetVal, Me.Label_GSRegSID, Me.TBox_GSRegSetToVal, Me.Label_GSRegEq, Me.TBox_GSRegSetID, Me.RadioBt_GSRegSet, Me.Label_GSRegRegister, Me.TBox_GSRegGetToReg, Me.Label_GSRegSaveTo, Me.Label_GSRegGID, Me.TBox_GSRegGetID, Me.RadioBt_GSRegGet})
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(450, 84)
        Me.GroupBox2.Text = "Get/Set Register"
        Me.Label_GSRegSetVal.Location = New System.Drawing.Point(333, 53)
        Me.Label_GSRegSetVal.Name = "Label_GSRegSetVal"
        Me.Label_GSRegSetVal.Size = New System.Drawing.Size(43, 17)
        Me.Label_GSRegSetVal.Text = "Value"
        Me.Label_GSRegSID.Location = New System.Drawing.Point(67, 53)
        Me.Label_GSRegSID.Name = "Label_GSRegSID"
        Me.Label_GSRegSID.Size = New System.Drawing.Size(22, 17)
        Me.Label_GSRegSID.Text = "ID"
        Me.TBox_GSRegSetToVal.Location = New System.Drawing.Point(227, 50)
        Me.TBox_GSRegSetToVal.Name = "TBox_GSRegSetToVal"
        Me.TBox_GSRegSetToVal.Size = New System.Drawing.Size(100, 20)
        Me.Label_GSRegEq.Location = New System.Drawing.Point(201, 53)
        Me.Label_GSRegEq.Name = "Label_GSRegEq"
        Me.Label_GSRegEq.Size = New System.Drawing.Size(20, 17)
        Me.Label_GSRegEq.Text = "="
        Me.TBox_GSRegSetID.Location = New System.Drawing.Point(95, 50)
        Me.TBox_GSRegSetID.Name = "TBox_GSRegSetID"
        Me.TBox_GSRegSetID.Size = New System.Drawing.Size(100, 20)
        Me.RadioBt_GSRegSet.Location = New System.Drawing.Point(10, 50)
        Me.RadioBt_GSRegSet.Name = "RadioBt_GSRegSet"
        Me.RadioBt_GSRegSet.Size = New System.Drawing.Size(51, 20)
        Me.RadioBt_GSRegSet.Text = "Set"
        Me.Label_GSRegRegister.Location = New System.Drawing.Point(370, 25)
        Me.Label_GSRegRegister.Name = "Label_GSRegRegister"
        Me.Label_GSRegRegister.Size = New System.Drawing.Size(64, 17)
        Me.Label_GSRegRegister.Text = "Register"
        Me.TBox_GSRegGetToReg.Location = New System.Drawing.Point(264, 22)
        Me.TBox_GSRegGetToReg.Name = "TBox_GSRegGetToReg"
        Me.TBox_GSRegGetToReg.Size = New System.Drawing.Size(100, 20)
        Me.Label_GSRegSaveTo.Location = New System.Drawing.Point(201, 25)
        Me.Label_GSRegSaveTo.Name = "Label_GSRegSaveTo"
        Me.Label_GSRegSaveTo.Size = New System.Drawing.Size(57, 17)
        Me.Label_GSRegSaveTo.Text = "Save To"
        Me.Label_GSRegGID.Location = New System.Drawing.Point(67, 25)
        Me.Label_GSRegGID.Name = "Label_GSRegGID"
        Me.Label_GSRegGID.Size = New System.Drawing.Size(22, 17)
        Me.Label_GSRegGID.Text = "ID"
        Me.TBox_GSRegGetID.Location = New System.Drawing.Point(95, 22)
        Me.TBox_GSRegGetID.Name = "TBox_GSRegGetID"
        Me.TBox_GSRegGetID.Size = New System.Drawing.Size(100, 20)
        Me.RadioBt_GSRegGet.Location = New System.Drawing.Point(10, 22)
        Me.RadioBt_GSRegGet.Name = "RadioBt_GSRegGet"
        Me.RadioBt_GSRegGet.Size = New System.Drawing.Size(51, 20)
        Me.RadioBt_GSRegGet.Text = "Get"
        '
        'Node_DIn_Jump
        '
        Me.Node_DIn_Jump.Controls.Add(Me.GBox_DINJ)
        Me.Node_DIn_Jump.Name = "Node_DIn_Jump"
        Me.Node_DIn_Jump.Text = "DIn Jump"
        Me.Node_DIn_Jump.UseVisualStyleBackColor = True
        Me.GBox_DINJ.Controls.AddRange(New System.Windows.Forms.Control() {Me.Cbo_IOJ_HL, Me.Cbo_IOJ_DINP, Me.Cbo_IOJ_Label, Me.Label22, Me.Label23})
        Me.GBox_DINJ.Location = New System.Drawing.Point(6, 6)
        Me.GBox_DINJ.Name = "GBox_DINJ"
        Me.GBox_DINJ.Size = New System.Drawing.Size(300, 86)
        Me.GBox_DINJ.Text = "Digital Input Jump"
        Me.Cbo_IOJ_HL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_IOJ_HL.Items.AddRange(New Object() {"Low", "High"})
        Me.Cbo_IOJ_HL.Location = New System.Drawing.Point(179, 22)
        Me.Cbo_IOJ_HL.Name = "Cbo_IOJ_HL"
        Me.Cbo_IOJ_HL.Size = New System.Drawing.Size(100, 21)
        Me.Cbo_IOJ_DINP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_IOJ_DINP.Items.AddRange(New Object() {"DI-A0", "DI-A1", "DI-A2", "DI-A3", "DI-A4", "DI-A5", "DI-A6", "DI-A7"})
        Me.Cbo_IOJ_DINP.Location = New System.Drawing.Point(73, 22)
        Me.Cbo_IOJ_DINP.Name = "Cbo_IOJ_DINP"
        Me.Cbo_IOJ_DINP.Size = New System.Drawing.Size(100, 21)
        Me.Cbo_IOJ_Label.Location = New System.Drawing.Point(73, 51)
        Me.Cbo_IOJ_Label.Name = "Cbo_IOJ_Label"
        Me.Cbo_IOJ_Label.Size = New System.Drawing.Size(100, 21)
        Me.Label22.Location = New System.Drawing.Point(10, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 17)
        Me.Label22.Text = "If"
        Me.Label23.Location = New System.Drawing.Point(10, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 17)
        Me.Label23.Text = "Jump To"
        '
        'Node_Fault
        '
        Me.Node_Fault.Controls.Add(Me.gbFault)
        Me.Node_Fault.Name = "Node_Fault"
        Me.Node_Fault.Text = "Fault"
        Me.Node_Fault.UseVisualStyleBackColor = True
        Me.gbFault.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioBt_FaultIgnore, Me.RadioBt_FaultPause, Me.RadioBt_ExitScript})
        Me.gbFault.Location = New System.Drawing.Point(6, 6)
        Me.gbFault.Name = "gbFault"
        Me.gbFault.Size = New System.Drawing.Size(300, 112)
        Me.gbFault.Text = "Fault Action"
        Me.RadioBt_FaultIgnore.Location = New System.Drawing.Point(10, 22)
        Me.RadioBt_FaultIgnore.Name = "RadioBt_FaultIgnore"
        Me.RadioBt_FaultIgnore.Size = New System.Drawing.Size(114, 20)
        Me.RadioBt_FaultIgnore.Text = "Fault Ignore"
        Me.RadioBt_FaultPause.Location = New System.Drawing.Point(10, 50)
        Me.RadioBt_FaultPause.Name = "RadioBt_FaultPause"
        Me.RadioBt_FaultPause.Size = New System.Drawing.Size(107, 20)
        Me.RadioBt_FaultPause.Text = "Fault Pause"
        Me.RadioBt_ExitScript.Location = New System.Drawing.Point(10, 78)
        Me.RadioBt_ExitScript.Name = "RadioBt_ExitScript"
        Me.RadioBt_ExitScript.Size = New System.Drawing.Size(107, 20)
        Me.RadioBt_ExitScript.Text = "Exit Script"
        '
        'Script
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip_ScriptControl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Script"
        Me.Text = "Script"
        Me.gbFault.ResumeLayout(False)
        Me.gbFault.PerformLayout()
        Me.Node_Fault.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBox_DINJ.ResumeLayout(False)
        Me.GBox_DINJ.PerformLayout()
        Me.Node_DIn_Jump.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Node_GetSetRegister.ResumeLayout(False)
        Me.GBox_CondJpFloat.ResumeLayout(False)
        Me.GBox_CondJpFloat.PerformLayout()
        Me.Node_Conditional_Jump_Float.ResumeLayout(False)
        Me.GBox_FloatMath.ResumeLayout(False)
        Me.GBox_FloatMath.PerformLayout()
        Me.Node_FloatMath.ResumeLayout(False)
        Me.GBox_IntMath.ResumeLayout(False)
        Me.GBox_IntMath.PerformLayout()
        Me.Node_IntMath.ResumeLayout(False)
        Me.GBox_Label.ResumeLayout(False)
        Me.GBox_Label.PerformLayout()
        Me.Node_Label.ResumeLayout(False)
        Me.GBox_ConditionalRegisterSet.ResumeLayout(False)
        Me.GBox_ConditionalRegisterSet.PerformLayout()
        Me.Node_IfRegisterSet.ResumeLayout(False)
        Me.GBox_Conditional_JumpINT.ResumeLayout(False)
        Me.GBox_Conditional_JumpINT.PerformLayout()
        Me.Node_Conditional_Jump_Int.ResumeLayout(False)
        Me.GBox_ForLoop_Jump.ResumeLayout(False)
        Me.GBox_ForLoop_Jump.PerformLayout()
        Me.Node_ForLoop_Jump.ResumeLayout(False)
        Me.GBox_UncondJmp.ResumeLayout(False)
        Me.GBox_UncondJmp.PerformLayout()
        Me.Node_Unconditional_Jump.ResumeLayout(False)
        Me.GBox_DirectVoltage.ResumeLayout(False)
        Me.GBox_DirectVoltage.PerformLayout()
        Me.Node_DirectVoltage.ResumeLayout(False)
        Me.GBx_DirectTorque.ResumeLayout(False)
        Me.GBx_DirectTorque.PerformLayout()
        Me.Node_DirectTorque.ResumeLayout(False)
        Me.GBx_MotorOff.ResumeLayout(False)
        Me.GBx_MotorOff.PerformLayout()
        Me.Node_MotorOff.ResumeLayout(False)
        Me.GBx_DirectPostion.ResumeLayout(False)
        Me.GBx_DirectPostion.PerformLayout()
        Me.Node_DirectPosition.ResumeLayout(False)
        Me.GBx_Home.ResumeLayout(False)
        Me.GBx_Home.PerformLayout()
        Me.Node_Home.ResumeLayout(False)
        Me.GBx_MotorOn.ResumeLayout(False)
        Me.GBx_MotorOn.PerformLayout()
        Me.Node_MotorOn.ResumeLayout(False)
        Me.GBx_CurrentLimit.ResumeLayout(False)
        Me.GBx_CurrentLimit.PerformLayout()
        Me.Node_CurrentLimit.ResumeLayout(False)
        Me.GBx_VelocityLimit.ResumeLayout(False)
        Me.GBx_VelocityLimit.PerformLayout()
        Me.Node_VelocityLimit.ResumeLayout(False)
        Me.GBx_PositionLimit.ResumeLayout(False)
        Me.GBx_PositionLimit.PerformLayout()
        Me.Node_PositionLimit.ResumeLayout(False)
        Me.GBx_WaitDelayTmie.ResumeLayout(False)
        Me.GBx_WaitDelayTmie.PerformLayout()
        Me.Node_WaitDelayTime.ResumeLayout(False)
        Me.GBx_WaitForPosition.ResumeLayout(False)
        Me.GBx_WaitForPosition.PerformLayout()
        Me.Node_WaitPosition.ResumeLayout(False)
        Me.GBx_WaitMoveDone.ResumeLayout(False)
        Me.GBx_WaitMoveDone.PerformLayout()
        Me.Node_WaitMoveDone.ResumeLayout(False)
        Me.GBx_CurrentMove.ResumeLayout(False)
        Me.GBx_CurrentMove.PerformLayout()
        Me.Node_CurrentMove.ResumeLayout(False)
        Me.GBx_DirectVelocity.ResumeLayout(False)
        Me.GBx_DirectVelocity.PerformLayout()
        Me.Node_DirectVelocity.ResumeLayout(False)
        Me.GBx_VelocityMove.ResumeLayout(False)
        Me.GBx_VelocityMove.PerformLayout()
        Me.Node_VelocityMove.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GBx_PositionMove.ResumeLayout(False)
        Me.GBx_PositionMove.PerformLayout()
        Me.Node_PositionMove.ResumeLayout(False)
        Me.GBx_CurrentLoop.ResumeLayout(False)
        Me.GBx_CurrentLoop.PerformLayout()
        Me.Node_CurrentLoopGain.ResumeLayout(False)
        Me.GBx_VelocityLoop.ResumeLayout(False)
        Me.GBx_VelocityLoop.PerformLayout()
        Me.Node_VelocityLoopGain.ResumeLayout(False)
        Me.GBx_PositionLoopG.ResumeLayout(False)
        Me.GBx_PositionLoopG.PerformLayout()
        Me.Node_PositionLoopGain.ResumeLayout(False)
        Me.GBx_VelocityTracking.ResumeLayout(False)
        Me.GBx_VelocityTracking.PerformLayout()
        Me.Node_VelocityTracking.ResumeLayout(False)
        Me.GBx_PositionTrack.ResumeLayout(False)
        Me.GBx_PositionTrack.PerformLayout()
        Me.Node_PositionTracking.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip_StepEdit.ResumeLayout(False)
        Me.ToolStrip_StepEdit.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.ToolStrip_ScriptControl.ResumeLayout(False)
        Me.ToolStrip_ScriptControl.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl_ScriptNumber.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox_Script.ResumeLayout(False)
        Me.GroupBox_Script.PerformLayout()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' A 16x16 step mark for ImageList_Break: index 0 blank, 1 breakpoint, 2 breakpoint on the current step,
    ''' 3 current step. Color.Empty gives the blank one.
    ''' </summary>
    Private Shared Function Mark(ByVal c As Color) As Bitmap
        Dim bmp As New Bitmap(16, 16)
        If Not c.IsEmpty Then
            Using g As Graphics = Graphics.FromImage(bmp), b As New SolidBrush(c)
                g.FillEllipse(b, 3, 3, 10, 10)
            End Using
        End If
        Return bmp
    End Function
End Class
