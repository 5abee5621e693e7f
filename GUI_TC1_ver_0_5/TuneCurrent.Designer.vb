Partial Class TuneCurrent
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TuneCurrent))
        Dim HorizontalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation1 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation1 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim HorizontalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation2 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim TextAnnotation2 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim TextAnnotation3 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim HorizontalLineAnnotation3 As System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.HorizontalLineAnnotation()
        Dim VerticalLineAnnotation3 As System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation = New System.Windows.Forms.DataVisualization.Charting.VerticalLineAnnotation()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.spc = New System.Windows.Forms.SplitContainer()
        Me.tcBottom = New CSharpWin.TabControlEx()
        Me.tpAT = New System.Windows.Forms.TabPage()
        Me.pnlPhaseBalance = New System.Windows.Forms.Panel()
        Me.lblPhaseBalanceTitle = New System.Windows.Forms.Label()
        Me.lblPhaseResistanceTitle = New System.Windows.Forms.Label()
        Me.lblResistanceU = New System.Windows.Forms.Label()
        Me.lblPhaseBalanceResult = New System.Windows.Forms.Label()
        Me.lblResistanceV = New System.Windows.Forms.Label()
        Me.lblResistanceW = New System.Windows.Forms.Label()
        Me.pbAT = New Framework.Controls.XpProgressBar()
        Me.tlpAT = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlAT = New System.Windows.Forms.Panel()
        Me.btnStartTune = New System.Windows.Forms.Button()
        Me.btnCancelTune = New System.Windows.Forms.Button()
        Me.flpAT = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblATTC = New System.Windows.Forms.Label()
        Me.lblATCC = New System.Windows.Forms.Label()
        Me.txtATTC = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtATFE = New System.Windows.Forms.TextBox()
        Me.txtATFS = New System.Windows.Forms.TextBox()
        Me.lblATFS = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblATFE = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStable = New System.Windows.Forms.Label()
        Me.tbAT = New System.Windows.Forms.TrackBar()
        Me.lblFast = New System.Windows.Forms.Label()
        Me.tpFR = New System.Windows.Forms.TabPage()
        Me.pbFR = New Framework.Controls.XpProgressBar()
        Me.tlpFR = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlFR = New System.Windows.Forms.Panel()
        Me.btnStartBodePlot = New System.Windows.Forms.Button()
        Me.btnCancelBodePlot = New System.Windows.Forms.Button()
        Me.flpFR = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFRTC = New System.Windows.Forms.Label()
        Me.lblFRCC = New System.Windows.Forms.Label()
        Me.txtFRTC = New System.Windows.Forms.TextBox()
        Me.chkOPflag = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFRFS = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblFRFE = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFRFE = New System.Windows.Forms.TextBox()
        Me.txtFRFS = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSC = New System.Windows.Forms.Label()
        Me.txtFRSC = New System.Windows.Forms.TextBox()
        Me.tbFR = New System.Windows.Forms.TrackBar()
        Me.tpTR = New System.Windows.Forms.TabPage()
        Me.pbTR = New Framework.Controls.XpProgressBar()
        Me.tlpTR = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTR = New System.Windows.Forms.Panel()
        Me.btnStartTrace = New System.Windows.Forms.Button()
        Me.btnCancelTrace = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbbWaveType = New System.Windows.Forms.ComboBox()
        Me.lblWaveType = New System.Windows.Forms.Label()
        Me.flpTR = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTRTC = New System.Windows.Forms.Label()
        Me.lblTRCC = New System.Windows.Forms.Label()
        Me.txtTRTC = New System.Windows.Forms.TextBox()
        Me.tlpTRFrequency = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTRFrequency = New System.Windows.Forms.Label()
        Me.lblTRHz = New System.Windows.Forms.Label()
        Me.txtTRFrequency = New System.Windows.Forms.TextBox()
        Me.tcTop = New CSharpWin.TabControlEx()
        Me.tpCurrentLoop = New System.Windows.Forms.TabPage()
        Me.lblCF = New System.Windows.Forms.Label()
        Me.lblCurKp = New System.Windows.Forms.Label()
        Me.lblCurKpRFF = New System.Windows.Forms.Label()
        Me.txtCurKpRFF = New System.Windows.Forms.TextBox()
        Me.txtCurKp = New System.Windows.Forms.TextBox()
        Me.txtCurKi = New System.Windows.Forms.TextBox()
        Me.lblCurKi = New System.Windows.Forms.Label()
        Me.tpAdvancedOption = New System.Windows.Forms.TabPage()
        Me.tlpNLfactor = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNLfactor = New System.Windows.Forms.Label()
        Me.lblNLfactorUnit = New System.Windows.Forms.Label()
        Me.txtNLfactor = New System.Windows.Forms.TextBox()
        Me.tlpDeadTimeComp = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDeadTimeMag = New System.Windows.Forms.Label()
        Me.lblDeadTimeMagUnit = New System.Windows.Forms.Label()
        Me.lblDeadTimeThrld = New System.Windows.Forms.Label()
        Me.lblDeadTimeShrldUnit = New System.Windows.Forms.Label()
        Me.txtDeadTimeMag = New System.Windows.Forms.TextBox()
        Me.txtDeadTimeThrld = New System.Windows.Forms.TextBox()
        Me.tlpAdvancedOption = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIFdbLPFCoeff = New System.Windows.Forms.Label()
        Me.lblVDCLPFCoeff = New System.Windows.Forms.Label()
        Me.lblVIn0LPFCoeff = New System.Windows.Forms.Label()
        Me.lblVIn0Offset = New System.Windows.Forms.Label()
        Me.lblVIn1LPFCoeff = New System.Windows.Forms.Label()
        Me.lblVIn1Offset = New System.Windows.Forms.Label()
        Me.txtIFdbLPFCoeff = New System.Windows.Forms.TextBox()
        Me.txtVDCLPFCoeff = New System.Windows.Forms.TextBox()
        Me.txtVIn0LPFCoeff = New System.Windows.Forms.TextBox()
        Me.txtVIn0Offset = New System.Windows.Forms.TextBox()
        Me.txtVIn1LPFCoeff = New System.Windows.Forms.TextBox()
        Me.txtVIn1Offset = New System.Windows.Forms.TextBox()
        Me.chkDTC = New System.Windows.Forms.CheckBox()
        Me.btnCollapseToLeft = New System.Windows.Forms.Button()
        Me.tlpFrequencyResponse = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpFRcontrol = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSaveBodePlot = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnZoom = New System.Windows.Forms.Button()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpTimeResponse = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTRcontrol = New System.Windows.Forms.TableLayoutPanel()
        Me.chkShowPreValue = New System.Windows.Forms.CheckBox()
        Me.btnSaveTrace = New System.Windows.Forms.Button()
        Me.btnZoomReset = New System.Windows.Forms.Button()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnCollapseToRight = New System.Windows.Forms.Button()
        CType(Me.spc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spc.Panel1.SuspendLayout()
        Me.spc.Panel2.SuspendLayout()
        Me.spc.SuspendLayout()
        Me.tcBottom.SuspendLayout()
        Me.tpAT.SuspendLayout()
        Me.pnlPhaseBalance.SuspendLayout()
        Me.tlpAT.SuspendLayout()
        Me.pnlAT.SuspendLayout()
        Me.flpAT.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.tbAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFR.SuspendLayout()
        Me.tlpFR.SuspendLayout()
        Me.pnlFR.SuspendLayout()
        Me.flpFR.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.tbFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpTR.SuspendLayout()
        Me.tlpTR.SuspendLayout()
        Me.pnlTR.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.flpTR.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.tlpTRFrequency.SuspendLayout()
        Me.tcTop.SuspendLayout()
        Me.tpCurrentLoop.SuspendLayout()
        Me.tpAdvancedOption.SuspendLayout()
        Me.tlpNLfactor.SuspendLayout()
        Me.tlpDeadTimeComp.SuspendLayout()
        Me.tlpAdvancedOption.SuspendLayout()
        Me.tlpFrequencyResponse.SuspendLayout()
        Me.tlpFRcontrol.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTimeResponse.SuspendLayout()
        Me.tlpTRcontrol.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spc
        '
        Me.spc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.spc, "spc")
        Me.spc.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spc.Name = "spc"
        '
        'spc.Panel1
        '
        Me.spc.Panel1.Controls.Add(Me.tcBottom)
        Me.spc.Panel1.Controls.Add(Me.tcTop)
        Me.spc.Panel1.Controls.Add(Me.btnCollapseToLeft)
        resources.ApplyResources(Me.spc.Panel1, "spc.Panel1")
        '
        'spc.Panel2
        '
        Me.spc.Panel2.Controls.Add(Me.tlpFrequencyResponse)
        Me.spc.Panel2.Controls.Add(Me.tlpTimeResponse)
        Me.spc.Panel2.Controls.Add(Me.btnCollapseToRight)
        resources.ApplyResources(Me.spc.Panel2, "spc.Panel2")
        '
        'tcBottom
        '
        Me.tcBottom.ArrowColor = System.Drawing.Color.DimGray
        Me.tcBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcBottom.BaseColor = System.Drawing.Color.LightGray
        Me.tcBottom.BorderColor = System.Drawing.Color.White
        Me.tcBottom.Controls.Add(Me.tpAT)
        Me.tcBottom.Controls.Add(Me.tpFR)
        Me.tcBottom.Controls.Add(Me.tpTR)
        resources.ApplyResources(Me.tcBottom, "tcBottom")
        Me.tcBottom.Name = "tcBottom"
        Me.tcBottom.SelectedIndex = 0
        '
        'tpAT
        '
        Me.tpAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAT.Controls.Add(Me.pnlPhaseBalance)
        Me.tpAT.Controls.Add(Me.pbAT)
        Me.tpAT.Controls.Add(Me.tlpAT)
        Me.tpAT.Controls.Add(Me.flpAT)
        Me.tpAT.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.tpAT, "tpAT")
        Me.tpAT.Name = "tpAT"
        '
        'pnlPhaseBalance
        '
        Me.pnlPhaseBalance.Controls.Add(Me.lblPhaseBalanceTitle)
        Me.pnlPhaseBalance.Controls.Add(Me.lblPhaseResistanceTitle)
        Me.pnlPhaseBalance.Controls.Add(Me.lblResistanceU)
        Me.pnlPhaseBalance.Controls.Add(Me.lblPhaseBalanceResult)
        Me.pnlPhaseBalance.Controls.Add(Me.lblResistanceV)
        Me.pnlPhaseBalance.Controls.Add(Me.lblResistanceW)
        resources.ApplyResources(Me.pnlPhaseBalance, "pnlPhaseBalance")
        Me.pnlPhaseBalance.Name = "pnlPhaseBalance"
        '
        'lblPhaseBalanceTitle
        '
        resources.ApplyResources(Me.lblPhaseBalanceTitle, "lblPhaseBalanceTitle")
        Me.lblPhaseBalanceTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblPhaseBalanceTitle.ForeColor = System.Drawing.Color.White
        Me.lblPhaseBalanceTitle.Name = "lblPhaseBalanceTitle"
        '
        'lblPhaseResistanceTitle
        '
        resources.ApplyResources(Me.lblPhaseResistanceTitle, "lblPhaseResistanceTitle")
        Me.lblPhaseResistanceTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblPhaseResistanceTitle.ForeColor = System.Drawing.Color.White
        Me.lblPhaseResistanceTitle.Name = "lblPhaseResistanceTitle"
        '
        'lblResistanceU
        '
        resources.ApplyResources(Me.lblResistanceU, "lblResistanceU")
        Me.lblResistanceU.BackColor = System.Drawing.Color.Transparent
        Me.lblResistanceU.ForeColor = System.Drawing.Color.White
        Me.lblResistanceU.Name = "lblResistanceU"
        '
        'lblPhaseBalanceResult
        '
        resources.ApplyResources(Me.lblPhaseBalanceResult, "lblPhaseBalanceResult")
        Me.lblPhaseBalanceResult.BackColor = System.Drawing.Color.Transparent
        Me.lblPhaseBalanceResult.ForeColor = System.Drawing.Color.White
        Me.lblPhaseBalanceResult.Name = "lblPhaseBalanceResult"
        '
        'lblResistanceV
        '
        resources.ApplyResources(Me.lblResistanceV, "lblResistanceV")
        Me.lblResistanceV.BackColor = System.Drawing.Color.Transparent
        Me.lblResistanceV.ForeColor = System.Drawing.Color.White
        Me.lblResistanceV.Name = "lblResistanceV"
        '
        'lblResistanceW
        '
        resources.ApplyResources(Me.lblResistanceW, "lblResistanceW")
        Me.lblResistanceW.BackColor = System.Drawing.Color.Transparent
        Me.lblResistanceW.ForeColor = System.Drawing.Color.White
        Me.lblResistanceW.Name = "lblResistanceW"
        '
        'pbAT
        '
        Me.pbAT.BackColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.pbAT, "pbAT")
        Me.pbAT.ColorBackGround = System.Drawing.Color.Gray
        Me.pbAT.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbAT.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbAT.ColorText = System.Drawing.Color.White
        Me.pbAT.ForeColor = System.Drawing.Color.White
        Me.pbAT.Name = "pbAT"
        Me.pbAT.Position = 0
        Me.pbAT.PositionMax = 100
        Me.pbAT.PositionMin = 0
        Me.pbAT.SteepDistance = CType(0, Byte)
        Me.pbAT.SteepWidth = CType(1, Byte)
        Me.pbAT.TextShadow = False
        '
        'tlpAT
        '
        resources.ApplyResources(Me.tlpAT, "tlpAT")
        Me.tlpAT.Controls.Add(Me.pnlAT, 0, 0)
        Me.tlpAT.ForeColor = System.Drawing.Color.White
        Me.tlpAT.Name = "tlpAT"
        '
        'pnlAT
        '
        resources.ApplyResources(Me.pnlAT, "pnlAT")
        Me.pnlAT.Controls.Add(Me.btnStartTune)
        Me.pnlAT.Controls.Add(Me.btnCancelTune)
        Me.pnlAT.Name = "pnlAT"
        '
        'btnStartTune
        '
        resources.ApplyResources(Me.btnStartTune, "btnStartTune")
        Me.btnStartTune.ForeColor = System.Drawing.Color.Black
        Me.btnStartTune.Name = "btnStartTune"
        Me.btnStartTune.Tag = "ATStart"
        Me.btnStartTune.UseVisualStyleBackColor = True
        '
        'btnCancelTune
        '
        resources.ApplyResources(Me.btnCancelTune, "btnCancelTune")
        Me.btnCancelTune.ForeColor = System.Drawing.Color.Black
        Me.btnCancelTune.Name = "btnCancelTune"
        Me.btnCancelTune.UseVisualStyleBackColor = True
        '
        'flpAT
        '
        Me.flpAT.Controls.Add(Me.TableLayoutPanel1)
        Me.flpAT.Controls.Add(Me.TableLayoutPanel2)
        Me.flpAT.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.flpAT, "flpAT")
        Me.flpAT.Name = "flpAT"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblATTC, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblATCC, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtATTC, 1, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblATTC
        '
        resources.ApplyResources(Me.lblATTC, "lblATTC")
        Me.lblATTC.Name = "lblATTC"
        '
        'lblATCC
        '
        resources.ApplyResources(Me.lblATCC, "lblATCC")
        Me.lblATCC.Name = "lblATCC"
        '
        'txtATTC
        '
        Me.txtATTC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtATTC, "txtATTC")
        Me.txtATTC.Name = "txtATTC"
        Me.txtATTC.Tag = "0"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.txtATFE, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtATFS, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblATFS, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblATFE, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 5, 0)
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'txtATFE
        '
        Me.txtATFE.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtATFE, "txtATFE")
        Me.txtATFE.Name = "txtATFE"
        Me.txtATFE.Tag = "1"
        '
        'txtATFS
        '
        Me.txtATFS.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtATFS, "txtATFS")
        Me.txtATFS.Name = "txtATFS"
        Me.txtATFS.Tag = "1"
        '
        'lblATFS
        '
        resources.ApplyResources(Me.lblATFS, "lblATFS")
        Me.lblATFS.Name = "lblATFS"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblATFE
        '
        resources.ApplyResources(Me.lblATFE, "lblATFE")
        Me.lblATFE.Name = "lblATFE"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.lblStable, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tbAT, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblFast, 2, 0)
        Me.TableLayoutPanel5.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'lblStable
        '
        resources.ApplyResources(Me.lblStable, "lblStable")
        Me.lblStable.ForeColor = System.Drawing.Color.White
        Me.lblStable.Name = "lblStable"
        '
        'tbAT
        '
        resources.ApplyResources(Me.tbAT, "tbAT")
        Me.tbAT.Maximum = 100
        Me.tbAT.Name = "tbAT"
        Me.tbAT.SmallChange = 2
        Me.tbAT.TickFrequency = 10
        Me.tbAT.Value = 50
        '
        'lblFast
        '
        resources.ApplyResources(Me.lblFast, "lblFast")
        Me.lblFast.ForeColor = System.Drawing.Color.White
        Me.lblFast.Name = "lblFast"
        '
        'tpFR
        '
        Me.tpFR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpFR.Controls.Add(Me.pbFR)
        Me.tpFR.Controls.Add(Me.tlpFR)
        Me.tpFR.Controls.Add(Me.flpFR)
        resources.ApplyResources(Me.tpFR, "tpFR")
        Me.tpFR.Name = "tpFR"
        '
        'pbFR
        '
        Me.pbFR.BackColor = System.Drawing.Color.DimGray
        Me.pbFR.ColorBackGround = System.Drawing.Color.Gray
        Me.pbFR.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbFR.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbFR.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbFR, "pbFR")
        Me.pbFR.ForeColor = System.Drawing.Color.White
        Me.pbFR.Name = "pbFR"
        Me.pbFR.Position = 0
        Me.pbFR.PositionMax = 200
        Me.pbFR.PositionMin = 0
        Me.pbFR.SteepDistance = CType(0, Byte)
        Me.pbFR.SteepWidth = CType(1, Byte)
        Me.pbFR.TextShadow = False
        '
        'tlpFR
        '
        resources.ApplyResources(Me.tlpFR, "tlpFR")
        Me.tlpFR.Controls.Add(Me.pnlFR, 0, 0)
        Me.tlpFR.ForeColor = System.Drawing.Color.White
        Me.tlpFR.Name = "tlpFR"
        '
        'pnlFR
        '
        resources.ApplyResources(Me.pnlFR, "pnlFR")
        Me.pnlFR.Controls.Add(Me.btnStartBodePlot)
        Me.pnlFR.Controls.Add(Me.btnCancelBodePlot)
        Me.pnlFR.Name = "pnlFR"
        '
        'btnStartBodePlot
        '
        resources.ApplyResources(Me.btnStartBodePlot, "btnStartBodePlot")
        Me.btnStartBodePlot.ForeColor = System.Drawing.Color.Black
        Me.btnStartBodePlot.Name = "btnStartBodePlot"
        Me.btnStartBodePlot.Tag = "BPStart"
        Me.btnStartBodePlot.UseVisualStyleBackColor = True
        '
        'btnCancelBodePlot
        '
        resources.ApplyResources(Me.btnCancelBodePlot, "btnCancelBodePlot")
        Me.btnCancelBodePlot.ForeColor = System.Drawing.Color.Black
        Me.btnCancelBodePlot.Name = "btnCancelBodePlot"
        Me.btnCancelBodePlot.UseVisualStyleBackColor = True
        '
        'flpFR
        '
        Me.flpFR.Controls.Add(Me.TableLayoutPanel7)
        Me.flpFR.Controls.Add(Me.TableLayoutPanel8)
        Me.flpFR.Controls.Add(Me.TableLayoutPanel16)
        resources.ApplyResources(Me.flpFR, "flpFR")
        Me.flpFR.Name = "flpFR"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.lblFRTC, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblFRCC, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtFRTC, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.chkOPflag, 4, 0)
        Me.TableLayoutPanel7.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'lblFRTC
        '
        resources.ApplyResources(Me.lblFRTC, "lblFRTC")
        Me.lblFRTC.Name = "lblFRTC"
        '
        'lblFRCC
        '
        resources.ApplyResources(Me.lblFRCC, "lblFRCC")
        Me.lblFRCC.Name = "lblFRCC"
        '
        'txtFRTC
        '
        Me.txtFRTC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFRTC, "txtFRTC")
        Me.txtFRTC.Name = "txtFRTC"
        Me.txtFRTC.Tag = "0"
        '
        'chkOPflag
        '
        resources.ApplyResources(Me.chkOPflag, "chkOPflag")
        Me.chkOPflag.Name = "chkOPflag"
        Me.chkOPflag.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.lblFRFS, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblFRFE, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label19, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtFRFE, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtFRFS, 1, 0)
        Me.TableLayoutPanel8.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'lblFRFS
        '
        resources.ApplyResources(Me.lblFRFS, "lblFRFS")
        Me.lblFRFS.Name = "lblFRFS"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblFRFE
        '
        resources.ApplyResources(Me.lblFRFE, "lblFRFE")
        Me.lblFRFE.Name = "lblFRFE"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtFRFE
        '
        Me.txtFRFE.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFRFE, "txtFRFE")
        Me.txtFRFE.Name = "txtFRFE"
        Me.txtFRFE.Tag = "1"
        '
        'txtFRFS
        '
        Me.txtFRFS.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFRFS, "txtFRFS")
        Me.txtFRFS.Name = "txtFRFS"
        Me.txtFRFS.Tag = "1"
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.lblSC, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.txtFRSC, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.tbFR, 2, 0)
        Me.TableLayoutPanel16.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'lblSC
        '
        resources.ApplyResources(Me.lblSC, "lblSC")
        Me.lblSC.ForeColor = System.Drawing.Color.White
        Me.lblSC.Name = "lblSC"
        '
        'txtFRSC
        '
        Me.txtFRSC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFRSC, "txtFRSC")
        Me.txtFRSC.Name = "txtFRSC"
        '
        'tbFR
        '
        resources.ApplyResources(Me.tbFR, "tbFR")
        Me.tbFR.Maximum = 100
        Me.tbFR.Minimum = 10
        Me.tbFR.Name = "tbFR"
        Me.tbFR.SmallChange = 2
        Me.tbFR.TickFrequency = 10
        Me.tbFR.Value = 20
        '
        'tpTR
        '
        Me.tpTR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpTR.Controls.Add(Me.pbTR)
        Me.tpTR.Controls.Add(Me.tlpTR)
        Me.tpTR.Controls.Add(Me.TableLayoutPanel3)
        Me.tpTR.Controls.Add(Me.flpTR)
        resources.ApplyResources(Me.tpTR, "tpTR")
        Me.tpTR.Name = "tpTR"
        '
        'pbTR
        '
        Me.pbTR.BackColor = System.Drawing.Color.DimGray
        Me.pbTR.ColorBackGround = System.Drawing.Color.Gray
        Me.pbTR.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbTR.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbTR.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbTR, "pbTR")
        Me.pbTR.ForeColor = System.Drawing.Color.White
        Me.pbTR.Name = "pbTR"
        Me.pbTR.Position = 0
        Me.pbTR.PositionMax = 100
        Me.pbTR.PositionMin = 0
        Me.pbTR.SteepDistance = CType(0, Byte)
        Me.pbTR.SteepWidth = CType(1, Byte)
        Me.pbTR.TextShadow = False
        '
        'tlpTR
        '
        resources.ApplyResources(Me.tlpTR, "tlpTR")
        Me.tlpTR.Controls.Add(Me.pnlTR, 0, 0)
        Me.tlpTR.ForeColor = System.Drawing.Color.White
        Me.tlpTR.Name = "tlpTR"
        '
        'pnlTR
        '
        resources.ApplyResources(Me.pnlTR, "pnlTR")
        Me.pnlTR.Controls.Add(Me.btnStartTrace)
        Me.pnlTR.Controls.Add(Me.btnCancelTrace)
        Me.pnlTR.Name = "pnlTR"
        '
        'btnStartTrace
        '
        resources.ApplyResources(Me.btnStartTrace, "btnStartTrace")
        Me.btnStartTrace.ForeColor = System.Drawing.Color.Black
        Me.btnStartTrace.Name = "btnStartTrace"
        Me.btnStartTrace.Tag = "TraceStart"
        Me.btnStartTrace.UseVisualStyleBackColor = True
        '
        'btnCancelTrace
        '
        resources.ApplyResources(Me.btnCancelTrace, "btnCancelTrace")
        Me.btnCancelTrace.ForeColor = System.Drawing.Color.Black
        Me.btnCancelTrace.Name = "btnCancelTrace"
        Me.btnCancelTrace.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.cbbWaveType, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblWaveType, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'cbbWaveType
        '
        resources.ApplyResources(Me.cbbWaveType, "cbbWaveType")
        Me.cbbWaveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbWaveType.FormattingEnabled = True
        Me.cbbWaveType.Items.AddRange(New Object() {resources.GetString("cbbWaveType.Items"), resources.GetString("cbbWaveType.Items1"), resources.GetString("cbbWaveType.Items2")})
        Me.cbbWaveType.Name = "cbbWaveType"
        '
        'lblWaveType
        '
        resources.ApplyResources(Me.lblWaveType, "lblWaveType")
        Me.lblWaveType.ForeColor = System.Drawing.Color.White
        Me.lblWaveType.Name = "lblWaveType"
        '
        'flpTR
        '
        Me.flpTR.Controls.Add(Me.TableLayoutPanel11)
        Me.flpTR.Controls.Add(Me.tlpTRFrequency)
        resources.ApplyResources(Me.flpTR, "flpTR")
        Me.flpTR.Name = "flpTR"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.lblTRTC, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.lblTRCC, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.txtTRTC, 1, 0)
        Me.TableLayoutPanel11.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'lblTRTC
        '
        resources.ApplyResources(Me.lblTRTC, "lblTRTC")
        Me.lblTRTC.Name = "lblTRTC"
        '
        'lblTRCC
        '
        resources.ApplyResources(Me.lblTRCC, "lblTRCC")
        Me.lblTRCC.Name = "lblTRCC"
        '
        'txtTRTC
        '
        Me.txtTRTC.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtTRTC, "txtTRTC")
        Me.txtTRTC.Name = "txtTRTC"
        Me.txtTRTC.Tag = "0"
        '
        'tlpTRFrequency
        '
        resources.ApplyResources(Me.tlpTRFrequency, "tlpTRFrequency")
        Me.tlpTRFrequency.Controls.Add(Me.lblTRFrequency, 0, 0)
        Me.tlpTRFrequency.Controls.Add(Me.lblTRHz, 2, 0)
        Me.tlpTRFrequency.Controls.Add(Me.txtTRFrequency, 1, 0)
        Me.tlpTRFrequency.ForeColor = System.Drawing.Color.White
        Me.tlpTRFrequency.Name = "tlpTRFrequency"
        '
        'lblTRFrequency
        '
        resources.ApplyResources(Me.lblTRFrequency, "lblTRFrequency")
        Me.lblTRFrequency.Name = "lblTRFrequency"
        '
        'lblTRHz
        '
        resources.ApplyResources(Me.lblTRHz, "lblTRHz")
        Me.lblTRHz.Name = "lblTRHz"
        '
        'txtTRFrequency
        '
        Me.txtTRFrequency.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtTRFrequency, "txtTRFrequency")
        Me.txtTRFrequency.Name = "txtTRFrequency"
        Me.txtTRFrequency.Tag = "2"
        '
        'tcTop
        '
        Me.tcTop.ArrowColor = System.Drawing.Color.DimGray
        Me.tcTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcTop.BaseColor = System.Drawing.Color.LightGray
        Me.tcTop.BorderColor = System.Drawing.Color.White
        Me.tcTop.Controls.Add(Me.tpCurrentLoop)
        Me.tcTop.Controls.Add(Me.tpAdvancedOption)
        resources.ApplyResources(Me.tcTop, "tcTop")
        Me.tcTop.Name = "tcTop"
        Me.tcTop.SelectedIndex = 0
        '
        'tpCurrentLoop
        '
        Me.tpCurrentLoop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpCurrentLoop.BackgroundImage = My.Resources.Resources.CurLoop_1
        resources.ApplyResources(Me.tpCurrentLoop, "tpCurrentLoop")
        Me.tpCurrentLoop.Controls.Add(Me.lblCF)
        Me.tpCurrentLoop.Controls.Add(Me.lblCurKp)
        Me.tpCurrentLoop.Controls.Add(Me.lblCurKpRFF)
        Me.tpCurrentLoop.Controls.Add(Me.txtCurKpRFF)
        Me.tpCurrentLoop.Controls.Add(Me.txtCurKp)
        Me.tpCurrentLoop.Controls.Add(Me.txtCurKi)
        Me.tpCurrentLoop.Controls.Add(Me.lblCurKi)
        Me.tpCurrentLoop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tpCurrentLoop.Name = "tpCurrentLoop"
        '
        'lblCF
        '
        resources.ApplyResources(Me.lblCF, "lblCF")
        Me.lblCF.BackColor = System.Drawing.Color.Transparent
        Me.lblCF.ForeColor = System.Drawing.Color.White
        Me.lblCF.Name = "lblCF"
        '
        'lblCurKp
        '
        resources.ApplyResources(Me.lblCurKp, "lblCurKp")
        Me.lblCurKp.BackColor = System.Drawing.Color.Transparent
        Me.lblCurKp.ForeColor = System.Drawing.Color.White
        Me.lblCurKp.Name = "lblCurKp"
        '
        'lblCurKpRFF
        '
        resources.ApplyResources(Me.lblCurKpRFF, "lblCurKpRFF")
        Me.lblCurKpRFF.BackColor = System.Drawing.Color.Transparent
        Me.lblCurKpRFF.ForeColor = System.Drawing.Color.White
        Me.lblCurKpRFF.Name = "lblCurKpRFF"
        '
        'txtCurKpRFF
        '
        Me.txtCurKpRFF.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCurKpRFF, "txtCurKpRFF")
        Me.txtCurKpRFF.Name = "txtCurKpRFF"
        Me.txtCurKpRFF.Tag = "2"
        '
        'txtCurKp
        '
        Me.txtCurKp.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCurKp, "txtCurKp")
        Me.txtCurKp.Name = "txtCurKp"
        Me.txtCurKp.Tag = "0"
        '
        'txtCurKi
        '
        Me.txtCurKi.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCurKi, "txtCurKi")
        Me.txtCurKi.Name = "txtCurKi"
        Me.txtCurKi.Tag = "1"
        '
        'lblCurKi
        '
        resources.ApplyResources(Me.lblCurKi, "lblCurKi")
        Me.lblCurKi.BackColor = System.Drawing.Color.Transparent
        Me.lblCurKi.ForeColor = System.Drawing.Color.White
        Me.lblCurKi.Name = "lblCurKi"
        '
        'tpAdvancedOption
        '
        Me.tpAdvancedOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAdvancedOption.Controls.Add(Me.tlpNLfactor)
        Me.tpAdvancedOption.Controls.Add(Me.tlpDeadTimeComp)
        Me.tpAdvancedOption.Controls.Add(Me.tlpAdvancedOption)
        Me.tpAdvancedOption.Controls.Add(Me.chkDTC)
        resources.ApplyResources(Me.tpAdvancedOption, "tpAdvancedOption")
        Me.tpAdvancedOption.Name = "tpAdvancedOption"
        '
        'tlpNLfactor
        '
        resources.ApplyResources(Me.tlpNLfactor, "tlpNLfactor")
        Me.tlpNLfactor.Controls.Add(Me.lblNLfactor, 0, 0)
        Me.tlpNLfactor.Controls.Add(Me.lblNLfactorUnit, 2, 0)
        Me.tlpNLfactor.Controls.Add(Me.txtNLfactor, 1, 0)
        Me.tlpNLfactor.Name = "tlpNLfactor"
        '
        'lblNLfactor
        '
        resources.ApplyResources(Me.lblNLfactor, "lblNLfactor")
        Me.lblNLfactor.ForeColor = System.Drawing.Color.White
        Me.lblNLfactor.Name = "lblNLfactor"
        '
        'lblNLfactorUnit
        '
        resources.ApplyResources(Me.lblNLfactorUnit, "lblNLfactorUnit")
        Me.lblNLfactorUnit.ForeColor = System.Drawing.Color.White
        Me.lblNLfactorUnit.Name = "lblNLfactorUnit"
        '
        'txtNLfactor
        '
        resources.ApplyResources(Me.txtNLfactor, "txtNLfactor")
        Me.txtNLfactor.Name = "txtNLfactor"
        '
        'tlpDeadTimeComp
        '
        resources.ApplyResources(Me.tlpDeadTimeComp, "tlpDeadTimeComp")
        Me.tlpDeadTimeComp.Controls.Add(Me.lblDeadTimeMag, 0, 0)
        Me.tlpDeadTimeComp.Controls.Add(Me.lblDeadTimeMagUnit, 2, 0)
        Me.tlpDeadTimeComp.Controls.Add(Me.lblDeadTimeThrld, 3, 0)
        Me.tlpDeadTimeComp.Controls.Add(Me.lblDeadTimeShrldUnit, 5, 0)
        Me.tlpDeadTimeComp.Controls.Add(Me.txtDeadTimeMag, 1, 0)
        Me.tlpDeadTimeComp.Controls.Add(Me.txtDeadTimeThrld, 4, 0)
        Me.tlpDeadTimeComp.Name = "tlpDeadTimeComp"
        '
        'lblDeadTimeMag
        '
        resources.ApplyResources(Me.lblDeadTimeMag, "lblDeadTimeMag")
        Me.lblDeadTimeMag.ForeColor = System.Drawing.Color.White
        Me.lblDeadTimeMag.Name = "lblDeadTimeMag"
        '
        'lblDeadTimeMagUnit
        '
        resources.ApplyResources(Me.lblDeadTimeMagUnit, "lblDeadTimeMagUnit")
        Me.lblDeadTimeMagUnit.ForeColor = System.Drawing.Color.White
        Me.lblDeadTimeMagUnit.Name = "lblDeadTimeMagUnit"
        '
        'lblDeadTimeThrld
        '
        resources.ApplyResources(Me.lblDeadTimeThrld, "lblDeadTimeThrld")
        Me.lblDeadTimeThrld.ForeColor = System.Drawing.Color.White
        Me.lblDeadTimeThrld.Name = "lblDeadTimeThrld"
        '
        'lblDeadTimeShrldUnit
        '
        resources.ApplyResources(Me.lblDeadTimeShrldUnit, "lblDeadTimeShrldUnit")
        Me.lblDeadTimeShrldUnit.ForeColor = System.Drawing.Color.White
        Me.lblDeadTimeShrldUnit.Name = "lblDeadTimeShrldUnit"
        '
        'txtDeadTimeMag
        '
        resources.ApplyResources(Me.txtDeadTimeMag, "txtDeadTimeMag")
        Me.txtDeadTimeMag.Name = "txtDeadTimeMag"
        '
        'txtDeadTimeThrld
        '
        resources.ApplyResources(Me.txtDeadTimeThrld, "txtDeadTimeThrld")
        Me.txtDeadTimeThrld.Name = "txtDeadTimeThrld"
        '
        'tlpAdvancedOption
        '
        resources.ApplyResources(Me.tlpAdvancedOption, "tlpAdvancedOption")
        Me.tlpAdvancedOption.Controls.Add(Me.lblIFdbLPFCoeff, 0, 0)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVDCLPFCoeff, 2, 0)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVIn0LPFCoeff, 0, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVIn0Offset, 2, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVIn1LPFCoeff, 0, 2)
        Me.tlpAdvancedOption.Controls.Add(Me.lblVIn1Offset, 2, 2)
        Me.tlpAdvancedOption.Controls.Add(Me.txtIFdbLPFCoeff, 1, 0)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVDCLPFCoeff, 3, 0)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVIn0LPFCoeff, 1, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVIn0Offset, 3, 1)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVIn1LPFCoeff, 1, 2)
        Me.tlpAdvancedOption.Controls.Add(Me.txtVIn1Offset, 3, 2)
        Me.tlpAdvancedOption.Name = "tlpAdvancedOption"
        '
        'lblIFdbLPFCoeff
        '
        resources.ApplyResources(Me.lblIFdbLPFCoeff, "lblIFdbLPFCoeff")
        Me.lblIFdbLPFCoeff.ForeColor = System.Drawing.Color.White
        Me.lblIFdbLPFCoeff.Name = "lblIFdbLPFCoeff"
        '
        'lblVDCLPFCoeff
        '
        resources.ApplyResources(Me.lblVDCLPFCoeff, "lblVDCLPFCoeff")
        Me.lblVDCLPFCoeff.ForeColor = System.Drawing.Color.White
        Me.lblVDCLPFCoeff.Name = "lblVDCLPFCoeff"
        '
        'lblVIn0LPFCoeff
        '
        resources.ApplyResources(Me.lblVIn0LPFCoeff, "lblVIn0LPFCoeff")
        Me.lblVIn0LPFCoeff.ForeColor = System.Drawing.Color.White
        Me.lblVIn0LPFCoeff.Name = "lblVIn0LPFCoeff"
        '
        'lblVIn0Offset
        '
        resources.ApplyResources(Me.lblVIn0Offset, "lblVIn0Offset")
        Me.lblVIn0Offset.ForeColor = System.Drawing.Color.White
        Me.lblVIn0Offset.Name = "lblVIn0Offset"
        '
        'lblVIn1LPFCoeff
        '
        resources.ApplyResources(Me.lblVIn1LPFCoeff, "lblVIn1LPFCoeff")
        Me.lblVIn1LPFCoeff.ForeColor = System.Drawing.Color.White
        Me.lblVIn1LPFCoeff.Name = "lblVIn1LPFCoeff"
        '
        'lblVIn1Offset
        '
        resources.ApplyResources(Me.lblVIn1Offset, "lblVIn1Offset")
        Me.lblVIn1Offset.ForeColor = System.Drawing.Color.White
        Me.lblVIn1Offset.Name = "lblVIn1Offset"
        '
        'txtIFdbLPFCoeff
        '
        resources.ApplyResources(Me.txtIFdbLPFCoeff, "txtIFdbLPFCoeff")
        Me.txtIFdbLPFCoeff.BackColor = System.Drawing.Color.White
        Me.txtIFdbLPFCoeff.Name = "txtIFdbLPFCoeff"
        Me.txtIFdbLPFCoeff.Tag = "0"
        '
        'txtVDCLPFCoeff
        '
        resources.ApplyResources(Me.txtVDCLPFCoeff, "txtVDCLPFCoeff")
        Me.txtVDCLPFCoeff.BackColor = System.Drawing.Color.White
        Me.txtVDCLPFCoeff.Name = "txtVDCLPFCoeff"
        Me.txtVDCLPFCoeff.Tag = "1"
        '
        'txtVIn0LPFCoeff
        '
        resources.ApplyResources(Me.txtVIn0LPFCoeff, "txtVIn0LPFCoeff")
        Me.txtVIn0LPFCoeff.BackColor = System.Drawing.Color.White
        Me.txtVIn0LPFCoeff.Name = "txtVIn0LPFCoeff"
        Me.txtVIn0LPFCoeff.Tag = "2"
        '
        'txtVIn0Offset
        '
        resources.ApplyResources(Me.txtVIn0Offset, "txtVIn0Offset")
        Me.txtVIn0Offset.BackColor = System.Drawing.Color.White
        Me.txtVIn0Offset.Name = "txtVIn0Offset"
        Me.txtVIn0Offset.Tag = "3"
        '
        'txtVIn1LPFCoeff
        '
        resources.ApplyResources(Me.txtVIn1LPFCoeff, "txtVIn1LPFCoeff")
        Me.txtVIn1LPFCoeff.BackColor = System.Drawing.Color.White
        Me.txtVIn1LPFCoeff.Name = "txtVIn1LPFCoeff"
        Me.txtVIn1LPFCoeff.Tag = "4"
        '
        'txtVIn1Offset
        '
        resources.ApplyResources(Me.txtVIn1Offset, "txtVIn1Offset")
        Me.txtVIn1Offset.BackColor = System.Drawing.Color.White
        Me.txtVIn1Offset.Name = "txtVIn1Offset"
        Me.txtVIn1Offset.Tag = "5"
        '
        'chkDTC
        '
        resources.ApplyResources(Me.chkDTC, "chkDTC")
        Me.chkDTC.BackColor = System.Drawing.Color.Gray
        Me.chkDTC.ForeColor = System.Drawing.Color.White
        Me.chkDTC.Name = "chkDTC"
        Me.chkDTC.UseVisualStyleBackColor = True
        '
        'btnCollapseToLeft
        '
        resources.ApplyResources(Me.btnCollapseToLeft, "btnCollapseToLeft")
        Me.btnCollapseToLeft.Name = "btnCollapseToLeft"
        Me.btnCollapseToLeft.UseVisualStyleBackColor = True
        '
        'tlpFrequencyResponse
        '
        Me.tlpFrequencyResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tlpFrequencyResponse, "tlpFrequencyResponse")
        Me.tlpFrequencyResponse.Controls.Add(Me.tlpFRcontrol, 0, 0)
        Me.tlpFrequencyResponse.Controls.Add(Me.Chart2, 0, 2)
        Me.tlpFrequencyResponse.Controls.Add(Me.Chart1, 0, 1)
        Me.tlpFrequencyResponse.Name = "tlpFrequencyResponse"
        '
        'tlpFRcontrol
        '
        resources.ApplyResources(Me.tlpFRcontrol, "tlpFRcontrol")
        Me.tlpFRcontrol.Controls.Add(Me.btnSaveBodePlot, 2, 0)
        Me.tlpFRcontrol.Controls.Add(Me.btnReset, 1, 0)
        Me.tlpFRcontrol.Controls.Add(Me.btnZoom, 0, 0)
        Me.tlpFRcontrol.Name = "tlpFRcontrol"
        '
        'btnSaveBodePlot
        '
        resources.ApplyResources(Me.btnSaveBodePlot, "btnSaveBodePlot")
        Me.btnSaveBodePlot.Name = "btnSaveBodePlot"
        Me.btnSaveBodePlot.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnZoom
        '
        resources.ApplyResources(Me.btnZoom, "btnZoom")
        Me.btnZoom.Name = "btnZoom"
        Me.btnZoom.UseVisualStyleBackColor = True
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
        TextAnnotation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextAnnotation1.ForeColor = System.Drawing.Color.LightBlue
        TextAnnotation1.Name = "TextAnnotation1"
        TextAnnotation1.Text = "TextAnnotation1"
        TextAnnotation1.Visible = False
        TextAnnotation1.YAxisName = "ChartArea1\rY"
        Me.Chart2.Annotations.Add(HorizontalLineAnnotation1)
        Me.Chart2.Annotations.Add(VerticalLineAnnotation1)
        Me.Chart2.Annotations.Add(TextAnnotation1)
        Me.Chart2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.Interval = 1.0R
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea1.AxisX.MajorTickMark.Interval = 0.0R
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 1.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.MinorTickMark.Interval = 1.0R
        ChartArea1.AxisX.MinorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.AxisX.Title = "Frequency [Hz]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.Interval = 45.0R
        ChartArea1.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.Interval = 45.0R
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea1.AxisY.MajorTickMark.Interval = 45.0R
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.Maximum = 45.0R
        ChartArea1.AxisY.MinorTickMark.Enabled = True
        ChartArea1.AxisY.MinorTickMark.Interval = 15.0R
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MinorTickMark.Size = 0.5!
        ChartArea1.AxisY.ScaleView.Zoomable = False
        ChartArea1.AxisY.Title = "Phase [degree]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.CursorX.Interval = 10.0R
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.CursorY.Interval = 0.1R
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 76.68645!
        ChartArea1.InnerPlotPosition.Width = 88.44285!
        ChartArea1.InnerPlotPosition.X = 10.32186!
        ChartArea1.InnerPlotPosition.Y = 4.2!
        ChartArea1.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.Chart2, "Chart2")
        Me.Chart2.Name = "Chart2"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series1.Name = "PrePhase"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Color = System.Drawing.Color.Yellow
        Series2.Name = "Phase"
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Series.Add(Series2)
        '
        'Chart1
        '
        HorizontalLineAnnotation2.AxisXName = "ChartArea1\rX"
        HorizontalLineAnnotation2.ClipToChartArea = "ChartArea1"
        HorizontalLineAnnotation2.IsInfinitive = True
        HorizontalLineAnnotation2.LineColor = System.Drawing.Color.Red
        HorizontalLineAnnotation2.Name = "HorizontalLineAnnotation1"
        HorizontalLineAnnotation2.Y = -3.0R
        HorizontalLineAnnotation2.YAxisName = "ChartArea1\rY"
        VerticalLineAnnotation2.AxisXName = "ChartArea1\rX"
        VerticalLineAnnotation2.ClipToChartArea = "ChartArea1"
        VerticalLineAnnotation2.IsInfinitive = True
        VerticalLineAnnotation2.LineColor = System.Drawing.Color.Red
        VerticalLineAnnotation2.Name = "VerticalLineAnnotation1"
        VerticalLineAnnotation2.Visible = False
        VerticalLineAnnotation2.X = 5.5R
        VerticalLineAnnotation2.Y = -3.0R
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
        TextAnnotation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.Interval = 1.0R
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea2.AxisX.MajorTickMark.Interval = 0.0R
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.Interval = 1.0R
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.MinorTickMark.Interval = 1.0R
        ChartArea2.AxisX.MinorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.ScrollBar.Enabled = False
        ChartArea2.AxisX.Title = "Frequency [Hz]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.ScaleView.Zoomable = False
        ChartArea2.AxisY.ScrollBar.Enabled = False
        ChartArea2.AxisY.Title = "Gain [dB]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.Black
        ChartArea2.CursorX.Interval = 10.0R
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorX.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea2.CursorY.Interval = 0.1R
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.CursorY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 76.68645!
        ChartArea2.InnerPlotPosition.Width = 88.44285!
        ChartArea2.InnerPlotPosition.X = 10.32186!
        ChartArea2.InnerPlotPosition.Y = 4.2!
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Chart1, "Chart1")
        Me.Chart1.Name = "Chart1"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series3.Legend = "Legend1"
        Series3.Name = "PreGain"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Yellow
        Series4.Legend = "Legend1"
        Series4.Name = "Gain"
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        '
        'tlpTimeResponse
        '
        Me.tlpTimeResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tlpTimeResponse, "tlpTimeResponse")
        Me.tlpTimeResponse.Controls.Add(Me.tlpTRcontrol, 0, 0)
        Me.tlpTimeResponse.Controls.Add(Me.Chart3, 0, 1)
        Me.tlpTimeResponse.Name = "tlpTimeResponse"
        '
        'tlpTRcontrol
        '
        resources.ApplyResources(Me.tlpTRcontrol, "tlpTRcontrol")
        Me.tlpTRcontrol.Controls.Add(Me.chkShowPreValue, 2, 0)
        Me.tlpTRcontrol.Controls.Add(Me.btnSaveTrace, 1, 0)
        Me.tlpTRcontrol.Controls.Add(Me.btnZoomReset, 0, 0)
        Me.tlpTRcontrol.Name = "tlpTRcontrol"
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
        'btnZoomReset
        '
        resources.ApplyResources(Me.btnZoomReset, "btnZoomReset")
        Me.btnZoomReset.Name = "btnZoomReset"
        Me.btnZoomReset.UseVisualStyleBackColor = True
        '
        'Chart3
        '
        Me.Chart3.BackColor = System.Drawing.Color.DimGray
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea3.AxisX.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.Minimum = 0.0R
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea3.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.ScaleView.Zoomable = False
        ChartArea3.AxisX.ScrollBar.Enabled = False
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
        ChartArea3.AxisY.ScrollBar.Enabled = False
        ChartArea3.AxisY.Title = "(A)"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.CursorX.IsUserSelectionEnabled = True
        ChartArea3.CursorY.Interval = 0.01R
        ChartArea3.CursorY.IsUserSelectionEnabled = True
        ChartArea3.IsSameFontSizeForAllAxes = True
        ChartArea3.Name = "ChartArea1"
        ChartArea4.AlignWithChartArea = "ChartArea1"
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisX.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.Minimum = 0.0R
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea4.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisX.ScaleView.Zoomable = False
        ChartArea4.AxisX.ScrollBar.Enabled = False
        ChartArea4.AxisX.Title = "(ms)"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea4.AxisY.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisY.ScaleView.Zoomable = False
        ChartArea4.AxisY.ScrollBar.Enabled = False
        ChartArea4.AxisY.Title = "(V)"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.CursorX.IsUserSelectionEnabled = True
        ChartArea4.CursorY.Interval = 0.05R
        ChartArea4.CursorY.IsUserSelectionEnabled = True
        ChartArea4.Name = "ChartArea2"
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Me.Chart3.ChartAreas.Add(ChartArea4)
        resources.ApplyResources(Me.Chart3, "Chart3")
        Legend1.BackColor = System.Drawing.Color.Transparent
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Legend1.ForeColor = System.Drawing.Color.White
        Legend1.IsDockedInsideChartArea = False
        Legend1.IsEquallySpacedItems = True
        Legend1.IsTextAutoFit = False
        Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend1.Name = "Legend1"
        Legend1.TitleAlignment = System.Drawing.StringAlignment.Near
        Legend2.BackColor = System.Drawing.Color.Transparent
        Legend2.DockedToChartArea = "ChartArea2"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend2.Font = New System.Drawing.Font("Verdana", 8.0!)
        Legend2.ForeColor = System.Drawing.Color.White
        Legend2.IsDockedInsideChartArea = False
        Legend2.IsTextAutoFit = False
        Legend2.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Row
        Legend2.Name = "Legend2"
        Me.Chart3.Legends.Add(Legend1)
        Me.Chart3.Legends.Add(Legend2)
        Me.Chart3.Name = "Chart3"
        Series5.BackSecondaryColor = System.Drawing.Color.White
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series5.Legend = "Legend1"
        Series5.Name = "PreCurFdb"
        Series5.ShadowColor = System.Drawing.Color.DimGray
        Series6.BorderWidth = 3
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Lime
        Series6.Legend = "Legend1"
        Series6.Name = "CurDmd"
        Series7.BackSecondaryColor = System.Drawing.Color.White
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Red
        Series7.Legend = "Legend1"
        Series7.Name = "CurFdb"
        Series7.ShadowColor = System.Drawing.Color.DimGray
        Series8.ChartArea = "ChartArea2"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Magenta
        Series8.Legend = "Legend2"
        Series8.Name = "PreVdDmd"
        Series9.ChartArea = "ChartArea2"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Color = System.Drawing.Color.Yellow
        Series9.Legend = "Legend2"
        Series9.Name = "VdDmd"
        Me.Chart3.Series.Add(Series5)
        Me.Chart3.Series.Add(Series6)
        Me.Chart3.Series.Add(Series7)
        Me.Chart3.Series.Add(Series8)
        Me.Chart3.Series.Add(Series9)
        '
        'btnCollapseToRight
        '
        resources.ApplyResources(Me.btnCollapseToRight, "btnCollapseToRight")
        Me.btnCollapseToRight.Name = "btnCollapseToRight"
        Me.btnCollapseToRight.UseVisualStyleBackColor = True
        '
        'TuneCurrent
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.spc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TuneCurrent"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.spc.Panel1.ResumeLayout(False)
        Me.spc.Panel2.ResumeLayout(False)
        CType(Me.spc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spc.ResumeLayout(False)
        Me.tcBottom.ResumeLayout(False)
        Me.tpAT.ResumeLayout(False)
        Me.pnlPhaseBalance.ResumeLayout(False)
        Me.pnlPhaseBalance.PerformLayout()
        Me.tlpAT.ResumeLayout(False)
        Me.pnlAT.ResumeLayout(False)
        Me.flpAT.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.tbAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFR.ResumeLayout(False)
        Me.tlpFR.ResumeLayout(False)
        Me.pnlFR.ResumeLayout(False)
        Me.flpFR.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.tbFR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpTR.ResumeLayout(False)
        Me.tlpTR.ResumeLayout(False)
        Me.pnlTR.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.flpTR.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.tlpTRFrequency.ResumeLayout(False)
        Me.tlpTRFrequency.PerformLayout()
        Me.tcTop.ResumeLayout(False)
        Me.tpCurrentLoop.ResumeLayout(False)
        Me.tpCurrentLoop.PerformLayout()
        Me.tpAdvancedOption.ResumeLayout(False)
        Me.tpAdvancedOption.PerformLayout()
        Me.tlpNLfactor.ResumeLayout(False)
        Me.tlpNLfactor.PerformLayout()
        Me.tlpDeadTimeComp.ResumeLayout(False)
        Me.tlpDeadTimeComp.PerformLayout()
        Me.tlpAdvancedOption.ResumeLayout(False)
        Me.tlpAdvancedOption.PerformLayout()
        Me.tlpFrequencyResponse.ResumeLayout(False)
        Me.tlpFRcontrol.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTimeResponse.ResumeLayout(False)
        Me.tlpTRcontrol.ResumeLayout(False)
        Me.tlpTRcontrol.PerformLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
