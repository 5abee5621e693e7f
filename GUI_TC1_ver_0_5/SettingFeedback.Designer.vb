Partial Class SettingFeedback
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingFeedback))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.tlpMULDIV = New System.Windows.Forms.TableLayoutPanel()
        Me.txtMotorPolePitch = New System.Windows.Forms.TextBox()
        Me.lblMul = New System.Windows.Forms.Label()
        Me.lblDiv = New System.Windows.Forms.Label()
        Me.txtMul = New System.Windows.Forms.TextBox()
        Me.lblMER = New System.Windows.Forms.Label()
        Me.lblMotEncResolution = New System.Windows.Forms.Label()
        Me.txtDiv = New System.Windows.Forms.TextBox()
        Me.txtMotorEncoderResolution = New System.Windows.Forms.TextBox()
        Me.lblMPP = New System.Windows.Forms.Label()
        Me.lblPolePitchN = New System.Windows.Forms.Label()
        Me.txtIndxPosOrMulti = New System.Windows.Forms.TextBox()
        Me.txtPositionOrSingle = New System.Windows.Forms.TextBox()
        Me.lblIndxPosOrMulti = New System.Windows.Forms.Label()
        Me.lblPositionOrSingle = New System.Windows.Forms.Label()
        Me.tlpFeedback = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbHS = New System.Windows.Forms.ComboBox()
        Me.lblHS = New System.Windows.Forms.Label()
        Me.lblFS = New System.Windows.Forms.Label()
        Me.tcEncIfo = New System.Windows.Forms.TabControl()
        Me.tpIncrement = New System.Windows.Forms.TabPage()
        Me.chkInvertIndex_AB = New System.Windows.Forms.CheckBox()
        Me.chkInvertPolarity_AB = New System.Windows.Forms.CheckBox()
        Me.tlpIPEFF = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIPEFF = New System.Windows.Forms.Label()
        Me.txtIPEFF = New System.Windows.Forms.TextBox()
        Me.tpSineCosine = New System.Windows.Forms.TabPage()
        Me.tbcSinCos = New System.Windows.Forms.TabControl()
        Me.tpInfo = New System.Windows.Forms.TabPage()
        Me.tlp31E0 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtInterpolationFactor = New System.Windows.Forms.TextBox()
        Me.lblOptionRegister = New System.Windows.Forms.Label()
        Me.txtFundCycCnt = New System.Windows.Forms.TextBox()
        Me.lblFundCycleCnt = New System.Windows.Forms.Label()
        Me.lblInterpolationFactor = New System.Windows.Forms.Label()
        Me.txtOptionRegister = New System.Windows.Forms.TextBox()
        Me.lblHysteresis = New System.Windows.Forms.Label()
        Me.txtHysteresis = New System.Windows.Forms.TextBox()
        Me.chkInvertIndex_SinCos = New System.Windows.Forms.CheckBox()
        Me.tlp30E1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPhaseOff = New System.Windows.Forms.TextBox()
        Me.txtTheta = New System.Windows.Forms.TextBox()
        Me.txtSignalB = New System.Windows.Forms.TextBox()
        Me.txtSignalA = New System.Windows.Forms.TextBox()
        Me.txtCosADC = New System.Windows.Forms.TextBox()
        Me.lblSinADC = New System.Windows.Forms.Label()
        Me.lblCosADC = New System.Windows.Forms.Label()
        Me.lblSignalA = New System.Windows.Forms.Label()
        Me.lblSignalB = New System.Windows.Forms.Label()
        Me.lblTheta = New System.Windows.Forms.Label()
        Me.lblPhaseOff = New System.Windows.Forms.Label()
        Me.txtSinADC = New System.Windows.Forms.TextBox()
        Me.chkInvertPolarity_SinCos = New System.Windows.Forms.CheckBox()
        Me.tpCalibration = New System.Windows.Forms.TabPage()
        Me.tbcSinCosCalibration = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ChartSinCos = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ChartSinCosRadius = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnSinCosStop = New System.Windows.Forms.Button()
        Me.btnSinCosSaveFile = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPointCount = New System.Windows.Forms.TextBox()
        Me.lblPointCount = New System.Windows.Forms.Label()
        Me.lblSineOffsetCompensation = New System.Windows.Forms.Label()
        Me.txtSineOffsetCompensation = New System.Windows.Forms.TextBox()
        Me.lblCosineOffsetCompensation = New System.Windows.Forms.Label()
        Me.txtCosineOffsetCompensation = New System.Windows.Forms.TextBox()
        Me.lblGainCompensation = New System.Windows.Forms.Label()
        Me.txtGainCompensation = New System.Windows.Forms.TextBox()
        Me.lblPhaseCompensation = New System.Windows.Forms.Label()
        Me.txtPhaseCompensation = New System.Windows.Forms.TextBox()
        Me.btnSinCosStartRecord = New System.Windows.Forms.Button()
        Me.lblphaseComp = New System.Windows.Forms.Label()
        Me.btnSinCosCalculate = New System.Windows.Forms.Button()
        Me.tpBiss = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tlpBissSTOffset = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBissSTOffset = New System.Windows.Forms.TextBox()
        Me.lblBissSTOffset = New System.Windows.Forms.Label()
        Me.btnBissCClearError = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBissErrBitMask = New System.Windows.Forms.TextBox()
        Me.lblBissStatusErrBit = New System.Windows.Forms.Label()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBissErrorCode = New System.Windows.Forms.TextBox()
        Me.lblBissErrCode = New System.Windows.Forms.Label()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkBissCWarning = New System.Windows.Forms.CheckBox()
        Me.chkBissCError = New System.Windows.Forms.CheckBox()
        Me.chkBissCCRC = New System.Windows.Forms.CheckBox()
        Me.chkBissCCable = New System.Windows.Forms.CheckBox()
        Me.lblBissCWarning = New System.Windows.Forms.Label()
        Me.lblBissCError = New System.Windows.Forms.Label()
        Me.lblBissCCRC = New System.Windows.Forms.Label()
        Me.lblBissCCable = New System.Windows.Forms.Label()
        Me.chkInvertPolarity_Biss = New System.Windows.Forms.CheckBox()
        Me.tlpBissDatas = New System.Windows.Forms.TableLayoutPanel()
        Me.txtBissTimeoutprd = New System.Windows.Forms.TextBox()
        Me.lblBissCRCBitLen = New System.Windows.Forms.Label()
        Me.txtBissCRCBitLen = New System.Windows.Forms.TextBox()
        Me.lblBissTimeoutPrd = New System.Windows.Forms.Label()
        Me.tlpBiSSParam = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBissSTurnBitLen = New System.Windows.Forms.Label()
        Me.txtBissSTBitLen = New System.Windows.Forms.TextBox()
        Me.lblBissMTurnBitLen = New System.Windows.Forms.Label()
        Me.txtBissMTBitLen = New System.Windows.Forms.TextBox()
        Me.lblBissPosOffset = New System.Windows.Forms.Label()
        Me.txtBissPosOffset = New System.Windows.Forms.TextBox()
        Me.lblBissOptionReg = New System.Windows.Forms.Label()
        Me.txtBissOptionReg = New System.Windows.Forms.TextBox()
        Me.lblBissBusFreq = New System.Windows.Forms.Label()
        Me.txtBissBusFreq = New System.Windows.Forms.TextBox()
        Me.lblBissDelayBitLen = New System.Windows.Forms.Label()
        Me.txtBissDelayBitLen = New System.Windows.Forms.TextBox()
        Me.tpTamagawa = New System.Windows.Forms.TabPage()
        Me.tlpTamagawaSTOffset = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTamagawaSTOffset = New System.Windows.Forms.TextBox()
        Me.lblTamagawaSTOffset = New System.Windows.Forms.Label()
        Me.btnTamagawaClearError = New System.Windows.Forms.Button()
        Me.tlpTWAmask = New System.Windows.Forms.TableLayoutPanel()
        Me.txtTWAErrFlagMask = New System.Windows.Forms.TextBox()
        Me.lblTWAErrBitMask = New System.Windows.Forms.Label()
        Me.chkInvertPolarity_TAMAGAWA = New System.Windows.Forms.CheckBox()
        Me.tlpTAMAErrorLight = New System.Windows.Forms.TableLayoutPanel()
        Me.chkCountError = New System.Windows.Forms.CheckBox()
        Me.chkOverFlow = New System.Windows.Forms.CheckBox()
        Me.chkOverBeat = New System.Windows.Forms.CheckBox()
        Me.chkME = New System.Windows.Forms.CheckBox()
        Me.chkBatteryError = New System.Windows.Forms.CheckBox()
        Me.chkBatteryAlarm = New System.Windows.Forms.CheckBox()
        Me.chkENIDMismatch = New System.Windows.Forms.CheckBox()
        Me.chkNoResponse = New System.Windows.Forms.CheckBox()
        Me.chkChecksum = New System.Windows.Forms.CheckBox()
        Me.chkFS = New System.Windows.Forms.CheckBox()
        Me.lblErrChecksum = New System.Windows.Forms.Label()
        Me.lblErrNoResponse = New System.Windows.Forms.Label()
        Me.lblErrENIDnotMatch = New System.Windows.Forms.Label()
        Me.lblErrBatteryAlarm = New System.Windows.Forms.Label()
        Me.lblErrOverSpeed = New System.Windows.Forms.Label()
        Me.lblErrFS = New System.Windows.Forms.Label()
        Me.lblErrCountError = New System.Windows.Forms.Label()
        Me.lblErrOverFlow = New System.Windows.Forms.Label()
        Me.lblErrOverHeat = New System.Windows.Forms.Label()
        Me.lblErrME = New System.Windows.Forms.Label()
        Me.lblErrBatteryError = New System.Windows.Forms.Label()
        Me.chkOverSpeed = New System.Windows.Forms.CheckBox()
        Me.tlpENIDInfo = New System.Windows.Forms.TableLayoutPanel()
        Me.lblENIDinfo = New System.Windows.Forms.Label()
        Me.tlpReceiveENID = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTWAReceiveENID = New System.Windows.Forms.Label()
        Me.txtTWAReceiveENID = New System.Windows.Forms.TextBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.tlpTWACfg = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTWACfgReg = New System.Windows.Forms.Label()
        Me.txtTWACfgReg = New System.Windows.Forms.TextBox()
        Me.tlpTWAData = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTWAErrFlag = New System.Windows.Forms.Label()
        Me.txtTWAErrFlag = New System.Windows.Forms.TextBox()
        Me.tlpTWAParam = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTWASTurnBitLen = New System.Windows.Forms.Label()
        Me.txtTWASTBitLen = New System.Windows.Forms.TextBox()
        Me.lbTWAlMTBitLen = New System.Windows.Forms.Label()
        Me.txtTWAMTBitLen = New System.Windows.Forms.TextBox()
        Me.lblTWAPosOffset = New System.Windows.Forms.Label()
        Me.txtTWAPosOffset = New System.Windows.Forms.TextBox()
        Me.lblTWAOptReg = New System.Windows.Forms.Label()
        Me.txtTWAOptReg = New System.Windows.Forms.TextBox()
        Me.lblTWAENID = New System.Windows.Forms.Label()
        Me.txtTWAENID = New System.Windows.Forms.TextBox()
        Me.tpEnDAT = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tlpEnDatSTOffset = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEnDat_STOffset = New System.Windows.Forms.TextBox()
        Me.lblEnDat_STOffset = New System.Windows.Forms.Label()
        Me.chkInvertPolarity_EnDAT = New System.Windows.Forms.CheckBox()
        Me.tlpEnDAT_Data = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEnDAT_TimeoutPrd = New System.Windows.Forms.Label()
        Me.txtEnDAT_TimeoutPrd = New System.Windows.Forms.TextBox()
        Me.lblEnDAT_StatusReg = New System.Windows.Forms.Label()
        Me.txtEnDAT_StatusReg = New System.Windows.Forms.TextBox()
        Me.tlpEnDAT_Param = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEnDAT_STbitLen = New System.Windows.Forms.Label()
        Me.txtEnDAT_STbitLen = New System.Windows.Forms.TextBox()
        Me.lblEnDAT_BusFreq = New System.Windows.Forms.Label()
        Me.lblEnDAT_OptionReg = New System.Windows.Forms.Label()
        Me.txtEnDAT_DelayBitLen = New System.Windows.Forms.TextBox()
        Me.lblEnDAT_MTbitLen = New System.Windows.Forms.Label()
        Me.txtEnDAT_BusFreq = New System.Windows.Forms.TextBox()
        Me.txtEnDAT_MTbitLen = New System.Windows.Forms.TextBox()
        Me.txtEnDAT_OptionReg = New System.Windows.Forms.TextBox()
        Me.lblEnDAT_PosOffset = New System.Windows.Forms.Label()
        Me.lblEnDAT_DelayBitLen = New System.Windows.Forms.Label()
        Me.txtEnDAT_PosOffset = New System.Windows.Forms.TextBox()
        Me.tpResolver = New System.Windows.Forms.TabPage()
        Me.tbcResolver = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tlpResolverParameter = New System.Windows.Forms.TableLayoutPanel()
        Me.txtResolverClockPhase1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtResolverInterpolationFactor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtResolverFundCycCnt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtResolverOptionRegister = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtResolverHysteresis = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtResolverTheta = New System.Windows.Forms.TextBox()
        Me.txtResolverSignalB = New System.Windows.Forms.TextBox()
        Me.txtResolverSignalA = New System.Windows.Forms.TextBox()
        Me.txtResolverCosADC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtResolverSinADC = New System.Windows.Forms.TextBox()
        Me.chkInvertPolarity_Resolver = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tbcResolverCalibration = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ChartResolver = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ChartResolverRadius = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnResolverStop = New System.Windows.Forms.Button()
        Me.btnResolverSaveFile = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtResolverClockPhase2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtResolverGainCompensation = New System.Windows.Forms.TextBox()
        Me.txtResolverPointCount = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtResolverSineOffsetCompensation = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtResolverCosineOffsetCompensation = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtResolverPhaseCompensation = New System.Windows.Forms.TextBox()
        Me.btnResolverStartRecord = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnResolverCalculate = New System.Windows.Forms.Button()
        Me.tpNikon = New System.Windows.Forms.TabPage()
        Me.tlpNikonSTOffset = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNikonSTOffset = New System.Windows.Forms.TextBox()
        Me.lblNikonSTOffset = New System.Windows.Forms.Label()
        Me.chkInvertPolarity_Nikon = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTemperatureUnit = New System.Windows.Forms.Label()
        Me.txtNikonTemperature = New System.Windows.Forms.TextBox()
        Me.lblNikonTemperature = New System.Windows.Forms.Label()
        Me.btnNikonClearErr = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNikonErrBitMask = New System.Windows.Forms.TextBox()
        Me.lblNikonErrBitMask = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNikonCable = New System.Windows.Forms.Label()
        Me.lblNikonCRC = New System.Windows.Forms.Label()
        Me.lblNikonOTP = New System.Windows.Forms.Label()
        Me.chkNikonCRC = New System.Windows.Forms.CheckBox()
        Me.chkNikonCable = New System.Windows.Forms.CheckBox()
        Me.chkNikonOTP = New System.Windows.Forms.CheckBox()
        Me.chkNikonOvFlow = New System.Windows.Forms.CheckBox()
        Me.chkNikonOvSpd = New System.Windows.Forms.CheckBox()
        Me.chkNikonMemErr = New System.Windows.Forms.CheckBox()
        Me.chkNikonSTErr = New System.Windows.Forms.CheckBox()
        Me.chkNikonPSErr = New System.Windows.Forms.CheckBox()
        Me.chkNikonBusy = New System.Windows.Forms.CheckBox()
        Me.chkNikonMemBusy = New System.Windows.Forms.CheckBox()
        Me.chkNikonOvTemp = New System.Windows.Forms.CheckBox()
        Me.chkNikonIncErr = New System.Windows.Forms.CheckBox()
        Me.chkNikonMTErr = New System.Windows.Forms.CheckBox()
        Me.lblNikonIncErr = New System.Windows.Forms.Label()
        Me.lblNikonOvTemp = New System.Windows.Forms.Label()
        Me.lblNikonMemBusy = New System.Windows.Forms.Label()
        Me.lblNikonBusy = New System.Windows.Forms.Label()
        Me.lblNikonBatt = New System.Windows.Forms.Label()
        Me.lblNikonMTErr = New System.Windows.Forms.Label()
        Me.lblNikonOvFlow = New System.Windows.Forms.Label()
        Me.lblNikonOvSpd = New System.Windows.Forms.Label()
        Me.lblNikonMemErr = New System.Windows.Forms.Label()
        Me.lblNikonSTErr = New System.Windows.Forms.Label()
        Me.lblNikonPSErr = New System.Windows.Forms.Label()
        Me.chkNikonBatt = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNikonTypeInfo = New System.Windows.Forms.Label()
        Me.tlpNikonType = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNikonType = New System.Windows.Forms.Label()
        Me.cbbNikonType = New System.Windows.Forms.ComboBox()
        Me.btnNikonSet = New System.Windows.Forms.Button()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNikonErrFlag = New System.Windows.Forms.Label()
        Me.txtNikonErrFlag = New System.Windows.Forms.TextBox()
        Me.tlpNikon = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNikonOTPLim = New System.Windows.Forms.Label()
        Me.txtNikonOTPLim = New System.Windows.Forms.TextBox()
        Me.lblNikonSTBitLen = New System.Windows.Forms.Label()
        Me.txtNikonSTBitLen = New System.Windows.Forms.TextBox()
        Me.lblNikonMTBitLen = New System.Windows.Forms.Label()
        Me.txtNikonMTBitLen = New System.Windows.Forms.TextBox()
        Me.lblNikonTimingStrap = New System.Windows.Forms.Label()
        Me.txtNikonTimingStrap = New System.Windows.Forms.TextBox()
        Me.lblNikonOptionReg = New System.Windows.Forms.Label()
        Me.txtNikonOptionReg = New System.Windows.Forms.TextBox()
        Me.tpEvtCounter = New System.Windows.Forms.TabPage()
        Me.tlpEvtLimit = New System.Windows.Forms.TableLayoutPanel()
        Me.lblErrorType = New System.Windows.Forms.Label()
        Me.lblEvtLimitQuadPhsErr = New System.Windows.Forms.Label()
        Me.txtEvtCterQuadPhasErr = New System.Windows.Forms.TextBox()
        Me.txtEvtCterBusBusy = New System.Windows.Forms.TextBox()
        Me.txtEvtCterChkSum = New System.Windows.Forms.TextBox()
        Me.txtEvtLimitQuadPhsErr = New System.Windows.Forms.TextBox()
        Me.lblEvtLimitBusBusy = New System.Windows.Forms.Label()
        Me.txtEvtLimitBusBusy = New System.Windows.Forms.TextBox()
        Me.lblEvtLimitChkSum = New System.Windows.Forms.Label()
        Me.txtEvtLimitChkSum = New System.Windows.Forms.TextBox()
        Me.lblErrorLimit = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.tpUnknown = New System.Windows.Forms.TabPage()
        Me.lblUnknown = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtEncoderType = New System.Windows.Forms.TextBox()
        Me.btnChangeType = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnEvent = New System.Windows.Forms.Button()
        Me.gbServoLoop = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtServoLoopKd = New System.Windows.Forms.TextBox()
        Me.txtServoLoopKi = New System.Windows.Forms.TextBox()
        Me.txtServoLoopKp = New System.Windows.Forms.TextBox()
        Me.txtServoLoopOptionReg = New System.Windows.Forms.TextBox()
        Me.lblServoLoopKd = New System.Windows.Forms.Label()
        Me.lblServoLoopKi = New System.Windows.Forms.Label()
        Me.lblServoLoopKp = New System.Windows.Forms.Label()
        Me.lblServoLoopOptionReg = New System.Windows.Forms.Label()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlFeedback = New System.Windows.Forms.Panel()
        Me.btnEncoder = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tlpMULDIV.SuspendLayout()
        Me.tlpFeedback.SuspendLayout()
        Me.tcEncIfo.SuspendLayout()
        Me.tpIncrement.SuspendLayout()
        Me.tlpIPEFF.SuspendLayout()
        Me.tpSineCosine.SuspendLayout()
        Me.tbcSinCos.SuspendLayout()
        Me.tpInfo.SuspendLayout()
        Me.tlp31E0.SuspendLayout()
        Me.tlp30E1.SuspendLayout()
        Me.tpCalibration.SuspendLayout()
        Me.tbcSinCosCalibration.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ChartSinCos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.ChartSinCosRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tpBiss.SuspendLayout()
        Me.tlpBissSTOffset.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tlpBissDatas.SuspendLayout()
        Me.tlpBiSSParam.SuspendLayout()
        Me.tpTamagawa.SuspendLayout()
        Me.tlpTamagawaSTOffset.SuspendLayout()
        Me.tlpTWAmask.SuspendLayout()
        Me.tlpTAMAErrorLight.SuspendLayout()
        Me.tlpENIDInfo.SuspendLayout()
        Me.tlpReceiveENID.SuspendLayout()
        Me.tlpTWACfg.SuspendLayout()
        Me.tlpTWAData.SuspendLayout()
        Me.tlpTWAParam.SuspendLayout()
        Me.tpEnDAT.SuspendLayout()
        Me.tlpEnDatSTOffset.SuspendLayout()
        Me.tlpEnDAT_Data.SuspendLayout()
        Me.tlpEnDAT_Param.SuspendLayout()
        Me.tpResolver.SuspendLayout()
        Me.tbcResolver.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tlpResolverParameter.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.tbcResolverCalibration.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.ChartResolver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.ChartResolverRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tpNikon.SuspendLayout()
        Me.tlpNikonSTOffset.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.tlpNikonType.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tlpNikon.SuspendLayout()
        Me.tpEvtCounter.SuspendLayout()
        Me.tlpEvtLimit.SuspendLayout()
        Me.tpUnknown.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.gbServoLoop.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlFeedback.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMULDIV
        '
        resources.ApplyResources(Me.tlpMULDIV, "tlpMULDIV")
        Me.tlpMULDIV.Controls.Add(Me.txtMotorPolePitch, 1, 1)
        Me.tlpMULDIV.Controls.Add(Me.lblMul, 0, 2)
        Me.tlpMULDIV.Controls.Add(Me.lblDiv, 0, 3)
        Me.tlpMULDIV.Controls.Add(Me.txtMul, 1, 2)
        Me.tlpMULDIV.Controls.Add(Me.lblMER, 0, 0)
        Me.tlpMULDIV.Controls.Add(Me.lblMotEncResolution, 2, 0)
        Me.tlpMULDIV.Controls.Add(Me.txtDiv, 1, 3)
        Me.tlpMULDIV.Controls.Add(Me.txtMotorEncoderResolution, 1, 0)
        Me.tlpMULDIV.Controls.Add(Me.lblMPP, 0, 1)
        Me.tlpMULDIV.Controls.Add(Me.lblPolePitchN, 2, 1)
        Me.tlpMULDIV.Name = "tlpMULDIV"
        '
        'txtMotorPolePitch
        '
        Me.txtMotorPolePitch.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMotorPolePitch, "txtMotorPolePitch")
        Me.txtMotorPolePitch.Name = "txtMotorPolePitch"
        '
        'lblMul
        '
        resources.ApplyResources(Me.lblMul, "lblMul")
        Me.lblMul.ForeColor = System.Drawing.Color.White
        Me.lblMul.Name = "lblMul"
        '
        'lblDiv
        '
        resources.ApplyResources(Me.lblDiv, "lblDiv")
        Me.lblDiv.ForeColor = System.Drawing.Color.White
        Me.lblDiv.Name = "lblDiv"
        '
        'txtMul
        '
        Me.txtMul.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtMul, "txtMul")
        Me.txtMul.ForeColor = System.Drawing.Color.White
        Me.txtMul.Name = "txtMul"
        Me.txtMul.ReadOnly = True
        '
        'lblMER
        '
        resources.ApplyResources(Me.lblMER, "lblMER")
        Me.lblMER.ForeColor = System.Drawing.Color.White
        Me.lblMER.Name = "lblMER"
        '
        'lblMotEncResolution
        '
        resources.ApplyResources(Me.lblMotEncResolution, "lblMotEncResolution")
        Me.lblMotEncResolution.ForeColor = System.Drawing.Color.White
        Me.lblMotEncResolution.Name = "lblMotEncResolution"
        '
        'txtDiv
        '
        Me.txtDiv.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtDiv, "txtDiv")
        Me.txtDiv.ForeColor = System.Drawing.Color.White
        Me.txtDiv.Name = "txtDiv"
        Me.txtDiv.ReadOnly = True
        '
        'txtMotorEncoderResolution
        '
        Me.txtMotorEncoderResolution.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMotorEncoderResolution, "txtMotorEncoderResolution")
        Me.txtMotorEncoderResolution.Name = "txtMotorEncoderResolution"
        '
        'lblMPP
        '
        resources.ApplyResources(Me.lblMPP, "lblMPP")
        Me.lblMPP.ForeColor = System.Drawing.Color.White
        Me.lblMPP.Name = "lblMPP"
        '
        'lblPolePitchN
        '
        resources.ApplyResources(Me.lblPolePitchN, "lblPolePitchN")
        Me.lblPolePitchN.ForeColor = System.Drawing.Color.White
        Me.lblPolePitchN.Name = "lblPolePitchN"
        '
        'txtIndxPosOrMulti
        '
        Me.txtIndxPosOrMulti.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtIndxPosOrMulti, "txtIndxPosOrMulti")
        Me.txtIndxPosOrMulti.ForeColor = System.Drawing.Color.White
        Me.txtIndxPosOrMulti.Name = "txtIndxPosOrMulti"
        Me.txtIndxPosOrMulti.ReadOnly = True
        '
        'txtPositionOrSingle
        '
        Me.txtPositionOrSingle.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtPositionOrSingle, "txtPositionOrSingle")
        Me.txtPositionOrSingle.ForeColor = System.Drawing.Color.White
        Me.txtPositionOrSingle.Name = "txtPositionOrSingle"
        Me.txtPositionOrSingle.ReadOnly = True
        '
        'lblIndxPosOrMulti
        '
        resources.ApplyResources(Me.lblIndxPosOrMulti, "lblIndxPosOrMulti")
        Me.lblIndxPosOrMulti.ForeColor = System.Drawing.Color.White
        Me.lblIndxPosOrMulti.Name = "lblIndxPosOrMulti"
        '
        'lblPositionOrSingle
        '
        resources.ApplyResources(Me.lblPositionOrSingle, "lblPositionOrSingle")
        Me.lblPositionOrSingle.ForeColor = System.Drawing.Color.White
        Me.lblPositionOrSingle.Name = "lblPositionOrSingle"
        '
        'tlpFeedback
        '
        resources.ApplyResources(Me.tlpFeedback, "tlpFeedback")
        Me.tlpFeedback.Controls.Add(Me.txtIndxPosOrMulti, 1, 2)
        Me.tlpFeedback.Controls.Add(Me.txtPositionOrSingle, 1, 1)
        Me.tlpFeedback.Controls.Add(Me.lblIndxPosOrMulti, 0, 2)
        Me.tlpFeedback.Controls.Add(Me.lblPositionOrSingle, 0, 1)
        Me.tlpFeedback.Controls.Add(Me.cbbHS, 1, 0)
        Me.tlpFeedback.Controls.Add(Me.lblHS, 0, 0)
        Me.tlpFeedback.ForeColor = System.Drawing.Color.White
        Me.tlpFeedback.Name = "tlpFeedback"
        '
        'cbbHS
        '
        resources.ApplyResources(Me.cbbHS, "cbbHS")
        Me.cbbHS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbHS.DropDownWidth = 200
        Me.cbbHS.FormattingEnabled = True
        Me.cbbHS.Items.AddRange(New Object() {resources.GetString("cbbHS.Items"), resources.GetString("cbbHS.Items1"), resources.GetString("cbbHS.Items2"), resources.GetString("cbbHS.Items3")})
        Me.cbbHS.Name = "cbbHS"
        '
        'lblHS
        '
        resources.ApplyResources(Me.lblHS, "lblHS")
        Me.lblHS.Name = "lblHS"
        '
        'lblFS
        '
        resources.ApplyResources(Me.lblFS, "lblFS")
        Me.lblFS.ForeColor = System.Drawing.Color.White
        Me.lblFS.Name = "lblFS"
        '
        'tcEncIfo
        '
        Me.tcEncIfo.Controls.Add(Me.tpIncrement)
        Me.tcEncIfo.Controls.Add(Me.tpSineCosine)
        Me.tcEncIfo.Controls.Add(Me.tpBiss)
        Me.tcEncIfo.Controls.Add(Me.tpTamagawa)
        Me.tcEncIfo.Controls.Add(Me.tpEnDAT)
        Me.tcEncIfo.Controls.Add(Me.tpResolver)
        Me.tcEncIfo.Controls.Add(Me.tpNikon)
        Me.tcEncIfo.Controls.Add(Me.tpEvtCounter)
        Me.tcEncIfo.Controls.Add(Me.tpUnknown)
        resources.ApplyResources(Me.tcEncIfo, "tcEncIfo")
        Me.tcEncIfo.Name = "tcEncIfo"
        Me.tcEncIfo.SelectedIndex = 0
        '
        'tpIncrement
        '
        Me.tpIncrement.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpIncrement.Controls.Add(Me.chkInvertIndex_AB)
        Me.tpIncrement.Controls.Add(Me.chkInvertPolarity_AB)
        Me.tpIncrement.Controls.Add(Me.tlpIPEFF)
        resources.ApplyResources(Me.tpIncrement, "tpIncrement")
        Me.tpIncrement.Name = "tpIncrement"
        '
        'chkInvertIndex_AB
        '
        resources.ApplyResources(Me.chkInvertIndex_AB, "chkInvertIndex_AB")
        Me.chkInvertIndex_AB.ForeColor = System.Drawing.Color.White
        Me.chkInvertIndex_AB.Name = "chkInvertIndex_AB"
        Me.chkInvertIndex_AB.UseVisualStyleBackColor = True
        '
        'chkInvertPolarity_AB
        '
        resources.ApplyResources(Me.chkInvertPolarity_AB, "chkInvertPolarity_AB")
        Me.chkInvertPolarity_AB.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_AB.Name = "chkInvertPolarity_AB"
        Me.chkInvertPolarity_AB.UseVisualStyleBackColor = True
        '
        'tlpIPEFF
        '
        resources.ApplyResources(Me.tlpIPEFF, "tlpIPEFF")
        Me.tlpIPEFF.Controls.Add(Me.lblIPEFF, 0, 0)
        Me.tlpIPEFF.Controls.Add(Me.txtIPEFF, 1, 0)
        Me.tlpIPEFF.Name = "tlpIPEFF"
        '
        'lblIPEFF
        '
        resources.ApplyResources(Me.lblIPEFF, "lblIPEFF")
        Me.lblIPEFF.ForeColor = System.Drawing.Color.White
        Me.lblIPEFF.Name = "lblIPEFF"
        '
        'txtIPEFF
        '
        resources.ApplyResources(Me.txtIPEFF, "txtIPEFF")
        Me.txtIPEFF.Name = "txtIPEFF"
        '
        'tpSineCosine
        '
        Me.tpSineCosine.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpSineCosine.Controls.Add(Me.tbcSinCos)
        resources.ApplyResources(Me.tpSineCosine, "tpSineCosine")
        Me.tpSineCosine.Name = "tpSineCosine"
        '
        'tbcSinCos
        '
        Me.tbcSinCos.Controls.Add(Me.tpInfo)
        Me.tbcSinCos.Controls.Add(Me.tpCalibration)
        resources.ApplyResources(Me.tbcSinCos, "tbcSinCos")
        Me.tbcSinCos.Name = "tbcSinCos"
        Me.tbcSinCos.SelectedIndex = 0
        '
        'tpInfo
        '
        Me.tpInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpInfo.Controls.Add(Me.tlp31E0)
        Me.tpInfo.Controls.Add(Me.chkInvertIndex_SinCos)
        Me.tpInfo.Controls.Add(Me.tlp30E1)
        Me.tpInfo.Controls.Add(Me.chkInvertPolarity_SinCos)
        resources.ApplyResources(Me.tpInfo, "tpInfo")
        Me.tpInfo.Name = "tpInfo"
        '
        'tlp31E0
        '
        resources.ApplyResources(Me.tlp31E0, "tlp31E0")
        Me.tlp31E0.Controls.Add(Me.txtInterpolationFactor, 1, 1)
        Me.tlp31E0.Controls.Add(Me.lblOptionRegister, 0, 0)
        Me.tlp31E0.Controls.Add(Me.txtFundCycCnt, 1, 2)
        Me.tlp31E0.Controls.Add(Me.lblFundCycleCnt, 0, 2)
        Me.tlp31E0.Controls.Add(Me.lblInterpolationFactor, 0, 1)
        Me.tlp31E0.Controls.Add(Me.txtOptionRegister, 1, 0)
        Me.tlp31E0.Controls.Add(Me.lblHysteresis, 0, 3)
        Me.tlp31E0.Controls.Add(Me.txtHysteresis, 1, 3)
        Me.tlp31E0.ForeColor = System.Drawing.Color.White
        Me.tlp31E0.Name = "tlp31E0"
        '
        'txtInterpolationFactor
        '
        Me.txtInterpolationFactor.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtInterpolationFactor, "txtInterpolationFactor")
        Me.txtInterpolationFactor.Name = "txtInterpolationFactor"
        '
        'lblOptionRegister
        '
        resources.ApplyResources(Me.lblOptionRegister, "lblOptionRegister")
        Me.lblOptionRegister.ForeColor = System.Drawing.Color.White
        Me.lblOptionRegister.Name = "lblOptionRegister"
        '
        'txtFundCycCnt
        '
        resources.ApplyResources(Me.txtFundCycCnt, "txtFundCycCnt")
        Me.txtFundCycCnt.Name = "txtFundCycCnt"
        '
        'lblFundCycleCnt
        '
        resources.ApplyResources(Me.lblFundCycleCnt, "lblFundCycleCnt")
        Me.lblFundCycleCnt.Name = "lblFundCycleCnt"
        '
        'lblInterpolationFactor
        '
        resources.ApplyResources(Me.lblInterpolationFactor, "lblInterpolationFactor")
        Me.lblInterpolationFactor.ForeColor = System.Drawing.Color.White
        Me.lblInterpolationFactor.Name = "lblInterpolationFactor"
        '
        'txtOptionRegister
        '
        Me.txtOptionRegister.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOptionRegister, "txtOptionRegister")
        Me.txtOptionRegister.Name = "txtOptionRegister"
        '
        'lblHysteresis
        '
        resources.ApplyResources(Me.lblHysteresis, "lblHysteresis")
        Me.lblHysteresis.ForeColor = System.Drawing.Color.White
        Me.lblHysteresis.Name = "lblHysteresis"
        '
        'txtHysteresis
        '
        Me.txtHysteresis.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtHysteresis, "txtHysteresis")
        Me.txtHysteresis.Name = "txtHysteresis"
        '
        'chkInvertIndex_SinCos
        '
        resources.ApplyResources(Me.chkInvertIndex_SinCos, "chkInvertIndex_SinCos")
        Me.chkInvertIndex_SinCos.ForeColor = System.Drawing.Color.White
        Me.chkInvertIndex_SinCos.Name = "chkInvertIndex_SinCos"
        Me.chkInvertIndex_SinCos.UseVisualStyleBackColor = True
        '
        'tlp30E1
        '
        resources.ApplyResources(Me.tlp30E1, "tlp30E1")
        Me.tlp30E1.Controls.Add(Me.txtPhaseOff, 1, 5)
        Me.tlp30E1.Controls.Add(Me.txtTheta, 1, 4)
        Me.tlp30E1.Controls.Add(Me.txtSignalB, 1, 3)
        Me.tlp30E1.Controls.Add(Me.txtSignalA, 1, 2)
        Me.tlp30E1.Controls.Add(Me.txtCosADC, 1, 1)
        Me.tlp30E1.Controls.Add(Me.lblSinADC, 0, 0)
        Me.tlp30E1.Controls.Add(Me.lblCosADC, 0, 1)
        Me.tlp30E1.Controls.Add(Me.lblSignalA, 0, 2)
        Me.tlp30E1.Controls.Add(Me.lblSignalB, 0, 3)
        Me.tlp30E1.Controls.Add(Me.lblTheta, 0, 4)
        Me.tlp30E1.Controls.Add(Me.lblPhaseOff, 0, 5)
        Me.tlp30E1.Controls.Add(Me.txtSinADC, 1, 0)
        Me.tlp30E1.ForeColor = System.Drawing.Color.White
        Me.tlp30E1.Name = "tlp30E1"
        '
        'txtPhaseOff
        '
        Me.txtPhaseOff.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtPhaseOff, "txtPhaseOff")
        Me.txtPhaseOff.ForeColor = System.Drawing.Color.White
        Me.txtPhaseOff.Name = "txtPhaseOff"
        Me.txtPhaseOff.ReadOnly = True
        '
        'txtTheta
        '
        Me.txtTheta.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtTheta, "txtTheta")
        Me.txtTheta.ForeColor = System.Drawing.Color.White
        Me.txtTheta.Name = "txtTheta"
        Me.txtTheta.ReadOnly = True
        '
        'txtSignalB
        '
        Me.txtSignalB.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtSignalB, "txtSignalB")
        Me.txtSignalB.ForeColor = System.Drawing.Color.White
        Me.txtSignalB.Name = "txtSignalB"
        Me.txtSignalB.ReadOnly = True
        '
        'txtSignalA
        '
        Me.txtSignalA.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtSignalA, "txtSignalA")
        Me.txtSignalA.ForeColor = System.Drawing.Color.White
        Me.txtSignalA.Name = "txtSignalA"
        Me.txtSignalA.ReadOnly = True
        '
        'txtCosADC
        '
        Me.txtCosADC.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtCosADC, "txtCosADC")
        Me.txtCosADC.ForeColor = System.Drawing.Color.White
        Me.txtCosADC.Name = "txtCosADC"
        Me.txtCosADC.ReadOnly = True
        '
        'lblSinADC
        '
        resources.ApplyResources(Me.lblSinADC, "lblSinADC")
        Me.lblSinADC.ForeColor = System.Drawing.Color.White
        Me.lblSinADC.Name = "lblSinADC"
        '
        'lblCosADC
        '
        resources.ApplyResources(Me.lblCosADC, "lblCosADC")
        Me.lblCosADC.ForeColor = System.Drawing.Color.White
        Me.lblCosADC.Name = "lblCosADC"
        '
        'lblSignalA
        '
        resources.ApplyResources(Me.lblSignalA, "lblSignalA")
        Me.lblSignalA.ForeColor = System.Drawing.Color.White
        Me.lblSignalA.Name = "lblSignalA"
        '
        'lblSignalB
        '
        resources.ApplyResources(Me.lblSignalB, "lblSignalB")
        Me.lblSignalB.ForeColor = System.Drawing.Color.White
        Me.lblSignalB.Name = "lblSignalB"
        '
        'lblTheta
        '
        resources.ApplyResources(Me.lblTheta, "lblTheta")
        Me.lblTheta.ForeColor = System.Drawing.Color.White
        Me.lblTheta.Name = "lblTheta"
        '
        'lblPhaseOff
        '
        resources.ApplyResources(Me.lblPhaseOff, "lblPhaseOff")
        Me.lblPhaseOff.ForeColor = System.Drawing.Color.White
        Me.lblPhaseOff.Name = "lblPhaseOff"
        '
        'txtSinADC
        '
        Me.txtSinADC.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtSinADC, "txtSinADC")
        Me.txtSinADC.ForeColor = System.Drawing.Color.White
        Me.txtSinADC.Name = "txtSinADC"
        Me.txtSinADC.ReadOnly = True
        '
        'chkInvertPolarity_SinCos
        '
        resources.ApplyResources(Me.chkInvertPolarity_SinCos, "chkInvertPolarity_SinCos")
        Me.chkInvertPolarity_SinCos.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_SinCos.Name = "chkInvertPolarity_SinCos"
        Me.chkInvertPolarity_SinCos.UseVisualStyleBackColor = True
        '
        'tpCalibration
        '
        Me.tpCalibration.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpCalibration.Controls.Add(Me.tbcSinCosCalibration)
        Me.tpCalibration.Controls.Add(Me.btnSinCosStop)
        Me.tpCalibration.Controls.Add(Me.btnSinCosSaveFile)
        Me.tpCalibration.Controls.Add(Me.TableLayoutPanel1)
        Me.tpCalibration.Controls.Add(Me.btnSinCosStartRecord)
        Me.tpCalibration.Controls.Add(Me.lblphaseComp)
        Me.tpCalibration.Controls.Add(Me.btnSinCosCalculate)
        resources.ApplyResources(Me.tpCalibration, "tpCalibration")
        Me.tpCalibration.Name = "tpCalibration"
        '
        'tbcSinCosCalibration
        '
        Me.tbcSinCosCalibration.Controls.Add(Me.TabPage1)
        Me.tbcSinCosCalibration.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.tbcSinCosCalibration, "tbcSinCosCalibration")
        Me.tbcSinCosCalibration.Name = "tbcSinCosCalibration"
        Me.tbcSinCosCalibration.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.ChartSinCos)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'ChartSinCos
        '
        Me.ChartSinCos.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisX.Interval = 1024.0R
        ChartArea2.AxisX.LabelStyle.Enabled = False
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.Interval = 1024.0R
        ChartArea2.AxisY.LabelStyle.Enabled = False
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.Black
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        Me.ChartSinCos.ChartAreas.Add(ChartArea2)
        resources.ApplyResources(Me.ChartSinCos, "ChartSinCos")
        Me.ChartSinCos.Name = "ChartSinCos"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Color = System.Drawing.Color.DarkRed
        Series3.MarkerSize = 3
        Series3.Name = "Series1"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Color = System.Drawing.Color.Yellow
        Series4.MarkerSize = 3
        Series4.Name = "Series2"
        Me.ChartSinCos.Series.Add(Series3)
        Me.ChartSinCos.Series.Add(Series4)
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.ChartSinCosRadius)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'ChartSinCosRadius
        '
        Me.ChartSinCosRadius.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.Interval = 60.0R
        ChartArea1.AxisX.LabelStyle.Enabled = False
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.Maximum = 359.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisY.LabelStyle.Enabled = False
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.Maximum = 1.0R
        ChartArea1.AxisY.Minimum = -1.0R
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Name = "ChartArea1"
        Me.ChartSinCosRadius.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.ChartSinCosRadius, "ChartSinCosRadius")
        Me.ChartSinCosRadius.Name = "ChartSinCosRadius"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.DarkRed
        Series1.MarkerSize = 3
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Color = System.Drawing.Color.Yellow
        Series2.MarkerSize = 3
        Series2.Name = "Series2"
        Me.ChartSinCosRadius.Series.Add(Series1)
        Me.ChartSinCosRadius.Series.Add(Series2)
        '
        'btnSinCosStop
        '
        resources.ApplyResources(Me.btnSinCosStop, "btnSinCosStop")
        Me.btnSinCosStop.Name = "btnSinCosStop"
        Me.btnSinCosStop.UseVisualStyleBackColor = True
        '
        'btnSinCosSaveFile
        '
        resources.ApplyResources(Me.btnSinCosSaveFile, "btnSinCosSaveFile")
        Me.btnSinCosSaveFile.Name = "btnSinCosSaveFile"
        Me.btnSinCosSaveFile.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.txtPointCount, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPointCount, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSineOffsetCompensation, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSineOffsetCompensation, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCosineOffsetCompensation, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCosineOffsetCompensation, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGainCompensation, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGainCompensation, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPhaseCompensation, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPhaseCompensation, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'txtPointCount
        '
        Me.txtPointCount.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtPointCount, "txtPointCount")
        Me.txtPointCount.ForeColor = System.Drawing.Color.White
        Me.txtPointCount.Name = "txtPointCount"
        Me.txtPointCount.ReadOnly = True
        '
        'lblPointCount
        '
        resources.ApplyResources(Me.lblPointCount, "lblPointCount")
        Me.lblPointCount.ForeColor = System.Drawing.Color.White
        Me.lblPointCount.Name = "lblPointCount"
        '
        'lblSineOffsetCompensation
        '
        resources.ApplyResources(Me.lblSineOffsetCompensation, "lblSineOffsetCompensation")
        Me.lblSineOffsetCompensation.ForeColor = System.Drawing.Color.White
        Me.lblSineOffsetCompensation.Name = "lblSineOffsetCompensation"
        '
        'txtSineOffsetCompensation
        '
        Me.txtSineOffsetCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSineOffsetCompensation, "txtSineOffsetCompensation")
        Me.txtSineOffsetCompensation.Name = "txtSineOffsetCompensation"
        '
        'lblCosineOffsetCompensation
        '
        resources.ApplyResources(Me.lblCosineOffsetCompensation, "lblCosineOffsetCompensation")
        Me.lblCosineOffsetCompensation.ForeColor = System.Drawing.Color.White
        Me.lblCosineOffsetCompensation.Name = "lblCosineOffsetCompensation"
        '
        'txtCosineOffsetCompensation
        '
        Me.txtCosineOffsetCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCosineOffsetCompensation, "txtCosineOffsetCompensation")
        Me.txtCosineOffsetCompensation.Name = "txtCosineOffsetCompensation"
        '
        'lblGainCompensation
        '
        resources.ApplyResources(Me.lblGainCompensation, "lblGainCompensation")
        Me.lblGainCompensation.ForeColor = System.Drawing.Color.White
        Me.lblGainCompensation.Name = "lblGainCompensation"
        '
        'txtGainCompensation
        '
        Me.txtGainCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtGainCompensation, "txtGainCompensation")
        Me.txtGainCompensation.Name = "txtGainCompensation"
        '
        'lblPhaseCompensation
        '
        resources.ApplyResources(Me.lblPhaseCompensation, "lblPhaseCompensation")
        Me.lblPhaseCompensation.ForeColor = System.Drawing.Color.White
        Me.lblPhaseCompensation.Name = "lblPhaseCompensation"
        '
        'txtPhaseCompensation
        '
        Me.txtPhaseCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtPhaseCompensation, "txtPhaseCompensation")
        Me.txtPhaseCompensation.Name = "txtPhaseCompensation"
        '
        'btnSinCosStartRecord
        '
        resources.ApplyResources(Me.btnSinCosStartRecord, "btnSinCosStartRecord")
        Me.btnSinCosStartRecord.Name = "btnSinCosStartRecord"
        Me.btnSinCosStartRecord.UseVisualStyleBackColor = True
        '
        'lblphaseComp
        '
        resources.ApplyResources(Me.lblphaseComp, "lblphaseComp")
        Me.lblphaseComp.Name = "lblphaseComp"
        '
        'btnSinCosCalculate
        '
        resources.ApplyResources(Me.btnSinCosCalculate, "btnSinCosCalculate")
        Me.btnSinCosCalculate.Name = "btnSinCosCalculate"
        Me.btnSinCosCalculate.UseVisualStyleBackColor = True
        '
        'tpBiss
        '
        Me.tpBiss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpBiss.Controls.Add(Me.Label20)
        Me.tpBiss.Controls.Add(Me.Label11)
        Me.tpBiss.Controls.Add(Me.tlpBissSTOffset)
        Me.tpBiss.Controls.Add(Me.btnBissCClearError)
        Me.tpBiss.Controls.Add(Me.TableLayoutPanel14)
        Me.tpBiss.Controls.Add(Me.TableLayoutPanel15)
        Me.tpBiss.Controls.Add(Me.TableLayoutPanel13)
        Me.tpBiss.Controls.Add(Me.chkInvertPolarity_Biss)
        Me.tpBiss.Controls.Add(Me.tlpBissDatas)
        Me.tpBiss.Controls.Add(Me.tlpBiSSParam)
        resources.ApplyResources(Me.tpBiss, "tpBiss")
        Me.tpBiss.Name = "tpBiss"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'tlpBissSTOffset
        '
        resources.ApplyResources(Me.tlpBissSTOffset, "tlpBissSTOffset")
        Me.tlpBissSTOffset.Controls.Add(Me.txtBissSTOffset, 1, 0)
        Me.tlpBissSTOffset.Controls.Add(Me.lblBissSTOffset, 0, 0)
        Me.tlpBissSTOffset.Name = "tlpBissSTOffset"
        '
        'txtBissSTOffset
        '
        resources.ApplyResources(Me.txtBissSTOffset, "txtBissSTOffset")
        Me.txtBissSTOffset.Name = "txtBissSTOffset"
        '
        'lblBissSTOffset
        '
        resources.ApplyResources(Me.lblBissSTOffset, "lblBissSTOffset")
        Me.lblBissSTOffset.ForeColor = System.Drawing.Color.White
        Me.lblBissSTOffset.Name = "lblBissSTOffset"
        '
        'btnBissCClearError
        '
        resources.ApplyResources(Me.btnBissCClearError, "btnBissCClearError")
        Me.btnBissCClearError.Name = "btnBissCClearError"
        Me.btnBissCClearError.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.txtBissErrBitMask, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.lblBissStatusErrBit, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'txtBissErrBitMask
        '
        resources.ApplyResources(Me.txtBissErrBitMask, "txtBissErrBitMask")
        Me.txtBissErrBitMask.Name = "txtBissErrBitMask"
        '
        'lblBissStatusErrBit
        '
        resources.ApplyResources(Me.lblBissStatusErrBit, "lblBissStatusErrBit")
        Me.lblBissStatusErrBit.ForeColor = System.Drawing.Color.White
        Me.lblBissStatusErrBit.Name = "lblBissStatusErrBit"
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.txtBissErrorCode, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.lblBissErrCode, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'txtBissErrorCode
        '
        resources.ApplyResources(Me.txtBissErrorCode, "txtBissErrorCode")
        Me.txtBissErrorCode.BackColor = System.Drawing.Color.Black
        Me.txtBissErrorCode.ForeColor = System.Drawing.Color.White
        Me.txtBissErrorCode.Name = "txtBissErrorCode"
        Me.txtBissErrorCode.ReadOnly = True
        '
        'lblBissErrCode
        '
        resources.ApplyResources(Me.lblBissErrCode, "lblBissErrCode")
        Me.lblBissErrCode.ForeColor = System.Drawing.Color.White
        Me.lblBissErrCode.Name = "lblBissErrCode"
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.chkBissCWarning, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.chkBissCError, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.chkBissCCRC, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.chkBissCCable, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.lblBissCWarning, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblBissCError, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblBissCCRC, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lblBissCCable, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'chkBissCWarning
        '
        resources.ApplyResources(Me.chkBissCWarning, "chkBissCWarning")
        Me.chkBissCWarning.Name = "chkBissCWarning"
        Me.chkBissCWarning.UseVisualStyleBackColor = True
        '
        'chkBissCError
        '
        resources.ApplyResources(Me.chkBissCError, "chkBissCError")
        Me.chkBissCError.Name = "chkBissCError"
        Me.chkBissCError.UseVisualStyleBackColor = True
        '
        'chkBissCCRC
        '
        resources.ApplyResources(Me.chkBissCCRC, "chkBissCCRC")
        Me.chkBissCCRC.Name = "chkBissCCRC"
        Me.chkBissCCRC.UseVisualStyleBackColor = True
        '
        'chkBissCCable
        '
        resources.ApplyResources(Me.chkBissCCable, "chkBissCCable")
        Me.chkBissCCable.Name = "chkBissCCable"
        Me.chkBissCCable.UseVisualStyleBackColor = True
        '
        'lblBissCWarning
        '
        resources.ApplyResources(Me.lblBissCWarning, "lblBissCWarning")
        Me.lblBissCWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblBissCWarning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBissCWarning.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblBissCWarning.Name = "lblBissCWarning"
        '
        'lblBissCError
        '
        resources.ApplyResources(Me.lblBissCError, "lblBissCError")
        Me.lblBissCError.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblBissCError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBissCError.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblBissCError.Name = "lblBissCError"
        '
        'lblBissCCRC
        '
        resources.ApplyResources(Me.lblBissCCRC, "lblBissCCRC")
        Me.lblBissCCRC.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblBissCCRC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBissCCRC.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblBissCCRC.Name = "lblBissCCRC"
        '
        'lblBissCCable
        '
        resources.ApplyResources(Me.lblBissCCable, "lblBissCCable")
        Me.lblBissCCable.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblBissCCable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBissCCable.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblBissCCable.Name = "lblBissCCable"
        '
        'chkInvertPolarity_Biss
        '
        resources.ApplyResources(Me.chkInvertPolarity_Biss, "chkInvertPolarity_Biss")
        Me.chkInvertPolarity_Biss.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_Biss.Name = "chkInvertPolarity_Biss"
        Me.chkInvertPolarity_Biss.UseVisualStyleBackColor = True
        '
        'tlpBissDatas
        '
        resources.ApplyResources(Me.tlpBissDatas, "tlpBissDatas")
        Me.tlpBissDatas.Controls.Add(Me.txtBissTimeoutprd, 1, 1)
        Me.tlpBissDatas.Controls.Add(Me.lblBissCRCBitLen, 0, 0)
        Me.tlpBissDatas.Controls.Add(Me.txtBissCRCBitLen, 1, 0)
        Me.tlpBissDatas.Controls.Add(Me.lblBissTimeoutPrd, 0, 1)
        Me.tlpBissDatas.Name = "tlpBissDatas"
        '
        'txtBissTimeoutprd
        '
        resources.ApplyResources(Me.txtBissTimeoutprd, "txtBissTimeoutprd")
        Me.txtBissTimeoutprd.Name = "txtBissTimeoutprd"
        '
        'lblBissCRCBitLen
        '
        resources.ApplyResources(Me.lblBissCRCBitLen, "lblBissCRCBitLen")
        Me.lblBissCRCBitLen.ForeColor = System.Drawing.Color.White
        Me.lblBissCRCBitLen.Name = "lblBissCRCBitLen"
        '
        'txtBissCRCBitLen
        '
        resources.ApplyResources(Me.txtBissCRCBitLen, "txtBissCRCBitLen")
        Me.txtBissCRCBitLen.Name = "txtBissCRCBitLen"
        '
        'lblBissTimeoutPrd
        '
        resources.ApplyResources(Me.lblBissTimeoutPrd, "lblBissTimeoutPrd")
        Me.lblBissTimeoutPrd.ForeColor = System.Drawing.Color.White
        Me.lblBissTimeoutPrd.Name = "lblBissTimeoutPrd"
        '
        'tlpBiSSParam
        '
        resources.ApplyResources(Me.tlpBiSSParam, "tlpBiSSParam")
        Me.tlpBiSSParam.Controls.Add(Me.lblBissSTurnBitLen, 0, 0)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissSTBitLen, 1, 0)
        Me.tlpBiSSParam.Controls.Add(Me.lblBissMTurnBitLen, 0, 1)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissMTBitLen, 1, 1)
        Me.tlpBiSSParam.Controls.Add(Me.lblBissPosOffset, 0, 2)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissPosOffset, 1, 2)
        Me.tlpBiSSParam.Controls.Add(Me.lblBissOptionReg, 0, 3)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissOptionReg, 1, 3)
        Me.tlpBiSSParam.Controls.Add(Me.lblBissBusFreq, 0, 4)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissBusFreq, 1, 4)
        Me.tlpBiSSParam.Controls.Add(Me.lblBissDelayBitLen, 0, 5)
        Me.tlpBiSSParam.Controls.Add(Me.txtBissDelayBitLen, 1, 5)
        Me.tlpBiSSParam.Name = "tlpBiSSParam"
        '
        'lblBissSTurnBitLen
        '
        resources.ApplyResources(Me.lblBissSTurnBitLen, "lblBissSTurnBitLen")
        Me.lblBissSTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lblBissSTurnBitLen.Name = "lblBissSTurnBitLen"
        '
        'txtBissSTBitLen
        '
        resources.ApplyResources(Me.txtBissSTBitLen, "txtBissSTBitLen")
        Me.txtBissSTBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBissSTBitLen.Name = "txtBissSTBitLen"
        '
        'lblBissMTurnBitLen
        '
        resources.ApplyResources(Me.lblBissMTurnBitLen, "lblBissMTurnBitLen")
        Me.lblBissMTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lblBissMTurnBitLen.Name = "lblBissMTurnBitLen"
        '
        'txtBissMTBitLen
        '
        resources.ApplyResources(Me.txtBissMTBitLen, "txtBissMTBitLen")
        Me.txtBissMTBitLen.Name = "txtBissMTBitLen"
        '
        'lblBissPosOffset
        '
        resources.ApplyResources(Me.lblBissPosOffset, "lblBissPosOffset")
        Me.lblBissPosOffset.ForeColor = System.Drawing.Color.White
        Me.lblBissPosOffset.Name = "lblBissPosOffset"
        '
        'txtBissPosOffset
        '
        resources.ApplyResources(Me.txtBissPosOffset, "txtBissPosOffset")
        Me.txtBissPosOffset.Name = "txtBissPosOffset"
        '
        'lblBissOptionReg
        '
        resources.ApplyResources(Me.lblBissOptionReg, "lblBissOptionReg")
        Me.lblBissOptionReg.ForeColor = System.Drawing.Color.White
        Me.lblBissOptionReg.Name = "lblBissOptionReg"
        '
        'txtBissOptionReg
        '
        resources.ApplyResources(Me.txtBissOptionReg, "txtBissOptionReg")
        Me.txtBissOptionReg.Name = "txtBissOptionReg"
        '
        'lblBissBusFreq
        '
        resources.ApplyResources(Me.lblBissBusFreq, "lblBissBusFreq")
        Me.lblBissBusFreq.ForeColor = System.Drawing.Color.White
        Me.lblBissBusFreq.Name = "lblBissBusFreq"
        '
        'txtBissBusFreq
        '
        resources.ApplyResources(Me.txtBissBusFreq, "txtBissBusFreq")
        Me.txtBissBusFreq.Name = "txtBissBusFreq"
        '
        'lblBissDelayBitLen
        '
        resources.ApplyResources(Me.lblBissDelayBitLen, "lblBissDelayBitLen")
        Me.lblBissDelayBitLen.ForeColor = System.Drawing.Color.White
        Me.lblBissDelayBitLen.Name = "lblBissDelayBitLen"
        '
        'txtBissDelayBitLen
        '
        resources.ApplyResources(Me.txtBissDelayBitLen, "txtBissDelayBitLen")
        Me.txtBissDelayBitLen.Name = "txtBissDelayBitLen"
        '
        'tpTamagawa
        '
        Me.tpTamagawa.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpTamagawa.Controls.Add(Me.tlpTamagawaSTOffset)
        Me.tpTamagawa.Controls.Add(Me.btnTamagawaClearError)
        Me.tpTamagawa.Controls.Add(Me.tlpTWAmask)
        Me.tpTamagawa.Controls.Add(Me.chkInvertPolarity_TAMAGAWA)
        Me.tpTamagawa.Controls.Add(Me.tlpTAMAErrorLight)
        Me.tpTamagawa.Controls.Add(Me.tlpENIDInfo)
        Me.tpTamagawa.Controls.Add(Me.tlpReceiveENID)
        Me.tpTamagawa.Controls.Add(Me.btnSet)
        Me.tpTamagawa.Controls.Add(Me.tlpTWACfg)
        Me.tpTamagawa.Controls.Add(Me.tlpTWAData)
        Me.tpTamagawa.Controls.Add(Me.tlpTWAParam)
        resources.ApplyResources(Me.tpTamagawa, "tpTamagawa")
        Me.tpTamagawa.Name = "tpTamagawa"
        '
        'tlpTamagawaSTOffset
        '
        resources.ApplyResources(Me.tlpTamagawaSTOffset, "tlpTamagawaSTOffset")
        Me.tlpTamagawaSTOffset.Controls.Add(Me.txtTamagawaSTOffset, 1, 0)
        Me.tlpTamagawaSTOffset.Controls.Add(Me.lblTamagawaSTOffset, 0, 0)
        Me.tlpTamagawaSTOffset.Name = "tlpTamagawaSTOffset"
        '
        'txtTamagawaSTOffset
        '
        resources.ApplyResources(Me.txtTamagawaSTOffset, "txtTamagawaSTOffset")
        Me.txtTamagawaSTOffset.Name = "txtTamagawaSTOffset"
        '
        'lblTamagawaSTOffset
        '
        resources.ApplyResources(Me.lblTamagawaSTOffset, "lblTamagawaSTOffset")
        Me.lblTamagawaSTOffset.ForeColor = System.Drawing.Color.White
        Me.lblTamagawaSTOffset.Name = "lblTamagawaSTOffset"
        '
        'btnTamagawaClearError
        '
        resources.ApplyResources(Me.btnTamagawaClearError, "btnTamagawaClearError")
        Me.btnTamagawaClearError.Name = "btnTamagawaClearError"
        Me.btnTamagawaClearError.UseVisualStyleBackColor = True
        '
        'tlpTWAmask
        '
        resources.ApplyResources(Me.tlpTWAmask, "tlpTWAmask")
        Me.tlpTWAmask.Controls.Add(Me.txtTWAErrFlagMask, 0, 1)
        Me.tlpTWAmask.Controls.Add(Me.lblTWAErrBitMask, 0, 0)
        Me.tlpTWAmask.Name = "tlpTWAmask"
        '
        'txtTWAErrFlagMask
        '
        resources.ApplyResources(Me.txtTWAErrFlagMask, "txtTWAErrFlagMask")
        Me.txtTWAErrFlagMask.Name = "txtTWAErrFlagMask"
        '
        'lblTWAErrBitMask
        '
        resources.ApplyResources(Me.lblTWAErrBitMask, "lblTWAErrBitMask")
        Me.lblTWAErrBitMask.ForeColor = System.Drawing.Color.White
        Me.lblTWAErrBitMask.Name = "lblTWAErrBitMask"
        '
        'chkInvertPolarity_TAMAGAWA
        '
        resources.ApplyResources(Me.chkInvertPolarity_TAMAGAWA, "chkInvertPolarity_TAMAGAWA")
        Me.chkInvertPolarity_TAMAGAWA.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_TAMAGAWA.Name = "chkInvertPolarity_TAMAGAWA"
        Me.chkInvertPolarity_TAMAGAWA.UseVisualStyleBackColor = True
        '
        'tlpTAMAErrorLight
        '
        resources.ApplyResources(Me.tlpTAMAErrorLight, "tlpTAMAErrorLight")
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkCountError, 3, 1)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkOverFlow, 2, 1)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkOverBeat, 1, 1)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkME, 0, 1)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkBatteryError, 5, 3)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkBatteryAlarm, 4, 3)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkENIDMismatch, 3, 3)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkNoResponse, 2, 3)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkChecksum, 1, 3)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkFS, 4, 1)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrChecksum, 1, 2)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrNoResponse, 2, 2)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrENIDnotMatch, 3, 2)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrBatteryAlarm, 4, 2)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrOverSpeed, 5, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrFS, 4, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrCountError, 3, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrOverFlow, 2, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrOverHeat, 1, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrME, 0, 0)
        Me.tlpTAMAErrorLight.Controls.Add(Me.lblErrBatteryError, 5, 2)
        Me.tlpTAMAErrorLight.Controls.Add(Me.chkOverSpeed, 5, 1)
        Me.tlpTAMAErrorLight.Name = "tlpTAMAErrorLight"
        '
        'chkCountError
        '
        resources.ApplyResources(Me.chkCountError, "chkCountError")
        Me.chkCountError.Name = "chkCountError"
        Me.chkCountError.UseVisualStyleBackColor = True
        '
        'chkOverFlow
        '
        resources.ApplyResources(Me.chkOverFlow, "chkOverFlow")
        Me.chkOverFlow.Name = "chkOverFlow"
        Me.chkOverFlow.UseVisualStyleBackColor = True
        '
        'chkOverBeat
        '
        resources.ApplyResources(Me.chkOverBeat, "chkOverBeat")
        Me.chkOverBeat.Name = "chkOverBeat"
        Me.chkOverBeat.UseVisualStyleBackColor = True
        '
        'chkME
        '
        resources.ApplyResources(Me.chkME, "chkME")
        Me.chkME.Name = "chkME"
        Me.chkME.UseVisualStyleBackColor = True
        '
        'chkBatteryError
        '
        resources.ApplyResources(Me.chkBatteryError, "chkBatteryError")
        Me.chkBatteryError.Name = "chkBatteryError"
        Me.chkBatteryError.UseVisualStyleBackColor = True
        '
        'chkBatteryAlarm
        '
        resources.ApplyResources(Me.chkBatteryAlarm, "chkBatteryAlarm")
        Me.chkBatteryAlarm.Name = "chkBatteryAlarm"
        Me.chkBatteryAlarm.UseVisualStyleBackColor = True
        '
        'chkENIDMismatch
        '
        resources.ApplyResources(Me.chkENIDMismatch, "chkENIDMismatch")
        Me.chkENIDMismatch.Name = "chkENIDMismatch"
        Me.chkENIDMismatch.UseVisualStyleBackColor = True
        '
        'chkNoResponse
        '
        resources.ApplyResources(Me.chkNoResponse, "chkNoResponse")
        Me.chkNoResponse.Name = "chkNoResponse"
        Me.chkNoResponse.UseVisualStyleBackColor = True
        '
        'chkChecksum
        '
        resources.ApplyResources(Me.chkChecksum, "chkChecksum")
        Me.chkChecksum.Name = "chkChecksum"
        Me.chkChecksum.UseVisualStyleBackColor = True
        '
        'chkFS
        '
        resources.ApplyResources(Me.chkFS, "chkFS")
        Me.chkFS.Name = "chkFS"
        Me.chkFS.UseVisualStyleBackColor = True
        '
        'lblErrChecksum
        '
        Me.lblErrChecksum.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrChecksum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblErrChecksum, "lblErrChecksum")
        Me.lblErrChecksum.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrChecksum.Name = "lblErrChecksum"
        '
        'lblErrNoResponse
        '
        resources.ApplyResources(Me.lblErrNoResponse, "lblErrNoResponse")
        Me.lblErrNoResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrNoResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrNoResponse.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrNoResponse.Name = "lblErrNoResponse"
        '
        'lblErrENIDnotMatch
        '
        resources.ApplyResources(Me.lblErrENIDnotMatch, "lblErrENIDnotMatch")
        Me.lblErrENIDnotMatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrENIDnotMatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrENIDnotMatch.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrENIDnotMatch.Name = "lblErrENIDnotMatch"
        '
        'lblErrBatteryAlarm
        '
        resources.ApplyResources(Me.lblErrBatteryAlarm, "lblErrBatteryAlarm")
        Me.lblErrBatteryAlarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrBatteryAlarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrBatteryAlarm.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrBatteryAlarm.Name = "lblErrBatteryAlarm"
        '
        'lblErrOverSpeed
        '
        resources.ApplyResources(Me.lblErrOverSpeed, "lblErrOverSpeed")
        Me.lblErrOverSpeed.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrOverSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrOverSpeed.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrOverSpeed.Name = "lblErrOverSpeed"
        '
        'lblErrFS
        '
        resources.ApplyResources(Me.lblErrFS, "lblErrFS")
        Me.lblErrFS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrFS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrFS.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrFS.Name = "lblErrFS"
        '
        'lblErrCountError
        '
        resources.ApplyResources(Me.lblErrCountError, "lblErrCountError")
        Me.lblErrCountError.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrCountError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrCountError.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrCountError.Name = "lblErrCountError"
        '
        'lblErrOverFlow
        '
        resources.ApplyResources(Me.lblErrOverFlow, "lblErrOverFlow")
        Me.lblErrOverFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrOverFlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrOverFlow.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrOverFlow.Name = "lblErrOverFlow"
        '
        'lblErrOverHeat
        '
        resources.ApplyResources(Me.lblErrOverHeat, "lblErrOverHeat")
        Me.lblErrOverHeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrOverHeat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrOverHeat.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrOverHeat.Name = "lblErrOverHeat"
        '
        'lblErrME
        '
        resources.ApplyResources(Me.lblErrME, "lblErrME")
        Me.lblErrME.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrME.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrME.Name = "lblErrME"
        '
        'lblErrBatteryError
        '
        resources.ApplyResources(Me.lblErrBatteryError, "lblErrBatteryError")
        Me.lblErrBatteryError.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblErrBatteryError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblErrBatteryError.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblErrBatteryError.Name = "lblErrBatteryError"
        '
        'chkOverSpeed
        '
        resources.ApplyResources(Me.chkOverSpeed, "chkOverSpeed")
        Me.chkOverSpeed.Name = "chkOverSpeed"
        Me.chkOverSpeed.UseVisualStyleBackColor = True
        '
        'tlpENIDInfo
        '
        resources.ApplyResources(Me.tlpENIDInfo, "tlpENIDInfo")
        Me.tlpENIDInfo.Controls.Add(Me.lblENIDinfo, 0, 0)
        Me.tlpENIDInfo.Name = "tlpENIDInfo"
        '
        'lblENIDinfo
        '
        resources.ApplyResources(Me.lblENIDinfo, "lblENIDinfo")
        Me.lblENIDinfo.ForeColor = System.Drawing.Color.White
        Me.lblENIDinfo.Name = "lblENIDinfo"
        '
        'tlpReceiveENID
        '
        resources.ApplyResources(Me.tlpReceiveENID, "tlpReceiveENID")
        Me.tlpReceiveENID.Controls.Add(Me.lblTWAReceiveENID, 0, 0)
        Me.tlpReceiveENID.Controls.Add(Me.txtTWAReceiveENID, 1, 0)
        Me.tlpReceiveENID.Name = "tlpReceiveENID"
        '
        'lblTWAReceiveENID
        '
        resources.ApplyResources(Me.lblTWAReceiveENID, "lblTWAReceiveENID")
        Me.lblTWAReceiveENID.ForeColor = System.Drawing.Color.White
        Me.lblTWAReceiveENID.Name = "lblTWAReceiveENID"
        '
        'txtTWAReceiveENID
        '
        Me.txtTWAReceiveENID.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtTWAReceiveENID, "txtTWAReceiveENID")
        Me.txtTWAReceiveENID.ForeColor = System.Drawing.Color.White
        Me.txtTWAReceiveENID.Name = "txtTWAReceiveENID"
        Me.txtTWAReceiveENID.ReadOnly = True
        '
        'btnSet
        '
        resources.ApplyResources(Me.btnSet, "btnSet")
        Me.btnSet.Name = "btnSet"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'tlpTWACfg
        '
        resources.ApplyResources(Me.tlpTWACfg, "tlpTWACfg")
        Me.tlpTWACfg.Controls.Add(Me.lblTWACfgReg, 0, 0)
        Me.tlpTWACfg.Controls.Add(Me.txtTWACfgReg, 1, 0)
        Me.tlpTWACfg.Name = "tlpTWACfg"
        '
        'lblTWACfgReg
        '
        resources.ApplyResources(Me.lblTWACfgReg, "lblTWACfgReg")
        Me.lblTWACfgReg.ForeColor = System.Drawing.Color.White
        Me.lblTWACfgReg.Name = "lblTWACfgReg"
        '
        'txtTWACfgReg
        '
        resources.ApplyResources(Me.txtTWACfgReg, "txtTWACfgReg")
        Me.txtTWACfgReg.Name = "txtTWACfgReg"
        '
        'tlpTWAData
        '
        resources.ApplyResources(Me.tlpTWAData, "tlpTWAData")
        Me.tlpTWAData.Controls.Add(Me.lblTWAErrFlag, 0, 0)
        Me.tlpTWAData.Controls.Add(Me.txtTWAErrFlag, 0, 1)
        Me.tlpTWAData.Name = "tlpTWAData"
        '
        'lblTWAErrFlag
        '
        resources.ApplyResources(Me.lblTWAErrFlag, "lblTWAErrFlag")
        Me.lblTWAErrFlag.ForeColor = System.Drawing.Color.White
        Me.lblTWAErrFlag.Name = "lblTWAErrFlag"
        '
        'txtTWAErrFlag
        '
        resources.ApplyResources(Me.txtTWAErrFlag, "txtTWAErrFlag")
        Me.txtTWAErrFlag.BackColor = System.Drawing.Color.Black
        Me.txtTWAErrFlag.ForeColor = System.Drawing.Color.White
        Me.txtTWAErrFlag.Name = "txtTWAErrFlag"
        Me.txtTWAErrFlag.ReadOnly = True
        '
        'tlpTWAParam
        '
        resources.ApplyResources(Me.tlpTWAParam, "tlpTWAParam")
        Me.tlpTWAParam.Controls.Add(Me.lblTWASTurnBitLen, 0, 0)
        Me.tlpTWAParam.Controls.Add(Me.txtTWASTBitLen, 1, 0)
        Me.tlpTWAParam.Controls.Add(Me.lbTWAlMTBitLen, 0, 1)
        Me.tlpTWAParam.Controls.Add(Me.txtTWAMTBitLen, 1, 1)
        Me.tlpTWAParam.Controls.Add(Me.lblTWAPosOffset, 0, 2)
        Me.tlpTWAParam.Controls.Add(Me.txtTWAPosOffset, 1, 2)
        Me.tlpTWAParam.Controls.Add(Me.lblTWAOptReg, 0, 3)
        Me.tlpTWAParam.Controls.Add(Me.txtTWAOptReg, 1, 3)
        Me.tlpTWAParam.Controls.Add(Me.lblTWAENID, 0, 4)
        Me.tlpTWAParam.Controls.Add(Me.txtTWAENID, 1, 4)
        Me.tlpTWAParam.Name = "tlpTWAParam"
        '
        'lblTWASTurnBitLen
        '
        resources.ApplyResources(Me.lblTWASTurnBitLen, "lblTWASTurnBitLen")
        Me.lblTWASTurnBitLen.ForeColor = System.Drawing.Color.White
        Me.lblTWASTurnBitLen.Name = "lblTWASTurnBitLen"
        '
        'txtTWASTBitLen
        '
        resources.ApplyResources(Me.txtTWASTBitLen, "txtTWASTBitLen")
        Me.txtTWASTBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTWASTBitLen.Name = "txtTWASTBitLen"
        '
        'lbTWAlMTBitLen
        '
        resources.ApplyResources(Me.lbTWAlMTBitLen, "lbTWAlMTBitLen")
        Me.lbTWAlMTBitLen.ForeColor = System.Drawing.Color.White
        Me.lbTWAlMTBitLen.Name = "lbTWAlMTBitLen"
        '
        'txtTWAMTBitLen
        '
        resources.ApplyResources(Me.txtTWAMTBitLen, "txtTWAMTBitLen")
        Me.txtTWAMTBitLen.Name = "txtTWAMTBitLen"
        '
        'lblTWAPosOffset
        '
        resources.ApplyResources(Me.lblTWAPosOffset, "lblTWAPosOffset")
        Me.lblTWAPosOffset.ForeColor = System.Drawing.Color.White
        Me.lblTWAPosOffset.Name = "lblTWAPosOffset"
        '
        'txtTWAPosOffset
        '
        resources.ApplyResources(Me.txtTWAPosOffset, "txtTWAPosOffset")
        Me.txtTWAPosOffset.Name = "txtTWAPosOffset"
        '
        'lblTWAOptReg
        '
        resources.ApplyResources(Me.lblTWAOptReg, "lblTWAOptReg")
        Me.lblTWAOptReg.ForeColor = System.Drawing.Color.White
        Me.lblTWAOptReg.Name = "lblTWAOptReg"
        '
        'txtTWAOptReg
        '
        resources.ApplyResources(Me.txtTWAOptReg, "txtTWAOptReg")
        Me.txtTWAOptReg.Name = "txtTWAOptReg"
        '
        'lblTWAENID
        '
        resources.ApplyResources(Me.lblTWAENID, "lblTWAENID")
        Me.lblTWAENID.ForeColor = System.Drawing.Color.White
        Me.lblTWAENID.Name = "lblTWAENID"
        '
        'txtTWAENID
        '
        resources.ApplyResources(Me.txtTWAENID, "txtTWAENID")
        Me.txtTWAENID.Name = "txtTWAENID"
        '
        'tpEnDAT
        '
        Me.tpEnDAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpEnDAT.Controls.Add(Me.Label19)
        Me.tpEnDAT.Controls.Add(Me.tlpEnDatSTOffset)
        Me.tpEnDAT.Controls.Add(Me.chkInvertPolarity_EnDAT)
        Me.tpEnDAT.Controls.Add(Me.tlpEnDAT_Data)
        Me.tpEnDAT.Controls.Add(Me.tlpEnDAT_Param)
        Me.tpEnDAT.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.tpEnDAT, "tpEnDAT")
        Me.tpEnDAT.Name = "tpEnDAT"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'tlpEnDatSTOffset
        '
        resources.ApplyResources(Me.tlpEnDatSTOffset, "tlpEnDatSTOffset")
        Me.tlpEnDatSTOffset.Controls.Add(Me.txtEnDat_STOffset, 1, 0)
        Me.tlpEnDatSTOffset.Controls.Add(Me.lblEnDat_STOffset, 0, 0)
        Me.tlpEnDatSTOffset.Name = "tlpEnDatSTOffset"
        '
        'txtEnDat_STOffset
        '
        resources.ApplyResources(Me.txtEnDat_STOffset, "txtEnDat_STOffset")
        Me.txtEnDat_STOffset.Name = "txtEnDat_STOffset"
        '
        'lblEnDat_STOffset
        '
        resources.ApplyResources(Me.lblEnDat_STOffset, "lblEnDat_STOffset")
        Me.lblEnDat_STOffset.ForeColor = System.Drawing.Color.White
        Me.lblEnDat_STOffset.Name = "lblEnDat_STOffset"
        '
        'chkInvertPolarity_EnDAT
        '
        resources.ApplyResources(Me.chkInvertPolarity_EnDAT, "chkInvertPolarity_EnDAT")
        Me.chkInvertPolarity_EnDAT.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_EnDAT.Name = "chkInvertPolarity_EnDAT"
        Me.chkInvertPolarity_EnDAT.UseVisualStyleBackColor = True
        '
        'tlpEnDAT_Data
        '
        resources.ApplyResources(Me.tlpEnDAT_Data, "tlpEnDAT_Data")
        Me.tlpEnDAT_Data.Controls.Add(Me.lblEnDAT_TimeoutPrd, 0, 0)
        Me.tlpEnDAT_Data.Controls.Add(Me.txtEnDAT_TimeoutPrd, 1, 0)
        Me.tlpEnDAT_Data.Controls.Add(Me.lblEnDAT_StatusReg, 0, 1)
        Me.tlpEnDAT_Data.Controls.Add(Me.txtEnDAT_StatusReg, 1, 1)
        Me.tlpEnDAT_Data.Name = "tlpEnDAT_Data"
        '
        'lblEnDAT_TimeoutPrd
        '
        resources.ApplyResources(Me.lblEnDAT_TimeoutPrd, "lblEnDAT_TimeoutPrd")
        Me.lblEnDAT_TimeoutPrd.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_TimeoutPrd.Name = "lblEnDAT_TimeoutPrd"
        '
        'txtEnDAT_TimeoutPrd
        '
        resources.ApplyResources(Me.txtEnDAT_TimeoutPrd, "txtEnDAT_TimeoutPrd")
        Me.txtEnDAT_TimeoutPrd.Name = "txtEnDAT_TimeoutPrd"
        '
        'lblEnDAT_StatusReg
        '
        resources.ApplyResources(Me.lblEnDAT_StatusReg, "lblEnDAT_StatusReg")
        Me.lblEnDAT_StatusReg.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_StatusReg.Name = "lblEnDAT_StatusReg"
        '
        'txtEnDAT_StatusReg
        '
        Me.txtEnDAT_StatusReg.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtEnDAT_StatusReg, "txtEnDAT_StatusReg")
        Me.txtEnDAT_StatusReg.ForeColor = System.Drawing.Color.White
        Me.txtEnDAT_StatusReg.Name = "txtEnDAT_StatusReg"
        Me.txtEnDAT_StatusReg.ReadOnly = True
        '
        'tlpEnDAT_Param
        '
        resources.ApplyResources(Me.tlpEnDAT_Param, "tlpEnDAT_Param")
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_STbitLen, 0, 0)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_STbitLen, 1, 0)
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_BusFreq, 0, 4)
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_OptionReg, 0, 3)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_DelayBitLen, 1, 5)
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_MTbitLen, 0, 1)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_BusFreq, 1, 4)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_MTbitLen, 1, 1)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_OptionReg, 1, 3)
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_PosOffset, 0, 2)
        Me.tlpEnDAT_Param.Controls.Add(Me.lblEnDAT_DelayBitLen, 0, 5)
        Me.tlpEnDAT_Param.Controls.Add(Me.txtEnDAT_PosOffset, 1, 2)
        Me.tlpEnDAT_Param.Name = "tlpEnDAT_Param"
        '
        'lblEnDAT_STbitLen
        '
        resources.ApplyResources(Me.lblEnDAT_STbitLen, "lblEnDAT_STbitLen")
        Me.lblEnDAT_STbitLen.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_STbitLen.Name = "lblEnDAT_STbitLen"
        '
        'txtEnDAT_STbitLen
        '
        resources.ApplyResources(Me.txtEnDAT_STbitLen, "txtEnDAT_STbitLen")
        Me.txtEnDAT_STbitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnDAT_STbitLen.Name = "txtEnDAT_STbitLen"
        '
        'lblEnDAT_BusFreq
        '
        resources.ApplyResources(Me.lblEnDAT_BusFreq, "lblEnDAT_BusFreq")
        Me.lblEnDAT_BusFreq.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_BusFreq.Name = "lblEnDAT_BusFreq"
        '
        'lblEnDAT_OptionReg
        '
        resources.ApplyResources(Me.lblEnDAT_OptionReg, "lblEnDAT_OptionReg")
        Me.lblEnDAT_OptionReg.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_OptionReg.Name = "lblEnDAT_OptionReg"
        '
        'txtEnDAT_DelayBitLen
        '
        resources.ApplyResources(Me.txtEnDAT_DelayBitLen, "txtEnDAT_DelayBitLen")
        Me.txtEnDAT_DelayBitLen.Name = "txtEnDAT_DelayBitLen"
        '
        'lblEnDAT_MTbitLen
        '
        resources.ApplyResources(Me.lblEnDAT_MTbitLen, "lblEnDAT_MTbitLen")
        Me.lblEnDAT_MTbitLen.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_MTbitLen.Name = "lblEnDAT_MTbitLen"
        '
        'txtEnDAT_BusFreq
        '
        resources.ApplyResources(Me.txtEnDAT_BusFreq, "txtEnDAT_BusFreq")
        Me.txtEnDAT_BusFreq.Name = "txtEnDAT_BusFreq"
        '
        'txtEnDAT_MTbitLen
        '
        resources.ApplyResources(Me.txtEnDAT_MTbitLen, "txtEnDAT_MTbitLen")
        Me.txtEnDAT_MTbitLen.Name = "txtEnDAT_MTbitLen"
        '
        'txtEnDAT_OptionReg
        '
        resources.ApplyResources(Me.txtEnDAT_OptionReg, "txtEnDAT_OptionReg")
        Me.txtEnDAT_OptionReg.Name = "txtEnDAT_OptionReg"
        '
        'lblEnDAT_PosOffset
        '
        resources.ApplyResources(Me.lblEnDAT_PosOffset, "lblEnDAT_PosOffset")
        Me.lblEnDAT_PosOffset.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_PosOffset.Name = "lblEnDAT_PosOffset"
        '
        'lblEnDAT_DelayBitLen
        '
        resources.ApplyResources(Me.lblEnDAT_DelayBitLen, "lblEnDAT_DelayBitLen")
        Me.lblEnDAT_DelayBitLen.ForeColor = System.Drawing.Color.White
        Me.lblEnDAT_DelayBitLen.Name = "lblEnDAT_DelayBitLen"
        '
        'txtEnDAT_PosOffset
        '
        resources.ApplyResources(Me.txtEnDAT_PosOffset, "txtEnDAT_PosOffset")
        Me.txtEnDAT_PosOffset.Name = "txtEnDAT_PosOffset"
        '
        'tpResolver
        '
        Me.tpResolver.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpResolver.Controls.Add(Me.tbcResolver)
        resources.ApplyResources(Me.tpResolver, "tpResolver")
        Me.tpResolver.Name = "tpResolver"
        '
        'tbcResolver
        '
        Me.tbcResolver.Controls.Add(Me.TabPage2)
        Me.tbcResolver.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.tbcResolver, "tbcResolver")
        Me.tbcResolver.Name = "tbcResolver"
        Me.tbcResolver.SelectedIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.tlpResolverParameter)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Controls.Add(Me.chkInvertPolarity_Resolver)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'tlpResolverParameter
        '
        resources.ApplyResources(Me.tlpResolverParameter, "tlpResolverParameter")
        Me.tlpResolverParameter.Controls.Add(Me.txtResolverClockPhase1, 1, 3)
        Me.tlpResolverParameter.Controls.Add(Me.Label18, 0, 3)
        Me.tlpResolverParameter.Controls.Add(Me.txtResolverInterpolationFactor, 1, 1)
        Me.tlpResolverParameter.Controls.Add(Me.Label2, 0, 0)
        Me.tlpResolverParameter.Controls.Add(Me.txtResolverFundCycCnt, 1, 2)
        Me.tlpResolverParameter.Controls.Add(Me.Label3, 0, 2)
        Me.tlpResolverParameter.Controls.Add(Me.Label4, 0, 1)
        Me.tlpResolverParameter.Controls.Add(Me.txtResolverOptionRegister, 1, 0)
        Me.tlpResolverParameter.Controls.Add(Me.Label5, 0, 4)
        Me.tlpResolverParameter.Controls.Add(Me.txtResolverHysteresis, 1, 4)
        Me.tlpResolverParameter.ForeColor = System.Drawing.Color.White
        Me.tlpResolverParameter.Name = "tlpResolverParameter"
        '
        'txtResolverClockPhase1
        '
        Me.txtResolverClockPhase1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverClockPhase1, "txtResolverClockPhase1")
        Me.txtResolverClockPhase1.Name = "txtResolverClockPhase1"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'txtResolverInterpolationFactor
        '
        Me.txtResolverInterpolationFactor.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverInterpolationFactor, "txtResolverInterpolationFactor")
        Me.txtResolverInterpolationFactor.Name = "txtResolverInterpolationFactor"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'txtResolverFundCycCnt
        '
        resources.ApplyResources(Me.txtResolverFundCycCnt, "txtResolverFundCycCnt")
        Me.txtResolverFundCycCnt.Name = "txtResolverFundCycCnt"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtResolverOptionRegister
        '
        Me.txtResolverOptionRegister.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverOptionRegister, "txtResolverOptionRegister")
        Me.txtResolverOptionRegister.Name = "txtResolverOptionRegister"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtResolverHysteresis
        '
        Me.txtResolverHysteresis.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverHysteresis, "txtResolverHysteresis")
        Me.txtResolverHysteresis.Name = "txtResolverHysteresis"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.txtResolverTheta, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtResolverSignalB, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtResolverSignalA, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtResolverCosADC, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtResolverSinADC, 1, 0)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'txtResolverTheta
        '
        Me.txtResolverTheta.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverTheta, "txtResolverTheta")
        Me.txtResolverTheta.ForeColor = System.Drawing.Color.White
        Me.txtResolverTheta.Name = "txtResolverTheta"
        Me.txtResolverTheta.ReadOnly = True
        '
        'txtResolverSignalB
        '
        Me.txtResolverSignalB.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverSignalB, "txtResolverSignalB")
        Me.txtResolverSignalB.ForeColor = System.Drawing.Color.White
        Me.txtResolverSignalB.Name = "txtResolverSignalB"
        Me.txtResolverSignalB.ReadOnly = True
        '
        'txtResolverSignalA
        '
        Me.txtResolverSignalA.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverSignalA, "txtResolverSignalA")
        Me.txtResolverSignalA.ForeColor = System.Drawing.Color.White
        Me.txtResolverSignalA.Name = "txtResolverSignalA"
        Me.txtResolverSignalA.ReadOnly = True
        '
        'txtResolverCosADC
        '
        Me.txtResolverCosADC.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverCosADC, "txtResolverCosADC")
        Me.txtResolverCosADC.ForeColor = System.Drawing.Color.White
        Me.txtResolverCosADC.Name = "txtResolverCosADC"
        Me.txtResolverCosADC.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'txtResolverSinADC
        '
        Me.txtResolverSinADC.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverSinADC, "txtResolverSinADC")
        Me.txtResolverSinADC.ForeColor = System.Drawing.Color.White
        Me.txtResolverSinADC.Name = "txtResolverSinADC"
        Me.txtResolverSinADC.ReadOnly = True
        '
        'chkInvertPolarity_Resolver
        '
        resources.ApplyResources(Me.chkInvertPolarity_Resolver, "chkInvertPolarity_Resolver")
        Me.chkInvertPolarity_Resolver.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_Resolver.Name = "chkInvertPolarity_Resolver"
        Me.chkInvertPolarity_Resolver.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.tbcResolverCalibration)
        Me.TabPage3.Controls.Add(Me.btnResolverStop)
        Me.TabPage3.Controls.Add(Me.btnResolverSaveFile)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3.Controls.Add(Me.btnResolverStartRecord)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.btnResolverCalculate)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'tbcResolverCalibration
        '
        Me.tbcResolverCalibration.Controls.Add(Me.TabPage5)
        Me.tbcResolverCalibration.Controls.Add(Me.TabPage6)
        resources.ApplyResources(Me.tbcResolverCalibration, "tbcResolverCalibration")
        Me.tbcResolverCalibration.Name = "tbcResolverCalibration"
        Me.tbcResolverCalibration.SelectedIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.ChartResolver)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'ChartResolver
        '
        Me.ChartResolver.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea3.AxisX.Interval = 1024.0R
        ChartArea3.AxisX.LabelStyle.Enabled = False
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.Interval = 1024.0R
        ChartArea3.AxisY.LabelStyle.Enabled = False
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea3.Name = "ChartArea1"
        Me.ChartResolver.ChartAreas.Add(ChartArea3)
        resources.ApplyResources(Me.ChartResolver, "ChartResolver")
        Me.ChartResolver.Name = "ChartResolver"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series5.Color = System.Drawing.Color.DarkRed
        Series5.MarkerSize = 3
        Series5.Name = "Series1"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series6.Color = System.Drawing.Color.Yellow
        Series6.MarkerSize = 3
        Series6.Name = "Series2"
        Me.ChartResolver.Series.Add(Series5)
        Me.ChartResolver.Series.Add(Series6)
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.ChartResolverRadius)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'ChartResolverRadius
        '
        Me.ChartResolverRadius.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea4.AxisX.Interval = 60.0R
        ChartArea4.AxisX.LabelStyle.Enabled = False
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.Maximum = 359.0R
        ChartArea4.AxisX.Minimum = 0.0R
        ChartArea4.AxisY.LabelStyle.Enabled = False
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.Name = "ChartArea1"
        Me.ChartResolverRadius.ChartAreas.Add(ChartArea4)
        resources.ApplyResources(Me.ChartResolverRadius, "ChartResolverRadius")
        Me.ChartResolverRadius.Name = "ChartResolverRadius"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series7.Color = System.Drawing.Color.DarkRed
        Series7.MarkerSize = 3
        Series7.Name = "Series1"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series8.Color = System.Drawing.Color.Yellow
        Series8.MarkerSize = 3
        Series8.Name = "Series2"
        Me.ChartResolverRadius.Series.Add(Series7)
        Me.ChartResolverRadius.Series.Add(Series8)
        '
        'btnResolverStop
        '
        resources.ApplyResources(Me.btnResolverStop, "btnResolverStop")
        Me.btnResolverStop.Name = "btnResolverStop"
        Me.btnResolverStop.UseVisualStyleBackColor = True
        '
        'btnResolverSaveFile
        '
        resources.ApplyResources(Me.btnResolverSaveFile, "btnResolverSaveFile")
        Me.btnResolverSaveFile.Name = "btnResolverSaveFile"
        Me.btnResolverSaveFile.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverClockPhase2, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label1, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverGainCompensation, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverPointCount, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverSineOffsetCompensation, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverCosineOffsetCompensation, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label15, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.txtResolverPhaseCompensation, 1, 4)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'txtResolverClockPhase2
        '
        Me.txtResolverClockPhase2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverClockPhase2, "txtResolverClockPhase2")
        Me.txtResolverClockPhase2.Name = "txtResolverClockPhase2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'txtResolverGainCompensation
        '
        Me.txtResolverGainCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverGainCompensation, "txtResolverGainCompensation")
        Me.txtResolverGainCompensation.Name = "txtResolverGainCompensation"
        '
        'txtResolverPointCount
        '
        Me.txtResolverPointCount.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtResolverPointCount, "txtResolverPointCount")
        Me.txtResolverPointCount.ForeColor = System.Drawing.Color.White
        Me.txtResolverPointCount.Name = "txtResolverPointCount"
        Me.txtResolverPointCount.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'txtResolverSineOffsetCompensation
        '
        Me.txtResolverSineOffsetCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverSineOffsetCompensation, "txtResolverSineOffsetCompensation")
        Me.txtResolverSineOffsetCompensation.Name = "txtResolverSineOffsetCompensation"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'txtResolverCosineOffsetCompensation
        '
        Me.txtResolverCosineOffsetCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverCosineOffsetCompensation, "txtResolverCosineOffsetCompensation")
        Me.txtResolverCosineOffsetCompensation.Name = "txtResolverCosineOffsetCompensation"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'txtResolverPhaseCompensation
        '
        Me.txtResolverPhaseCompensation.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtResolverPhaseCompensation, "txtResolverPhaseCompensation")
        Me.txtResolverPhaseCompensation.Name = "txtResolverPhaseCompensation"
        '
        'btnResolverStartRecord
        '
        resources.ApplyResources(Me.btnResolverStartRecord, "btnResolverStartRecord")
        Me.btnResolverStartRecord.Name = "btnResolverStartRecord"
        Me.btnResolverStartRecord.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'btnResolverCalculate
        '
        resources.ApplyResources(Me.btnResolverCalculate, "btnResolverCalculate")
        Me.btnResolverCalculate.Name = "btnResolverCalculate"
        Me.btnResolverCalculate.UseVisualStyleBackColor = True
        '
        'tpNikon
        '
        Me.tpNikon.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpNikon.Controls.Add(Me.tlpNikonSTOffset)
        Me.tpNikon.Controls.Add(Me.chkInvertPolarity_Nikon)
        Me.tpNikon.Controls.Add(Me.TableLayoutPanel11)
        Me.tpNikon.Controls.Add(Me.btnNikonClearErr)
        Me.tpNikon.Controls.Add(Me.TableLayoutPanel5)
        Me.tpNikon.Controls.Add(Me.TableLayoutPanel6)
        Me.tpNikon.Controls.Add(Me.TableLayoutPanel7)
        Me.tpNikon.Controls.Add(Me.tlpNikonType)
        Me.tpNikon.Controls.Add(Me.btnNikonSet)
        Me.tpNikon.Controls.Add(Me.TableLayoutPanel10)
        Me.tpNikon.Controls.Add(Me.tlpNikon)
        resources.ApplyResources(Me.tpNikon, "tpNikon")
        Me.tpNikon.Name = "tpNikon"
        '
        'tlpNikonSTOffset
        '
        resources.ApplyResources(Me.tlpNikonSTOffset, "tlpNikonSTOffset")
        Me.tlpNikonSTOffset.Controls.Add(Me.txtNikonSTOffset, 1, 0)
        Me.tlpNikonSTOffset.Controls.Add(Me.lblNikonSTOffset, 0, 0)
        Me.tlpNikonSTOffset.Name = "tlpNikonSTOffset"
        '
        'txtNikonSTOffset
        '
        resources.ApplyResources(Me.txtNikonSTOffset, "txtNikonSTOffset")
        Me.txtNikonSTOffset.Name = "txtNikonSTOffset"
        '
        'lblNikonSTOffset
        '
        resources.ApplyResources(Me.lblNikonSTOffset, "lblNikonSTOffset")
        Me.lblNikonSTOffset.ForeColor = System.Drawing.Color.White
        Me.lblNikonSTOffset.Name = "lblNikonSTOffset"
        '
        'chkInvertPolarity_Nikon
        '
        resources.ApplyResources(Me.chkInvertPolarity_Nikon, "chkInvertPolarity_Nikon")
        Me.chkInvertPolarity_Nikon.ForeColor = System.Drawing.Color.White
        Me.chkInvertPolarity_Nikon.Name = "chkInvertPolarity_Nikon"
        Me.chkInvertPolarity_Nikon.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.lblTemperatureUnit, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.txtNikonTemperature, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.lblNikonTemperature, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'lblTemperatureUnit
        '
        resources.ApplyResources(Me.lblTemperatureUnit, "lblTemperatureUnit")
        Me.lblTemperatureUnit.ForeColor = System.Drawing.Color.White
        Me.lblTemperatureUnit.Name = "lblTemperatureUnit"
        '
        'txtNikonTemperature
        '
        resources.ApplyResources(Me.txtNikonTemperature, "txtNikonTemperature")
        Me.txtNikonTemperature.BackColor = System.Drawing.Color.Black
        Me.txtNikonTemperature.ForeColor = System.Drawing.Color.White
        Me.txtNikonTemperature.Name = "txtNikonTemperature"
        Me.txtNikonTemperature.ReadOnly = True
        '
        'lblNikonTemperature
        '
        resources.ApplyResources(Me.lblNikonTemperature, "lblNikonTemperature")
        Me.lblNikonTemperature.ForeColor = System.Drawing.Color.White
        Me.lblNikonTemperature.Name = "lblNikonTemperature"
        '
        'btnNikonClearErr
        '
        resources.ApplyResources(Me.btnNikonClearErr, "btnNikonClearErr")
        Me.btnNikonClearErr.Name = "btnNikonClearErr"
        Me.btnNikonClearErr.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.txtNikonErrBitMask, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblNikonErrBitMask, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'txtNikonErrBitMask
        '
        resources.ApplyResources(Me.txtNikonErrBitMask, "txtNikonErrBitMask")
        Me.txtNikonErrBitMask.Name = "txtNikonErrBitMask"
        '
        'lblNikonErrBitMask
        '
        resources.ApplyResources(Me.lblNikonErrBitMask, "lblNikonErrBitMask")
        Me.lblNikonErrBitMask.ForeColor = System.Drawing.Color.White
        Me.lblNikonErrBitMask.Name = "lblNikonErrBitMask"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonCable, 5, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonCRC, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonOTP, 4, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonCRC, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonCable, 5, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonOTP, 4, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonOvFlow, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonOvSpd, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonMemErr, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonSTErr, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonPSErr, 5, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonBusy, 4, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonMemBusy, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonOvTemp, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonIncErr, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonMTErr, 4, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonIncErr, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonOvTemp, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonMemBusy, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonBusy, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonBatt, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonMTErr, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonOvFlow, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonOvSpd, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonMemErr, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonSTErr, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblNikonPSErr, 5, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.chkNikonBatt, 5, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblNikonCable
        '
        Me.lblNikonCable.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonCable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNikonCable, "lblNikonCable")
        Me.lblNikonCable.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonCable.Name = "lblNikonCable"
        '
        'lblNikonCRC
        '
        Me.lblNikonCRC.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonCRC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNikonCRC, "lblNikonCRC")
        Me.lblNikonCRC.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonCRC.Name = "lblNikonCRC"
        '
        'lblNikonOTP
        '
        Me.lblNikonOTP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonOTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNikonOTP, "lblNikonOTP")
        Me.lblNikonOTP.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonOTP.Name = "lblNikonOTP"
        '
        'chkNikonCRC
        '
        resources.ApplyResources(Me.chkNikonCRC, "chkNikonCRC")
        Me.chkNikonCRC.Name = "chkNikonCRC"
        Me.chkNikonCRC.UseVisualStyleBackColor = True
        '
        'chkNikonCable
        '
        resources.ApplyResources(Me.chkNikonCable, "chkNikonCable")
        Me.chkNikonCable.Name = "chkNikonCable"
        Me.chkNikonCable.UseVisualStyleBackColor = True
        '
        'chkNikonOTP
        '
        resources.ApplyResources(Me.chkNikonOTP, "chkNikonOTP")
        Me.chkNikonOTP.Name = "chkNikonOTP"
        Me.chkNikonOTP.UseVisualStyleBackColor = True
        '
        'chkNikonOvFlow
        '
        resources.ApplyResources(Me.chkNikonOvFlow, "chkNikonOvFlow")
        Me.chkNikonOvFlow.Name = "chkNikonOvFlow"
        Me.chkNikonOvFlow.UseVisualStyleBackColor = True
        '
        'chkNikonOvSpd
        '
        resources.ApplyResources(Me.chkNikonOvSpd, "chkNikonOvSpd")
        Me.chkNikonOvSpd.Name = "chkNikonOvSpd"
        Me.chkNikonOvSpd.UseVisualStyleBackColor = True
        '
        'chkNikonMemErr
        '
        resources.ApplyResources(Me.chkNikonMemErr, "chkNikonMemErr")
        Me.chkNikonMemErr.Name = "chkNikonMemErr"
        Me.chkNikonMemErr.UseVisualStyleBackColor = True
        '
        'chkNikonSTErr
        '
        resources.ApplyResources(Me.chkNikonSTErr, "chkNikonSTErr")
        Me.chkNikonSTErr.Name = "chkNikonSTErr"
        Me.chkNikonSTErr.UseVisualStyleBackColor = True
        '
        'chkNikonPSErr
        '
        resources.ApplyResources(Me.chkNikonPSErr, "chkNikonPSErr")
        Me.chkNikonPSErr.Name = "chkNikonPSErr"
        Me.chkNikonPSErr.UseVisualStyleBackColor = True
        '
        'chkNikonBusy
        '
        resources.ApplyResources(Me.chkNikonBusy, "chkNikonBusy")
        Me.chkNikonBusy.Name = "chkNikonBusy"
        Me.chkNikonBusy.UseVisualStyleBackColor = True
        '
        'chkNikonMemBusy
        '
        resources.ApplyResources(Me.chkNikonMemBusy, "chkNikonMemBusy")
        Me.chkNikonMemBusy.Name = "chkNikonMemBusy"
        Me.chkNikonMemBusy.UseVisualStyleBackColor = True
        '
        'chkNikonOvTemp
        '
        resources.ApplyResources(Me.chkNikonOvTemp, "chkNikonOvTemp")
        Me.chkNikonOvTemp.Name = "chkNikonOvTemp"
        Me.chkNikonOvTemp.UseVisualStyleBackColor = True
        '
        'chkNikonIncErr
        '
        resources.ApplyResources(Me.chkNikonIncErr, "chkNikonIncErr")
        Me.chkNikonIncErr.Name = "chkNikonIncErr"
        Me.chkNikonIncErr.UseVisualStyleBackColor = True
        '
        'chkNikonMTErr
        '
        resources.ApplyResources(Me.chkNikonMTErr, "chkNikonMTErr")
        Me.chkNikonMTErr.Name = "chkNikonMTErr"
        Me.chkNikonMTErr.UseVisualStyleBackColor = True
        '
        'lblNikonIncErr
        '
        Me.lblNikonIncErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonIncErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNikonIncErr, "lblNikonIncErr")
        Me.lblNikonIncErr.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonIncErr.Name = "lblNikonIncErr"
        '
        'lblNikonOvTemp
        '
        resources.ApplyResources(Me.lblNikonOvTemp, "lblNikonOvTemp")
        Me.lblNikonOvTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonOvTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonOvTemp.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonOvTemp.Name = "lblNikonOvTemp"
        '
        'lblNikonMemBusy
        '
        resources.ApplyResources(Me.lblNikonMemBusy, "lblNikonMemBusy")
        Me.lblNikonMemBusy.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonMemBusy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonMemBusy.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonMemBusy.Name = "lblNikonMemBusy"
        '
        'lblNikonBusy
        '
        resources.ApplyResources(Me.lblNikonBusy, "lblNikonBusy")
        Me.lblNikonBusy.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonBusy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonBusy.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonBusy.Name = "lblNikonBusy"
        '
        'lblNikonBatt
        '
        resources.ApplyResources(Me.lblNikonBatt, "lblNikonBatt")
        Me.lblNikonBatt.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonBatt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonBatt.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonBatt.Name = "lblNikonBatt"
        '
        'lblNikonMTErr
        '
        resources.ApplyResources(Me.lblNikonMTErr, "lblNikonMTErr")
        Me.lblNikonMTErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonMTErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonMTErr.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonMTErr.Name = "lblNikonMTErr"
        '
        'lblNikonOvFlow
        '
        resources.ApplyResources(Me.lblNikonOvFlow, "lblNikonOvFlow")
        Me.lblNikonOvFlow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonOvFlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonOvFlow.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonOvFlow.Name = "lblNikonOvFlow"
        '
        'lblNikonOvSpd
        '
        resources.ApplyResources(Me.lblNikonOvSpd, "lblNikonOvSpd")
        Me.lblNikonOvSpd.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonOvSpd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonOvSpd.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonOvSpd.Name = "lblNikonOvSpd"
        '
        'lblNikonMemErr
        '
        resources.ApplyResources(Me.lblNikonMemErr, "lblNikonMemErr")
        Me.lblNikonMemErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonMemErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonMemErr.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonMemErr.Name = "lblNikonMemErr"
        '
        'lblNikonSTErr
        '
        resources.ApplyResources(Me.lblNikonSTErr, "lblNikonSTErr")
        Me.lblNikonSTErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonSTErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonSTErr.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonSTErr.Name = "lblNikonSTErr"
        '
        'lblNikonPSErr
        '
        resources.ApplyResources(Me.lblNikonPSErr, "lblNikonPSErr")
        Me.lblNikonPSErr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblNikonPSErr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNikonPSErr.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNikonPSErr.Name = "lblNikonPSErr"
        '
        'chkNikonBatt
        '
        resources.ApplyResources(Me.chkNikonBatt, "chkNikonBatt")
        Me.chkNikonBatt.Name = "chkNikonBatt"
        Me.chkNikonBatt.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.lblNikonTypeInfo, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'lblNikonTypeInfo
        '
        resources.ApplyResources(Me.lblNikonTypeInfo, "lblNikonTypeInfo")
        Me.lblNikonTypeInfo.ForeColor = System.Drawing.Color.White
        Me.lblNikonTypeInfo.Name = "lblNikonTypeInfo"
        '
        'tlpNikonType
        '
        resources.ApplyResources(Me.tlpNikonType, "tlpNikonType")
        Me.tlpNikonType.Controls.Add(Me.lblNikonType, 0, 0)
        Me.tlpNikonType.Controls.Add(Me.cbbNikonType, 1, 0)
        Me.tlpNikonType.Name = "tlpNikonType"
        '
        'lblNikonType
        '
        resources.ApplyResources(Me.lblNikonType, "lblNikonType")
        Me.lblNikonType.ForeColor = System.Drawing.Color.White
        Me.lblNikonType.Name = "lblNikonType"
        '
        'cbbNikonType
        '
        Me.cbbNikonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbNikonType.FormattingEnabled = True
        Me.cbbNikonType.Items.AddRange(New Object() {resources.GetString("cbbNikonType.Items"), resources.GetString("cbbNikonType.Items1"), resources.GetString("cbbNikonType.Items2"), resources.GetString("cbbNikonType.Items3"), resources.GetString("cbbNikonType.Items4"), resources.GetString("cbbNikonType.Items5"), resources.GetString("cbbNikonType.Items6"), resources.GetString("cbbNikonType.Items7"), resources.GetString("cbbNikonType.Items8")})
        resources.ApplyResources(Me.cbbNikonType, "cbbNikonType")
        Me.cbbNikonType.Name = "cbbNikonType"
        '
        'btnNikonSet
        '
        resources.ApplyResources(Me.btnNikonSet, "btnNikonSet")
        Me.btnNikonSet.Name = "btnNikonSet"
        Me.btnNikonSet.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.lblNikonErrFlag, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtNikonErrFlag, 0, 1)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'lblNikonErrFlag
        '
        resources.ApplyResources(Me.lblNikonErrFlag, "lblNikonErrFlag")
        Me.lblNikonErrFlag.ForeColor = System.Drawing.Color.White
        Me.lblNikonErrFlag.Name = "lblNikonErrFlag"
        '
        'txtNikonErrFlag
        '
        resources.ApplyResources(Me.txtNikonErrFlag, "txtNikonErrFlag")
        Me.txtNikonErrFlag.BackColor = System.Drawing.Color.Black
        Me.txtNikonErrFlag.ForeColor = System.Drawing.Color.White
        Me.txtNikonErrFlag.Name = "txtNikonErrFlag"
        Me.txtNikonErrFlag.ReadOnly = True
        '
        'tlpNikon
        '
        resources.ApplyResources(Me.tlpNikon, "tlpNikon")
        Me.tlpNikon.Controls.Add(Me.lblNikonOTPLim, 0, 4)
        Me.tlpNikon.Controls.Add(Me.txtNikonOTPLim, 0, 4)
        Me.tlpNikon.Controls.Add(Me.lblNikonSTBitLen, 0, 0)
        Me.tlpNikon.Controls.Add(Me.txtNikonSTBitLen, 1, 0)
        Me.tlpNikon.Controls.Add(Me.lblNikonMTBitLen, 0, 1)
        Me.tlpNikon.Controls.Add(Me.txtNikonMTBitLen, 1, 1)
        Me.tlpNikon.Controls.Add(Me.lblNikonTimingStrap, 0, 2)
        Me.tlpNikon.Controls.Add(Me.txtNikonTimingStrap, 1, 2)
        Me.tlpNikon.Controls.Add(Me.lblNikonOptionReg, 0, 3)
        Me.tlpNikon.Controls.Add(Me.txtNikonOptionReg, 1, 3)
        Me.tlpNikon.Name = "tlpNikon"
        '
        'lblNikonOTPLim
        '
        resources.ApplyResources(Me.lblNikonOTPLim, "lblNikonOTPLim")
        Me.lblNikonOTPLim.ForeColor = System.Drawing.Color.White
        Me.lblNikonOTPLim.Name = "lblNikonOTPLim"
        '
        'txtNikonOTPLim
        '
        resources.ApplyResources(Me.txtNikonOTPLim, "txtNikonOTPLim")
        Me.txtNikonOTPLim.Name = "txtNikonOTPLim"
        '
        'lblNikonSTBitLen
        '
        resources.ApplyResources(Me.lblNikonSTBitLen, "lblNikonSTBitLen")
        Me.lblNikonSTBitLen.ForeColor = System.Drawing.Color.White
        Me.lblNikonSTBitLen.Name = "lblNikonSTBitLen"
        '
        'txtNikonSTBitLen
        '
        resources.ApplyResources(Me.txtNikonSTBitLen, "txtNikonSTBitLen")
        Me.txtNikonSTBitLen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNikonSTBitLen.Name = "txtNikonSTBitLen"
        '
        'lblNikonMTBitLen
        '
        resources.ApplyResources(Me.lblNikonMTBitLen, "lblNikonMTBitLen")
        Me.lblNikonMTBitLen.ForeColor = System.Drawing.Color.White
        Me.lblNikonMTBitLen.Name = "lblNikonMTBitLen"
        '
        'txtNikonMTBitLen
        '
        resources.ApplyResources(Me.txtNikonMTBitLen, "txtNikonMTBitLen")
        Me.txtNikonMTBitLen.Name = "txtNikonMTBitLen"
        '
        'lblNikonTimingStrap
        '
        resources.ApplyResources(Me.lblNikonTimingStrap, "lblNikonTimingStrap")
        Me.lblNikonTimingStrap.ForeColor = System.Drawing.Color.White
        Me.lblNikonTimingStrap.Name = "lblNikonTimingStrap"
        '
        'txtNikonTimingStrap
        '
        resources.ApplyResources(Me.txtNikonTimingStrap, "txtNikonTimingStrap")
        Me.txtNikonTimingStrap.Name = "txtNikonTimingStrap"
        '
        'lblNikonOptionReg
        '
        resources.ApplyResources(Me.lblNikonOptionReg, "lblNikonOptionReg")
        Me.lblNikonOptionReg.ForeColor = System.Drawing.Color.White
        Me.lblNikonOptionReg.Name = "lblNikonOptionReg"
        '
        'txtNikonOptionReg
        '
        resources.ApplyResources(Me.txtNikonOptionReg, "txtNikonOptionReg")
        Me.txtNikonOptionReg.Name = "txtNikonOptionReg"
        '
        'tpEvtCounter
        '
        Me.tpEvtCounter.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpEvtCounter.Controls.Add(Me.tlpEvtLimit)
        resources.ApplyResources(Me.tpEvtCounter, "tpEvtCounter")
        Me.tpEvtCounter.Name = "tpEvtCounter"
        '
        'tlpEvtLimit
        '
        resources.ApplyResources(Me.tlpEvtLimit, "tlpEvtLimit")
        Me.tlpEvtLimit.Controls.Add(Me.lblErrorType, 0, 0)
        Me.tlpEvtLimit.Controls.Add(Me.lblEvtLimitQuadPhsErr, 0, 1)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtCterQuadPhasErr, 2, 1)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtCterBusBusy, 2, 2)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtCterChkSum, 2, 3)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtLimitQuadPhsErr, 1, 1)
        Me.tlpEvtLimit.Controls.Add(Me.lblEvtLimitBusBusy, 0, 2)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtLimitBusBusy, 1, 2)
        Me.tlpEvtLimit.Controls.Add(Me.lblEvtLimitChkSum, 0, 3)
        Me.tlpEvtLimit.Controls.Add(Me.txtEvtLimitChkSum, 1, 3)
        Me.tlpEvtLimit.Controls.Add(Me.lblErrorLimit, 1, 0)
        Me.tlpEvtLimit.Controls.Add(Me.lblCount, 2, 0)
        Me.tlpEvtLimit.Name = "tlpEvtLimit"
        '
        'lblErrorType
        '
        resources.ApplyResources(Me.lblErrorType, "lblErrorType")
        Me.lblErrorType.ForeColor = System.Drawing.Color.White
        Me.lblErrorType.Name = "lblErrorType"
        '
        'lblEvtLimitQuadPhsErr
        '
        resources.ApplyResources(Me.lblEvtLimitQuadPhsErr, "lblEvtLimitQuadPhsErr")
        Me.lblEvtLimitQuadPhsErr.ForeColor = System.Drawing.Color.White
        Me.lblEvtLimitQuadPhsErr.Name = "lblEvtLimitQuadPhsErr"
        '
        'txtEvtCterQuadPhasErr
        '
        resources.ApplyResources(Me.txtEvtCterQuadPhasErr, "txtEvtCterQuadPhasErr")
        Me.txtEvtCterQuadPhasErr.BackColor = System.Drawing.Color.Black
        Me.txtEvtCterQuadPhasErr.ForeColor = System.Drawing.Color.White
        Me.txtEvtCterQuadPhasErr.Name = "txtEvtCterQuadPhasErr"
        Me.txtEvtCterQuadPhasErr.ReadOnly = True
        '
        'txtEvtCterBusBusy
        '
        resources.ApplyResources(Me.txtEvtCterBusBusy, "txtEvtCterBusBusy")
        Me.txtEvtCterBusBusy.BackColor = System.Drawing.Color.Black
        Me.txtEvtCterBusBusy.ForeColor = System.Drawing.Color.White
        Me.txtEvtCterBusBusy.Name = "txtEvtCterBusBusy"
        Me.txtEvtCterBusBusy.ReadOnly = True
        '
        'txtEvtCterChkSum
        '
        resources.ApplyResources(Me.txtEvtCterChkSum, "txtEvtCterChkSum")
        Me.txtEvtCterChkSum.BackColor = System.Drawing.Color.Black
        Me.txtEvtCterChkSum.ForeColor = System.Drawing.Color.White
        Me.txtEvtCterChkSum.Name = "txtEvtCterChkSum"
        Me.txtEvtCterChkSum.ReadOnly = True
        '
        'txtEvtLimitQuadPhsErr
        '
        resources.ApplyResources(Me.txtEvtLimitQuadPhsErr, "txtEvtLimitQuadPhsErr")
        Me.txtEvtLimitQuadPhsErr.BackColor = System.Drawing.SystemColors.Window
        Me.txtEvtLimitQuadPhsErr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEvtLimitQuadPhsErr.Name = "txtEvtLimitQuadPhsErr"
        '
        'lblEvtLimitBusBusy
        '
        resources.ApplyResources(Me.lblEvtLimitBusBusy, "lblEvtLimitBusBusy")
        Me.lblEvtLimitBusBusy.ForeColor = System.Drawing.Color.White
        Me.lblEvtLimitBusBusy.Name = "lblEvtLimitBusBusy"
        '
        'txtEvtLimitBusBusy
        '
        resources.ApplyResources(Me.txtEvtLimitBusBusy, "txtEvtLimitBusBusy")
        Me.txtEvtLimitBusBusy.BackColor = System.Drawing.SystemColors.Window
        Me.txtEvtLimitBusBusy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEvtLimitBusBusy.Name = "txtEvtLimitBusBusy"
        '
        'lblEvtLimitChkSum
        '
        resources.ApplyResources(Me.lblEvtLimitChkSum, "lblEvtLimitChkSum")
        Me.lblEvtLimitChkSum.ForeColor = System.Drawing.Color.White
        Me.lblEvtLimitChkSum.Name = "lblEvtLimitChkSum"
        '
        'txtEvtLimitChkSum
        '
        resources.ApplyResources(Me.txtEvtLimitChkSum, "txtEvtLimitChkSum")
        Me.txtEvtLimitChkSum.BackColor = System.Drawing.SystemColors.Window
        Me.txtEvtLimitChkSum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEvtLimitChkSum.Name = "txtEvtLimitChkSum"
        '
        'lblErrorLimit
        '
        resources.ApplyResources(Me.lblErrorLimit, "lblErrorLimit")
        Me.lblErrorLimit.ForeColor = System.Drawing.Color.White
        Me.lblErrorLimit.Name = "lblErrorLimit"
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Name = "lblCount"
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
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.txtEncoderType, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btnChangeType, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblFS, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'txtEncoderType
        '
        Me.txtEncoderType.BackColor = System.Drawing.Color.Black
        Me.txtEncoderType.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtEncoderType, "txtEncoderType")
        Me.txtEncoderType.Name = "txtEncoderType"
        Me.txtEncoderType.ReadOnly = True
        '
        'btnChangeType
        '
        resources.ApplyResources(Me.btnChangeType, "btnChangeType")
        Me.btnChangeType.Name = "btnChangeType"
        Me.btnChangeType.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'btnEvent
        '
        resources.ApplyResources(Me.btnEvent, "btnEvent")
        Me.btnEvent.Name = "btnEvent"
        Me.btnEvent.UseVisualStyleBackColor = True
        '
        'gbServoLoop
        '
        Me.gbServoLoop.Controls.Add(Me.TableLayoutPanel2)
        Me.gbServoLoop.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbServoLoop, "gbServoLoop")
        Me.gbServoLoop.Name = "gbServoLoop"
        Me.gbServoLoop.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtServoLoopKd, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtServoLoopKi, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtServoLoopKp, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtServoLoopOptionReg, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblServoLoopKd, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblServoLoopKi, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblServoLoopKp, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblServoLoopOptionReg, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtServoLoopKd
        '
        resources.ApplyResources(Me.txtServoLoopKd, "txtServoLoopKd")
        Me.txtServoLoopKd.Name = "txtServoLoopKd"
        '
        'txtServoLoopKi
        '
        resources.ApplyResources(Me.txtServoLoopKi, "txtServoLoopKi")
        Me.txtServoLoopKi.Name = "txtServoLoopKi"
        '
        'txtServoLoopKp
        '
        resources.ApplyResources(Me.txtServoLoopKp, "txtServoLoopKp")
        Me.txtServoLoopKp.Name = "txtServoLoopKp"
        '
        'txtServoLoopOptionReg
        '
        resources.ApplyResources(Me.txtServoLoopOptionReg, "txtServoLoopOptionReg")
        Me.txtServoLoopOptionReg.Name = "txtServoLoopOptionReg"
        '
        'lblServoLoopKd
        '
        resources.ApplyResources(Me.lblServoLoopKd, "lblServoLoopKd")
        Me.lblServoLoopKd.Name = "lblServoLoopKd"
        '
        'lblServoLoopKi
        '
        resources.ApplyResources(Me.lblServoLoopKi, "lblServoLoopKi")
        Me.lblServoLoopKi.Name = "lblServoLoopKi"
        '
        'lblServoLoopKp
        '
        resources.ApplyResources(Me.lblServoLoopKp, "lblServoLoopKp")
        Me.lblServoLoopKp.Name = "lblServoLoopKp"
        '
        'lblServoLoopOptionReg
        '
        resources.ApplyResources(Me.lblServoLoopOptionReg, "lblServoLoopOptionReg")
        Me.lblServoLoopOptionReg.Name = "lblServoLoopOptionReg"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'pnlFeedback
        '
        Me.pnlFeedback.Controls.Add(Me.TableLayoutPanel9)
        Me.pnlFeedback.Controls.Add(Me.tlpFeedback)
        resources.ApplyResources(Me.pnlFeedback, "pnlFeedback")
        Me.pnlFeedback.Name = "pnlFeedback"
        '
        'btnEncoder
        '
        resources.ApplyResources(Me.btnEncoder, "btnEncoder")
        Me.btnEncoder.Name = "btnEncoder"
        Me.btnEncoder.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'SettingFeedback
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFeedback)
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.Controls.Add(Me.gbServoLoop)
        Me.Controls.Add(Me.btnEvent)
        Me.Controls.Add(Me.btnEncoder)
        Me.Controls.Add(Me.tcEncIfo)
        Me.Controls.Add(Me.tlpMULDIV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingFeedback"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.tlpMULDIV.ResumeLayout(False)
        Me.tlpMULDIV.PerformLayout()
        Me.tlpFeedback.ResumeLayout(False)
        Me.tlpFeedback.PerformLayout()
        Me.tcEncIfo.ResumeLayout(False)
        Me.tpIncrement.ResumeLayout(False)
        Me.tpIncrement.PerformLayout()
        Me.tlpIPEFF.ResumeLayout(False)
        Me.tlpIPEFF.PerformLayout()
        Me.tpSineCosine.ResumeLayout(False)
        Me.tbcSinCos.ResumeLayout(False)
        Me.tpInfo.ResumeLayout(False)
        Me.tpInfo.PerformLayout()
        Me.tlp31E0.ResumeLayout(False)
        Me.tlp31E0.PerformLayout()
        Me.tlp30E1.ResumeLayout(False)
        Me.tlp30E1.PerformLayout()
        Me.tpCalibration.ResumeLayout(False)
        Me.tbcSinCosCalibration.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ChartSinCos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.ChartSinCosRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tpBiss.ResumeLayout(False)
        Me.tpBiss.PerformLayout()
        Me.tlpBissSTOffset.ResumeLayout(False)
        Me.tlpBissSTOffset.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tlpBissDatas.ResumeLayout(False)
        Me.tlpBissDatas.PerformLayout()
        Me.tlpBiSSParam.ResumeLayout(False)
        Me.tlpBiSSParam.PerformLayout()
        Me.tpTamagawa.ResumeLayout(False)
        Me.tpTamagawa.PerformLayout()
        Me.tlpTamagawaSTOffset.ResumeLayout(False)
        Me.tlpTamagawaSTOffset.PerformLayout()
        Me.tlpTWAmask.ResumeLayout(False)
        Me.tlpTWAmask.PerformLayout()
        Me.tlpTAMAErrorLight.ResumeLayout(False)
        Me.tlpTAMAErrorLight.PerformLayout()
        Me.tlpENIDInfo.ResumeLayout(False)
        Me.tlpENIDInfo.PerformLayout()
        Me.tlpReceiveENID.ResumeLayout(False)
        Me.tlpReceiveENID.PerformLayout()
        Me.tlpTWACfg.ResumeLayout(False)
        Me.tlpTWACfg.PerformLayout()
        Me.tlpTWAData.ResumeLayout(False)
        Me.tlpTWAData.PerformLayout()
        Me.tlpTWAParam.ResumeLayout(False)
        Me.tlpTWAParam.PerformLayout()
        Me.tpEnDAT.ResumeLayout(False)
        Me.tpEnDAT.PerformLayout()
        Me.tlpEnDatSTOffset.ResumeLayout(False)
        Me.tlpEnDatSTOffset.PerformLayout()
        Me.tlpEnDAT_Data.ResumeLayout(False)
        Me.tlpEnDAT_Data.PerformLayout()
        Me.tlpEnDAT_Param.ResumeLayout(False)
        Me.tlpEnDAT_Param.PerformLayout()
        Me.tpResolver.ResumeLayout(False)
        Me.tbcResolver.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tlpResolverParameter.ResumeLayout(False)
        Me.tlpResolverParameter.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.tbcResolverCalibration.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        CType(Me.ChartResolver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.ChartResolverRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.tpNikon.ResumeLayout(False)
        Me.tpNikon.PerformLayout()
        Me.tlpNikonSTOffset.ResumeLayout(False)
        Me.tlpNikonSTOffset.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.tlpNikonType.ResumeLayout(False)
        Me.tlpNikonType.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.tlpNikon.ResumeLayout(False)
        Me.tlpNikon.PerformLayout()
        Me.tpEvtCounter.ResumeLayout(False)
        Me.tlpEvtLimit.ResumeLayout(False)
        Me.tlpEvtLimit.PerformLayout()
        Me.tpUnknown.ResumeLayout(False)
        Me.tpUnknown.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.gbServoLoop.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.pnlFeedback.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
