<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TunePosition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TunePosition))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tcTop = New CSharpWin.TabControlEx()
        Me.tpPositionLoop = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblGainSet = New System.Windows.Forms.Label()
        Me.cbbGainSet = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPosKp = New System.Windows.Forms.Label()
        Me.lblPosKi = New System.Windows.Forms.Label()
        Me.lblPosIKd = New System.Windows.Forms.Label()
        Me.txtPosIKd = New System.Windows.Forms.TextBox()
        Me.lblPosIKp = New System.Windows.Forms.Label()
        Me.txtPosIKi = New System.Windows.Forms.TextBox()
        Me.lblPosIKi = New System.Windows.Forms.Label()
        Me.txtPosIKp = New System.Windows.Forms.TextBox()
        Me.txtPosKp = New System.Windows.Forms.TextBox()
        Me.txtPosKi = New System.Windows.Forms.TextBox()
        Me.tpAutoCalculate = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl3rdPosKi = New System.Windows.Forms.Label()
        Me.lbl2ndPosKi = New System.Windows.Forms.Label()
        Me.txt3rdPosKi = New System.Windows.Forms.TextBox()
        Me.txt2ndPosKi = New System.Windows.Forms.TextBox()
        Me.txt3rdPosKp = New System.Windows.Forms.TextBox()
        Me.txt2ndPosKp = New System.Windows.Forms.TextBox()
        Me.lbl3rdPosKp = New System.Windows.Forms.Label()
        Me.lbl1stPosKp = New System.Windows.Forms.Label()
        Me.txt1stPosKp = New System.Windows.Forms.TextBox()
        Me.txt1stPosKi = New System.Windows.Forms.TextBox()
        Me.btn1stSetGain = New System.Windows.Forms.Button()
        Me.btn2ndSetGain = New System.Windows.Forms.Button()
        Me.lbl1stPosKi = New System.Windows.Forms.Label()
        Me.btn3rdSetGain = New System.Windows.Forms.Button()
        Me.lbl2ndPosKp = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblACPosKp = New System.Windows.Forms.Label()
        Me.txtACPosKp = New System.Windows.Forms.TextBox()
        Me.txtACPosKi = New System.Windows.Forms.TextBox()
        Me.lblACPosKi = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSoft = New System.Windows.Forms.Label()
        Me.lblStiff = New System.Windows.Forms.Label()
        Me.tbAutoCalculate = New System.Windows.Forms.TrackBar()
        Me.tpOther = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPrflVelKpFF = New System.Windows.Forms.Label()
        Me.tbPrflVelKpFF = New System.Windows.Forms.TrackBar()
        Me.btnCollapseL = New System.Windows.Forms.Button()
        Me.tcBottom = New CSharpWin.TabControlEx()
        Me.tpTimeResponse = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDeceleration = New System.Windows.Forms.Label()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.lblVelocity = New System.Windows.Forms.Label()
        Me.txtDistance = New System.Windows.Forms.TextBox()
        Me.txtDeceleration = New System.Windows.Forms.TextBox()
        Me.lblVelocityUnit = New System.Windows.Forms.Label()
        Me.lblDistanceUnit = New System.Windows.Forms.Label()
        Me.chkProfile = New System.Windows.Forms.CheckBox()
        Me.lblAcceleration = New System.Windows.Forms.Label()
        Me.lblAccelerationUnit = New System.Windows.Forms.Label()
        Me.lblDecelerationUnit = New System.Windows.Forms.Label()
        Me.txtAcceleration = New System.Windows.Forms.TextBox()
        Me.txtVelocity = New System.Windows.Forms.TextBox()
        Me.pbTimeResponse = New Framework.Controls.XpProgressBar()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlTR = New System.Windows.Forms.Panel()
        Me.btnStartTrace = New System.Windows.Forms.Button()
        Me.btnCancelTrace = New System.Windows.Forms.Button()
        Me.tpAutoTune = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtAccelerationLimit = New System.Windows.Forms.TextBox()
        Me.txtVelocityLimit = New System.Windows.Forms.TextBox()
        Me.txtDistanceLimit = New System.Windows.Forms.TextBox()
        Me.lblTestVelocityUnit = New System.Windows.Forms.Label()
        Me.lblTestVelocity = New System.Windows.Forms.Label()
        Me.lblDistanceLimitUnit = New System.Windows.Forms.Label()
        Me.lblDistanceLimit = New System.Windows.Forms.Label()
        Me.lblAccelerationLimitUnit = New System.Windows.Forms.Label()
        Me.lblVelocityLimitUnit = New System.Windows.Forms.Label()
        Me.lblVelocityLimit = New System.Windows.Forms.Label()
        Me.lblAccelerationLimit = New System.Windows.Forms.Label()
        Me.txtTestVelocity = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbAutoTune = New System.Windows.Forms.TrackBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pbAutoTune = New Framework.Controls.XpProgressBar()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlAT = New System.Windows.Forms.Panel()
        Me.btnStartTune = New System.Windows.Forms.Button()
        Me.btnCancelTune = New System.Windows.Forms.Button()
        Me.tlpChart = New System.Windows.Forms.TableLayoutPanel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tlpTRControl = New System.Windows.Forms.TableLayoutPanel()
        Me.btnZoomReset = New System.Windows.Forms.Button()
        Me.btnSaveTrace = New System.Windows.Forms.Button()
        Me.btnCollapseR = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tcTop.SuspendLayout()
        Me.tpPositionLoop.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tpAutoCalculate.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.tbAutoCalculate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOther.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.tbPrflVelKpFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcBottom.SuspendLayout()
        Me.tpTimeResponse.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.pnlTR.SuspendLayout()
        Me.tpAutoTune.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.tbAutoTune, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlAT.SuspendLayout()
        Me.tlpChart.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTRControl.SuspendLayout()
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.tlpChart)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCollapseR)
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        '
        'tcTop
        '
        Me.tcTop.ArrowColor = System.Drawing.Color.DimGray
        Me.tcTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tcTop.BaseColor = System.Drawing.Color.LightGray
        Me.tcTop.BorderColor = System.Drawing.Color.White
        Me.tcTop.Controls.Add(Me.tpPositionLoop)
        Me.tcTop.Controls.Add(Me.tpAutoCalculate)
        Me.tcTop.Controls.Add(Me.tpOther)
        resources.ApplyResources(Me.tcTop, "tcTop")
        Me.tcTop.Name = "tcTop"
        Me.tcTop.SelectedIndex = 0
        '
        'tpPositionLoop
        '
        Me.tpPositionLoop.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tpPositionLoop, "tpPositionLoop")
        Me.tpPositionLoop.Controls.Add(Me.Label29)
        Me.tpPositionLoop.Controls.Add(Me.TableLayoutPanel4)
        Me.tpPositionLoop.Controls.Add(Me.Label6)
        Me.tpPositionLoop.Controls.Add(Me.lblPosKp)
        Me.tpPositionLoop.Controls.Add(Me.lblPosKi)
        Me.tpPositionLoop.Controls.Add(Me.lblPosIKd)
        Me.tpPositionLoop.Controls.Add(Me.txtPosIKd)
        Me.tpPositionLoop.Controls.Add(Me.lblPosIKp)
        Me.tpPositionLoop.Controls.Add(Me.txtPosIKi)
        Me.tpPositionLoop.Controls.Add(Me.lblPosIKi)
        Me.tpPositionLoop.Controls.Add(Me.txtPosIKp)
        Me.tpPositionLoop.Controls.Add(Me.txtPosKp)
        Me.tpPositionLoop.Controls.Add(Me.txtPosKi)
        Me.tpPositionLoop.Name = "tpPositionLoop"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblGainSet, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbbGainSet, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblGainSet
        '
        resources.ApplyResources(Me.lblGainSet, "lblGainSet")
        Me.lblGainSet.BackColor = System.Drawing.Color.Transparent
        Me.lblGainSet.ForeColor = System.Drawing.Color.White
        Me.lblGainSet.Name = "lblGainSet"
        '
        'cbbGainSet
        '
        Me.cbbGainSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbGainSet.FormattingEnabled = True
        Me.cbbGainSet.Items.AddRange(New Object() {resources.GetString("cbbGainSet.Items"), resources.GetString("cbbGainSet.Items1"), resources.GetString("cbbGainSet.Items2")})
        resources.ApplyResources(Me.cbbGainSet, "cbbGainSet")
        Me.cbbGainSet.Name = "cbbGainSet"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'lblPosKp
        '
        resources.ApplyResources(Me.lblPosKp, "lblPosKp")
        Me.lblPosKp.BackColor = System.Drawing.Color.Transparent
        Me.lblPosKp.ForeColor = System.Drawing.Color.White
        Me.lblPosKp.Name = "lblPosKp"
        '
        'lblPosKi
        '
        resources.ApplyResources(Me.lblPosKi, "lblPosKi")
        Me.lblPosKi.BackColor = System.Drawing.Color.Transparent
        Me.lblPosKi.ForeColor = System.Drawing.Color.White
        Me.lblPosKi.Name = "lblPosKi"
        '
        'lblPosIKd
        '
        resources.ApplyResources(Me.lblPosIKd, "lblPosIKd")
        Me.lblPosIKd.BackColor = System.Drawing.Color.Transparent
        Me.lblPosIKd.ForeColor = System.Drawing.Color.White
        Me.lblPosIKd.Name = "lblPosIKd"
        '
        'txtPosIKd
        '
        resources.ApplyResources(Me.txtPosIKd, "txtPosIKd")
        Me.txtPosIKd.Name = "txtPosIKd"
        Me.txtPosIKd.Tag = "PosIKd"
        '
        'lblPosIKp
        '
        resources.ApplyResources(Me.lblPosIKp, "lblPosIKp")
        Me.lblPosIKp.BackColor = System.Drawing.Color.Transparent
        Me.lblPosIKp.ForeColor = System.Drawing.Color.White
        Me.lblPosIKp.Name = "lblPosIKp"
        '
        'txtPosIKi
        '
        resources.ApplyResources(Me.txtPosIKi, "txtPosIKi")
        Me.txtPosIKi.Name = "txtPosIKi"
        Me.txtPosIKi.Tag = "PosIKi"
        '
        'lblPosIKi
        '
        resources.ApplyResources(Me.lblPosIKi, "lblPosIKi")
        Me.lblPosIKi.BackColor = System.Drawing.Color.Transparent
        Me.lblPosIKi.ForeColor = System.Drawing.Color.White
        Me.lblPosIKi.Name = "lblPosIKi"
        '
        'txtPosIKp
        '
        resources.ApplyResources(Me.txtPosIKp, "txtPosIKp")
        Me.txtPosIKp.Name = "txtPosIKp"
        Me.txtPosIKp.Tag = "PosIKp"
        '
        'txtPosKp
        '
        resources.ApplyResources(Me.txtPosKp, "txtPosKp")
        Me.txtPosKp.Name = "txtPosKp"
        Me.txtPosKp.Tag = "PosKp"
        '
        'txtPosKi
        '
        resources.ApplyResources(Me.txtPosKi, "txtPosKi")
        Me.txtPosKi.Name = "txtPosKi"
        Me.txtPosKi.Tag = "PosKi"
        '
        'tpAutoCalculate
        '
        Me.tpAutoCalculate.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel7)
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel8)
        Me.tpAutoCalculate.Controls.Add(Me.TableLayoutPanel6)
        resources.ApplyResources(Me.tpAutoCalculate, "tpAutoCalculate")
        Me.tpAutoCalculate.Name = "tpAutoCalculate"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.lbl3rdPosKi, 3, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lbl2ndPosKi, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txt3rdPosKi, 4, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txt2ndPosKi, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.txt3rdPosKp, 2, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.txt2ndPosKp, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lbl3rdPosKp, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lbl1stPosKp, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txt1stPosKp, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txt1stPosKi, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btn1stSetGain, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btn2ndSetGain, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lbl1stPosKi, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btn3rdSetGain, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lbl2ndPosKp, 1, 1)
        Me.TableLayoutPanel7.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'lbl3rdPosKi
        '
        resources.ApplyResources(Me.lbl3rdPosKi, "lbl3rdPosKi")
        Me.lbl3rdPosKi.Name = "lbl3rdPosKi"
        '
        'lbl2ndPosKi
        '
        resources.ApplyResources(Me.lbl2ndPosKi, "lbl2ndPosKi")
        Me.lbl2ndPosKi.Name = "lbl2ndPosKi"
        '
        'txt3rdPosKi
        '
        resources.ApplyResources(Me.txt3rdPosKi, "txt3rdPosKi")
        Me.txt3rdPosKi.Name = "txt3rdPosKi"
        Me.txt3rdPosKi.ReadOnly = True
        '
        'txt2ndPosKi
        '
        resources.ApplyResources(Me.txt2ndPosKi, "txt2ndPosKi")
        Me.txt2ndPosKi.Name = "txt2ndPosKi"
        Me.txt2ndPosKi.ReadOnly = True
        '
        'txt3rdPosKp
        '
        resources.ApplyResources(Me.txt3rdPosKp, "txt3rdPosKp")
        Me.txt3rdPosKp.Name = "txt3rdPosKp"
        Me.txt3rdPosKp.ReadOnly = True
        '
        'txt2ndPosKp
        '
        resources.ApplyResources(Me.txt2ndPosKp, "txt2ndPosKp")
        Me.txt2ndPosKp.Name = "txt2ndPosKp"
        Me.txt2ndPosKp.ReadOnly = True
        '
        'lbl3rdPosKp
        '
        resources.ApplyResources(Me.lbl3rdPosKp, "lbl3rdPosKp")
        Me.lbl3rdPosKp.Name = "lbl3rdPosKp"
        '
        'lbl1stPosKp
        '
        resources.ApplyResources(Me.lbl1stPosKp, "lbl1stPosKp")
        Me.lbl1stPosKp.Name = "lbl1stPosKp"
        '
        'txt1stPosKp
        '
        resources.ApplyResources(Me.txt1stPosKp, "txt1stPosKp")
        Me.txt1stPosKp.Name = "txt1stPosKp"
        Me.txt1stPosKp.ReadOnly = True
        '
        'txt1stPosKi
        '
        resources.ApplyResources(Me.txt1stPosKi, "txt1stPosKi")
        Me.txt1stPosKi.Name = "txt1stPosKi"
        Me.txt1stPosKi.ReadOnly = True
        '
        'btn1stSetGain
        '
        resources.ApplyResources(Me.btn1stSetGain, "btn1stSetGain")
        Me.btn1stSetGain.ForeColor = System.Drawing.Color.Black
        Me.btn1stSetGain.Name = "btn1stSetGain"
        Me.btn1stSetGain.Tag = "0"
        Me.btn1stSetGain.UseVisualStyleBackColor = True
        '
        'btn2ndSetGain
        '
        resources.ApplyResources(Me.btn2ndSetGain, "btn2ndSetGain")
        Me.btn2ndSetGain.ForeColor = System.Drawing.Color.Black
        Me.btn2ndSetGain.Name = "btn2ndSetGain"
        Me.btn2ndSetGain.Tag = "1"
        Me.btn2ndSetGain.UseVisualStyleBackColor = True
        '
        'lbl1stPosKi
        '
        resources.ApplyResources(Me.lbl1stPosKi, "lbl1stPosKi")
        Me.lbl1stPosKi.Name = "lbl1stPosKi"
        '
        'btn3rdSetGain
        '
        resources.ApplyResources(Me.btn3rdSetGain, "btn3rdSetGain")
        Me.btn3rdSetGain.ForeColor = System.Drawing.Color.Black
        Me.btn3rdSetGain.Name = "btn3rdSetGain"
        Me.btn3rdSetGain.Tag = "2"
        Me.btn3rdSetGain.UseVisualStyleBackColor = True
        '
        'lbl2ndPosKp
        '
        resources.ApplyResources(Me.lbl2ndPosKp, "lbl2ndPosKp")
        Me.lbl2ndPosKp.Name = "lbl2ndPosKp"
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.lblACPosKp, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtACPosKp, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtACPosKi, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblACPosKi, 2, 0)
        Me.TableLayoutPanel8.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'lblACPosKp
        '
        resources.ApplyResources(Me.lblACPosKp, "lblACPosKp")
        Me.lblACPosKp.Name = "lblACPosKp"
        '
        'txtACPosKp
        '
        Me.txtACPosKp.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.txtACPosKp, "txtACPosKp")
        Me.txtACPosKp.Name = "txtACPosKp"
        Me.txtACPosKp.ReadOnly = True
        '
        'txtACPosKi
        '
        Me.txtACPosKi.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.txtACPosKi, "txtACPosKi")
        Me.txtACPosKi.Name = "txtACPosKi"
        Me.txtACPosKi.ReadOnly = True
        '
        'lblACPosKi
        '
        resources.ApplyResources(Me.lblACPosKi, "lblACPosKi")
        Me.lblACPosKi.Name = "lblACPosKi"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblSoft, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblStiff, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.tbAutoCalculate, 1, 0)
        Me.TableLayoutPanel6.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblSoft
        '
        resources.ApplyResources(Me.lblSoft, "lblSoft")
        Me.lblSoft.ForeColor = System.Drawing.Color.White
        Me.lblSoft.Name = "lblSoft"
        '
        'lblStiff
        '
        resources.ApplyResources(Me.lblStiff, "lblStiff")
        Me.lblStiff.ForeColor = System.Drawing.Color.White
        Me.lblStiff.Name = "lblStiff"
        '
        'tbAutoCalculate
        '
        resources.ApplyResources(Me.tbAutoCalculate, "tbAutoCalculate")
        Me.tbAutoCalculate.Maximum = 100
        Me.tbAutoCalculate.Name = "tbAutoCalculate"
        Me.tbAutoCalculate.SmallChange = 5
        Me.tbAutoCalculate.TickFrequency = 10
        Me.tbAutoCalculate.Value = 50
        '
        'tpOther
        '
        Me.tpOther.Controls.Add(Me.TableLayoutPanel9)
        resources.ApplyResources(Me.tpOther, "tpOther")
        Me.tpOther.Name = "tpOther"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.lblPrflVelKpFF, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.tbPrflVelKpFF, 1, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'lblPrflVelKpFF
        '
        resources.ApplyResources(Me.lblPrflVelKpFF, "lblPrflVelKpFF")
        Me.lblPrflVelKpFF.ForeColor = System.Drawing.Color.White
        Me.lblPrflVelKpFF.Name = "lblPrflVelKpFF"
        '
        'tbPrflVelKpFF
        '
        resources.ApplyResources(Me.tbPrflVelKpFF, "tbPrflVelKpFF")
        Me.tbPrflVelKpFF.Maximum = 100
        Me.tbPrflVelKpFF.Name = "tbPrflVelKpFF"
        '
        'btnCollapseL
        '
        Me.btnCollapseL.BackColor = System.Drawing.Color.White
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
        Me.tcBottom.Controls.Add(Me.tpTimeResponse)
        Me.tcBottom.Controls.Add(Me.tpAutoTune)
        resources.ApplyResources(Me.tcBottom, "tcBottom")
        Me.tcBottom.Name = "tcBottom"
        Me.tcBottom.SelectedIndex = 0
        '
        'tpTimeResponse
        '
        Me.tpTimeResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tpTimeResponse.Controls.Add(Me.TableLayoutPanel1)
        Me.tpTimeResponse.Controls.Add(Me.pbTimeResponse)
        Me.tpTimeResponse.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.tpTimeResponse, "tpTimeResponse")
        Me.tpTimeResponse.Name = "tpTimeResponse"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblDeceleration, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDistance, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelocity, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDistance, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDeceleration, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelocityUnit, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDistanceUnit, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkProfile, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAcceleration, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAccelerationUnit, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDecelerationUnit, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAcceleration, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVelocity, 1, 2)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblDeceleration
        '
        resources.ApplyResources(Me.lblDeceleration, "lblDeceleration")
        Me.lblDeceleration.Name = "lblDeceleration"
        '
        'lblDistance
        '
        resources.ApplyResources(Me.lblDistance, "lblDistance")
        Me.lblDistance.Name = "lblDistance"
        '
        'lblVelocity
        '
        resources.ApplyResources(Me.lblVelocity, "lblVelocity")
        Me.lblVelocity.Name = "lblVelocity"
        '
        'txtDistance
        '
        resources.ApplyResources(Me.txtDistance, "txtDistance")
        Me.txtDistance.Name = "txtDistance"
        Me.txtDistance.Tag = "Distance"
        '
        'txtDeceleration
        '
        resources.ApplyResources(Me.txtDeceleration, "txtDeceleration")
        Me.txtDeceleration.Name = "txtDeceleration"
        Me.txtDeceleration.Tag = "Deceleration"
        '
        'lblVelocityUnit
        '
        resources.ApplyResources(Me.lblVelocityUnit, "lblVelocityUnit")
        Me.lblVelocityUnit.Name = "lblVelocityUnit"
        '
        'lblDistanceUnit
        '
        resources.ApplyResources(Me.lblDistanceUnit, "lblDistanceUnit")
        Me.lblDistanceUnit.Name = "lblDistanceUnit"
        '
        'chkProfile
        '
        resources.ApplyResources(Me.chkProfile, "chkProfile")
        Me.chkProfile.Checked = True
        Me.chkProfile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProfile.Name = "chkProfile"
        Me.chkProfile.UseVisualStyleBackColor = True
        '
        'lblAcceleration
        '
        resources.ApplyResources(Me.lblAcceleration, "lblAcceleration")
        Me.lblAcceleration.Name = "lblAcceleration"
        '
        'lblAccelerationUnit
        '
        resources.ApplyResources(Me.lblAccelerationUnit, "lblAccelerationUnit")
        Me.lblAccelerationUnit.Name = "lblAccelerationUnit"
        '
        'lblDecelerationUnit
        '
        resources.ApplyResources(Me.lblDecelerationUnit, "lblDecelerationUnit")
        Me.lblDecelerationUnit.Name = "lblDecelerationUnit"
        '
        'txtAcceleration
        '
        resources.ApplyResources(Me.txtAcceleration, "txtAcceleration")
        Me.txtAcceleration.Name = "txtAcceleration"
        Me.txtAcceleration.Tag = "Acceleration"
        '
        'txtVelocity
        '
        resources.ApplyResources(Me.txtVelocity, "txtVelocity")
        Me.txtVelocity.Name = "txtVelocity"
        Me.txtVelocity.Tag = "Velocity"
        '
        'pbTimeResponse
        '
        Me.pbTimeResponse.BackColor = System.Drawing.Color.DimGray
        Me.pbTimeResponse.ColorBackGround = System.Drawing.Color.Gray
        Me.pbTimeResponse.ColorBarBorder = System.Drawing.Color.Blue
        Me.pbTimeResponse.ColorBarCenter = System.Drawing.Color.RoyalBlue
        Me.pbTimeResponse.ColorText = System.Drawing.Color.White
        resources.ApplyResources(Me.pbTimeResponse, "pbTimeResponse")
        Me.pbTimeResponse.ForeColor = System.Drawing.Color.White
        Me.pbTimeResponse.Name = "pbTimeResponse"
        Me.pbTimeResponse.Position = 0
        Me.pbTimeResponse.PositionMax = 100
        Me.pbTimeResponse.PositionMin = 0
        Me.pbTimeResponse.SteepDistance = CType(0, Byte)
        Me.pbTimeResponse.SteepWidth = CType(1, Byte)
        Me.pbTimeResponse.TextShadow = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.pnlTR, 0, 0)
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'pnlTR
        '
        Me.pnlTR.Controls.Add(Me.btnStartTrace)
        Me.pnlTR.Controls.Add(Me.btnCancelTrace)
        resources.ApplyResources(Me.pnlTR, "pnlTR")
        Me.pnlTR.Name = "pnlTR"
        '
        'btnStartTrace
        '
        resources.ApplyResources(Me.btnStartTrace, "btnStartTrace")
        Me.btnStartTrace.ForeColor = System.Drawing.Color.Black
        Me.btnStartTrace.Name = "btnStartTrace"
        Me.btnStartTrace.Tag = "startTrace"
        Me.btnStartTrace.UseVisualStyleBackColor = True
        '
        'btnCancelTrace
        '
        resources.ApplyResources(Me.btnCancelTrace, "btnCancelTrace")
        Me.btnCancelTrace.ForeColor = System.Drawing.Color.Black
        Me.btnCancelTrace.Name = "btnCancelTrace"
        Me.btnCancelTrace.Tag = "cancelTrace"
        Me.btnCancelTrace.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel10.Controls.Add(Me.txtAccelerationLimit, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtVelocityLimit, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtDistanceLimit, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblTestVelocityUnit, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblTestVelocity, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDistanceLimitUnit, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblDistanceLimit, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAccelerationLimitUnit, 2, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.lblVelocityLimitUnit, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblVelocityLimit, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lblAccelerationLimit, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.txtTestVelocity, 1, 0)
        Me.TableLayoutPanel10.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'txtAccelerationLimit
        '
        resources.ApplyResources(Me.txtAccelerationLimit, "txtAccelerationLimit")
        Me.txtAccelerationLimit.Name = "txtAccelerationLimit"
        '
        'txtVelocityLimit
        '
        resources.ApplyResources(Me.txtVelocityLimit, "txtVelocityLimit")
        Me.txtVelocityLimit.Name = "txtVelocityLimit"
        '
        'txtDistanceLimit
        '
        resources.ApplyResources(Me.txtDistanceLimit, "txtDistanceLimit")
        Me.txtDistanceLimit.Name = "txtDistanceLimit"
        '
        'lblTestVelocityUnit
        '
        resources.ApplyResources(Me.lblTestVelocityUnit, "lblTestVelocityUnit")
        Me.lblTestVelocityUnit.Name = "lblTestVelocityUnit"
        '
        'lblTestVelocity
        '
        resources.ApplyResources(Me.lblTestVelocity, "lblTestVelocity")
        Me.lblTestVelocity.Name = "lblTestVelocity"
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
        'lblAccelerationLimitUnit
        '
        resources.ApplyResources(Me.lblAccelerationLimitUnit, "lblAccelerationLimitUnit")
        Me.lblAccelerationLimitUnit.Name = "lblAccelerationLimitUnit"
        '
        'lblVelocityLimitUnit
        '
        resources.ApplyResources(Me.lblVelocityLimitUnit, "lblVelocityLimitUnit")
        Me.lblVelocityLimitUnit.Name = "lblVelocityLimitUnit"
        '
        'lblVelocityLimit
        '
        resources.ApplyResources(Me.lblVelocityLimit, "lblVelocityLimit")
        Me.lblVelocityLimit.Name = "lblVelocityLimit"
        '
        'lblAccelerationLimit
        '
        resources.ApplyResources(Me.lblAccelerationLimit, "lblAccelerationLimit")
        Me.lblAccelerationLimit.Name = "lblAccelerationLimit"
        '
        'txtTestVelocity
        '
        resources.ApplyResources(Me.txtTestVelocity, "txtTestVelocity")
        Me.txtTestVelocity.Name = "txtTestVelocity"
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
        Me.TableLayoutPanel3.Controls.Add(Me.pnlAT, 0, 0)
        Me.TableLayoutPanel3.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'pnlAT
        '
        Me.pnlAT.Controls.Add(Me.btnStartTune)
        Me.pnlAT.Controls.Add(Me.btnCancelTune)
        resources.ApplyResources(Me.pnlAT, "pnlAT")
        Me.pnlAT.Name = "pnlAT"
        '
        'btnStartTune
        '
        resources.ApplyResources(Me.btnStartTune, "btnStartTune")
        Me.btnStartTune.ForeColor = System.Drawing.Color.Black
        Me.btnStartTune.Name = "btnStartTune"
        Me.btnStartTune.Tag = "startAT"
        Me.btnStartTune.UseVisualStyleBackColor = True
        '
        'btnCancelTune
        '
        resources.ApplyResources(Me.btnCancelTune, "btnCancelTune")
        Me.btnCancelTune.ForeColor = System.Drawing.Color.Black
        Me.btnCancelTune.Name = "btnCancelTune"
        Me.btnCancelTune.Tag = "cancelAT"
        Me.btnCancelTune.UseVisualStyleBackColor = True
        '
        'tlpChart
        '
        Me.tlpChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.tlpChart, "tlpChart")
        Me.tlpChart.Controls.Add(Me.Chart1, 0, 1)
        Me.tlpChart.Controls.Add(Me.tlpTRControl, 0, 0)
        Me.tlpChart.Name = "tlpChart"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.AxisX.Title = "(ms)"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisY.ScaleView.Zoomable = False
        ChartArea1.AxisY.Title = "(cnt)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.Black
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.IsSameFontSizeForAllAxes = True
        ChartArea1.Name = "ChartArea1"
        ChartArea2.AlignWithChartArea = "ChartArea1"
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisX.LineColor = System.Drawing.Color.White
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisX.Minimum = 0R
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        ChartArea2.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea2.AxisX.ScaleView.Zoomable = False
        ChartArea2.AxisX.Title = "(ms)"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LineColor = System.Drawing.Color.White
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisY.ScaleView.Zoomable = False
        ChartArea2.AxisY.Title = "(cnt)"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea2.BackColor = System.Drawing.Color.Black
        ChartArea2.CursorX.IsUserSelectionEnabled = True
        ChartArea2.CursorY.IsUserSelectionEnabled = True
        ChartArea2.Name = "ChartArea2"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ChartAreas.Add(ChartArea2)
        resources.ApplyResources(Me.Chart1, "Chart1")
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
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Legends.Add(Legend2)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea2"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Magenta
        Series1.Legend = "Legend2"
        Series1.Name = "PrePosErr"
        Series2.BorderWidth = 3
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Lime
        Series2.Legend = "Legend1"
        Series2.Name = "PosRef"
        Series3.BackSecondaryColor = System.Drawing.Color.White
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Red
        Series3.Legend = "Legend1"
        Series3.Name = "PosFdb"
        Series3.ShadowColor = System.Drawing.Color.DimGray
        Series4.ChartArea = "ChartArea2"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Yellow
        Series4.Legend = "Legend2"
        Series4.Name = "PosErr"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Series.Add(Series4)
        '
        'tlpTRControl
        '
        resources.ApplyResources(Me.tlpTRControl, "tlpTRControl")
        Me.tlpTRControl.Controls.Add(Me.btnZoomReset, 0, 0)
        Me.tlpTRControl.Controls.Add(Me.btnSaveTrace, 1, 0)
        Me.tlpTRControl.Name = "tlpTRControl"
        '
        'btnZoomReset
        '
        resources.ApplyResources(Me.btnZoomReset, "btnZoomReset")
        Me.btnZoomReset.Name = "btnZoomReset"
        Me.btnZoomReset.UseVisualStyleBackColor = True
        '
        'btnSaveTrace
        '
        resources.ApplyResources(Me.btnSaveTrace, "btnSaveTrace")
        Me.btnSaveTrace.Name = "btnSaveTrace"
        Me.btnSaveTrace.UseVisualStyleBackColor = True
        '
        'btnCollapseR
        '
        Me.btnCollapseR.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.btnCollapseR, "btnCollapseR")
        Me.btnCollapseR.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.btnCollapseR.Name = "btnCollapseR"
        Me.btnCollapseR.UseVisualStyleBackColor = False
        '
        'TunePosition
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TunePosition"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tcTop.ResumeLayout(False)
        Me.tpPositionLoop.ResumeLayout(False)
        Me.tpPositionLoop.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.tpAutoCalculate.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.tbAutoCalculate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpOther.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.tbPrflVelKpFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcBottom.ResumeLayout(False)
        Me.tpTimeResponse.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.pnlTR.ResumeLayout(False)
        Me.tpAutoTune.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.tbAutoTune, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.pnlAT.ResumeLayout(False)
        Me.tlpChart.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTRControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents tcTop As CSharpWin.TabControlEx
    Friend WithEvents tpPositionLoop As System.Windows.Forms.TabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblGainSet As System.Windows.Forms.Label
    Friend WithEvents cbbGainSet As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPosKp As System.Windows.Forms.Label
    Friend WithEvents lblPosKi As System.Windows.Forms.Label
    Friend WithEvents lblPosIKd As System.Windows.Forms.Label
    Friend WithEvents txtPosIKd As System.Windows.Forms.TextBox
    Friend WithEvents lblPosIKp As System.Windows.Forms.Label
    Friend WithEvents txtPosIKi As System.Windows.Forms.TextBox
    Friend WithEvents lblPosIKi As System.Windows.Forms.Label
    Friend WithEvents txtPosIKp As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKp As System.Windows.Forms.TextBox
    Friend WithEvents txtPosKi As System.Windows.Forms.TextBox
    Friend WithEvents tpAutoCalculate As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl3rdPosKi As System.Windows.Forms.Label
    Friend WithEvents lbl2ndPosKi As System.Windows.Forms.Label
    Friend WithEvents txt3rdPosKi As System.Windows.Forms.TextBox
    Friend WithEvents txt2ndPosKi As System.Windows.Forms.TextBox
    Friend WithEvents txt3rdPosKp As System.Windows.Forms.TextBox
    Friend WithEvents txt2ndPosKp As System.Windows.Forms.TextBox
    Friend WithEvents lbl3rdPosKp As System.Windows.Forms.Label
    Friend WithEvents lbl1stPosKp As System.Windows.Forms.Label
    Friend WithEvents txt1stPosKp As System.Windows.Forms.TextBox
    Friend WithEvents txt1stPosKi As System.Windows.Forms.TextBox
    Friend WithEvents btn1stSetGain As System.Windows.Forms.Button
    Friend WithEvents btn2ndSetGain As System.Windows.Forms.Button
    Friend WithEvents lbl1stPosKi As System.Windows.Forms.Label
    Friend WithEvents btn3rdSetGain As System.Windows.Forms.Button
    Friend WithEvents lbl2ndPosKp As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblACPosKp As System.Windows.Forms.Label
    Friend WithEvents txtACPosKp As System.Windows.Forms.TextBox
    Friend WithEvents txtACPosKi As System.Windows.Forms.TextBox
    Friend WithEvents lblACPosKi As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSoft As System.Windows.Forms.Label
    Friend WithEvents lblStiff As System.Windows.Forms.Label
    Friend WithEvents tbAutoCalculate As System.Windows.Forms.TrackBar
    Friend WithEvents tpOther As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblPrflVelKpFF As System.Windows.Forms.Label
    Friend WithEvents tbPrflVelKpFF As System.Windows.Forms.TrackBar
    Friend WithEvents btnCollapseL As System.Windows.Forms.Button
    Friend WithEvents tcBottom As CSharpWin.TabControlEx
    Friend WithEvents tpTimeResponse As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDeceleration As System.Windows.Forms.Label
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents lblVelocity As System.Windows.Forms.Label
    Friend WithEvents txtDistance As System.Windows.Forms.TextBox
    Friend WithEvents txtDeceleration As System.Windows.Forms.TextBox
    Friend WithEvents lblVelocityUnit As System.Windows.Forms.Label
    Friend WithEvents lblDistanceUnit As System.Windows.Forms.Label
    Friend WithEvents chkProfile As System.Windows.Forms.CheckBox
    Friend WithEvents lblAcceleration As System.Windows.Forms.Label
    Friend WithEvents lblAccelerationUnit As System.Windows.Forms.Label
    Friend WithEvents lblDecelerationUnit As System.Windows.Forms.Label
    Friend WithEvents txtAcceleration As System.Windows.Forms.TextBox
    Friend WithEvents txtVelocity As System.Windows.Forms.TextBox
    Friend WithEvents pbTimeResponse As Framework.Controls.XpProgressBar
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlTR As System.Windows.Forms.Panel
    Friend WithEvents btnStartTrace As System.Windows.Forms.Button
    Friend WithEvents btnCancelTrace As System.Windows.Forms.Button
    Friend WithEvents tpAutoTune As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtAccelerationLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtVelocityLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtDistanceLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblTestVelocityUnit As System.Windows.Forms.Label
    Friend WithEvents lblTestVelocity As System.Windows.Forms.Label
    Friend WithEvents lblDistanceLimitUnit As System.Windows.Forms.Label
    Friend WithEvents lblDistanceLimit As System.Windows.Forms.Label
    Friend WithEvents lblAccelerationLimitUnit As System.Windows.Forms.Label
    Friend WithEvents lblVelocityLimitUnit As System.Windows.Forms.Label
    Friend WithEvents lblVelocityLimit As System.Windows.Forms.Label
    Friend WithEvents lblAccelerationLimit As System.Windows.Forms.Label
    Friend WithEvents txtTestVelocity As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tbAutoTune As System.Windows.Forms.TrackBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pbAutoTune As Framework.Controls.XpProgressBar
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlAT As System.Windows.Forms.Panel
    Friend WithEvents btnStartTune As System.Windows.Forms.Button
    Friend WithEvents btnCancelTune As System.Windows.Forms.Button
    Friend WithEvents tlpChart As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnCollapseR As System.Windows.Forms.Button
    Friend WithEvents btnZoomReset As System.Windows.Forms.Button
    Friend WithEvents tlpTRControl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSaveTrace As System.Windows.Forms.Button
End Class
