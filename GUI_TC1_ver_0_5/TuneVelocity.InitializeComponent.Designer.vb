Partial Class TuneVelocity
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TuneVelocity))
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim HorizontalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation1 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim HorizontalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation2 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim TextAnnotation3 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation3 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation3 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tcTop = New CSharpWin.TabControlEx()
        Me.tpVelocityLoopGain = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblVelocityFeedback = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cbbGainSet = New System.Windows.Forms.ComboBox()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.lblVelKpAI = New System.Windows.Forms.Label()
        Me.lblVelKp = New System.Windows.Forms.Label()
        Me.lblVelKpVI = New System.Windows.Forms.Label()
        Me.txtVelKp = New System.Windows.Forms.TextBox()
        Me.lblVelKi = New System.Windows.Forms.Label()
        Me.txtVelKi = New System.Windows.Forms.TextBox()
        Me.txtVelKpAI = New System.Windows.Forms.TextBox()
        Me.txtVelKpVI = New System.Windows.Forms.TextBox()
        Me.tpAutoCalculate = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl3rdVelKi = New System.Windows.Forms.Label()
        Me.txt3rdVelKi = New System.Windows.Forms.TextBox()
        Me.txt2ndVelKi = New System.Windows.Forms.TextBox()
        Me.txt3rdVelKp = New System.Windows.Forms.TextBox()
        Me.lbl2ndVelKi = New System.Windows.Forms.Label()
        Me.txt2ndVelKp = New System.Windows.Forms.TextBox()
        Me.lbl3rdVelKp = New System.Windows.Forms.Label()
        Me.lbl2ndVelKp = New System.Windows.Forms.Label()
        Me.lbl1stVelKp = New System.Windows.Forms.Label()
        Me.txt1stVelKp = New System.Windows.Forms.TextBox()
        Me.txt1stVelKi = New System.Windows.Forms.TextBox()
        Me.btnSet3rdGain = New System.Windows.Forms.Button()
        Me.btnSet2ndGain = New System.Windows.Forms.Button()
        Me.lbl1stVelKi = New System.Windows.Forms.Label()
        Me.btnSet1stGain = New System.Windows.Forms.Button()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbAutoCalculate = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblACVelKp = New System.Windows.Forms.Label()
        Me.txtACVelKp = New System.Windows.Forms.TextBox()
        Me.txtACVelKi = New System.Windows.Forms.TextBox()
        Me.lblACVelKi = New System.Windows.Forms.Label()
        Me.tpFilter = New System.Windows.Forms.TabPage()
        Me.chkShowSimulator = New System.Windows.Forms.CheckBox()
        Me.tlpFilterDepth = New System.Windows.Forms.TableLayoutPanel()
        Me.txt3rdDepth = New System.Windows.Forms.TextBox()
        Me.txt2ndDepth = New System.Windows.Forms.TextBox()
        Me.txt1stDepth = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbb3rdType = New System.Windows.Forms.ComboBox()
        Me.cbb2ndType = New System.Windows.Forms.ComboBox()
        Me.cbb1stType = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt3rdFrequency = New System.Windows.Forms.TextBox()
        Me.txt2ndFrequency = New System.Windows.Forms.TextBox()
        Me.txt1stFrequency = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt3rdDamping = New System.Windows.Forms.TextBox()
        Me.txt2ndDamping = New System.Windows.Forms.TextBox()
        Me.txt1stDamping = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tpAdvanced = New System.Windows.Forms.TabPage()
        Me.txtGSFactor = New System.Windows.Forms.TextBox()
        Me.chkUseGainScheduling = New System.Windows.Forms.CheckBox()
        Me.btnCollapseL = New System.Windows.Forms.Button()
        Me.tcBottom = New CSharpWin.TabControlEx()
        Me.tpAutoTune = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDistanceLimit = New System.Windows.Forms.TextBox()
        Me.lblDistanceLimitUnit = New System.Windows.Forms.Label()
        Me.lblDistanceLimit = New System.Windows.Forms.Label()
        Me.lblAccerationLimitUnit = New System.Windows.Forms.Label()
        Me.lblATVelocityLimitUnit = New System.Windows.Forms.Label()
        Me.lblATVelocityLimit = New System.Windows.Forms.Label()
        Me.lblAccerationLimit = New System.Windows.Forms.Label()
        Me.txtAccelerationLimit = New System.Windows.Forms.TextBox()
        Me.txtATVelocityLimit = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbAutoTune = New System.Windows.Forms.TrackBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pbAutoTune = New Framework.Controls.XpProgressBar()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlAutoTune = New System.Windows.Forms.Panel()
        Me.btnATStart = New System.Windows.Forms.Button()
        Me.btnATCancel = New System.Windows.Forms.Button()
        Me.tpFrequencyResponse = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSampleCount = New System.Windows.Forms.Label()
        Me.txtSampleCount = New System.Windows.Forms.TextBox()
        Me.tbSampleCount = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTestVelocity = New System.Windows.Forms.Label()
        Me.lblTestVelocityUnit = New System.Windows.Forms.Label()
        Me.txtTestVelocity = New System.Windows.Forms.TextBox()
        Me.chkOPflag = New System.Windows.Forms.CheckBox()
        Me.pbBodePlot = New Framework.Controls.XpProgressBar()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFrequencyStart = New System.Windows.Forms.Label()
        Me.lblFrequencyStartUnit = New System.Windows.Forms.Label()
        Me.lblFrequencyEnd = New System.Windows.Forms.Label()
        Me.lblFrequencyEndUnit = New System.Windows.Forms.Label()
        Me.txtFrequencyEnd = New System.Windows.Forms.TextBox()
        Me.txtFrequencyStart = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlBodePlot = New System.Windows.Forms.Panel()
        Me.btnBPStart = New System.Windows.Forms.Button()
        Me.btnBPCancel = New System.Windows.Forms.Button()
        Me.tpTimeResponse = New System.Windows.Forms.TabPage()
        Me.pbTrace = New Framework.Controls.XpProgressBar()
        Me.tlpTrace = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTrace = New System.Windows.Forms.Panel()
        Me.btnTraceStart = New System.Windows.Forms.Button()
        Me.btnTraceCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTRVelocityLimit = New System.Windows.Forms.Label()
        Me.lblTRVelocityLimitUnit = New System.Windows.Forms.Label()
        Me.lblWaveType = New System.Windows.Forms.Label()
        Me.cbbWaveType = New System.Windows.Forms.ComboBox()
        Me.lblFrequencyUnit = New System.Windows.Forms.Label()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.txtTRVelocityLimit = New System.Windows.Forms.TextBox()
        Me.tlpTimeResponse = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTRControl = New System.Windows.Forms.TableLayoutPanel()
        Me.chkShowPreValue = New System.Windows.Forms.CheckBox()
        Me.btnSaveTrace = New System.Windows.Forms.Button()
        Me.btnTRzoomReset = New System.Windows.Forms.Button()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpFrequencyResponse = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpFRControl = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSaveBodePlot = New System.Windows.Forms.Button()
        Me.btnFRzoomReset = New System.Windows.Forms.Button()
        Me.btnZoomMode = New System.Windows.Forms.Button()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnCollapseR = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZoomResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tcTop.SuspendLayout()
        Me.tpVelocityLoopGain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tpAutoCalculate.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        CType(Me.tbAutoCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tpFilter.SuspendLayout()
        Me.tlpFilterDepth.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tpAdvanced.SuspendLayout()
        Me.tcBottom.SuspendLayout()
        Me.tpAutoTune.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.tbAutoTune, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlAutoTune.SuspendLayout()
        Me.tpFrequencyResponse.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.tbSampleCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.pnlBodePlot.SuspendLayout()
        Me.tpTimeResponse.SuspendLayout()
        Me.tlpTrace.SuspendLayout()
        Me.pnlTrace.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpTimeResponse.SuspendLayout()
        Me.tlpTRControl.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpFrequencyResponse.SuspendLayout()
        Me.tlpFRControl.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tcTop)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnCollapseL)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tcBottom)
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tlpTimeResponse)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tlpFrequencyResponse)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCollapseR)
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        '
        'tcTop
        '
        Me.tcTop.ArrowColor = System.Drawing.Color.DimGray
        Me.tcTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcTop.BaseColor = System.Drawing.Color.LightGray
        Me.tcTop.BorderColor = System.Drawing.Color.White
        Me.tcTop.Controls.Add(Me.tpVelocityLoopGain)
        Me.tcTop.Controls.Add(Me.tpAutoCalculate)
        Me.tcTop.Controls.Add(Me.tpFilter)
        Me.tcTop.Controls.Add(Me.tpAdvanced)
        resources.ApplyResources(Me.tcTop, "tcTop")
        Me.tcTop.Name = "tcTop"
        Me.tcTop.SelectedIndex = 0
        '
        'tpVelocityLoopGain
        '
        Me.tpVelocityLoopGain.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tpVelocityLoopGain, "tpVelocityLoopGain")
        Me.tpVelocityLoopGain.Controls.Add(Me.Panel1)
        Me.tpVelocityLoopGain.Name = "tpVelocityLoopGain"
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.VelLoop_1
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.lblVelocityFeedback)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel1.Controls.Add(Me.lblFilter)
        Me.Panel1.Controls.Add(Me.lblVelKpAI)
        Me.Panel1.Controls.Add(Me.lblVelKp)
        Me.Panel1.Controls.Add(Me.lblVelKpVI)
        Me.Panel1.Controls.Add(Me.txtVelKp)
        Me.Panel1.Controls.Add(Me.lblVelKi)
        Me.Panel1.Controls.Add(Me.txtVelKi)
        Me.Panel1.Controls.Add(Me.txtVelKpAI)
        Me.Panel1.Controls.Add(Me.txtVelKpVI)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Name = "Panel1"
        '
        'lblVelocityFeedback
        '
        resources.ApplyResources(Me.lblVelocityFeedback, "lblVelocityFeedback")
        Me.lblVelocityFeedback.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocityFeedback.ForeColor = System.Drawing.Color.White
        Me.lblVelocityFeedback.Name = "lblVelocityFeedback"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label32, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbbGainSet, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'cbbGainSet
        '
        Me.cbbGainSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbGainSet.FormattingEnabled = True
        Me.cbbGainSet.Items.AddRange(New Object() {resources.GetString("cbbGainSet.Items"), resources.GetString("cbbGainSet.Items1"), resources.GetString("cbbGainSet.Items2")})
        resources.ApplyResources(Me.cbbGainSet, "cbbGainSet")
        Me.cbbGainSet.Name = "cbbGainSet"
        '
        'lblFilter
        '
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        Me.lblFilter.BackColor = System.Drawing.Color.Transparent
        Me.lblFilter.ForeColor = System.Drawing.Color.White
        Me.lblFilter.Name = "lblFilter"
        '
        'lblVelKpAI
        '
        resources.ApplyResources(Me.lblVelKpAI, "lblVelKpAI")
        Me.lblVelKpAI.BackColor = System.Drawing.Color.Transparent
        Me.lblVelKpAI.ForeColor = System.Drawing.Color.White
        Me.lblVelKpAI.Name = "lblVelKpAI"
        '
        'lblVelKp
        '
        resources.ApplyResources(Me.lblVelKp, "lblVelKp")
        Me.lblVelKp.BackColor = System.Drawing.Color.Transparent
        Me.lblVelKp.ForeColor = System.Drawing.Color.White
        Me.lblVelKp.Name = "lblVelKp"
        '
        'lblVelKpVI
        '
        resources.ApplyResources(Me.lblVelKpVI, "lblVelKpVI")
        Me.lblVelKpVI.BackColor = System.Drawing.Color.Transparent
        Me.lblVelKpVI.ForeColor = System.Drawing.Color.White
        Me.lblVelKpVI.Name = "lblVelKpVI"
        '
        'txtVelKp
        '
        resources.ApplyResources(Me.txtVelKp, "txtVelKp")
        Me.txtVelKp.Name = "txtVelKp"
        Me.txtVelKp.Tag = "VelKp"
        '
        'lblVelKi
        '
        resources.ApplyResources(Me.lblVelKi, "lblVelKi")
        Me.lblVelKi.BackColor = System.Drawing.Color.Transparent
        Me.lblVelKi.ForeColor = System.Drawing.Color.White
        Me.lblVelKi.Name = "lblVelKi"
        '
        'txtVelKi
        '
        resources.ApplyResources(Me.txtVelKi, "txtVelKi")
        Me.txtVelKi.Name = "txtVelKi"
        Me.txtVelKi.Tag = "VelKi"
        '
        'txtVelKpAI
        '
        Me.txtVelKpAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtVelKpAI, "txtVelKpAI")
        Me.txtVelKpAI.Name = "txtVelKpAI"
        Me.txtVelKpAI.Tag = "VelKpAI"
        '
        'txtVelKpVI
        '
        resources.ApplyResources(Me.txtVelKpVI, "txtVelKpVI")
        Me.txtVelKpVI.Name = "txtVelKpVI"
        Me.txtVelKpVI.Tag = "VelKpVI"
        '
        'tpAutoCalculate
        '
        Me.tpAutoCalculate.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel17)
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel14)
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel12)
        resources.ApplyResources(Me.tpAutoCalculate, "tpAutoCalculate")
        Me.tpAutoCalculate.Name = "tpAutoCalculate"
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.lbl3rdVelKi, 3, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.txt3rdVelKi, 4, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.txt2ndVelKi, 4, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.txt3rdVelKp, 2, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.lbl2ndVelKi, 3, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.txt2ndVelKp, 2, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.lbl3rdVelKp, 1, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.lbl2ndVelKp, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.lbl1stVelKp, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txt1stVelKp, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.txt1stVelKi, 4, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btnSet3rdGain, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.btnSet2ndGain, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.lbl1stVelKi, 3, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btnSet1stGain, 0, 0)
        Me.TableLayoutPanel17.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'lbl3rdVelKi
        '
        resources.ApplyResources(Me.lbl3rdVelKi, "lbl3rdVelKi")
        Me.lbl3rdVelKi.Name = "lbl3rdVelKi"
        '
        'txt3rdVelKi
        '
        resources.ApplyResources(Me.txt3rdVelKi, "txt3rdVelKi")
        Me.txt3rdVelKi.Name = "txt3rdVelKi"
        Me.txt3rdVelKi.ReadOnly = True
        '
        'txt2ndVelKi
        '
        resources.ApplyResources(Me.txt2ndVelKi, "txt2ndVelKi")
        Me.txt2ndVelKi.Name = "txt2ndVelKi"
        Me.txt2ndVelKi.ReadOnly = True
        '
        'txt3rdVelKp
        '
        resources.ApplyResources(Me.txt3rdVelKp, "txt3rdVelKp")
        Me.txt3rdVelKp.Name = "txt3rdVelKp"
        Me.txt3rdVelKp.ReadOnly = True
        '
        'lbl2ndVelKi
        '
        resources.ApplyResources(Me.lbl2ndVelKi, "lbl2ndVelKi")
        Me.lbl2ndVelKi.Name = "lbl2ndVelKi"
        '
        'txt2ndVelKp
        '
        resources.ApplyResources(Me.txt2ndVelKp, "txt2ndVelKp")
        Me.txt2ndVelKp.Name = "txt2ndVelKp"
        Me.txt2ndVelKp.ReadOnly = True
        '
        'lbl3rdVelKp
        '
        resources.ApplyResources(Me.lbl3rdVelKp, "lbl3rdVelKp")
        Me.lbl3rdVelKp.Name = "lbl3rdVelKp"
        '
        'lbl2ndVelKp
        '
        resources.ApplyResources(Me.lbl2ndVelKp, "lbl2ndVelKp")
        Me.lbl2ndVelKp.Name = "lbl2ndVelKp"
        '
        'lbl1stVelKp
        '
        resources.ApplyResources(Me.lbl1stVelKp, "lbl1stVelKp")
        Me.lbl1stVelKp.Name = "lbl1stVelKp"
        '
        'txt1stVelKp
        '
        resources.ApplyResources(Me.txt1stVelKp, "txt1stVelKp")
        Me.txt1stVelKp.Name = "txt1stVelKp"
        Me.txt1stVelKp.ReadOnly = True
        '
        'txt1stVelKi
        '
        resources.ApplyResources(Me.txt1stVelKi, "txt1stVelKi")
        Me.txt1stVelKi.Name = "txt1stVelKi"
        Me.txt1stVelKi.ReadOnly = True
        '
        'btnSet3rdGain
        '
        resources.ApplyResources(Me.btnSet3rdGain, "btnSet3rdGain")
        Me.btnSet3rdGain.ForeColor = System.Drawing.Color.Black
        Me.btnSet3rdGain.Name = "btnSet3rdGain"
        Me.btnSet3rdGain.Tag = "2"
        Me.btnSet3rdGain.UseVisualStyleBackColor = True
        '
        'btnSet2ndGain
        '
        resources.ApplyResources(Me.btnSet2ndGain, "btnSet2ndGain")
        Me.btnSet2ndGain.ForeColor = System.Drawing.Color.Black
        Me.btnSet2ndGain.Name = "btnSet2ndGain"
        Me.btnSet2ndGain.Tag = "1"
        Me.btnSet2ndGain.UseVisualStyleBackColor = True
        '
        'lbl1stVelKi
        '
        resources.ApplyResources(Me.lbl1stVelKi, "lbl1stVelKi")
        Me.lbl1stVelKi.Name = "lbl1stVelKi"
        '
        'btnSet1stGain
        '
        resources.ApplyResources(Me.btnSet1stGain, "btnSet1stGain")
        Me.btnSet1stGain.ForeColor = System.Drawing.Color.Black
        Me.btnSet1stGain.Name = "btnSet1stGain"
        Me.btnSet1stGain.Tag = "0"
        Me.btnSet1stGain.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.Label34, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label35, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tbAutoCalculate, 1, 0)
        Me.TableLayoutPanel14.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Name = "Label35"
        '
        'tbAutoCalculate
        '
        resources.ApplyResources(Me.tbAutoCalculate, "tbAutoCalculate")
        Me.tbAutoCalculate.LargeChange = 2
        Me.tbAutoCalculate.Maximum = 100
        Me.tbAutoCalculate.Name = "tbAutoCalculate"
        Me.tbAutoCalculate.SmallChange = 2
        Me.tbAutoCalculate.TickFrequency = 10
        Me.tbAutoCalculate.Value = 50
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.lblACVelKp, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.txtACVelKp, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.txtACVelKi, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lblACVelKi, 2, 0)
        Me.TableLayoutPanel12.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'lblACVelKp
        '
        resources.ApplyResources(Me.lblACVelKp, "lblACVelKp")
        Me.lblACVelKp.Name = "lblACVelKp"
        '
        'txtACVelKp
        '
        Me.txtACVelKp.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.txtACVelKp, "txtACVelKp")
        Me.txtACVelKp.Name = "txtACVelKp"
        Me.txtACVelKp.ReadOnly = True
        '
        'txtACVelKi
        '
        Me.txtACVelKi.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.txtACVelKi, "txtACVelKi")
        Me.txtACVelKi.Name = "txtACVelKi"
        Me.txtACVelKi.ReadOnly = True
        '
        'lblACVelKi
        '
        resources.ApplyResources(Me.lblACVelKi, "lblACVelKi")
        Me.lblACVelKi.Name = "lblACVelKi"
        '
        'tpFilter
        '
        Me.tpFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpFilter.Controls.Add(Me.chkShowSimulator)
        Me.tpFilter.Controls.Add(Me.tlpFilterDepth)
        Me.tpFilter.Controls.Add(Me.TableLayoutPanel13)
        resources.ApplyResources(Me.tpFilter, "tpFilter")
        Me.tpFilter.Name = "tpFilter"
        '
        'chkShowSimulator
        '
        resources.ApplyResources(Me.chkShowSimulator, "chkShowSimulator")
        Me.chkShowSimulator.Name = "chkShowSimulator"
        Me.chkShowSimulator.UseVisualStyleBackColor = True
        '
        'tlpFilterDepth
        '
        resources.ApplyResources(Me.tlpFilterDepth, "tlpFilterDepth")
        Me.tlpFilterDepth.Controls.Add(Me.txt3rdDepth, 0, 3)
        Me.tlpFilterDepth.Controls.Add(Me.txt2ndDepth, 0, 2)
        Me.tlpFilterDepth.Controls.Add(Me.txt1stDepth, 0, 1)
        Me.tlpFilterDepth.Controls.Add(Me.Label1, 0, 0)
        Me.tlpFilterDepth.Name = "tlpFilterDepth"
        '
        'txt3rdDepth
        '
        Me.txt3rdDepth.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt3rdDepth, "txt3rdDepth")
        Me.txt3rdDepth.Name = "txt3rdDepth"
        Me.txt3rdDepth.Tag = "0"
        '
        'txt2ndDepth
        '
        Me.txt2ndDepth.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt2ndDepth, "txt2ndDepth")
        Me.txt2ndDepth.Name = "txt2ndDepth"
        Me.txt2ndDepth.Tag = "0"
        '
        'txt1stDepth
        '
        Me.txt1stDepth.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt1stDepth, "txt1stDepth")
        Me.txt1stDepth.Name = "txt1stDepth"
        Me.txt1stDepth.Tag = "0"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.cbb3rdType, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.cbb2ndType, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.cbb1stType, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label31, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txt3rdFrequency, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.txt2ndFrequency, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.txt1stFrequency, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label30, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txt3rdDamping, 2, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.txt2ndDamping, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.txt1stDamping, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel13.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'cbb3rdType
        '
        resources.ApplyResources(Me.cbb3rdType, "cbb3rdType")
        Me.cbb3rdType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb3rdType.FormattingEnabled = True
        Me.cbb3rdType.Items.AddRange(New Object() {resources.GetString("cbb3rdType.Items"), resources.GetString("cbb3rdType.Items1"), resources.GetString("cbb3rdType.Items2")})
        Me.cbb3rdType.Name = "cbb3rdType"
        Me.cbb3rdType.Tag = "2"
        '
        'cbb2ndType
        '
        resources.ApplyResources(Me.cbb2ndType, "cbb2ndType")
        Me.cbb2ndType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb2ndType.FormattingEnabled = True
        Me.cbb2ndType.Items.AddRange(New Object() {resources.GetString("cbb2ndType.Items"), resources.GetString("cbb2ndType.Items1"), resources.GetString("cbb2ndType.Items2")})
        Me.cbb2ndType.Name = "cbb2ndType"
        Me.cbb2ndType.Tag = "1"
        '
        'cbb1stType
        '
        resources.ApplyResources(Me.cbb1stType, "cbb1stType")
        Me.cbb1stType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb1stType.FormattingEnabled = True
        Me.cbb1stType.Items.AddRange(New Object() {resources.GetString("cbb1stType.Items"), resources.GetString("cbb1stType.Items1"), resources.GetString("cbb1stType.Items2")})
        Me.cbb1stType.Name = "cbb1stType"
        Me.cbb1stType.Tag = "0"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'txt3rdFrequency
        '
        Me.txt3rdFrequency.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt3rdFrequency, "txt3rdFrequency")
        Me.txt3rdFrequency.Name = "txt3rdFrequency"
        Me.txt3rdFrequency.Tag = "2"
        '
        'txt2ndFrequency
        '
        Me.txt2ndFrequency.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt2ndFrequency, "txt2ndFrequency")
        Me.txt2ndFrequency.Name = "txt2ndFrequency"
        Me.txt2ndFrequency.Tag = "1"
        '
        'txt1stFrequency
        '
        Me.txt1stFrequency.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt1stFrequency, "txt1stFrequency")
        Me.txt1stFrequency.Name = "txt1stFrequency"
        Me.txt1stFrequency.Tag = "0"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'txt3rdDamping
        '
        Me.txt3rdDamping.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt3rdDamping, "txt3rdDamping")
        Me.txt3rdDamping.Name = "txt3rdDamping"
        Me.txt3rdDamping.Tag = "2"
        '
        'txt2ndDamping
        '
        Me.txt2ndDamping.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt2ndDamping, "txt2ndDamping")
        Me.txt2ndDamping.Name = "txt2ndDamping"
        Me.txt2ndDamping.Tag = "1"
        '
        'txt1stDamping
        '
        Me.txt1stDamping.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txt1stDamping, "txt1stDamping")
        Me.txt1stDamping.Name = "txt1stDamping"
        Me.txt1stDamping.Tag = "0"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'tpAdvanced
        '
        Me.tpAdvanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAdvanced.Controls.Add(Me.txtGSFactor)
        Me.tpAdvanced.Controls.Add(Me.chkUseGainScheduling)
        resources.ApplyResources(Me.tpAdvanced, "tpAdvanced")
        Me.tpAdvanced.Name = "tpAdvanced"
        '
        'txtGSFactor
        '
        resources.ApplyResources(Me.txtGSFactor, "txtGSFactor")
        Me.txtGSFactor.Name = "txtGSFactor"
        '
        'chkUseGainScheduling
        '
        resources.ApplyResources(Me.chkUseGainScheduling, "chkUseGainScheduling")
        Me.chkUseGainScheduling.ForeColor = System.Drawing.Color.White
        Me.chkUseGainScheduling.Name = "chkUseGainScheduling"
        Me.chkUseGainScheduling.UseVisualStyleBackColor = True
        '
        'btnCollapseL
        '
        Me.btnCollapseL.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.btnCollapseL, "btnCollapseL")
        Me.btnCollapseL.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCollapseL.Name = "btnCollapseL"
        Me.btnCollapseL.UseVisualStyleBackColor = False
        '
        'tcBottom
        '
        Me.tcBottom.ArrowColor = System.Drawing.Color.DimGray
        Me.tcBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcBottom.BaseColor = System.Drawing.Color.LightGray
        Me.tcBottom.BorderColor = System.Drawing.Color.White
        Me.tcBottom.Controls.Add(Me.tpAutoTune)
        Me.tcBottom.Controls.Add(Me.tpFrequencyResponse)
        Me.tcBottom.Controls.Add(Me.tpTimeResponse)
        resources.ApplyResources(Me.tcBottom, "tcBottom")
        Me.tcBottom.Name = "tcBottom"
        Me.tcBottom.SelectedIndex = 0
        Me.tcBottom.Tag = "TestVelocity"
        '
        'tpAutoTune
        '
        Me.tpAutoTune.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAutoTune.Controls.Add(Me.TableLayoutPanel10)
        Me.tpAutoTune.Controls.Add(Me.TableLayoutPanel5)
        Me.tpAutoTune.Controls.Add(Me.pbAutoTune)
        Me.tpAutoTune.Controls.Add(Me.TableLayoutPanel3)
        Me.tpAutoTune.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpAutoTune, "tpAutoTune")
        Me.tpAutoTune.Name = "tpAutoTune"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.txtDistanceLimit, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDistanceLimitUnit, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDistanceLimit, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAccerationLimitUnit, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblATVelocityLimitUnit, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblATVelocityLimit, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAccerationLimit, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtAccelerationLimit, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtATVelocityLimit, 1, 1)
        Me.TableLayoutPanel10.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'txtDistanceLimit
        '
        resources.ApplyResources(Me.txtDistanceLimit, "txtDistanceLimit")
        Me.txtDistanceLimit.Name = "txtDistanceLimit"
        Me.txtDistanceLimit.Tag = "DistanceLimit"
        '
        'lblDistanceLimitUnit
        '
        resources.ApplyResources(Me.lblDistanceLimitUnit, "lblDistanceLimitUnit")
        Me.lblDistanceLimitUnit.Name = "lblDistanceLimitUnit"
        '
        'lblDistanceLimit
        '
        resources.ApplyResources(Me.lblDistanceLimit, "lblDistanceLimit")
        Me.lblDistanceLimit.Name = "lblDistanceLimit"
        '
        'lblAccerationLimitUnit
        '
        resources.ApplyResources(Me.lblAccerationLimitUnit, "lblAccerationLimitUnit")
        Me.lblAccerationLimitUnit.Name = "lblAccerationLimitUnit"
        '
        'lblATVelocityLimitUnit
        '
        resources.ApplyResources(Me.lblATVelocityLimitUnit, "lblATVelocityLimitUnit")
        Me.lblATVelocityLimitUnit.Name = "lblATVelocityLimitUnit"
        '
        'lblATVelocityLimit
        '
        resources.ApplyResources(Me.lblATVelocityLimit, "lblATVelocityLimit")
        Me.lblATVelocityLimit.Name = "lblATVelocityLimit"
        '
        'lblAccerationLimit
        '
        resources.ApplyResources(Me.lblAccerationLimit, "lblAccerationLimit")
        Me.lblAccerationLimit.Name = "lblAccerationLimit"
        '
        'txtAccelerationLimit
        '
        resources.ApplyResources(Me.txtAccelerationLimit, "txtAccelerationLimit")
        Me.txtAccelerationLimit.Name = "txtAccelerationLimit"
        Me.txtAccelerationLimit.Tag = "AccelerationLimit"
        '
        'txtATVelocityLimit
        '
        resources.ApplyResources(Me.txtATVelocityLimit, "txtATVelocityLimit")
        Me.txtATVelocityLimit.Name = "txtATVelocityLimit"
        Me.txtATVelocityLimit.Tag = "VelocityLimit"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tbAutoTune, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label11, 2, 0)
        Me.TableLayoutPanel5.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'tbAutoTune
        '
        resources.ApplyResources(Me.tbAutoTune, "tbAutoTune")
        Me.tbAutoTune.Maximum = 100
        Me.tbAutoTune.Name = "tbAutoTune"
        Me.tbAutoTune.SmallChange = 2
        Me.tbAutoTune.TickFrequency = 10
        Me.tbAutoTune.Value = 50
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'pbAutoTune
        '
        Me.pbAutoTune.BackColor = System.Drawing.Color.DimGray
        Me.pbAutoTune.ColorBackGround = System.Drawing.Color.Gray
        Me.pbAutoTune.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbAutoTune.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbAutoTune.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbAutoTune, "pbAutoTune")
        Me.pbAutoTune.ForeColor = System.Drawing.Color.White
        Me.pbAutoTune.Name = "pbAutoTune"
        Me.pbAutoTune.Position = 0
        Me.pbAutoTune.PositionMax = 100
        Me.pbAutoTune.PositionMin = 0
        Me.pbAutoTune.SteepDistance = CType(0, Byte)
        Me.pbAutoTune.SteepWidth = CType(1, Byte)
        Me.pbAutoTune.TextShadow = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.pnlAutoTune, 0, 0)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'pnlAutoTune
        '
        Me.pnlAutoTune.Controls.Add(Me.btnATStart)
        Me.pnlAutoTune.Controls.Add(Me.btnATCancel)
        resources.ApplyResources(Me.pnlAutoTune, "pnlAutoTune")
        Me.pnlAutoTune.Name = "pnlAutoTune"
        '
        'btnATStart
        '
        resources.ApplyResources(Me.btnATStart, "btnATStart")
        Me.btnATStart.ForeColor = System.Drawing.Color.Black
        Me.btnATStart.Name = "btnATStart"
        Me.btnATStart.Tag = "ATStart"
        Me.btnATStart.UseVisualStyleBackColor = True
        '
        'btnATCancel
        '
        resources.ApplyResources(Me.btnATCancel, "btnATCancel")
        Me.btnATCancel.ForeColor = System.Drawing.Color.Black
        Me.btnATCancel.Name = "btnATCancel"
        Me.btnATCancel.Tag = "ATCancel"
        Me.btnATCancel.UseVisualStyleBackColor = True
        '
        'tpFrequencyResponse
        '
        Me.tpFrequencyResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpFrequencyResponse.Controls.Add(Me.TableLayoutPanel16)
        Me.tpFrequencyResponse.Controls.Add(Me.TableLayoutPanel7)
        Me.tpFrequencyResponse.Controls.Add(Me.pbBodePlot)
        Me.tpFrequencyResponse.Controls.Add(Me.TableLayoutPanel8)
        Me.tpFrequencyResponse.Controls.Add(Me.TableLayoutPanel9)
        resources.ApplyResources(Me.tpFrequencyResponse, "tpFrequencyResponse")
        Me.tpFrequencyResponse.Name = "tpFrequencyResponse"
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.lblSampleCount, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.txtSampleCount, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.tbSampleCount, 2, 0)
        Me.TableLayoutPanel16.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'lblSampleCount
        '
        resources.ApplyResources(Me.lblSampleCount, "lblSampleCount")
        Me.lblSampleCount.ForeColor = System.Drawing.Color.White
        Me.lblSampleCount.Name = "lblSampleCount"
        '
        'txtSampleCount
        '
        resources.ApplyResources(Me.txtSampleCount, "txtSampleCount")
        Me.txtSampleCount.Name = "txtSampleCount"
        '
        'tbSampleCount
        '
        resources.ApplyResources(Me.tbSampleCount, "tbSampleCount")
        Me.tbSampleCount.Maximum = 100
        Me.tbSampleCount.Minimum = 10
        Me.tbSampleCount.Name = "tbSampleCount"
        Me.tbSampleCount.SmallChange = 2
        Me.tbSampleCount.TickFrequency = 10
        Me.tbSampleCount.Value = 20
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.lblTestVelocity, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblTestVelocityUnit, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtTestVelocity, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.chkOPflag, 4, 0)
        Me.TableLayoutPanel7.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'lblTestVelocity
        '
        resources.ApplyResources(Me.lblTestVelocity, "lblTestVelocity")
        Me.lblTestVelocity.Name = "lblTestVelocity"
        '
        'lblTestVelocityUnit
        '
        resources.ApplyResources(Me.lblTestVelocityUnit, "lblTestVelocityUnit")
        Me.lblTestVelocityUnit.Name = "lblTestVelocityUnit"
        '
        'txtTestVelocity
        '
        resources.ApplyResources(Me.txtTestVelocity, "txtTestVelocity")
        Me.txtTestVelocity.Name = "txtTestVelocity"
        Me.txtTestVelocity.Tag = "TestVelocity"
        '
        'chkOPflag
        '
        resources.ApplyResources(Me.chkOPflag, "chkOPflag")
        Me.chkOPflag.Name = "chkOPflag"
        Me.chkOPflag.UseVisualStyleBackColor = True
        '
        'pbBodePlot
        '
        Me.pbBodePlot.BackColor = System.Drawing.Color.DimGray
        Me.pbBodePlot.ColorBackGround = System.Drawing.Color.Gray
        Me.pbBodePlot.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbBodePlot.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbBodePlot.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbBodePlot, "pbBodePlot")
        Me.pbBodePlot.ForeColor = System.Drawing.Color.White
        Me.pbBodePlot.Name = "pbBodePlot"
        Me.pbBodePlot.Position = 0
        Me.pbBodePlot.PositionMax = 200
        Me.pbBodePlot.PositionMin = 0
        Me.pbBodePlot.SteepDistance = CType(0, Byte)
        Me.pbBodePlot.SteepWidth = CType(1, Byte)
        Me.pbBodePlot.TextShadow = False
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.lblFrequencyStart, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblFrequencyStartUnit, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblFrequencyEnd, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblFrequencyEndUnit, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtFrequencyEnd, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtFrequencyStart, 1, 0)
        Me.TableLayoutPanel8.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'lblFrequencyStart
        '
        resources.ApplyResources(Me.lblFrequencyStart, "lblFrequencyStart")
        Me.lblFrequencyStart.Name = "lblFrequencyStart"
        '
        'lblFrequencyStartUnit
        '
        resources.ApplyResources(Me.lblFrequencyStartUnit, "lblFrequencyStartUnit")
        Me.lblFrequencyStartUnit.Name = "lblFrequencyStartUnit"
        '
        'lblFrequencyEnd
        '
        resources.ApplyResources(Me.lblFrequencyEnd, "lblFrequencyEnd")
        Me.lblFrequencyEnd.Name = "lblFrequencyEnd"
        '
        'lblFrequencyEndUnit
        '
        resources.ApplyResources(Me.lblFrequencyEndUnit, "lblFrequencyEndUnit")
        Me.lblFrequencyEndUnit.Name = "lblFrequencyEndUnit"
        '
        'txtFrequencyEnd
        '
        resources.ApplyResources(Me.txtFrequencyEnd, "txtFrequencyEnd")
        Me.txtFrequencyEnd.Name = "txtFrequencyEnd"
        Me.txtFrequencyEnd.Tag = "FrequencyEnd"
        '
        'txtFrequencyStart
        '
        resources.ApplyResources(Me.txtFrequencyStart, "txtFrequencyStart")
        Me.txtFrequencyStart.Name = "txtFrequencyStart"
        Me.txtFrequencyStart.Tag = "FrequencyStart"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.pnlBodePlot, 0, 0)
        Me.TableLayoutPanel9.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'pnlBodePlot
        '
        Me.pnlBodePlot.Controls.Add(Me.btnBPStart)
        Me.pnlBodePlot.Controls.Add(Me.btnBPCancel)
        resources.ApplyResources(Me.pnlBodePlot, "pnlBodePlot")
        Me.pnlBodePlot.Name = "pnlBodePlot"
        '
        'btnBPStart
        '
        resources.ApplyResources(Me.btnBPStart, "btnBPStart")
        Me.btnBPStart.ForeColor = System.Drawing.Color.Black
        Me.btnBPStart.Name = "btnBPStart"
        Me.btnBPStart.Tag = "BPStart"
        Me.btnBPStart.UseVisualStyleBackColor = True
        '
        'btnBPCancel
        '
        resources.ApplyResources(Me.btnBPCancel, "btnBPCancel")
        Me.btnBPCancel.ForeColor = System.Drawing.Color.Black
        Me.btnBPCancel.Name = "btnBPCancel"
        Me.btnBPCancel.Tag = "BPCancel"
        Me.btnBPCancel.UseVisualStyleBackColor = True
        '
        'tpTimeResponse
        '
        Me.tpTimeResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpTimeResponse.Controls.Add(Me.pbTrace)
        Me.tpTimeResponse.Controls.Add(Me.tlpTrace)
        Me.tpTimeResponse.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.tpTimeResponse, "tpTimeResponse")
        Me.tpTimeResponse.Name = "tpTimeResponse"
        '
        'pbTrace
        '
        Me.pbTrace.BackColor = System.Drawing.Color.DimGray
        Me.pbTrace.ColorBackGround = System.Drawing.Color.Gray
        Me.pbTrace.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbTrace.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbTrace.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbTrace, "pbTrace")
        Me.pbTrace.ForeColor = System.Drawing.Color.White
        Me.pbTrace.Name = "pbTrace"
        Me.pbTrace.Position = 0
        Me.pbTrace.PositionMax = 100
        Me.pbTrace.PositionMin = 0
        Me.pbTrace.SteepDistance = CType(0, Byte)
        Me.pbTrace.SteepWidth = CType(1, Byte)
        Me.pbTrace.TextShadow = False
        '
        'tlpTrace
        '
        resources.ApplyResources(Me.tlpTrace, "tlpTrace")
        Me.tlpTrace.Controls.Add(Me.pnlTrace, 0, 0)
        Me.tlpTrace.ForeColor = System.Drawing.Color.White
        Me.tlpTrace.Name = "tlpTrace"
        '
        'pnlTrace
        '
        Me.pnlTrace.Controls.Add(Me.btnTraceStart)
        Me.pnlTrace.Controls.Add(Me.btnTraceCancel)
        resources.ApplyResources(Me.pnlTrace, "pnlTrace")
        Me.pnlTrace.Name = "pnlTrace"
        '
        'btnTraceStart
        '
        resources.ApplyResources(Me.btnTraceStart, "btnTraceStart")
        Me.btnTraceStart.ForeColor = System.Drawing.Color.Black
        Me.btnTraceStart.Name = "btnTraceStart"
        Me.btnTraceStart.Tag = "TraceStart"
        Me.btnTraceStart.UseVisualStyleBackColor = True
        '
        'btnTraceCancel
        '
        resources.ApplyResources(Me.btnTraceCancel, "btnTraceCancel")
        Me.btnTraceCancel.ForeColor = System.Drawing.Color.Black
        Me.btnTraceCancel.Name = "btnTraceCancel"
        Me.btnTraceCancel.Tag = "TraceCancel"
        Me.btnTraceCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblTRVelocityLimit, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTRVelocityLimitUnit, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblWaveType, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbbWaveType, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFrequencyUnit, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFrequency, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFrequency, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTRVelocityLimit, 1, 1)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblTRVelocityLimit
        '
        resources.ApplyResources(Me.lblTRVelocityLimit, "lblTRVelocityLimit")
        Me.lblTRVelocityLimit.Name = "lblTRVelocityLimit"
        '
        'lblTRVelocityLimitUnit
        '
        resources.ApplyResources(Me.lblTRVelocityLimitUnit, "lblTRVelocityLimitUnit")
        Me.lblTRVelocityLimitUnit.Name = "lblTRVelocityLimitUnit"
        '
        'lblWaveType
        '
        resources.ApplyResources(Me.lblWaveType, "lblWaveType")
        Me.lblWaveType.Name = "lblWaveType"
        '
        'cbbWaveType
        '
        resources.ApplyResources(Me.cbbWaveType, "cbbWaveType")
        Me.cbbWaveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbWaveType.FormattingEnabled = True
        Me.cbbWaveType.Items.AddRange(New Object() {resources.GetString("cbbWaveType.Items"), resources.GetString("cbbWaveType.Items1"), resources.GetString("cbbWaveType.Items2")})
        Me.cbbWaveType.Name = "cbbWaveType"
        '
        'lblFrequencyUnit
        '
        resources.ApplyResources(Me.lblFrequencyUnit, "lblFrequencyUnit")
        Me.lblFrequencyUnit.Name = "lblFrequencyUnit"
        '
        'lblFrequency
        '
        resources.ApplyResources(Me.lblFrequency, "lblFrequency")
        Me.lblFrequency.Name = "lblFrequency"
        '
        'txtFrequency
        '
        resources.ApplyResources(Me.txtFrequency, "txtFrequency")
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Tag = "Frequency"
        '
        'txtTRVelocityLimit
        '
        resources.ApplyResources(Me.txtTRVelocityLimit, "txtTRVelocityLimit")
        Me.txtTRVelocityLimit.Name = "txtTRVelocityLimit"
        Me.txtTRVelocityLimit.Tag = "VelocityLimit"
        '
        'tlpTimeResponse
        '
        Me.tlpTimeResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tlpTimeResponse, "tlpTimeResponse")
        Me.tlpTimeResponse.Controls.Add(Me.tlpTRControl, 0, 0)
        Me.tlpTimeResponse.Controls.Add(Me.Chart3, 0, 1)
        Me.tlpTimeResponse.Name = "tlpTimeResponse"
        '
        'tlpTRControl
        '
        resources.ApplyResources(Me.tlpTRControl, "tlpTRControl")
        Me.tlpTRControl.Controls.Add(Me.chkShowPreValue, 0, 0)
        Me.tlpTRControl.Controls.Add(Me.btnSaveTrace, 0, 0)
        Me.tlpTRControl.Controls.Add(Me.btnTRzoomReset, 0, 0)
        Me.tlpTRControl.Name = "tlpTRControl"
        '
        'chkShowPreValue
        '
        resources.ApplyResources(Me.chkShowPreValue, "chkShowPreValue")
        Me.chkShowPreValue.BackColor = System.Drawing.Color.Transparent
        Me.chkShowPreValue.ForeColor = System.Drawing.Color.White
        Me.chkShowPreValue.Name = "chkShowPreValue"
        Me.chkShowPreValue.UseVisualStyleBackColor = False
        '
        'btnSaveTrace
        '
        resources.ApplyResources(Me.btnSaveTrace, "btnSaveTrace")
        Me.btnSaveTrace.Name = "btnSaveTrace"
        Me.btnSaveTrace.UseVisualStyleBackColor = True
        '
        'btnTRzoomReset
        '
        resources.ApplyResources(Me.btnTRzoomReset, "btnTRzoomReset")
        Me.btnTRzoomReset.Name = "btnTRzoomReset"
        Me.btnTRzoomReset.UseVisualStyleBackColor = True
        '
        'Chart3
        '
        Me.Chart3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisX.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.Minimum = 0R
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea3.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.ScaleView.Zoomable = False
        ChartArea3.AxisX.Title = "(ms)"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisY.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisY.ScaleView.Zoomable = False
        ChartArea3.AxisY.Title = "(cnt/s)"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.CursorX.IsUserSelectionEnabled = True
        ChartArea3.CursorY.IsUserSelectionEnabled = True
        ChartArea3.IsSameFontSizeForAllAxes = True
        ChartArea3.Name = "ChartArea1"
        ChartArea4.AlignWithChartArea = "ChartArea1"
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisX.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.Minimum = 0R
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea4.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisX.ScaleView.Zoomable = False
        ChartArea4.AxisX.Title = "(ms)"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisY.ScaleView.Zoomable = False
        ChartArea4.AxisY.Title = "(A)"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.CursorX.IsUserSelectionEnabled = True
        ChartArea4.CursorY.IsUserSelectionEnabled = True
        ChartArea4.Name = "ChartArea2"
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Me.Chart3.ChartAreas.Add(ChartArea4)
        resources.ApplyResources(Me.Chart3, "Chart3")
        Legend3.BackColor = System.Drawing.Color.Transparent
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend3.Font = New System.Drawing.Font("Verdana", 8.0!)
        Legend3.ForeColor = System.Drawing.Color.White
        Legend3.IsDockedInsideChartArea = False
        Legend3.IsEquallySpacedItems = True
        Legend3.IsTextAutoFit = False
        Legend3.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend3.Name = "Legend1"
        Legend3.TitleAlignment = System.Drawing.StringAlignment.Near
        Legend4.BackColor = System.Drawing.Color.Transparent
        Legend4.DockedToChartArea = "ChartArea2"
        Legend4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend4.Font = New System.Drawing.Font("Verdana", 8.0!)
        Legend4.ForeColor = System.Drawing.Color.White
        Legend4.IsDockedInsideChartArea = False
        Legend4.IsTextAutoFit = False
        Legend4.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend4.Name = "Legend2"
        Me.Chart3.Legends.Add(Legend3)
        Me.Chart3.Legends.Add(Legend4)
        Me.Chart3.Name = "Chart3"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.FromArgb(255, 192, 192)
        Series5.Legend = "Legend1"
        Series5.Name = "PreVelFdb"
        Series6.ChartArea = "ChartArea2"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Magenta
        Series6.Legend = "Legend2"
        Series6.Name = "PreIqFdb"
        Series7.BorderWidth = 3
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Lime
        Series7.Legend = "Legend1"
        Series7.Name = "VelDmd"
        Series8.BackSecondaryColor = System.Drawing.Color.White
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Red
        Series8.Legend = "Legend1"
        Series8.Name = "VelFdb"
        Series8.ShadowColor = System.Drawing.Color.DimGray
        Series9.ChartArea = "ChartArea2"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Color = System.Drawing.Color.Yellow
        Series9.Legend = "Legend2"
        Series9.Name = "IqFdb"
        Me.Chart3.Series.Add(Series5)
        Me.Chart3.Series.Add(Series6)
        Me.Chart3.Series.Add(Series7)
        Me.Chart3.Series.Add(Series8)
        Me.Chart3.Series.Add(Series9)
        '
        'tlpFrequencyResponse
        '
        Me.tlpFrequencyResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tlpFrequencyResponse, "tlpFrequencyResponse")
        Me.tlpFrequencyResponse.Controls.Add(Me.tlpFRControl, 0, 0)
        Me.tlpFrequencyResponse.Controls.Add(Me.Chart2, 0, 2)
        Me.tlpFrequencyResponse.Controls.Add(Me.Chart1, 0, 1)
        Me.tlpFrequencyResponse.Name = "tlpFrequencyResponse"
        '
        'tlpFRControl
        '
        resources.ApplyResources(Me.tlpFRControl, "tlpFRControl")
        Me.tlpFRControl.Controls.Add(Me.btnSaveBodePlot, 2, 0)
        Me.tlpFRControl.Controls.Add(Me.btnFRzoomReset, 1, 0)
        Me.tlpFRControl.Controls.Add(Me.btnZoomMode, 0, 0)
        Me.tlpFRControl.Name = "tlpFRControl"
        '
        'btnSaveBodePlot
        '
        resources.ApplyResources(Me.btnSaveBodePlot, "btnSaveBodePlot")
        Me.btnSaveBodePlot.Name = "btnSaveBodePlot"
        Me.btnSaveBodePlot.UseVisualStyleBackColor = True
        '
        'btnFRzoomReset
        '
        resources.ApplyResources(Me.btnFRzoomReset, "btnFRzoomReset")
        Me.btnFRzoomReset.Name = "btnFRzoomReset"
        Me.btnFRzoomReset.UseVisualStyleBackColor = True
        '
        'btnZoomMode
        '
        resources.ApplyResources(Me.btnZoomMode, "btnZoomMode")
        Me.btnZoomMode.Name = "btnZoomMode"
        Me.btnZoomMode.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        HorizontalLineAnnotation1.AxisXName = "ChartArea1\rX"
        HorizontalLineAnnotation1.ClipToChartArea = "ChartArea1"
        HorizontalLineAnnotation1.IsInfinitive = True
        HorizontalLineAnnotation1.LineColor = System.Drawing.Color.LightBlue
        HorizontalLineAnnotation1.Name = "HorizontalLineAnnotation1"
        HorizontalLineAnnotation1.Visible = False
        HorizontalLineAnnotation1.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation1.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation1.ClipToChartArea = "ChartArea1"
        VerticalLineAnnotation1.IsInfinitive = True
        VerticalLineAnnotation1.LineColor = System.Drawing.Color.LightBlue
        VerticalLineAnnotation1.Name = "VerticalLineAnnotation1"
        VerticalLineAnnotation1.Visible = False
        VerticalLineAnnotation1.YAxisName = "ChartArea1\rY"
        TextAnnotation1.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation1.AnchorAlignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation1.AxisXName = "ChartArea1\rX"
        TextAnnotation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        TextAnnotation1.ForeColor = System.Drawing.Color.LightBlue
        TextAnnotation1.Name = "TextAnnotation1"
        TextAnnotation1.Text = "TextAnnotation1"
        TextAnnotation1.Visible = False
        TextAnnotation1.YAxisName = "ChartArea1\rY"
        Me.Chart2.Annotations.Add(HorizontalLineAnnotation1)
        Me.Chart2.Annotations.Add(VerticalLineAnnotation1)
        Me.Chart2.Annotations.Add(TextAnnotation1)
        Me.Chart2.BackColor = System.Drawing.Color.DimGray
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.Interval = 1R
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX.MajorTickMark.Interval = 0R
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.Interval = 1R
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.MinorTickMark.Interval = 1R
        ChartArea2.AxisX.MinorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.ScaleView.Zoomable = False
        ChartArea2.AxisX.Title = "Frequency [Hz]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.Interval = 45R
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.Interval = 45R
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea2.AxisY.MajorTickMark.Interval = 45R
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.Maximum = 45R
        ChartArea2.AxisY.Minimum = -180R
        ChartArea2.AxisY.MinorTickMark.Enabled = True
        ChartArea2.AxisY.MinorTickMark.Interval = 15R
        ChartArea2.AxisY.MinorTickMark.Size = 0.5!
        ChartArea2.AxisY.ScaleView.Zoomable = False
        ChartArea2.AxisY.Title = "Phase [degree]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.Black
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.CursorY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 76.68645!
        ChartArea2.InnerPlotPosition.Width = 88.44285!
        ChartArea2.InnerPlotPosition.X = 10.32186!
        ChartArea2.InnerPlotPosition.Y = 4.2!
        ChartArea2.IsSameFontSizeForAllAxes = True
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        resources.ApplyResources(Me.Chart2, "Chart2")
        Me.Chart2.Name = "Chart2"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.FromArgb(0, 192, 192)
        Series1.Name = "PrePhase"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Color = System.Drawing.Color.Yellow
        Series2.Name = "Phase"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Lime
        Series3.Name = "Simulator"
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Series.Add(Series3)
        '
        'Chart1
        '
        HorizontalLineAnnotation2.AxisXName = "ChartArea1\rX"
        HorizontalLineAnnotation2.ClipToChartArea = "ChartArea1"
        HorizontalLineAnnotation2.IsInfinitive = True
        HorizontalLineAnnotation2.LineColor = System.Drawing.Color.Red
        HorizontalLineAnnotation2.Name = "HorizontalLineAnnotation1"
        HorizontalLineAnnotation2.Visible = False
        HorizontalLineAnnotation2.Y = -3R
        HorizontalLineAnnotation2.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation2.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation2.ClipToChartArea = "ChartArea1"
        VerticalLineAnnotation2.IsInfinitive = True
        VerticalLineAnnotation2.LineColor = System.Drawing.Color.Red
        VerticalLineAnnotation2.Name = "VerticalLineAnnotation1"
        VerticalLineAnnotation2.Visible = False
        VerticalLineAnnotation2.X = 5.5R
        VerticalLineAnnotation2.Y = -3R
        VerticalLineAnnotation2.YAxisName = "ChartArea1\rY"
        TextAnnotation2.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation2.AnchorAlignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation2.AxisXName = "ChartArea1\rX"
        TextAnnotation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        TextAnnotation2.ForeColor = System.Drawing.Color.Red
        TextAnnotation2.IsSizeAlwaysRelative = False
        TextAnnotation2.Name = "TextAnnotation1"
        TextAnnotation2.Text = "TextAnnotation1"
        TextAnnotation2.Visible = False
        TextAnnotation2.YAxisName = "ChartArea1\rY"
        TextAnnotation3.Alignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation3.AnchorAlignment = System.Drawing.ContentAlignment.MiddleLeft
        TextAnnotation3.AxisXName = "ChartArea1\rX"
        TextAnnotation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        TextAnnotation3.ForeColor = System.Drawing.Color.LightBlue
        TextAnnotation3.Name = "TextAnnotation2"
        TextAnnotation3.Text = "TextAnnotation2"
        TextAnnotation3.Visible = False
        TextAnnotation3.YAxisName = "ChartArea1\rY"
        HorizontalLineAnnotation3.AxisXName = "ChartArea1\rX"
        HorizontalLineAnnotation3.ClipToChartArea = "ChartArea1"
        HorizontalLineAnnotation3.IsInfinitive = True
        HorizontalLineAnnotation3.LineColor = System.Drawing.Color.LightBlue
        HorizontalLineAnnotation3.Name = "HorizontalLineAnnotation2"
        HorizontalLineAnnotation3.Visible = False
        HorizontalLineAnnotation3.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation3.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation3.ClipToChartArea = "ChartArea1"
        VerticalLineAnnotation3.IsInfinitive = True
        VerticalLineAnnotation3.LineColor = System.Drawing.Color.LightBlue
        VerticalLineAnnotation3.Name = "VerticalLineAnnotation2"
        VerticalLineAnnotation3.Visible = False
        VerticalLineAnnotation3.YAxisName = "ChartArea1\rY"
        Me.Chart1.Annotations.Add(HorizontalLineAnnotation2)
        Me.Chart1.Annotations.Add(VerticalLineAnnotation2)
        Me.Chart1.Annotations.Add(TextAnnotation2)
        Me.Chart1.Annotations.Add(TextAnnotation3)
        Me.Chart1.Annotations.Add(HorizontalLineAnnotation3)
        Me.Chart1.Annotations.Add(VerticalLineAnnotation3)
        Me.Chart1.BackColor = System.Drawing.Color.DimGray
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.Interval = 1R
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.MajorTickMark.Interval = 0R
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 1R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.MinorTickMark.Interval = 1R
        ChartArea1.AxisX.MinorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.AxisX.Title = "Frequency [Hz]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.ScaleView.Zoomable = False
        ChartArea1.AxisY.Title = "Gain [dB]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 76.68645!
        ChartArea1.InnerPlotPosition.Width = 88.44285!
        ChartArea1.InnerPlotPosition.X = 10.32186!
        ChartArea1.InnerPlotPosition.Y = 4.2!
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.Chart1, "Chart1")
        Me.Chart1.Name = "Chart1"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.FromArgb(0, 192, 192)
        Series4.Name = "PreGain"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Color = System.Drawing.Color.Yellow
        Series10.Name = "Gain"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.Lime
        Series11.Enabled = False
        Series11.Name = "Simulator"
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series10)
        Me.Chart1.Series.Add(Series11)
        '
        'btnCollapseR
        '
        Me.btnCollapseR.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.btnCollapseR, "btnCollapseR")
        Me.btnCollapseR.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCollapseR.Name = "btnCollapseR"
        Me.btnCollapseR.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomResetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ZoomResetToolStripMenuItem
        '
        resources.ApplyResources(Me.ZoomResetToolStripMenuItem, "ZoomResetToolStripMenuItem")
        Me.ZoomResetToolStripMenuItem.Name = "ZoomResetToolStripMenuItem"
        '
        'TuneVelocity
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TuneVelocity"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tcTop.ResumeLayout(False)
        Me.tpVelocityLoopGain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.tpAutoCalculate.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        CType(Me.tbAutoCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tpFilter.ResumeLayout(False)
        Me.tpFilter.PerformLayout()
        Me.tlpFilterDepth.ResumeLayout(False)
        Me.tlpFilterDepth.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tpAdvanced.ResumeLayout(False)
        Me.tpAdvanced.PerformLayout()
        Me.tcBottom.ResumeLayout(False)
        Me.tpAutoTune.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.tbAutoTune, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.pnlAutoTune.ResumeLayout(False)
        Me.tpFrequencyResponse.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.tbSampleCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.pnlBodePlot.ResumeLayout(False)
        Me.tpTimeResponse.ResumeLayout(False)
        Me.tlpTrace.ResumeLayout(False)
        Me.pnlTrace.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpTimeResponse.ResumeLayout(False)
        Me.tlpTRControl.ResumeLayout(False)
        Me.tlpTRControl.PerformLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpFrequencyResponse.ResumeLayout(False)
        Me.tlpFRControl.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
